' Stand-in for the SymbolFactoryNetEngine namespace of the commercial SymbolFactory .NET control
' library, which no registry serves: the option enums and band types that the animation demo's
' designer code sets. It is not the library; only the members the demo uses are here.
Namespace Global.SymbolFactoryNetEngine

    ''' <summary>How a symbol's colour follows its values. 0, the default, is no animation.</summary>
    Public Enum AnimationModeOptions
        Analog_ColorFill = 1
        Analog_Cutaway = 2
        Discrete_ColorFill = 3
    End Enum

    Public Enum BandStyleOptions
        Sharp
        Gradual
    End Enum

    Public Enum CutawayBandStyleOptions
        Sharp
        Gradual
    End Enum

    Public Enum FillColorModeOptions
        Solid
    End Enum

    ''' <summary>Each value is the angle in degrees, clockwise.</summary>
    Public Enum RotationOptions
        Normal = 0
        Rotate90 = 90
        Rotate180 = 180
        Rotate270 = 270
    End Enum

    Public Enum BlinkModeOptions
        Normal
        Color_Blink_ColorFill
    End Enum

    ''' <summary>Each value is the time in milliseconds that one colour stays while blinking.</summary>
    Public Enum BlinkSpeedOptions
        slow = 1000
    End Enum

    ''' <summary>A colour band as the designer records it, with the style type of its kind of symbol.</summary>
    Public Class BandOf(Of TStyle)
        Public ReadOnly Breakpoint As Double
        Public ReadOnly IntBreakpoint As Short
        Public ReadOnly Blink As Boolean
        Public ReadOnly Style As TStyle
        Public ReadOnly Color As Color
        Public ReadOnly Name As String

        Public Sub New(ByVal breakpoint As Double, ByVal intBreakpoint As Short, ByVal blink As Boolean, ByVal style As TStyle, ByVal color As Color, ByVal name As String)
            Me.Breakpoint = breakpoint
            Me.IntBreakpoint = intBreakpoint
            Me.Blink = blink
            Me.Style = style
            Me.Color = color
            Me.Name = name
        End Sub
    End Class

    ''' <summary>A colour band of a standard symbol.</summary>
    Public Class Band
        Inherits BandOf(Of BandStyleOptions)

        Public Sub New(ByVal breakpoint As Double, ByVal intBreakpoint As Short, ByVal blink As Boolean, ByVal style As BandStyleOptions, ByVal color As Color, ByVal name As String)
            MyBase.New(breakpoint, intBreakpoint, blink, style, color, name)
        End Sub
    End Class

    ''' <summary>A colour band of a cutaway symbol.</summary>
    Public Class CutawayBands
        Inherits BandOf(Of CutawayBandStyleOptions)

        Public Sub New(ByVal breakpoint As Double, ByVal intBreakpoint As Short, ByVal blink As Boolean, ByVal style As CutawayBandStyleOptions, ByVal color As Color, ByVal name As String)
            MyBase.New(breakpoint, intBreakpoint, blink, style, color, name)
        End Sub
    End Class

    ''' <summary>The bands a symbol's designer code adds; the drawing reads the BandN properties.</summary>
    Public Class BandsCollection(Of TBand)
        Inherits System.Collections.ObjectModel.Collection(Of TBand)
    End Class

End Namespace
