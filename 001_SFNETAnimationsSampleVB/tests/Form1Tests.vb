Imports System.Reflection
Imports SymbolFactoryNetEngine

''' <summary>
''' Drives Form1, made as Sub Main makes it, through its controls' own events, and looks at the
''' symbols as they are drawn.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test starts from a newly
    ''' built form with its own values, text and visibility.
    ''' </summary>
    Private ReadOnly form As New Form1()

    Public Sub New()
        ' Showing the form creates the control handles; without it, Visible would read False for
        ' every child and DrawToBitmap would have no painted control to copy.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the form also disposes its controls, which in turn dispose each symbol's blink
        ' timer.
        form.Dispose()
    End Sub

    ''' <summary>Raises a control's event as Windows Forms does, through its protected On method.</summary>
    Private Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        ' GetMethod with NonPublic also finds protected methods inherited from base classes such
        ' as Control and ScrollBar. A misspelt name makes GetMethod return Nothing, and Invoke
        ' then throws.
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

    Private Shared Sub Scroll(ByVal bar As ScrollBar, ByVal value As Integer)
        ' Value is set first so a Scroll handler that reads bar.Value sees the new position.
        ' Setting Value alone raises ValueChanged, not Scroll, so the event is raised by hand.
        bar.Value = value
        Raise(bar, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, value))
    End Sub

    Private Shared Sub Click(ByVal target As Control)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>The colour drawn at a point given in hundredths of the control's width and height.</summary>
    Private Shared Function ColorAt(ByVal symbol As Control, ByVal x As Integer, ByVal y As Integer) As Color
        Using picture As New Bitmap(symbol.Width, symbol.Height)
            symbol.DrawToBitmap(picture, New Rectangle(Point.Empty, symbol.Size))
            ' Integer division maps hundredths to pixels: on a control 80 wide, x = 50 reads
            ' column 40. A value of 100 would fall one pixel outside the bitmap and throw.
            Return Color.FromArgb(picture.GetPixel(symbol.Width * x \ 100, symbol.Height * y \ 100).ToArgb())
        End Using
    End Function

    Private Function Symbol(ByVal name As String) As Control
        ' Searching all children reaches symbols inside the group boxes. Indexing (0) throws when
        ' no control has the name.
        Return form.Controls.Find(name, True)(0)
    End Function

    <Fact>
    Public Sub TheFormOpensWithItsGroupsSymbolsAndText()
        Assert.True(form.analogDemoGroupbox.Visible AndAlso form.groupBox1.Visible)
        Assert.StartsWith("This example shows", form.introLabel.Text)
        Assert.Contains("Level scroll bar", form.analogDescriptionLabel1.Text)
        Dim symbols As Integer = 0
        For Each group As Control In New Control() {form.analogDemoGroupbox, form.groupBox1}
            For Each child As Control In group.Controls
                If TypeOf child Is SymbolFactoryDotNet.SymbolControl Then symbols += 1
            Next
        Next
        ' Only direct children of the two group boxes that derive from SymbolControl are counted.
        Assert.Equal(21, symbols)
    End Sub

    <Fact>
    Public Sub TheLevelBarFillsTheTankToOneHundredLessItsValue()
        ' Scrolling to 30 should set the level to 70. The upright cutaway fills from the bottom,
        ' so 90% and 40% down lie in the fill and 20% down lies in the empty top 30%.
        Scroll(form.vScrollBar1, 30)
        Assert.Equal("70", form.levelTextBox.Text)
        Assert.Equal(Color.Lime.ToArgb(), ColorAt(form.tank1, 50, 90).ToArgb())
        Assert.Equal(Color.Lime.ToArgb(), ColorAt(form.tank1, 50, 40).ToArgb())
        Assert.Equal(form.tank1.EmptyColor.ToArgb(), ColorAt(form.tank1, 50, 20).ToArgb())

        ' At level 20 only the bottom fifth is filled: 90% down is filled, and 70% down is empty.
        Scroll(form.vScrollBar1, 80)
        Assert.Equal("20", form.levelTextBox.Text)
        Assert.Equal(Color.Orange.ToArgb(), ColorAt(form.tank1, 50, 90).ToArgb())
        Assert.Equal(form.tank1.EmptyColor.ToArgb(), ColorAt(form.tank1, 50, 70).ToArgb())
    End Sub

    <Fact>
    Public Sub ThePumpBarColoursThePumpAndPipesByBand()
        ' Each pair is a scroll value and the colour expected on the pump and all three pipes.
        For Each value_color As KeyValuePair(Of Integer, Color) In New Dictionary(Of Integer, Color) From {{70, Color.Aqua}, {10, Color.Red}}
            Scroll(form.hScrollBar1, value_color.Key)
            Assert.Equal(value_color.Key.ToString(), form.pumpTextbox.Text)
            For Each name As String In New String() {"pump", "pipe1", "pipe2", "pipe3"}
                Assert.Equal(value_color.Value.ToArgb(), ColorAt(Symbol(name), 50, 60).ToArgb())
            Next
        Next
    End Sub

    <Fact>
    Public Sub KnobClicksCycleMovingOpenAndClosed()
        ' Each click moves the knob one step through Moving, Open and Closed.
        Click(form.knob1)
        Assert.Equal("Moving...", form.knobLabel.Text)
        Assert.Equal(RotationOptions.Rotate270, form.knob1.Rotation)
        ' While blinking, the valve alternates FillColor and BlinkColor on a timer, so the mode is
        ' checked instead of a pixel.
        Assert.Equal(BlinkModeOptions.Color_Blink_ColorFill, form.valve.BlinkMode)
        ' Turned by 270 degrees, the knob's mark points left.
        Assert.Equal(Color.Black.ToArgb(), ColorAt(form.knob1, 3, 50).ToArgb())

        Click(form.knob1)
        Assert.Equal("Open", form.knobLabel.Text)
        Assert.Equal(RotationOptions.Rotate180, form.knob1.Rotation)
        Assert.Equal(Color.Green.ToArgb(), ColorAt(form.valve, 50, 60).ToArgb())

        Click(form.knob1)
        Assert.Equal("Closed", form.knobLabel.Text)
        Assert.Equal(RotationOptions.Normal, form.knob1.Rotation)
        Assert.Equal(Color.Red.ToArgb(), ColorAt(form.valve, 50, 60).ToArgb())
    End Sub

    <Fact>
    Public Sub LatchingButtonsSetTheirValueAndTheLowestTrueDecidesTheColour()
        Click(form.button2)
        Assert.False(form.button2.Visible)
        Assert.True(form.machine1.DiscreteValue2 AndAlso form.tankLevel.DiscreteValue2)
        Assert.Equal("DiscreteValue2:   True", form.discreteLabel2.Text)
        ' In Discrete_ColorFill, the lowest-numbered True value picks the band colour.
        Assert.Equal(Color.Lime.ToArgb(), ColorAt(form.machine1, 50, 60).ToArgb())

        Click(form.button4)
        ' The colour must stay Lime after button4 is clicked, because a lower-numbered True value
        ' still decides.
        Assert.Equal(Color.Lime.ToArgb(), ColorAt(form.machine1, 50, 60).ToArgb())

        Click(form.buttonPressed2)
        Assert.True(form.button2.Visible)
        Assert.False(form.machine1.DiscreteValue2 OrElse form.tankLevel.DiscreteValue2)
        Assert.Equal("DiscreteValue2:   False", form.discreteLabel2.Text)
        Assert.Equal(Color.Blue.ToArgb(), ColorAt(form.machine1, 50, 60).ToArgb())
        ' The machine and the tank level follow the same discrete values, so they show the same
        ' colour.
        Assert.Equal(Color.Blue.ToArgb(), ColorAt(form.tankLevel, 50, 60).ToArgb())
    End Sub

    <Fact>
    Public Sub TheMomentaryButtonIsTrueOnlyWhileHeldDown()
        ' One left-button press at (5, 5) is raised for both the mouse-down and the mouse-up.
        Dim press As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
        Raise(form.button3, "OnMouseDown", press)
        Assert.True(form.machine1.DiscreteValue3 AndAlso form.tankLevel.DiscreteValue3)
        Assert.Equal("DiscreteValue3:   True", form.discreteLabel3.Text)

        Raise(form.button3, "OnMouseUp", press)
        Assert.False(form.machine1.DiscreteValue3 OrElse form.tankLevel.DiscreteValue3)
        Assert.Equal("DiscreteValue3:   False", form.discreteLabel3.Text)
        Assert.Equal(Color.DarkGreen.ToArgb(), ColorAt(form.machine1, 50, 60).ToArgb())
    End Sub
End Class
