Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ' The main entry point for the application.
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(My.Forms.Form1)
    End Sub

    Private vScrollValue As Integer

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Reset counter
        count = 0
    End Sub

    Private Sub vScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vScrollBar1.Scroll
        ' A vertical scroll bar's Value grows downward, so it is inverted to make the top mean
        ' full. With the default 0 to 100 range and LargeChange 1, the thumb at 30 gives a level
        ' of 70. The starting Value of 100 gives 0, which matches tank1.Level.
        vScrollValue = 100 - vScrollBar1.Value
        levelTextBox.Text = vScrollValue.ToString
        tank1.Level = vScrollValue
    End Sub

    Private Sub hScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hScrollBar1.Scroll
        pumpTextbox.Text = hScrollBar1.Value.ToString

        ' The default 0 to 100 range fits in a Short, so Convert.ToInt16 cannot overflow. All four
        ' symbols get the same value, so they share one colour band.
        pipe1.AnalogIntValue1 = Convert.ToInt16(hScrollBar1.Value)
        pipe2.AnalogIntValue1 = Convert.ToInt16(hScrollBar1.Value)
        pipe3.AnalogIntValue1 = Convert.ToInt16(hScrollBar1.Value)
        pump.AnalogIntValue1 = Convert.ToInt16(hScrollBar1.Value)
    End Sub

    Private count As Integer

    Private Sub knob1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles knob1.Click
        count += 1

        ' Clicks cycle through 1 Moving, 2 Open and 0 Closed. A count of 0 matches the designer's
        ' starting state, "Closed" with a red fill.
        If count Mod 3 = 1 Then
            'Rotation
            knob1.Rotation = SymbolFactoryNetEngine.RotationOptions.Rotate270

            'Label
            knobLabel.Text = "Moving..."

            'Blinking valve
            valve.BlinkColor = System.Drawing.Color.Green
            valve.BlinkMode = SymbolFactoryNetEngine.BlinkModeOptions.Color_Blink_ColorFill
            valve.BlinkSpeed = SymbolFactoryNetEngine.BlinkSpeedOptions.slow
        ElseIf count Mod 3 = 2 Then
            'Rotation
            knob1.Rotation = SymbolFactoryNetEngine.RotationOptions.Rotate180

            'Label
            knobLabel.Text = "Open"

            'Valve
            valve.BlinkMode = SymbolFactoryNetEngine.BlinkModeOptions.Normal
            ' BlinkMode is set back to Normal above, so the green fill shows steady. The Closed
            ' branch relies on this having run on the click before it.
            valve.FillColor = System.Drawing.Color.Green
        ElseIf count Mod 3 = 0 Then
            'Rotation
            knob1.Rotation = SymbolFactoryNetEngine.RotationOptions.Normal

            'Label
            knobLabel.Text = "Closed"

            'Valve
            valve.FillColor = System.Drawing.Color.Red
        End If
    End Sub

    ''' <summary>
    ''' button1 lies over buttonPressed1 at the same place and size. Hiding it shows the pressed
    ''' symbol, and clicking that symbol undoes this.
    ''' </summary>
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        'Turn off visibility of the button
        button1.Visible = False

        'Set values to be true
        machine1.DiscreteValue1 = True
        ' Per the form's description, when several DiscreteValues are True, the lowest numbered
        ' one decides what is shown.
        tankLevel.DiscreteValue1 = True

        'Set label
        discreteLabel1.Text = "DiscreteValue1:   True"
    End Sub

    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click
        'Turn off visibility of the button
        button2.Visible = False

        'Set values to be true
        machine1.DiscreteValue2 = True
        tankLevel.DiscreteValue2 = True

        'Set label
        discreteLabel2.Text = "DiscreteValue2:   True"
    End Sub

    Private Sub button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button4.Click
        'Turn off visibility of the button
        button4.Visible = False

        'Set values to be true
        machine1.DiscreteValue4 = True
        tankLevel.DiscreteValue4 = True

        'Set label
        discreteLabel4.Text = "DiscreteValue4:   True"
    End Sub

    Private Sub button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button5.Click
        'Turn off visibility of the button
        button5.Visible = False

        'Set values to be true
        machine1.DiscreteValue5 = True
        tankLevel.DiscreteValue5 = True

        'Set label
        discreteLabel5.Text = "DiscreteValue5:   True"
    End Sub

    Private Sub buttonPressed1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonPressed1.Click
        'Turn on visibility of the button
        button1.Visible = True

        'Set values to be false
        machine1.DiscreteValue1 = False
        tankLevel.DiscreteValue1 = False

        'Set label
        discreteLabel1.Text = "DiscreteValue1:   False"
    End Sub

    Private Sub buttonPressed2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonPressed2.Click
        'Turn on visibility of the button
        button2.Visible = True

        'Set values to be false
        machine1.DiscreteValue2 = False
        tankLevel.DiscreteValue2 = False

        'Set label
        discreteLabel2.Text = "DiscreteValue2:   False"
    End Sub

    Private Sub buttonPressed4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonPressed4.Click
        'Turn on visibility of the button
        button4.Visible = True

        'Set values to be false
        machine1.DiscreteValue4 = False
        tankLevel.DiscreteValue4 = False

        'Set label
        discreteLabel4.Text = "DiscreteValue4:   False"
    End Sub

    Private Sub buttonPressed5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonPressed5.Click
        'Turn on visibility of the button
        button5.Visible = True

        'Set values to be false
        machine1.DiscreteValue5 = False
        tankLevel.DiscreteValue5 = False

        'Set label
        discreteLabel5.Text = "DiscreteValue5:   False"
    End Sub

    ''' <summary>
    ''' This button is momentary. The value is True only between MouseDown and MouseUp, and
    ''' buttonPressed3 has no handler of its own.
    ''' </summary>
    Private Sub button3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles button3.MouseDown
        'Turn off visibility of the button
        button3.Visible = False

        'Set values to be true
        machine1.DiscreteValue3 = True
        tankLevel.DiscreteValue3 = True

        'Set label
        discreteLabel3.Text = "DiscreteValue3:   True"
    End Sub

    Private Sub button3_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles button3.MouseUp
        'Turn on visibility of the button
        button3.Visible = True

        'Set values to be false
        machine1.DiscreteValue3 = False
        tankLevel.DiscreteValue3 = False

        'Set label
        discreteLabel3.Text = "DiscreteValue3:   False"
    End Sub

End Class
