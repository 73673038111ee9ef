' Stand-in for the SymbolFactoryDotNet namespace of the commercial SymbolFactory .NET control
' library, which no registry serves. It is not that renderer: each control draws a plain shape, with
' no symbol art, in the colour its animation computes from its properties, turned by its rotation
' with a mark that shows which way is up, and repaints when the values the demo changes are set.
Imports System.ComponentModel
Imports SymbolFactoryNetEngine

Namespace Global.SymbolFactoryDotNet

    ''' <summary>What the standard and cutaway symbols share: bands, values and animation.</summary>
    Public MustInherit Class SymbolControl
        Inherits UserControl
        Implements ISupportInitialize

        Private m_animationMode As AnimationModeOptions
        Private m_fillColor As Color
        Private m_blinkColor As Color
        Private m_blinkMode As BlinkModeOptions
        Private m_blinkSpeed As BlinkSpeedOptions = BlinkSpeedOptions.slow
        Private m_rotation As RotationOptions
        Private ReadOnly m_discreteValues(4) As Boolean
        Private WithEvents m_blinkTimer As New Timer()
        Private m_blinkOn As Boolean
        ''' <summary>The analog value: AnalogIntValue1 of a standard symbol, Level of a cutaway.</summary>
        Protected m_value As Integer

        Protected Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            m_blinkTimer.Interval = m_blinkSpeed
        End Sub

        Public Property Band1Color As Color
        Public Property Band2Color As Color
        Public Property Band3Color As Color
        Public Property Band4Color As Color
        Public Property Band5Color As Color
        Public Property Band1IntBreakpoint As Short
        Public Property Band2IntBreakpoint As Short
        Public Property Band3IntBreakpoint As Short
        Public Property Band4IntBreakpoint As Short
        Public Property Band1Breakpoint As Double
        Public Property Band2Breakpoint As Double
        Public Property Band3Breakpoint As Double
        Public Property Band4Breakpoint As Double
        Public Property BandCount As Short
        Public Property VisibleAnimationMode As Long

        Public Property AnimationMode As AnimationModeOptions
            Get
                Return m_animationMode
            End Get
            Set(ByVal value As AnimationModeOptions)
                Change(m_animationMode, value)
            End Set
        End Property

        Public Property FillColor As Color
            Get
                Return m_fillColor
            End Get
            Set(ByVal value As Color)
                Change(m_fillColor, value)
            End Set
        End Property

        Public Property BlinkColor As Color
            Get
                Return m_blinkColor
            End Get
            Set(ByVal value As Color)
                Change(m_blinkColor, value)
            End Set
        End Property

        ''' <summary>Color_Blink_ColorFill alternates FillColor and BlinkColor; Normal shows FillColor.</summary>
        Public Property BlinkMode As BlinkModeOptions
            Get
                Return m_blinkMode
            End Get
            Set(ByVal value As BlinkModeOptions)
                m_blinkOn = False
                m_blinkTimer.Enabled = (value = BlinkModeOptions.Color_Blink_ColorFill)
                Change(m_blinkMode, value)
            End Set
        End Property

        Public Property BlinkSpeed As BlinkSpeedOptions
            Get
                Return m_blinkSpeed
            End Get
            Set(ByVal value As BlinkSpeedOptions)
                m_blinkSpeed = value
                m_blinkTimer.Interval = value
            End Set
        End Property

        Public Property Rotation As RotationOptions
            Get
                Return m_rotation
            End Get
            Set(ByVal value As RotationOptions)
                Change(m_rotation, value)
            End Set
        End Property

        Public Property DiscreteValue1 As Boolean
            Get
                Return m_discreteValues(0)
            End Get
            Set(ByVal value As Boolean)
                Change(m_discreteValues(0), value)
            End Set
        End Property

        Public Property DiscreteValue2 As Boolean
            Get
                Return m_discreteValues(1)
            End Get
            Set(ByVal value As Boolean)
                Change(m_discreteValues(1), value)
            End Set
        End Property

        Public Property DiscreteValue3 As Boolean
            Get
                Return m_discreteValues(2)
            End Get
            Set(ByVal value As Boolean)
                Change(m_discreteValues(2), value)
            End Set
        End Property

        Public Property DiscreteValue4 As Boolean
            Get
                Return m_discreteValues(3)
            End Get
            Set(ByVal value As Boolean)
                Change(m_discreteValues(3), value)
            End Set
        End Property

        Public Property DiscreteValue5 As Boolean
            Get
                Return m_discreteValues(4)
            End Get
            Set(ByVal value As Boolean)
                Change(m_discreteValues(4), value)
            End Set
        End Property

        Protected Sub Change(Of T)(ByRef field As T, ByVal value As T)
            field = value
            Invalidate()
        End Sub

        Private Function BandColors() As Color()
            Return New Color() {Band1Color, Band2Color, Band3Color, Band4Color, Band5Color}
        End Function

        ''' <summary>
        ''' The colour of the band a value reaches: the first of Band1 to Band(BandCount - 1) whose
        ''' breakpoint the value reaches, else the last band.
        ''' </summary>
        Protected Function BandColorFor(ByVal value As Integer) As Color
            Dim colors() As Color = BandColors()
            Dim breakpoints() As Short = {Band1IntBreakpoint, Band2IntBreakpoint, Band3IntBreakpoint, Band4IntBreakpoint}
            For i As Integer = 0 To BandCount - 2
                If value >= breakpoints(i) Then Return colors(i)
            Next
            Return colors(Math.Max(BandCount, 1) - 1)
        End Function

        ''' <summary>The colour the animation gives the whole shape.</summary>
        Protected Function ShapeColor() As Color
            Select Case m_animationMode
                Case AnimationModeOptions.Analog_ColorFill
                    Return BandColorFor(m_value)
                Case AnimationModeOptions.Discrete_ColorFill
                    ' The lowest numbered DiscreteValue that is True decides.
                    For i As Integer = 0 To 4
                        If m_discreteValues(i) Then Return BandColors()(i)
                    Next
            End Select
            If m_blinkMode = BlinkModeOptions.Color_Blink_ColorFill AndAlso m_blinkOn Then Return m_blinkColor
            Return m_fillColor
        End Function

        Private Sub m_blinkTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_blinkTimer.Tick
            m_blinkOn = Not m_blinkOn
            Invalidate()
        End Sub

        ''' <summary>Fills the shape, drawn upright in body; a cutaway fills it to its level.</summary>
        Protected Overridable Sub DrawBody(ByVal g As Graphics, ByVal body As Rectangle)
            Using brush As New SolidBrush(ShapeColor())
                g.FillEllipse(brush, body)
            End Using
            g.DrawEllipse(Pens.Black, body)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim width As Integer = ClientSize.Width - 1
            Dim height As Integer = ClientSize.Height - 1
            If m_rotation = RotationOptions.Rotate90 OrElse m_rotation = RotationOptions.Rotate270 Then
                width = ClientSize.Height - 1
                height = ClientSize.Width - 1
            End If
            ' Turns the drawing about the centre of the control.
            e.Graphics.TranslateTransform(ClientSize.Width / 2.0F, ClientSize.Height / 2.0F)
            e.Graphics.RotateTransform(m_rotation)
            Dim body As New Rectangle(-width \ 2, -height \ 2, width, height)
            DrawBody(e.Graphics, body)
            ' The mark: a triangle at the top edge of the upright shape, pointing up.
            Dim size As Integer = Math.Max(4, Math.Min(width, height) \ 6)
            e.Graphics.FillPolygon(Brushes.Black, New Point() {New Point(0, body.Top), New Point(-size, body.Top + size), New Point(size, body.Top + size)})
            e.Graphics.ResetTransform()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            ' Nothing is held back: the first paint comes after the designer code ends.
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then m_blinkTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A process symbol (pump, pipe, valve, button, machine) drawn as a plain shape.</summary>
    Public Class StandardControl
        Inherits SymbolControl

        Public Property AnalogValue1 As Double
        Public Property Band1Style As BandStyleOptions
        Public Property Band2Style As BandStyleOptions
        Public Property Band3Style As BandStyleOptions
        Public Property Band4Style As BandStyleOptions
        Public Property Band5Style As BandStyleOptions
        Public ReadOnly Property BandsCollection As New BandsCollection(Of Band)
        Public Property Category As String
        Public Property DebugData As DebugClass
        Public Property FillColorMode As FillColorModeOptions
        Public Property Smoothing As Boolean
        Public Property SymbolHandle As Long

        ''' <summary>The value that Analog_ColorFill turns into a band colour.</summary>
        Public Property AnalogIntValue1 As Short
            Get
                Return CShort(m_value)
            End Get
            Set(ByVal value As Short)
                Change(m_value, value)
            End Set
        End Property
    End Class

    ''' <summary>A tank drawn as a plain upright box that Analog_Cutaway fills to its level.</summary>
    Public Class CutawayControl
        Inherits SymbolControl

        Private m_emptyColor As Color
        Private m_multiColorFill As Boolean

        Public Property Band1Style As CutawayBandStyleOptions
        Public Property Band2Style As CutawayBandStyleOptions
        Public Property Band3Style As CutawayBandStyleOptions
        Public Property Band4Style As CutawayBandStyleOptions
        Public Property Band5Style As CutawayBandStyleOptions
        Public ReadOnly Property BandsCollection As New BandsCollection(Of CutawayBands)

        ''' <summary>How full the tank is, from 0 to 100.</summary>
        Public Property Level As Integer
            Get
                Return m_value
            End Get
            Set(ByVal value As Integer)
                Change(m_value, value)
            End Set
        End Property

        Public Property EmptyColor As Color
            Get
                Return m_emptyColor
            End Get
            Set(ByVal value As Color)
                Change(m_emptyColor, value)
            End Set
        End Property

        ''' <summary>True fills in the colour of the band the level reaches, False in FillColor.</summary>
        Public Property MultiColorFill As Boolean
            Get
                Return m_multiColorFill
            End Get
            Set(ByVal value As Boolean)
                Change(m_multiColorFill, value)
            End Set
        End Property

        Protected Overrides Sub DrawBody(ByVal g As Graphics, ByVal body As Rectangle)
            If AnimationMode = AnimationModeOptions.Analog_Cutaway Then
                Dim filled As Integer = body.Height * Math.Max(0, Math.Min(100, m_value)) \ 100
                Using empty As New SolidBrush(m_emptyColor), fill As New SolidBrush(If(m_multiColorFill, BandColorFor(m_value), FillColor))
                    g.FillRectangle(empty, body)
                    g.FillRectangle(fill, body.Left, body.Bottom - filled, body.Width, filled)
                End Using
            Else
                Using brush As New SolidBrush(ShapeColor())
                    g.FillRectangle(brush, body)
                End Using
            End If
            g.DrawRectangle(Pens.Black, body)
        End Sub
    End Class

    ''' <summary>The symbol's own debug data, kept as given; the stand-in does not read it.</summary>
    Public Class DebugClass
        Public ReadOnly Data As String

        Public Sub New(ByVal data As String)
            Me.Data = data
        End Sub
    End Class

End Namespace
