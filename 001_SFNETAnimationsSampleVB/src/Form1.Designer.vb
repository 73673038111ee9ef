Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents introLabel As System.Windows.Forms.Label
    Friend WithEvents analogDemoGroupbox As System.Windows.Forms.GroupBox
    Friend WithEvents tank1 As SymbolFactoryDotNet.CutawayControl
    Friend WithEvents hScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents levelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents analogDescriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents vScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents pumpFlowLabel As System.Windows.Forms.Label
    Friend WithEvents levelLabel As System.Windows.Forms.Label
    Friend WithEvents standardControl1 As SymbolFactoryDotNet.StandardControl
    Friend WithEvents pumpTextbox As System.Windows.Forms.TextBox
    Friend WithEvents pump As SymbolFactoryDotNet.StandardControl
    Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents discreteDescriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents valueLabel As System.Windows.Forms.Label
    Friend WithEvents valve As SymbolFactoryDotNet.StandardControl
    Friend WithEvents knobLabel As System.Windows.Forms.Label
    Friend WithEvents knob1 As SymbolFactoryDotNet.StandardControl
    Friend WithEvents tankLevel As SymbolFactoryDotNet.CutawayControl
    Friend WithEvents standardControl2 As SymbolFactoryDotNet.StandardControl
    Friend WithEvents discreteLabel3 As System.Windows.Forms.Label
    Friend WithEvents discreteLabel5 As System.Windows.Forms.Label
    Friend WithEvents discreteLabel4 As System.Windows.Forms.Label
    Friend WithEvents discreteLabel2 As System.Windows.Forms.Label
    Friend WithEvents discreteLabel1 As System.Windows.Forms.Label
    Friend WithEvents momentaryLabel As System.Windows.Forms.Label
    Friend WithEvents latchingLabel2 As System.Windows.Forms.Label
    Friend WithEvents latchingLabel3 As System.Windows.Forms.Label
    Friend WithEvents latchingLabel4 As System.Windows.Forms.Label
    Friend WithEvents latchingLabel1 As System.Windows.Forms.Label
    Friend WithEvents machine1 As SymbolFactoryDotNet.StandardControl
    Friend WithEvents button5 As SymbolFactoryDotNet.StandardControl
    Friend WithEvents button4 As SymbolFactoryDotNet.StandardControl
    Friend WithEvents button3 As SymbolFactoryDotNet.StandardControl
    Friend WithEvents button2 As SymbolFactoryDotNet.StandardControl
    Friend WithEvents button1 As SymbolFactoryDotNet.StandardControl
    Friend WithEvents buttonPressed1 As SymbolFactoryDotNet.StandardControl
    Friend WithEvents buttonPressed2 As SymbolFactoryDotNet.StandardControl
    Friend WithEvents buttonPressed3 As SymbolFactoryDotNet.StandardControl
    Friend WithEvents buttonPressed4 As SymbolFactoryDotNet.StandardControl
    Private WithEvents pipe3 As SymbolFactoryDotNet.StandardControl
    Private WithEvents pipe2 As SymbolFactoryDotNet.StandardControl
    Private WithEvents pipe1 As SymbolFactoryDotNet.StandardControl
    Friend WithEvents buttonPressed5 As SymbolFactoryDotNet.StandardControl
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.introLabel = New System.Windows.Forms.Label
        Me.analogDemoGroupbox = New System.Windows.Forms.GroupBox
        Me.pump = New SymbolFactoryDotNet.StandardControl
        Me.pipe3 = New SymbolFactoryDotNet.StandardControl
        Me.pipe2 = New SymbolFactoryDotNet.StandardControl
        Me.pipe1 = New SymbolFactoryDotNet.StandardControl
        Me.tank1 = New SymbolFactoryDotNet.CutawayControl
        Me.hScrollBar1 = New System.Windows.Forms.HScrollBar
        Me.levelTextBox = New System.Windows.Forms.TextBox
        Me.analogDescriptionLabel1 = New System.Windows.Forms.Label
        Me.vScrollBar1 = New System.Windows.Forms.VScrollBar
        Me.pumpFlowLabel = New System.Windows.Forms.Label
        Me.levelLabel = New System.Windows.Forms.Label
        Me.standardControl1 = New SymbolFactoryDotNet.StandardControl
        Me.pumpTextbox = New System.Windows.Forms.TextBox
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.discreteDescriptionLabel1 = New System.Windows.Forms.Label
        Me.valueLabel = New System.Windows.Forms.Label
        Me.valve = New SymbolFactoryDotNet.StandardControl
        Me.knobLabel = New System.Windows.Forms.Label
        Me.knob1 = New SymbolFactoryDotNet.StandardControl
        Me.tankLevel = New SymbolFactoryDotNet.CutawayControl
        Me.standardControl2 = New SymbolFactoryDotNet.StandardControl
        Me.discreteLabel3 = New System.Windows.Forms.Label
        Me.discreteLabel5 = New System.Windows.Forms.Label
        Me.discreteLabel4 = New System.Windows.Forms.Label
        Me.discreteLabel2 = New System.Windows.Forms.Label
        Me.discreteLabel1 = New System.Windows.Forms.Label
        Me.momentaryLabel = New System.Windows.Forms.Label
        Me.latchingLabel2 = New System.Windows.Forms.Label
        Me.latchingLabel3 = New System.Windows.Forms.Label
        Me.latchingLabel4 = New System.Windows.Forms.Label
        Me.latchingLabel1 = New System.Windows.Forms.Label
        Me.machine1 = New SymbolFactoryDotNet.StandardControl
        Me.button5 = New SymbolFactoryDotNet.StandardControl
        Me.button4 = New SymbolFactoryDotNet.StandardControl
        Me.button3 = New SymbolFactoryDotNet.StandardControl
        Me.button2 = New SymbolFactoryDotNet.StandardControl
        Me.button1 = New SymbolFactoryDotNet.StandardControl
        Me.buttonPressed1 = New SymbolFactoryDotNet.StandardControl
        Me.buttonPressed2 = New SymbolFactoryDotNet.StandardControl
        Me.buttonPressed3 = New SymbolFactoryDotNet.StandardControl
        Me.buttonPressed4 = New SymbolFactoryDotNet.StandardControl
        Me.buttonPressed5 = New SymbolFactoryDotNet.StandardControl
        Me.analogDemoGroupbox.SuspendLayout()
        CType(Me.pump, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pipe3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pipe2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pipe1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tank1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.standardControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox1.SuspendLayout()
        CType(Me.valve, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.knob1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tankLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.standardControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.machine1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.button5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.button4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.button3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.button2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.button1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.buttonPressed1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.buttonPressed2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.buttonPressed3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.buttonPressed4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.buttonPressed5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'introLabel
        '
        Me.introLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.introLabel.ForeColor = System.Drawing.Color.Blue
        Me.introLabel.Location = New System.Drawing.Point(8, 8)
        Me.introLabel.Name = "introLabel"
        Me.introLabel.Size = New System.Drawing.Size(592, 56)
        Me.introLabel.TabIndex = 9
        Me.introLabel.Text = resources.GetString("introLabel.Text")
        '
        'analogDemoGroupbox
        '
        Me.analogDemoGroupbox.Controls.Add(Me.pump)
        Me.analogDemoGroupbox.Controls.Add(Me.pipe3)
        Me.analogDemoGroupbox.Controls.Add(Me.pipe2)
        Me.analogDemoGroupbox.Controls.Add(Me.pipe1)
        Me.analogDemoGroupbox.Controls.Add(Me.tank1)
        Me.analogDemoGroupbox.Controls.Add(Me.hScrollBar1)
        Me.analogDemoGroupbox.Controls.Add(Me.levelTextBox)
        Me.analogDemoGroupbox.Controls.Add(Me.analogDescriptionLabel1)
        Me.analogDemoGroupbox.Controls.Add(Me.vScrollBar1)
        Me.analogDemoGroupbox.Controls.Add(Me.pumpFlowLabel)
        Me.analogDemoGroupbox.Controls.Add(Me.levelLabel)
        Me.analogDemoGroupbox.Controls.Add(Me.standardControl1)
        Me.analogDemoGroupbox.Controls.Add(Me.pumpTextbox)
        Me.analogDemoGroupbox.Location = New System.Drawing.Point(8, 72)
        Me.analogDemoGroupbox.Name = "analogDemoGroupbox"
        Me.analogDemoGroupbox.Size = New System.Drawing.Size(592, 232)
        Me.analogDemoGroupbox.TabIndex = 10
        Me.analogDemoGroupbox.TabStop = False
        Me.analogDemoGroupbox.Text = "Analog Color Fill Animation Mode"
        '
        'pump
        '
        Me.pump.AnalogIntValue1 = CType(0, Short)
        Me.pump.AnalogValue1 = 0
        Me.pump.AnimationMode = SymbolFactoryNetEngine.AnimationModeOptions.Analog_ColorFill
        Me.pump.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.pump.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.pump.BackColor = System.Drawing.Color.Transparent
        Me.pump.Band1Breakpoint = 80
        Me.pump.Band1Color = System.Drawing.Color.Gray
        Me.pump.Band1IntBreakpoint = 80
        Me.pump.Band1Style = SymbolFactoryNetEngine.BandStyleOptions.Gradual
        Me.pump.Band2Breakpoint = 60
        Me.pump.Band2Color = System.Drawing.Color.Aqua
        Me.pump.Band2IntBreakpoint = 60
        Me.pump.Band2Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pump.Band3Breakpoint = 40
        Me.pump.Band3Color = System.Drawing.Color.Gray
        Me.pump.Band3IntBreakpoint = 40
        Me.pump.Band3Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pump.Band4Breakpoint = 20
        Me.pump.Band4Color = System.Drawing.Color.Yellow
        Me.pump.Band4IntBreakpoint = 20
        Me.pump.Band4Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pump.Band5Color = System.Drawing.Color.Red
        Me.pump.Band5Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pump.BandCount = CType(5, Short)
        Me.pump.BandsCollection.Add(New SymbolFactoryNetEngine.Band(80, 80, False, SymbolFactoryNetEngine.BandStyleOptions.Gradual, System.Drawing.Color.Gray, "Band1"))
        Me.pump.BandsCollection.Add(New SymbolFactoryNetEngine.Band(60, 60, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Aqua, "Band2"))
        Me.pump.BandsCollection.Add(New SymbolFactoryNetEngine.Band(40, 40, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Gray, "Band3"))
        Me.pump.BandsCollection.Add(New SymbolFactoryNetEngine.Band(20, 20, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Yellow, "Band4"))
        Me.pump.BandsCollection.Add(New SymbolFactoryNetEngine.Band(0, 0, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Red, "Band5"))
        Me.pump.BlinkColor = System.Drawing.Color.Red
        Me.pump.Category = "1PMP.cat2"
        Me.pump.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("pump.DebugData"))
        Me.pump.FillColor = System.Drawing.Color.Red
        Me.pump.FillColorMode = SymbolFactoryNetEngine.FillColorModeOptions.Solid
        Me.pump.Location = New System.Drawing.Point(200, 32)
        Me.pump.Name = "pump"
        Me.pump.Size = New System.Drawing.Size(104, 112)
        Me.pump.SymbolHandle = CType(26978524, Long)
        Me.pump.TabIndex = 7
        Me.pump.VisibleAnimationMode = CType(99, Long)
        '
        'pipe3
        '
        Me.pipe3.AnalogIntValue1 = CType(0, Short)
        Me.pipe3.AnalogValue1 = 0
        Me.pipe3.AnimationMode = SymbolFactoryNetEngine.AnimationModeOptions.Analog_ColorFill
        Me.pipe3.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.pipe3.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.pipe3.BackColor = System.Drawing.Color.Transparent
        Me.pipe3.Band1Breakpoint = 80
        Me.pipe3.Band1Color = System.Drawing.Color.Gray
        Me.pipe3.Band1IntBreakpoint = 80
        Me.pipe3.Band1Style = SymbolFactoryNetEngine.BandStyleOptions.Gradual
        Me.pipe3.Band2Breakpoint = 60
        Me.pipe3.Band2Color = System.Drawing.Color.Aqua
        Me.pipe3.Band2IntBreakpoint = 60
        Me.pipe3.Band2Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pipe3.Band3Breakpoint = 40
        Me.pipe3.Band3Color = System.Drawing.Color.Gray
        Me.pipe3.Band3IntBreakpoint = 40
        Me.pipe3.Band3Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pipe3.Band4Breakpoint = 20
        Me.pipe3.Band4Color = System.Drawing.Color.Yellow
        Me.pipe3.Band4IntBreakpoint = 20
        Me.pipe3.Band4Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pipe3.Band5Color = System.Drawing.Color.Red
        Me.pipe3.Band5Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pipe3.BandCount = CType(5, Short)
        Me.pipe3.BandsCollection.Add(New SymbolFactoryNetEngine.Band(80, 80, False, SymbolFactoryNetEngine.BandStyleOptions.Gradual, System.Drawing.Color.Gray, "Band1"))
        Me.pipe3.BandsCollection.Add(New SymbolFactoryNetEngine.Band(60, 60, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Aqua, "Band2"))
        Me.pipe3.BandsCollection.Add(New SymbolFactoryNetEngine.Band(40, 40, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Gray, "Band3"))
        Me.pipe3.BandsCollection.Add(New SymbolFactoryNetEngine.Band(20, 20, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Yellow, "Band4"))
        Me.pipe3.BandsCollection.Add(New SymbolFactoryNetEngine.Band(0, 0, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Red, "Band5"))
        Me.pipe3.BlinkColor = System.Drawing.Color.Red
        Me.pipe3.Category = "1PIPE.cat2"
        Me.pipe3.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("pipe3.DebugData"))
        Me.pipe3.FillColor = System.Drawing.Color.Red
        Me.pipe3.FillColorMode = SymbolFactoryNetEngine.FillColorModeOptions.Solid
        Me.pipe3.Location = New System.Drawing.Point(392, 97)
        Me.pipe3.Name = "pipe3"
        Me.pipe3.Rotation = SymbolFactoryNetEngine.RotationOptions.Rotate90
        Me.pipe3.Size = New System.Drawing.Size(121, 121)
        Me.pipe3.Smoothing = False
        Me.pipe3.SymbolHandle = CType(2078383901, Long)
        Me.pipe3.TabIndex = 26
        Me.pipe3.VisibleAnimationMode = CType(99, Long)
        '
        'pipe2
        '
        Me.pipe2.AnalogIntValue1 = CType(0, Short)
        Me.pipe2.AnalogValue1 = 0
        Me.pipe2.AnimationMode = SymbolFactoryNetEngine.AnimationModeOptions.Analog_ColorFill
        Me.pipe2.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.pipe2.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.pipe2.BackColor = System.Drawing.Color.Transparent
        Me.pipe2.Band1Breakpoint = 80
        Me.pipe2.Band1Color = System.Drawing.Color.Gray
        Me.pipe2.Band1IntBreakpoint = 80
        Me.pipe2.Band1Style = SymbolFactoryNetEngine.BandStyleOptions.Gradual
        Me.pipe2.Band2Breakpoint = 60
        Me.pipe2.Band2Color = System.Drawing.Color.Aqua
        Me.pipe2.Band2IntBreakpoint = 60
        Me.pipe2.Band2Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pipe2.Band3Breakpoint = 40
        Me.pipe2.Band3Color = System.Drawing.Color.Gray
        Me.pipe2.Band3IntBreakpoint = 40
        Me.pipe2.Band3Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pipe2.Band4Breakpoint = 20
        Me.pipe2.Band4Color = System.Drawing.Color.Yellow
        Me.pipe2.Band4IntBreakpoint = 20
        Me.pipe2.Band4Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pipe2.Band5Color = System.Drawing.Color.Red
        Me.pipe2.Band5Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pipe2.BandCount = CType(5, Short)
        Me.pipe2.BandsCollection.Add(New SymbolFactoryNetEngine.Band(80, 80, False, SymbolFactoryNetEngine.BandStyleOptions.Gradual, System.Drawing.Color.Gray, "Band1"))
        Me.pipe2.BandsCollection.Add(New SymbolFactoryNetEngine.Band(60, 60, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Aqua, "Band2"))
        Me.pipe2.BandsCollection.Add(New SymbolFactoryNetEngine.Band(40, 40, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Gray, "Band3"))
        Me.pipe2.BandsCollection.Add(New SymbolFactoryNetEngine.Band(20, 20, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Yellow, "Band4"))
        Me.pipe2.BandsCollection.Add(New SymbolFactoryNetEngine.Band(0, 0, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Red, "Band5"))
        Me.pipe2.BlinkColor = System.Drawing.Color.Red
        Me.pipe2.Category = "1PIPE.cat2"
        Me.pipe2.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("pipe2.DebugData"))
        Me.pipe2.FillColor = System.Drawing.Color.Red
        Me.pipe2.FillColorMode = SymbolFactoryNetEngine.FillColorModeOptions.Solid
        Me.pipe2.Location = New System.Drawing.Point(406, -10)
        Me.pipe2.Name = "pipe2"
        Me.pipe2.Size = New System.Drawing.Size(63, 170)
        Me.pipe2.Smoothing = False
        Me.pipe2.SymbolHandle = CType(1564703331, Long)
        Me.pipe2.TabIndex = 25
        Me.pipe2.VisibleAnimationMode = CType(99, Long)
        '
        'pipe1
        '
        Me.pipe1.AnalogIntValue1 = CType(0, Short)
        Me.pipe1.AnalogValue1 = 0
        Me.pipe1.AnimationMode = SymbolFactoryNetEngine.AnimationModeOptions.Analog_ColorFill
        Me.pipe1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.pipe1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.pipe1.BackColor = System.Drawing.Color.Transparent
        Me.pipe1.Band1Breakpoint = 80
        Me.pipe1.Band1Color = System.Drawing.Color.Gray
        Me.pipe1.Band1IntBreakpoint = 80
        Me.pipe1.Band1Style = SymbolFactoryNetEngine.BandStyleOptions.Gradual
        Me.pipe1.Band2Breakpoint = 60
        Me.pipe1.Band2Color = System.Drawing.Color.Aqua
        Me.pipe1.Band2IntBreakpoint = 60
        Me.pipe1.Band2Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pipe1.Band3Breakpoint = 40
        Me.pipe1.Band3Color = System.Drawing.Color.Gray
        Me.pipe1.Band3IntBreakpoint = 40
        Me.pipe1.Band3Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pipe1.Band4Breakpoint = 20
        Me.pipe1.Band4Color = System.Drawing.Color.Yellow
        Me.pipe1.Band4IntBreakpoint = 20
        Me.pipe1.Band4Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pipe1.Band5Color = System.Drawing.Color.Red
        Me.pipe1.Band5Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.pipe1.BandCount = CType(5, Short)
        Me.pipe1.BandsCollection.Add(New SymbolFactoryNetEngine.Band(80, 80, False, SymbolFactoryNetEngine.BandStyleOptions.Gradual, System.Drawing.Color.Gray, "Band1"))
        Me.pipe1.BandsCollection.Add(New SymbolFactoryNetEngine.Band(60, 60, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Aqua, "Band2"))
        Me.pipe1.BandsCollection.Add(New SymbolFactoryNetEngine.Band(40, 40, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Gray, "Band3"))
        Me.pipe1.BandsCollection.Add(New SymbolFactoryNetEngine.Band(20, 20, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Yellow, "Band4"))
        Me.pipe1.BandsCollection.Add(New SymbolFactoryNetEngine.Band(0, 0, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Red, "Band5"))
        Me.pipe1.BlinkColor = System.Drawing.Color.Red
        Me.pipe1.Category = "1PIPE.cat2"
        Me.pipe1.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("pipe1.DebugData"))
        Me.pipe1.FillColor = System.Drawing.Color.Red
        Me.pipe1.FillColorMode = SymbolFactoryNetEngine.FillColorModeOptions.Solid
        Me.pipe1.Location = New System.Drawing.Point(297, -1)
        Me.pipe1.Name = "pipe1"
        Me.pipe1.Size = New System.Drawing.Size(121, 121)
        Me.pipe1.Smoothing = False
        Me.pipe1.SymbolHandle = CType(2078383901, Long)
        Me.pipe1.TabIndex = 24
        Me.pipe1.VisibleAnimationMode = CType(99, Long)
        '
        'tank1
        '
        Me.tank1.AnimationMode = SymbolFactoryNetEngine.AnimationModeOptions.Analog_Cutaway
        Me.tank1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.tank1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.tank1.Band1Breakpoint = 75
        Me.tank1.Band1Color = System.Drawing.Color.Red
        Me.tank1.Band1IntBreakpoint = 75
        Me.tank1.Band1Style = SymbolFactoryNetEngine.CutawayBandStyleOptions.Sharp
        Me.tank1.Band2Breakpoint = 25
        Me.tank1.Band2Color = System.Drawing.Color.Lime
        Me.tank1.Band2IntBreakpoint = 25
        Me.tank1.Band3Breakpoint = 0
        Me.tank1.Band3Color = System.Drawing.Color.Orange
        Me.tank1.Band3IntBreakpoint = 0
        Me.tank1.Band3Style = SymbolFactoryNetEngine.CutawayBandStyleOptions.Sharp
        Me.tank1.Band4Breakpoint = 0
        Me.tank1.Band4Color = System.Drawing.Color.Yellow
        Me.tank1.Band4IntBreakpoint = 0
        Me.tank1.Band4Style = SymbolFactoryNetEngine.CutawayBandStyleOptions.Gradual
        Me.tank1.Band5Color = System.Drawing.Color.Red
        Me.tank1.Band5Style = SymbolFactoryNetEngine.CutawayBandStyleOptions.Gradual
        Me.tank1.BandCount = CType(3, Short)
        Me.tank1.BandsCollection.Add(New SymbolFactoryNetEngine.CutawayBands(75, 75, False, SymbolFactoryNetEngine.CutawayBandStyleOptions.Sharp, System.Drawing.Color.Red, "Band1"))
        Me.tank1.BandsCollection.Add(New SymbolFactoryNetEngine.CutawayBands(25, 25, False, SymbolFactoryNetEngine.CutawayBandStyleOptions.Sharp, System.Drawing.Color.Lime, "Band2"))
        Me.tank1.BandsCollection.Add(New SymbolFactoryNetEngine.CutawayBands(0, 0, False, SymbolFactoryNetEngine.CutawayBandStyleOptions.Sharp, System.Drawing.Color.Orange, "Band3"))
        Me.tank1.BlinkColor = System.Drawing.Color.Red
        Me.tank1.EmptyColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.tank1.FillColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tank1.Level = 0
        Me.tank1.Location = New System.Drawing.Point(80, 56)
        Me.tank1.MultiColorFill = True
        Me.tank1.Name = "tank1"
        Me.tank1.Size = New System.Drawing.Size(96, 80)
        Me.tank1.TabIndex = 20
        Me.tank1.VisibleAnimationMode = CType(99, Long)
        '
        'hScrollBar1
        '
        Me.hScrollBar1.LargeChange = 1
        Me.hScrollBar1.Location = New System.Drawing.Point(208, 176)
        Me.hScrollBar1.Name = "hScrollBar1"
        Me.hScrollBar1.Size = New System.Drawing.Size(216, 40)
        Me.hScrollBar1.TabIndex = 19
        '
        'levelTextBox
        '
        Me.levelTextBox.Enabled = False
        Me.levelTextBox.Location = New System.Drawing.Point(112, 152)
        Me.levelTextBox.Name = "levelTextBox"
        Me.levelTextBox.ReadOnly = True
        Me.levelTextBox.Size = New System.Drawing.Size(32, 20)
        Me.levelTextBox.TabIndex = 18
        Me.levelTextBox.Text = "0"
        '
        'analogDescriptionLabel1
        '
        Me.analogDescriptionLabel1.Location = New System.Drawing.Point(480, 24)
        Me.analogDescriptionLabel1.Name = "analogDescriptionLabel1"
        Me.analogDescriptionLabel1.Size = New System.Drawing.Size(104, 176)
        Me.analogDescriptionLabel1.TabIndex = 17
        Me.analogDescriptionLabel1.Text = resources.GetString("analogDescriptionLabel1.Text")
        '
        'vScrollBar1
        '
        Me.vScrollBar1.LargeChange = 1
        Me.vScrollBar1.Location = New System.Drawing.Point(16, 40)
        Me.vScrollBar1.Name = "vScrollBar1"
        Me.vScrollBar1.Size = New System.Drawing.Size(40, 176)
        Me.vScrollBar1.TabIndex = 16
        Me.vScrollBar1.Value = 100
        '
        'pumpFlowLabel
        '
        Me.pumpFlowLabel.Location = New System.Drawing.Point(208, 152)
        Me.pumpFlowLabel.Name = "pumpFlowLabel"
        Me.pumpFlowLabel.Size = New System.Drawing.Size(88, 16)
        Me.pumpFlowLabel.TabIndex = 15
        Me.pumpFlowLabel.Text = "Pump Flow Rate"
        '
        'levelLabel
        '
        Me.levelLabel.Location = New System.Drawing.Point(16, 24)
        Me.levelLabel.Name = "levelLabel"
        Me.levelLabel.Size = New System.Drawing.Size(40, 16)
        Me.levelLabel.TabIndex = 14
        Me.levelLabel.Text = "Level"
        '
        'standardControl1
        '
        Me.standardControl1.AnalogIntValue1 = CType(0, Short)
        Me.standardControl1.AnalogValue1 = 0
        Me.standardControl1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.standardControl1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.standardControl1.BackColor = System.Drawing.Color.Transparent
        Me.standardControl1.Band1Breakpoint = 0
        Me.standardControl1.Band1Color = System.Drawing.Color.Red
        Me.standardControl1.Band1IntBreakpoint = 0
        Me.standardControl1.Band2Breakpoint = 0
        Me.standardControl1.Band2Color = System.Drawing.Color.Yellow
        Me.standardControl1.Band2IntBreakpoint = 0
        Me.standardControl1.Band3Breakpoint = 0
        Me.standardControl1.Band3Color = System.Drawing.Color.Green
        Me.standardControl1.Band3IntBreakpoint = 0
        Me.standardControl1.Band4Breakpoint = 0
        Me.standardControl1.Band4Color = System.Drawing.Color.Yellow
        Me.standardControl1.Band4IntBreakpoint = 0
        Me.standardControl1.Band5Color = System.Drawing.Color.Red
        Me.standardControl1.BandCount = CType(0, Short)
        Me.standardControl1.BlinkColor = System.Drawing.Color.Red
        Me.standardControl1.Category = "1TANK.cat2"
        Me.standardControl1.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("standardControl1.DebugData"))
        Me.standardControl1.FillColor = System.Drawing.Color.DarkGreen
        Me.standardControl1.Location = New System.Drawing.Point(48, 40)
        Me.standardControl1.Name = "standardControl1"
        Me.standardControl1.Size = New System.Drawing.Size(160, 176)
        Me.standardControl1.SymbolHandle = CType(460587677, Long)
        Me.standardControl1.TabIndex = 13
        Me.standardControl1.VisibleAnimationMode = CType(99, Long)
        '
        'pumpTextbox
        '
        Me.pumpTextbox.Enabled = False
        Me.pumpTextbox.Location = New System.Drawing.Point(288, 96)
        Me.pumpTextbox.Name = "pumpTextbox"
        Me.pumpTextbox.ReadOnly = True
        Me.pumpTextbox.Size = New System.Drawing.Size(32, 20)
        Me.pumpTextbox.TabIndex = 12
        Me.pumpTextbox.Text = "0"
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.discreteDescriptionLabel1)
        Me.groupBox1.Controls.Add(Me.valueLabel)
        Me.groupBox1.Controls.Add(Me.valve)
        Me.groupBox1.Controls.Add(Me.knobLabel)
        Me.groupBox1.Controls.Add(Me.knob1)
        Me.groupBox1.Controls.Add(Me.tankLevel)
        Me.groupBox1.Controls.Add(Me.standardControl2)
        Me.groupBox1.Controls.Add(Me.discreteLabel3)
        Me.groupBox1.Controls.Add(Me.discreteLabel5)
        Me.groupBox1.Controls.Add(Me.discreteLabel4)
        Me.groupBox1.Controls.Add(Me.discreteLabel2)
        Me.groupBox1.Controls.Add(Me.discreteLabel1)
        Me.groupBox1.Controls.Add(Me.momentaryLabel)
        Me.groupBox1.Controls.Add(Me.latchingLabel2)
        Me.groupBox1.Controls.Add(Me.latchingLabel3)
        Me.groupBox1.Controls.Add(Me.latchingLabel4)
        Me.groupBox1.Controls.Add(Me.latchingLabel1)
        Me.groupBox1.Controls.Add(Me.machine1)
        Me.groupBox1.Controls.Add(Me.button5)
        Me.groupBox1.Controls.Add(Me.button4)
        Me.groupBox1.Controls.Add(Me.button3)
        Me.groupBox1.Controls.Add(Me.button2)
        Me.groupBox1.Controls.Add(Me.button1)
        Me.groupBox1.Controls.Add(Me.buttonPressed1)
        Me.groupBox1.Controls.Add(Me.buttonPressed2)
        Me.groupBox1.Controls.Add(Me.buttonPressed3)
        Me.groupBox1.Controls.Add(Me.buttonPressed4)
        Me.groupBox1.Controls.Add(Me.buttonPressed5)
        Me.groupBox1.Location = New System.Drawing.Point(8, 312)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(592, 304)
        Me.groupBox1.TabIndex = 11
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Discrete Color Fill Animation"
        '
        'discreteDescriptionLabel1
        '
        Me.discreteDescriptionLabel1.Location = New System.Drawing.Point(8, 240)
        Me.discreteDescriptionLabel1.Name = "discreteDescriptionLabel1"
        Me.discreteDescriptionLabel1.Size = New System.Drawing.Size(296, 56)
        Me.discreteDescriptionLabel1.TabIndex = 26
        Me.discreteDescriptionLabel1.Text = "Clicking the buttons toggle the DiscreteValue properties.  If more than one is Tr" & _
            "ue, then the state corresponding to the LOWEST numbered DiscreteValue property i" & _
            "s what will be shown."
        '
        'valueLabel
        '
        Me.valueLabel.Location = New System.Drawing.Point(472, 24)
        Me.valueLabel.Name = "valueLabel"
        Me.valueLabel.Size = New System.Drawing.Size(88, 32)
        Me.valueLabel.TabIndex = 25
        Me.valueLabel.Text = "Click to Change Value State"
        Me.valueLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'valve
        '
        Me.valve.AnalogIntValue1 = CType(0, Short)
        Me.valve.AnalogValue1 = 0
        Me.valve.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.valve.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.valve.BackColor = System.Drawing.Color.Transparent
        Me.valve.Band1Breakpoint = 0
        Me.valve.Band1Color = System.Drawing.Color.Red
        Me.valve.Band1IntBreakpoint = 0
        Me.valve.Band2Breakpoint = 0
        Me.valve.Band2Color = System.Drawing.Color.Yellow
        Me.valve.Band2IntBreakpoint = 0
        Me.valve.Band3Breakpoint = 0
        Me.valve.Band3Color = System.Drawing.Color.Green
        Me.valve.Band3IntBreakpoint = 0
        Me.valve.Band4Breakpoint = 0
        Me.valve.Band4Color = System.Drawing.Color.Yellow
        Me.valve.Band4IntBreakpoint = 0
        Me.valve.Band5Color = System.Drawing.Color.Red
        Me.valve.BandCount = CType(0, Short)
        Me.valve.BlinkColor = System.Drawing.Color.Green
        Me.valve.Category = "1VLV.cat2"
        Me.valve.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("valve.DebugData"))
        Me.valve.FillColor = System.Drawing.Color.Red
        Me.valve.FillColorMode = SymbolFactoryNetEngine.FillColorModeOptions.Solid
        Me.valve.Location = New System.Drawing.Point(456, 168)
        Me.valve.Name = "valve"
        Me.valve.Size = New System.Drawing.Size(121, 121)
        Me.valve.SymbolHandle = CType(1380515385, Long)
        Me.valve.TabIndex = 24
        Me.valve.VisibleAnimationMode = CType(99, Long)
        '
        'knobLabel
        '
        Me.knobLabel.Location = New System.Drawing.Point(496, 152)
        Me.knobLabel.Name = "knobLabel"
        Me.knobLabel.Size = New System.Drawing.Size(56, 23)
        Me.knobLabel.TabIndex = 23
        Me.knobLabel.Text = "Closed"
        '
        'knob1
        '
        Me.knob1.AnalogIntValue1 = CType(0, Short)
        Me.knob1.AnalogValue1 = 0
        Me.knob1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.knob1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.knob1.BackColor = System.Drawing.Color.Transparent
        Me.knob1.Band1Breakpoint = 0
        Me.knob1.Band1Color = System.Drawing.Color.Red
        Me.knob1.Band1IntBreakpoint = 0
        Me.knob1.Band2Breakpoint = 0
        Me.knob1.Band2Color = System.Drawing.Color.Yellow
        Me.knob1.Band2IntBreakpoint = 0
        Me.knob1.Band3Breakpoint = 0
        Me.knob1.Band3Color = System.Drawing.Color.Green
        Me.knob1.Band3IntBreakpoint = 0
        Me.knob1.Band4Breakpoint = 0
        Me.knob1.Band4Color = System.Drawing.Color.Yellow
        Me.knob1.Band4IntBreakpoint = 0
        Me.knob1.Band5Color = System.Drawing.Color.Red
        Me.knob1.BandCount = CType(0, Short)
        Me.knob1.BlinkColor = System.Drawing.Color.Red
        Me.knob1.Category = "1Btn.cat2"
        Me.knob1.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("knob1.DebugData"))
        Me.knob1.FillColor = System.Drawing.Color.DarkGreen
        Me.knob1.Location = New System.Drawing.Point(472, 56)
        Me.knob1.Name = "knob1"
        Me.knob1.Size = New System.Drawing.Size(88, 88)
        Me.knob1.SymbolHandle = CType(289529419, Long)
        Me.knob1.TabIndex = 22
        Me.knob1.VisibleAnimationMode = CType(99, Long)
        '
        'tankLevel
        '
        Me.tankLevel.AnimationMode = SymbolFactoryNetEngine.AnimationModeOptions.Discrete_ColorFill
        Me.tankLevel.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.tankLevel.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.tankLevel.Band1Breakpoint = 0
        Me.tankLevel.Band1Color = System.Drawing.Color.Red
        Me.tankLevel.Band1IntBreakpoint = 0
        Me.tankLevel.Band1Style = SymbolFactoryNetEngine.CutawayBandStyleOptions.Sharp
        Me.tankLevel.Band2Breakpoint = 0
        Me.tankLevel.Band2Color = System.Drawing.Color.Lime
        Me.tankLevel.Band2IntBreakpoint = 0
        Me.tankLevel.Band3Breakpoint = 0
        Me.tankLevel.Band3Color = System.Drawing.Color.Yellow
        Me.tankLevel.Band3IntBreakpoint = 0
        Me.tankLevel.Band3Style = SymbolFactoryNetEngine.CutawayBandStyleOptions.Sharp
        Me.tankLevel.Band4Breakpoint = 0
        Me.tankLevel.Band4Color = System.Drawing.Color.Blue
        Me.tankLevel.Band4IntBreakpoint = 0
        Me.tankLevel.Band5Color = System.Drawing.Color.Silver
        Me.tankLevel.Band5Style = SymbolFactoryNetEngine.CutawayBandStyleOptions.Sharp
        Me.tankLevel.BandCount = CType(5, Short)
        Me.tankLevel.BandsCollection.Add(New SymbolFactoryNetEngine.CutawayBands(0, 0, False, SymbolFactoryNetEngine.CutawayBandStyleOptions.Sharp, System.Drawing.Color.Red, "Band1"))
        Me.tankLevel.BandsCollection.Add(New SymbolFactoryNetEngine.CutawayBands(0, 0, False, SymbolFactoryNetEngine.CutawayBandStyleOptions.Sharp, System.Drawing.Color.Lime, "Band2"))
        Me.tankLevel.BandsCollection.Add(New SymbolFactoryNetEngine.CutawayBands(0, 0, False, SymbolFactoryNetEngine.CutawayBandStyleOptions.Sharp, System.Drawing.Color.Yellow, "Band3"))
        Me.tankLevel.BandsCollection.Add(New SymbolFactoryNetEngine.CutawayBands(0, 0, False, SymbolFactoryNetEngine.CutawayBandStyleOptions.Sharp, System.Drawing.Color.Blue, "Band4"))
        Me.tankLevel.BandsCollection.Add(New SymbolFactoryNetEngine.CutawayBands(0, 0, False, SymbolFactoryNetEngine.CutawayBandStyleOptions.Sharp, System.Drawing.Color.Silver, "Band5"))
        Me.tankLevel.BlinkColor = System.Drawing.Color.Red
        Me.tankLevel.EmptyColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.tankLevel.FillColor = System.Drawing.Color.Olive
        Me.tankLevel.Location = New System.Drawing.Point(344, 72)
        Me.tankLevel.Name = "tankLevel"
        Me.tankLevel.Size = New System.Drawing.Size(30, 176)
        Me.tankLevel.TabIndex = 21
        Me.tankLevel.VisibleAnimationMode = CType(99, Long)
        '
        'standardControl2
        '
        Me.standardControl2.AnalogIntValue1 = CType(0, Short)
        Me.standardControl2.AnalogValue1 = 0
        Me.standardControl2.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.standardControl2.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.standardControl2.BackColor = System.Drawing.Color.Transparent
        Me.standardControl2.Band1Breakpoint = 0
        Me.standardControl2.Band1Color = System.Drawing.Color.Red
        Me.standardControl2.Band1IntBreakpoint = 0
        Me.standardControl2.Band2Breakpoint = 0
        Me.standardControl2.Band2Color = System.Drawing.Color.Yellow
        Me.standardControl2.Band2IntBreakpoint = 0
        Me.standardControl2.Band3Breakpoint = 0
        Me.standardControl2.Band3Color = System.Drawing.Color.Green
        Me.standardControl2.Band3IntBreakpoint = 0
        Me.standardControl2.Band4Breakpoint = 0
        Me.standardControl2.Band4Color = System.Drawing.Color.Yellow
        Me.standardControl2.Band4IntBreakpoint = 0
        Me.standardControl2.Band5Color = System.Drawing.Color.Red
        Me.standardControl2.BandCount = CType(0, Short)
        Me.standardControl2.BlinkColor = System.Drawing.Color.Red
        Me.standardControl2.Category = "1TANK.cat2"
        Me.standardControl2.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("standardControl2.DebugData"))
        Me.standardControl2.FillColor = System.Drawing.Color.DarkGreen
        Me.standardControl2.Location = New System.Drawing.Point(272, 16)
        Me.standardControl2.Name = "standardControl2"
        Me.standardControl2.Size = New System.Drawing.Size(176, 256)
        Me.standardControl2.SymbolHandle = CType(1015088368, Long)
        Me.standardControl2.TabIndex = 20
        Me.standardControl2.VisibleAnimationMode = CType(99, Long)
        '
        'discreteLabel3
        '
        Me.discreteLabel3.Location = New System.Drawing.Point(136, 72)
        Me.discreteLabel3.Name = "discreteLabel3"
        Me.discreteLabel3.Size = New System.Drawing.Size(128, 16)
        Me.discreteLabel3.TabIndex = 19
        Me.discreteLabel3.Text = "DiscreteValue3:   False"
        '
        'discreteLabel5
        '
        Me.discreteLabel5.Location = New System.Drawing.Point(136, 120)
        Me.discreteLabel5.Name = "discreteLabel5"
        Me.discreteLabel5.Size = New System.Drawing.Size(128, 16)
        Me.discreteLabel5.TabIndex = 18
        Me.discreteLabel5.Text = "DiscreteValue5:   False"
        '
        'discreteLabel4
        '
        Me.discreteLabel4.Location = New System.Drawing.Point(136, 96)
        Me.discreteLabel4.Name = "discreteLabel4"
        Me.discreteLabel4.Size = New System.Drawing.Size(128, 16)
        Me.discreteLabel4.TabIndex = 17
        Me.discreteLabel4.Text = "DiscreteValue4:   False"
        '
        'discreteLabel2
        '
        Me.discreteLabel2.Location = New System.Drawing.Point(136, 48)
        Me.discreteLabel2.Name = "discreteLabel2"
        Me.discreteLabel2.Size = New System.Drawing.Size(128, 16)
        Me.discreteLabel2.TabIndex = 16
        Me.discreteLabel2.Text = "DiscreteValue2:   False"
        '
        'discreteLabel1
        '
        Me.discreteLabel1.Location = New System.Drawing.Point(136, 24)
        Me.discreteLabel1.Name = "discreteLabel1"
        Me.discreteLabel1.Size = New System.Drawing.Size(128, 16)
        Me.discreteLabel1.TabIndex = 15
        Me.discreteLabel1.Text = "DiscreteValue1:   False"
        '
        'momentaryLabel
        '
        Me.momentaryLabel.Location = New System.Drawing.Point(56, 112)
        Me.momentaryLabel.Name = "momentaryLabel"
        Me.momentaryLabel.Size = New System.Drawing.Size(64, 16)
        Me.momentaryLabel.TabIndex = 14
        Me.momentaryLabel.Text = "Momentary"
        '
        'latchingLabel2
        '
        Me.latchingLabel2.Location = New System.Drawing.Point(56, 72)
        Me.latchingLabel2.Name = "latchingLabel2"
        Me.latchingLabel2.Size = New System.Drawing.Size(48, 16)
        Me.latchingLabel2.TabIndex = 13
        Me.latchingLabel2.Text = "Latching"
        '
        'latchingLabel3
        '
        Me.latchingLabel3.Location = New System.Drawing.Point(56, 152)
        Me.latchingLabel3.Name = "latchingLabel3"
        Me.latchingLabel3.Size = New System.Drawing.Size(48, 16)
        Me.latchingLabel3.TabIndex = 12
        Me.latchingLabel3.Text = "Latching"
        '
        'latchingLabel4
        '
        Me.latchingLabel4.Location = New System.Drawing.Point(56, 192)
        Me.latchingLabel4.Name = "latchingLabel4"
        Me.latchingLabel4.Size = New System.Drawing.Size(48, 16)
        Me.latchingLabel4.TabIndex = 11
        Me.latchingLabel4.Text = "Latching"
        '
        'latchingLabel1
        '
        Me.latchingLabel1.Location = New System.Drawing.Point(56, 24)
        Me.latchingLabel1.Name = "latchingLabel1"
        Me.latchingLabel1.Size = New System.Drawing.Size(48, 16)
        Me.latchingLabel1.TabIndex = 10
        Me.latchingLabel1.Text = "Latching"
        '
        'machine1
        '
        Me.machine1.AnalogIntValue1 = CType(0, Short)
        Me.machine1.AnalogValue1 = 0
        Me.machine1.AnimationMode = SymbolFactoryNetEngine.AnimationModeOptions.Discrete_ColorFill
        Me.machine1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.machine1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.machine1.BackColor = System.Drawing.Color.Transparent
        Me.machine1.Band1Breakpoint = 0
        Me.machine1.Band1Color = System.Drawing.Color.Red
        Me.machine1.Band1IntBreakpoint = 0
        Me.machine1.Band1Style = SymbolFactoryNetEngine.BandStyleOptions.Gradual
        Me.machine1.Band2Breakpoint = 0
        Me.machine1.Band2Color = System.Drawing.Color.Lime
        Me.machine1.Band2IntBreakpoint = 0
        Me.machine1.Band2Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.machine1.Band3Breakpoint = 0
        Me.machine1.Band3Color = System.Drawing.Color.Yellow
        Me.machine1.Band3IntBreakpoint = 0
        Me.machine1.Band3Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.machine1.Band4Breakpoint = 0
        Me.machine1.Band4Color = System.Drawing.Color.Blue
        Me.machine1.Band4IntBreakpoint = 0
        Me.machine1.Band4Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.machine1.Band5Color = System.Drawing.Color.Black
        Me.machine1.Band5Style = SymbolFactoryNetEngine.BandStyleOptions.Sharp
        Me.machine1.BandCount = CType(5, Short)
        Me.machine1.BandsCollection.Add(New SymbolFactoryNetEngine.Band(0, 0, False, SymbolFactoryNetEngine.BandStyleOptions.Gradual, System.Drawing.Color.Red, "Band1"))
        Me.machine1.BandsCollection.Add(New SymbolFactoryNetEngine.Band(0, 0, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Lime, "Band2"))
        Me.machine1.BandsCollection.Add(New SymbolFactoryNetEngine.Band(0, 0, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Yellow, "Band3"))
        Me.machine1.BandsCollection.Add(New SymbolFactoryNetEngine.Band(0, 0, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Blue, "Band4"))
        Me.machine1.BandsCollection.Add(New SymbolFactoryNetEngine.Band(0, 0, False, SymbolFactoryNetEngine.BandStyleOptions.Sharp, System.Drawing.Color.Black, "Band5"))
        Me.machine1.BlinkColor = System.Drawing.Color.Red
        Me.machine1.Category = "1Mach.cat2"
        Me.machine1.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("machine1.DebugData"))
        Me.machine1.FillColor = System.Drawing.Color.DarkGreen
        Me.machine1.Location = New System.Drawing.Point(136, 128)
        Me.machine1.Name = "machine1"
        Me.machine1.Size = New System.Drawing.Size(121, 121)
        Me.machine1.SymbolHandle = CType(371479855, Long)
        Me.machine1.TabIndex = 9
        Me.machine1.VisibleAnimationMode = CType(99, Long)
        '
        'button5
        '
        Me.button5.AnalogIntValue1 = CType(0, Short)
        Me.button5.AnalogValue1 = 0
        Me.button5.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.button5.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.button5.BackColor = System.Drawing.Color.Transparent
        Me.button5.Band1Breakpoint = 0
        Me.button5.Band1Color = System.Drawing.Color.Red
        Me.button5.Band1IntBreakpoint = 0
        Me.button5.Band2Breakpoint = 0
        Me.button5.Band2Color = System.Drawing.Color.Yellow
        Me.button5.Band2IntBreakpoint = 0
        Me.button5.Band3Breakpoint = 0
        Me.button5.Band3Color = System.Drawing.Color.Green
        Me.button5.Band3IntBreakpoint = 0
        Me.button5.Band4Breakpoint = 0
        Me.button5.Band4Color = System.Drawing.Color.Yellow
        Me.button5.Band4IntBreakpoint = 0
        Me.button5.Band5Color = System.Drawing.Color.Red
        Me.button5.BandCount = CType(0, Short)
        Me.button5.BlinkColor = System.Drawing.Color.Red
        Me.button5.Category = "1Btn.cat2"
        Me.button5.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("button5.DebugData"))
        Me.button5.FillColor = System.Drawing.Color.DarkGreen
        Me.button5.Location = New System.Drawing.Point(16, 176)
        Me.button5.Name = "button5"
        Me.button5.Size = New System.Drawing.Size(40, 48)
        Me.button5.SymbolHandle = CType(1396866104, Long)
        Me.button5.TabIndex = 8
        Me.button5.VisibleAnimationMode = CType(99, Long)
        '
        'button4
        '
        Me.button4.AnalogIntValue1 = CType(0, Short)
        Me.button4.AnalogValue1 = 0
        Me.button4.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.button4.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.button4.BackColor = System.Drawing.Color.Transparent
        Me.button4.Band1Breakpoint = 0
        Me.button4.Band1Color = System.Drawing.Color.Red
        Me.button4.Band1IntBreakpoint = 0
        Me.button4.Band2Breakpoint = 0
        Me.button4.Band2Color = System.Drawing.Color.Yellow
        Me.button4.Band2IntBreakpoint = 0
        Me.button4.Band3Breakpoint = 0
        Me.button4.Band3Color = System.Drawing.Color.Green
        Me.button4.Band3IntBreakpoint = 0
        Me.button4.Band4Breakpoint = 0
        Me.button4.Band4Color = System.Drawing.Color.Yellow
        Me.button4.Band4IntBreakpoint = 0
        Me.button4.Band5Color = System.Drawing.Color.Red
        Me.button4.BandCount = CType(0, Short)
        Me.button4.BlinkColor = System.Drawing.Color.Red
        Me.button4.Category = "1Btn.cat2"
        Me.button4.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("button4.DebugData"))
        Me.button4.FillColor = System.Drawing.Color.DarkGreen
        Me.button4.Location = New System.Drawing.Point(16, 136)
        Me.button4.Name = "button4"
        Me.button4.Size = New System.Drawing.Size(40, 48)
        Me.button4.SymbolHandle = CType(1324691212, Long)
        Me.button4.TabIndex = 7
        Me.button4.VisibleAnimationMode = CType(99, Long)
        '
        'button3
        '
        Me.button3.AnalogIntValue1 = CType(0, Short)
        Me.button3.AnalogValue1 = 0
        Me.button3.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.button3.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.button3.BackColor = System.Drawing.Color.Transparent
        Me.button3.Band1Breakpoint = 0
        Me.button3.Band1Color = System.Drawing.Color.Red
        Me.button3.Band1IntBreakpoint = 0
        Me.button3.Band2Breakpoint = 0
        Me.button3.Band2Color = System.Drawing.Color.Yellow
        Me.button3.Band2IntBreakpoint = 0
        Me.button3.Band3Breakpoint = 0
        Me.button3.Band3Color = System.Drawing.Color.Green
        Me.button3.Band3IntBreakpoint = 0
        Me.button3.Band4Breakpoint = 0
        Me.button3.Band4Color = System.Drawing.Color.Yellow
        Me.button3.Band4IntBreakpoint = 0
        Me.button3.Band5Color = System.Drawing.Color.Red
        Me.button3.BandCount = CType(0, Short)
        Me.button3.BlinkColor = System.Drawing.Color.Red
        Me.button3.Category = "1Btn.cat2"
        Me.button3.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("button3.DebugData"))
        Me.button3.FillColor = System.Drawing.Color.DarkGreen
        Me.button3.Location = New System.Drawing.Point(16, 96)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(40, 48)
        Me.button3.SymbolHandle = CType(1704020885, Long)
        Me.button3.TabIndex = 6
        Me.button3.VisibleAnimationMode = CType(99, Long)
        '
        'button2
        '
        Me.button2.AnalogIntValue1 = CType(0, Short)
        Me.button2.AnalogValue1 = 0
        Me.button2.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.button2.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.button2.BackColor = System.Drawing.Color.Transparent
        Me.button2.Band1Breakpoint = 0
        Me.button2.Band1Color = System.Drawing.Color.Red
        Me.button2.Band1IntBreakpoint = 0
        Me.button2.Band2Breakpoint = 0
        Me.button2.Band2Color = System.Drawing.Color.Yellow
        Me.button2.Band2IntBreakpoint = 0
        Me.button2.Band3Breakpoint = 0
        Me.button2.Band3Color = System.Drawing.Color.Green
        Me.button2.Band3IntBreakpoint = 0
        Me.button2.Band4Breakpoint = 0
        Me.button2.Band4Color = System.Drawing.Color.Yellow
        Me.button2.Band4IntBreakpoint = 0
        Me.button2.Band5Color = System.Drawing.Color.Red
        Me.button2.BandCount = CType(0, Short)
        Me.button2.BlinkColor = System.Drawing.Color.Red
        Me.button2.Category = "1Btn.cat2"
        Me.button2.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("button2.DebugData"))
        Me.button2.FillColor = System.Drawing.Color.DarkGreen
        Me.button2.Location = New System.Drawing.Point(16, 56)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(40, 48)
        Me.button2.SymbolHandle = CType(1986299464, Long)
        Me.button2.TabIndex = 5
        Me.button2.VisibleAnimationMode = CType(99, Long)
        '
        'button1
        '
        Me.button1.AnalogIntValue1 = CType(0, Short)
        Me.button1.AnalogValue1 = 0
        Me.button1.AnimationMode = SymbolFactoryNetEngine.AnimationModeOptions.Analog_Cutaway
        Me.button1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.button1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.button1.BackColor = System.Drawing.Color.Transparent
        Me.button1.Band1Breakpoint = 0
        Me.button1.Band1Color = System.Drawing.Color.Red
        Me.button1.Band1IntBreakpoint = 0
        Me.button1.Band2Breakpoint = 0
        Me.button1.Band2Color = System.Drawing.Color.Yellow
        Me.button1.Band2IntBreakpoint = 0
        Me.button1.Band3Breakpoint = 0
        Me.button1.Band3Color = System.Drawing.Color.Green
        Me.button1.Band3IntBreakpoint = 0
        Me.button1.Band4Breakpoint = 0
        Me.button1.Band4Color = System.Drawing.Color.Yellow
        Me.button1.Band4IntBreakpoint = 0
        Me.button1.Band5Color = System.Drawing.Color.Red
        Me.button1.BandCount = CType(0, Short)
        Me.button1.BlinkColor = System.Drawing.Color.Red
        Me.button1.Category = "1Btn.cat2"
        Me.button1.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("button1.DebugData"))
        Me.button1.FillColor = System.Drawing.Color.DarkGreen
        Me.button1.Location = New System.Drawing.Point(16, 16)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(40, 40)
        Me.button1.SymbolHandle = CType(1753925452, Long)
        Me.button1.TabIndex = 4
        Me.button1.VisibleAnimationMode = CType(99, Long)
        '
        'buttonPressed1
        '
        Me.buttonPressed1.AnalogIntValue1 = CType(0, Short)
        Me.buttonPressed1.AnalogValue1 = 0
        Me.buttonPressed1.AnimationMode = SymbolFactoryNetEngine.AnimationModeOptions.Analog_Cutaway
        Me.buttonPressed1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.buttonPressed1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.buttonPressed1.BackColor = System.Drawing.Color.Transparent
        Me.buttonPressed1.Band1Breakpoint = 0
        Me.buttonPressed1.Band1Color = System.Drawing.Color.Red
        Me.buttonPressed1.Band1IntBreakpoint = 0
        Me.buttonPressed1.Band2Breakpoint = 0
        Me.buttonPressed1.Band2Color = System.Drawing.Color.Yellow
        Me.buttonPressed1.Band2IntBreakpoint = 0
        Me.buttonPressed1.Band3Breakpoint = 0
        Me.buttonPressed1.Band3Color = System.Drawing.Color.Green
        Me.buttonPressed1.Band3IntBreakpoint = 0
        Me.buttonPressed1.Band4Breakpoint = 0
        Me.buttonPressed1.Band4Color = System.Drawing.Color.Yellow
        Me.buttonPressed1.Band4IntBreakpoint = 0
        Me.buttonPressed1.Band5Color = System.Drawing.Color.Red
        Me.buttonPressed1.BandCount = CType(0, Short)
        Me.buttonPressed1.BlinkColor = System.Drawing.Color.Red
        Me.buttonPressed1.Category = "1Btn.cat2"
        Me.buttonPressed1.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("buttonPressed1.DebugData"))
        Me.buttonPressed1.FillColor = System.Drawing.Color.DarkGreen
        Me.buttonPressed1.Location = New System.Drawing.Point(16, 16)
        Me.buttonPressed1.Name = "buttonPressed1"
        Me.buttonPressed1.Size = New System.Drawing.Size(40, 40)
        Me.buttonPressed1.SymbolHandle = CType(1911691174, Long)
        Me.buttonPressed1.TabIndex = 27
        Me.buttonPressed1.VisibleAnimationMode = CType(99, Long)
        '
        'buttonPressed2
        '
        Me.buttonPressed2.AnalogIntValue1 = CType(0, Short)
        Me.buttonPressed2.AnalogValue1 = 0
        Me.buttonPressed2.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.buttonPressed2.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.buttonPressed2.BackColor = System.Drawing.Color.Transparent
        Me.buttonPressed2.Band1Breakpoint = 0
        Me.buttonPressed2.Band1Color = System.Drawing.Color.Red
        Me.buttonPressed2.Band1IntBreakpoint = 0
        Me.buttonPressed2.Band2Breakpoint = 0
        Me.buttonPressed2.Band2Color = System.Drawing.Color.Yellow
        Me.buttonPressed2.Band2IntBreakpoint = 0
        Me.buttonPressed2.Band3Breakpoint = 0
        Me.buttonPressed2.Band3Color = System.Drawing.Color.Green
        Me.buttonPressed2.Band3IntBreakpoint = 0
        Me.buttonPressed2.Band4Breakpoint = 0
        Me.buttonPressed2.Band4Color = System.Drawing.Color.Yellow
        Me.buttonPressed2.Band4IntBreakpoint = 0
        Me.buttonPressed2.Band5Color = System.Drawing.Color.Red
        Me.buttonPressed2.BandCount = CType(0, Short)
        Me.buttonPressed2.BlinkColor = System.Drawing.Color.Red
        Me.buttonPressed2.Category = "1Btn.cat2"
        Me.buttonPressed2.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("buttonPressed2.DebugData"))
        Me.buttonPressed2.FillColor = System.Drawing.Color.DarkGreen
        Me.buttonPressed2.Location = New System.Drawing.Point(16, 56)
        Me.buttonPressed2.Name = "buttonPressed2"
        Me.buttonPressed2.Size = New System.Drawing.Size(40, 48)
        Me.buttonPressed2.SymbolHandle = CType(834587014, Long)
        Me.buttonPressed2.TabIndex = 28
        Me.buttonPressed2.VisibleAnimationMode = CType(99, Long)
        '
        'buttonPressed3
        '
        Me.buttonPressed3.AnalogIntValue1 = CType(0, Short)
        Me.buttonPressed3.AnalogValue1 = 0
        Me.buttonPressed3.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.buttonPressed3.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.buttonPressed3.BackColor = System.Drawing.Color.Transparent
        Me.buttonPressed3.Band1Breakpoint = 0
        Me.buttonPressed3.Band1Color = System.Drawing.Color.Red
        Me.buttonPressed3.Band1IntBreakpoint = 0
        Me.buttonPressed3.Band2Breakpoint = 0
        Me.buttonPressed3.Band2Color = System.Drawing.Color.Yellow
        Me.buttonPressed3.Band2IntBreakpoint = 0
        Me.buttonPressed3.Band3Breakpoint = 0
        Me.buttonPressed3.Band3Color = System.Drawing.Color.Green
        Me.buttonPressed3.Band3IntBreakpoint = 0
        Me.buttonPressed3.Band4Breakpoint = 0
        Me.buttonPressed3.Band4Color = System.Drawing.Color.Yellow
        Me.buttonPressed3.Band4IntBreakpoint = 0
        Me.buttonPressed3.Band5Color = System.Drawing.Color.Red
        Me.buttonPressed3.BandCount = CType(0, Short)
        Me.buttonPressed3.BlinkColor = System.Drawing.Color.Red
        Me.buttonPressed3.Category = "1Btn.cat2"
        Me.buttonPressed3.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("buttonPressed3.DebugData"))
        Me.buttonPressed3.FillColor = System.Drawing.Color.DarkGreen
        Me.buttonPressed3.Location = New System.Drawing.Point(16, 96)
        Me.buttonPressed3.Name = "buttonPressed3"
        Me.buttonPressed3.Size = New System.Drawing.Size(40, 48)
        Me.buttonPressed3.SymbolHandle = CType(413306259, Long)
        Me.buttonPressed3.TabIndex = 29
        Me.buttonPressed3.VisibleAnimationMode = CType(99, Long)
        '
        'buttonPressed4
        '
        Me.buttonPressed4.AnalogIntValue1 = CType(0, Short)
        Me.buttonPressed4.AnalogValue1 = 0
        Me.buttonPressed4.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.buttonPressed4.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.buttonPressed4.BackColor = System.Drawing.Color.Transparent
        Me.buttonPressed4.Band1Breakpoint = 0
        Me.buttonPressed4.Band1Color = System.Drawing.Color.Red
        Me.buttonPressed4.Band1IntBreakpoint = 0
        Me.buttonPressed4.Band2Breakpoint = 0
        Me.buttonPressed4.Band2Color = System.Drawing.Color.Yellow
        Me.buttonPressed4.Band2IntBreakpoint = 0
        Me.buttonPressed4.Band3Breakpoint = 0
        Me.buttonPressed4.Band3Color = System.Drawing.Color.Green
        Me.buttonPressed4.Band3IntBreakpoint = 0
        Me.buttonPressed4.Band4Breakpoint = 0
        Me.buttonPressed4.Band4Color = System.Drawing.Color.Yellow
        Me.buttonPressed4.Band4IntBreakpoint = 0
        Me.buttonPressed4.Band5Color = System.Drawing.Color.Red
        Me.buttonPressed4.BandCount = CType(0, Short)
        Me.buttonPressed4.BlinkColor = System.Drawing.Color.Red
        Me.buttonPressed4.Category = "1Btn.cat2"
        Me.buttonPressed4.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("buttonPressed4.DebugData"))
        Me.buttonPressed4.FillColor = System.Drawing.Color.DarkGreen
        Me.buttonPressed4.Location = New System.Drawing.Point(16, 136)
        Me.buttonPressed4.Name = "buttonPressed4"
        Me.buttonPressed4.Size = New System.Drawing.Size(40, 48)
        Me.buttonPressed4.SymbolHandle = CType(1962370212, Long)
        Me.buttonPressed4.TabIndex = 30
        Me.buttonPressed4.VisibleAnimationMode = CType(99, Long)
        '
        'buttonPressed5
        '
        Me.buttonPressed5.AnalogIntValue1 = CType(0, Short)
        Me.buttonPressed5.AnalogValue1 = 0
        Me.buttonPressed5.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.buttonPressed5.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.buttonPressed5.BackColor = System.Drawing.Color.Transparent
        Me.buttonPressed5.Band1Breakpoint = 0
        Me.buttonPressed5.Band1Color = System.Drawing.Color.Red
        Me.buttonPressed5.Band1IntBreakpoint = 0
        Me.buttonPressed5.Band2Breakpoint = 0
        Me.buttonPressed5.Band2Color = System.Drawing.Color.Yellow
        Me.buttonPressed5.Band2IntBreakpoint = 0
        Me.buttonPressed5.Band3Breakpoint = 0
        Me.buttonPressed5.Band3Color = System.Drawing.Color.Green
        Me.buttonPressed5.Band3IntBreakpoint = 0
        Me.buttonPressed5.Band4Breakpoint = 0
        Me.buttonPressed5.Band4Color = System.Drawing.Color.Yellow
        Me.buttonPressed5.Band4IntBreakpoint = 0
        Me.buttonPressed5.Band5Color = System.Drawing.Color.Red
        Me.buttonPressed5.BandCount = CType(0, Short)
        Me.buttonPressed5.BlinkColor = System.Drawing.Color.Red
        Me.buttonPressed5.Category = "1Btn.cat2"
        Me.buttonPressed5.DebugData = New SymbolFactoryDotNet.DebugClass(resources.GetString("buttonPressed5.DebugData"))
        Me.buttonPressed5.FillColor = System.Drawing.Color.DarkGreen
        Me.buttonPressed5.Location = New System.Drawing.Point(16, 176)
        Me.buttonPressed5.Name = "buttonPressed5"
        Me.buttonPressed5.Size = New System.Drawing.Size(40, 48)
        Me.buttonPressed5.SymbolHandle = CType(697674577, Long)
        Me.buttonPressed5.TabIndex = 31
        Me.buttonPressed5.VisibleAnimationMode = CType(99, Long)
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(616, 622)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.analogDemoGroupbox)
        Me.Controls.Add(Me.introLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Symbol Factory Animation Example"
        Me.analogDemoGroupbox.ResumeLayout(False)
        Me.analogDemoGroupbox.PerformLayout()
        CType(Me.pump, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pipe3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pipe2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pipe1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tank1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.standardControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox1.ResumeLayout(False)
        CType(Me.valve, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.knob1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tankLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.standardControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.machine1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.button5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.button4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.button3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.button2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.button1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.buttonPressed1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.buttonPressed2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.buttonPressed3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.buttonPressed4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.buttonPressed5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
