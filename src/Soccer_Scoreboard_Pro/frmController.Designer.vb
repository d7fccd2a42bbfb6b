Imports MD.LED

Namespace Soccer_Scoreboard_Pro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmController
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmController))
        Me.lednSavesH = New MD.LED.LEDNumber
        Me.lednShotsV = New MD.LED.LEDNumber
        Me.lblSavesVisitor = New System.Windows.Forms.Label
        Me.lblSavesHome = New System.Windows.Forms.Label
        Me.picScoreboard = New System.Windows.Forms.PictureBox
        Me.lblCornerKicksHome = New System.Windows.Forms.Label
        Me.lblCornerKicksVisitor = New System.Windows.Forms.Label
        Me.lednCkV = New MD.LED.LEDNumber
        Me.lednCkH = New MD.LED.LEDNumber
        Me.lblShotsVisitor = New System.Windows.Forms.Label
        Me.lblShotsHome = New System.Windows.Forms.Label
        Me.lednSavesV = New MD.LED.LEDNumber
        Me.lednShotsH = New MD.LED.LEDNumber
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.picTeamLogoVisitor = New System.Windows.Forms.PictureBox
        Me.lblTeamNameVisitor = New System.Windows.Forms.Label
        Me.picTeamLogoHome = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblTeamNameHome = New System.Windows.Forms.Label
        Me.lblCreatedBy = New System.Windows.Forms.Label
        Me.lednPeriod = New MD.LED.LEDNumber
        Me.lednScoreVisitor = New MD.LED.LEDNumber
        Me.lednScoreHome = New MD.LED.LEDNumber
        Me.tmrClocks = New System.Windows.Forms.Timer(Me.components)
        Me.tmrReg = New System.Windows.Forms.Timer(Me.components)
        Me.ledtPeriodTime = New MD.LED.LEDTime
        Me.MyHighlight = New MD.Common.Highlight
        Me.shpInner = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.shpOuter = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.tsPeriodTime = New MD.Options.TimeSelect
        Me.btnPeriodStartStop = New System.Windows.Forms.Button
        Me.btnPeriodReset = New System.Windows.Forms.Button
        Me.btnPeriodSet = New System.Windows.Forms.Button
        Me.btnGameClock = New System.Windows.Forms.Button
        Me.btnScoreHomePlus1 = New System.Windows.Forms.Button
        Me.btnScoreVisitorPlus1 = New System.Windows.Forms.Button
        Me.btnShotsHomePlus1 = New System.Windows.Forms.Button
        Me.btnShotsVisitorPlus1 = New System.Windows.Forms.Button
        Me.btnCkVisitorPlus1 = New System.Windows.Forms.Button
        Me.btnCkHomePlus1 = New System.Windows.Forms.Button
        Me.btnSavesHomePlus1 = New System.Windows.Forms.Button
        Me.btnSavesVisitorPlus1 = New System.Windows.Forms.Button
        Me.btnPeriodPlus1 = New System.Windows.Forms.Button
        Me.btnPeriodMinus1 = New System.Windows.Forms.Button
        Me.btnNewGame = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnOptions = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnScoreHomeMinus1 = New System.Windows.Forms.Button
        Me.btnScoreVisitorMinus1 = New System.Windows.Forms.Button
        Me.btnSavesVisitorMinus1 = New System.Windows.Forms.Button
        Me.btnSavesHomeMinus1 = New System.Windows.Forms.Button
        Me.btnCkHomeMinus1 = New System.Windows.Forms.Button
        Me.btnCkVisitorMinus1 = New System.Windows.Forms.Button
        Me.btnShotsVisitorMinus1 = New System.Windows.Forms.Button
        Me.btnShotsHomeMinus1 = New System.Windows.Forms.Button
        Me.btnBuzzer = New System.Windows.Forms.Button
        Me.lblTimeout = New System.Windows.Forms.Label
        Me.btnTimeOut = New System.Windows.Forms.Button
        CType(Me.picScoreboard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTeamLogoVisitor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTeamLogoHome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lednSavesH
        '
        Me.lednSavesH.BackColor = System.Drawing.Color.Black
        Me.lednSavesH.DigitType = MD.LED.LEDTypeEnum.Segments
        Me.lednSavesH.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednSavesH.FontSize = 60
        Me.lednSavesH.ForeColor = System.Drawing.Color.Yellow
        Me.lednSavesH.Location = New System.Drawing.Point(320, 384)
        Me.lednSavesH.MaxValue = CType(99, Long)
        Me.lednSavesH.Name = "lednSavesH"
        Me.lednSavesH.PaddingHoriz = 4
        Me.lednSavesH.PaddingVertical = 4
        Me.lednSavesH.Size = New System.Drawing.Size(82, 68)
        Me.lednSavesH.Spacing = 8
        Me.lednSavesH.TabIndex = 6
        Me.lednSavesH.Text = "25"
        '
        'lednShotsV
        '
        Me.lednShotsV.BackColor = System.Drawing.Color.Black
        Me.lednShotsV.DigitType = MD.LED.LEDTypeEnum.Segments
        Me.lednShotsV.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednShotsV.FontSize = 60
        Me.lednShotsV.ForeColor = System.Drawing.Color.Yellow
        Me.lednShotsV.Location = New System.Drawing.Point(551, 384)
        Me.lednShotsV.MaxValue = CType(99, Long)
        Me.lednShotsV.Name = "lednShotsV"
        Me.lednShotsV.PaddingHoriz = 4
        Me.lednShotsV.PaddingVertical = 4
        Me.lednShotsV.Size = New System.Drawing.Size(82, 68)
        Me.lednShotsV.Spacing = 8
        Me.lednShotsV.TabIndex = 7
        Me.lednShotsV.Text = "43"
        '
        'lblSavesVisitor
        '
        Me.lblSavesVisitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSavesVisitor.ForeColor = System.Drawing.Color.White
        Me.lblSavesVisitor.Location = New System.Drawing.Point(778, 344)
        Me.lblSavesVisitor.Name = "lblSavesVisitor"
        Me.lblSavesVisitor.Size = New System.Drawing.Size(148, 34)
        Me.lblSavesVisitor.TabIndex = 59
        Me.lblSavesVisitor.Text = "Saves"
        Me.lblSavesVisitor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblSavesVisitor.UseMnemonic = False
        '
        'lblSavesHome
        '
        Me.lblSavesHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSavesHome.ForeColor = System.Drawing.Color.White
        Me.lblSavesHome.Location = New System.Drawing.Point(320, 344)
        Me.lblSavesHome.Name = "lblSavesHome"
        Me.lblSavesHome.Size = New System.Drawing.Size(148, 34)
        Me.lblSavesHome.TabIndex = 58
        Me.lblSavesHome.Text = "Saves"
        Me.lblSavesHome.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblSavesHome.UseMnemonic = False
        '
        'picScoreboard
        '
        Me.picScoreboard.Location = New System.Drawing.Point(249, 225)
        Me.picScoreboard.Name = "picScoreboard"
        Me.picScoreboard.Size = New System.Drawing.Size(200, 75)
        Me.picScoreboard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picScoreboard.TabIndex = 57
        Me.picScoreboard.TabStop = False
        '
        'lblCornerKicksHome
        '
        Me.lblCornerKicksHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCornerKicksHome.ForeColor = System.Drawing.Color.White
        Me.lblCornerKicksHome.Location = New System.Drawing.Point(194, 344)
        Me.lblCornerKicksHome.Name = "lblCornerKicksHome"
        Me.lblCornerKicksHome.Size = New System.Drawing.Size(107, 34)
        Me.lblCornerKicksHome.TabIndex = 56
        Me.lblCornerKicksHome.Text = "C/K"
        Me.lblCornerKicksHome.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblCornerKicksHome.UseMnemonic = False
        '
        'lblCornerKicksVisitor
        '
        Me.lblCornerKicksVisitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCornerKicksVisitor.ForeColor = System.Drawing.Color.White
        Me.lblCornerKicksVisitor.Location = New System.Drawing.Point(652, 344)
        Me.lblCornerKicksVisitor.Name = "lblCornerKicksVisitor"
        Me.lblCornerKicksVisitor.Size = New System.Drawing.Size(107, 34)
        Me.lblCornerKicksVisitor.TabIndex = 55
        Me.lblCornerKicksVisitor.Text = "C/K"
        Me.lblCornerKicksVisitor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblCornerKicksVisitor.UseMnemonic = False
        '
        'lednCkV
        '
        Me.lednCkV.BackColor = System.Drawing.Color.Black
        Me.lednCkV.DigitType = MD.LED.LEDTypeEnum.Segments
        Me.lednCkV.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednCkV.FontSize = 60
        Me.lednCkV.ForeColor = System.Drawing.Color.Yellow
        Me.lednCkV.Location = New System.Drawing.Point(718, 384)
        Me.lednCkV.MaxValue = CType(9, Long)
        Me.lednCkV.Name = "lednCkV"
        Me.lednCkV.PaddingHoriz = 4
        Me.lednCkV.PaddingVertical = 4
        Me.lednCkV.Size = New System.Drawing.Size(41, 68)
        Me.lednCkV.Spacing = 8
        Me.lednCkV.TabIndex = 8
        Me.lednCkV.Text = "0"
        '
        'lednCkH
        '
        Me.lednCkH.BackColor = System.Drawing.Color.Black
        Me.lednCkH.DigitType = MD.LED.LEDTypeEnum.Segments
        Me.lednCkH.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednCkH.FontSize = 60
        Me.lednCkH.ForeColor = System.Drawing.Color.Yellow
        Me.lednCkH.Location = New System.Drawing.Point(194, 384)
        Me.lednCkH.MaxValue = CType(9, Long)
        Me.lednCkH.Name = "lednCkH"
        Me.lednCkH.PaddingHoriz = 4
        Me.lednCkH.PaddingVertical = 4
        Me.lednCkH.Size = New System.Drawing.Size(41, 68)
        Me.lednCkH.Spacing = 8
        Me.lednCkH.TabIndex = 5
        Me.lednCkH.Text = "0"
        '
        'lblShotsVisitor
        '
        Me.lblShotsVisitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShotsVisitor.ForeColor = System.Drawing.Color.White
        Me.lblShotsVisitor.Location = New System.Drawing.Point(485, 344)
        Me.lblShotsVisitor.Name = "lblShotsVisitor"
        Me.lblShotsVisitor.Size = New System.Drawing.Size(148, 34)
        Me.lblShotsVisitor.TabIndex = 54
        Me.lblShotsVisitor.Text = "Shots"
        Me.lblShotsVisitor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblShotsVisitor.UseMnemonic = False
        '
        'lblShotsHome
        '
        Me.lblShotsHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShotsHome.ForeColor = System.Drawing.Color.White
        Me.lblShotsHome.Location = New System.Drawing.Point(27, 344)
        Me.lblShotsHome.Name = "lblShotsHome"
        Me.lblShotsHome.Size = New System.Drawing.Size(148, 34)
        Me.lblShotsHome.TabIndex = 53
        Me.lblShotsHome.Text = "Shots"
        Me.lblShotsHome.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblShotsHome.UseMnemonic = False
        '
        'lednSavesV
        '
        Me.lednSavesV.BackColor = System.Drawing.Color.Black
        Me.lednSavesV.DigitType = MD.LED.LEDTypeEnum.Segments
        Me.lednSavesV.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednSavesV.FontSize = 60
        Me.lednSavesV.ForeColor = System.Drawing.Color.Yellow
        Me.lednSavesV.Location = New System.Drawing.Point(844, 384)
        Me.lednSavesV.MaxValue = CType(99, Long)
        Me.lednSavesV.Name = "lednSavesV"
        Me.lednSavesV.PaddingHoriz = 4
        Me.lednSavesV.PaddingVertical = 4
        Me.lednSavesV.Size = New System.Drawing.Size(82, 68)
        Me.lednSavesV.Spacing = 8
        Me.lednSavesV.TabIndex = 9
        Me.lednSavesV.Text = "25"
        '
        'lednShotsH
        '
        Me.lednShotsH.BackColor = System.Drawing.Color.Black
        Me.lednShotsH.DigitType = MD.LED.LEDTypeEnum.Segments
        Me.lednShotsH.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednShotsH.FontSize = 60
        Me.lednShotsH.ForeColor = System.Drawing.Color.Yellow
        Me.lednShotsH.Location = New System.Drawing.Point(27, 384)
        Me.lednShotsH.MaxValue = CType(99, Long)
        Me.lednShotsH.Name = "lednShotsH"
        Me.lednShotsH.PaddingHoriz = 4
        Me.lednShotsH.PaddingVertical = 4
        Me.lednShotsH.Size = New System.Drawing.Size(82, 68)
        Me.lednShotsH.Spacing = 8
        Me.lednShotsH.TabIndex = 4
        Me.lednShotsH.Text = "43"
        '
        'lblPeriod
        '
        Me.lblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriod.ForeColor = System.Drawing.Color.White
        Me.lblPeriod.Location = New System.Drawing.Point(463, 244)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(120, 36)
        Me.lblPeriod.TabIndex = 45
        Me.lblPeriod.Text = "Periodg"
        Me.lblPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPeriod.UseMnemonic = False
        '
        'picTeamLogoVisitor
        '
        Me.picTeamLogoVisitor.Location = New System.Drawing.Point(785, 64)
        Me.picTeamLogoVisitor.Name = "picTeamLogoVisitor"
        Me.picTeamLogoVisitor.Size = New System.Drawing.Size(141, 145)
        Me.picTeamLogoVisitor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTeamLogoVisitor.TabIndex = 51
        Me.picTeamLogoVisitor.TabStop = False
        '
        'lblTeamNameVisitor
        '
        Me.lblTeamNameVisitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTeamNameVisitor.ForeColor = System.Drawing.Color.White
        Me.lblTeamNameVisitor.Location = New System.Drawing.Point(785, 212)
        Me.lblTeamNameVisitor.Name = "lblTeamNameVisitor"
        Me.lblTeamNameVisitor.Size = New System.Drawing.Size(141, 36)
        Me.lblTeamNameVisitor.TabIndex = 50
        Me.lblTeamNameVisitor.Text = "Team 1 Kicks g"
        Me.lblTeamNameVisitor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTeamNameVisitor.UseMnemonic = False
        '
        'picTeamLogoHome
        '
        Me.picTeamLogoHome.Location = New System.Drawing.Point(27, 64)
        Me.picTeamLogoHome.Name = "picTeamLogoHome"
        Me.picTeamLogoHome.Size = New System.Drawing.Size(141, 145)
        Me.picTeamLogoHome.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTeamLogoHome.TabIndex = 49
        Me.picTeamLogoHome.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(8, 2)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(937, 46)
        Me.lblTitle.TabIndex = 48
        Me.lblTitle.Text = "Lakeviewg Sports Arena"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTitle.UseMnemonic = False
        '
        'lblTeamNameHome
        '
        Me.lblTeamNameHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTeamNameHome.ForeColor = System.Drawing.Color.White
        Me.lblTeamNameHome.Location = New System.Drawing.Point(27, 212)
        Me.lblTeamNameHome.Name = "lblTeamNameHome"
        Me.lblTeamNameHome.Size = New System.Drawing.Size(141, 36)
        Me.lblTeamNameHome.TabIndex = 44
        Me.lblTeamNameHome.Text = "Team 1 Kicks g"
        Me.lblTeamNameHome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTeamNameHome.UseMnemonic = False
        '
        'lblCreatedBy
        '
        Me.lblCreatedBy.AutoSize = True
        Me.lblCreatedBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreatedBy.ForeColor = System.Drawing.Color.White
        Me.lblCreatedBy.Location = New System.Drawing.Point(373, 311)
        Me.lblCreatedBy.Name = "lblCreatedBy"
        Me.lblCreatedBy.Size = New System.Drawing.Size(206, 20)
        Me.lblCreatedBy.TabIndex = 42
        Me.lblCreatedBy.Text = "www.sportdisplay.example"
        Me.lblCreatedBy.UseMnemonic = False
        '
        'lednPeriod
        '
        Me.lednPeriod.BackColor = System.Drawing.Color.Black
        Me.lednPeriod.DigitType = MD.LED.LEDTypeEnum.Segments
        Me.lednPeriod.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednPeriod.FontSize = 70
        Me.lednPeriod.ForeColor = System.Drawing.Color.Yellow
        Me.lednPeriod.Location = New System.Drawing.Point(589, 225)
        Me.lednPeriod.MaxValue = CType(9, Long)
        Me.lednPeriod.Name = "lednPeriod"
        Me.lednPeriod.PaddingHoriz = 5
        Me.lednPeriod.PaddingVertical = 5
        Me.lednPeriod.Size = New System.Drawing.Size(49, 80)
        Me.lednPeriod.Spacing = 12
        Me.lednPeriod.TabIndex = 2
        Me.lednPeriod.Text = "9"
        '
        'lednScoreVisitor
        '
        Me.lednScoreVisitor.BackColor = System.Drawing.Color.Black
        Me.lednScoreVisitor.DigitType = MD.LED.LEDTypeEnum.Segments
        Me.lednScoreVisitor.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednScoreVisitor.FontSize = 70
        Me.lednScoreVisitor.ForeColor = System.Drawing.Color.Yellow
        Me.lednScoreVisitor.Location = New System.Drawing.Point(805, 254)
        Me.lednScoreVisitor.MaxValue = CType(99, Long)
        Me.lednScoreVisitor.Name = "lednScoreVisitor"
        Me.lednScoreVisitor.PaddingHoriz = 5
        Me.lednScoreVisitor.PaddingVertical = 5
        Me.lednScoreVisitor.Size = New System.Drawing.Size(100, 80)
        Me.lednScoreVisitor.Spacing = 12
        Me.lednScoreVisitor.TabIndex = 3
        Me.lednScoreVisitor.Text = "88"
        '
        'lednScoreHome
        '
        Me.lednScoreHome.BackColor = System.Drawing.Color.Black
        Me.lednScoreHome.DigitType = MD.LED.LEDTypeEnum.Segments
        Me.lednScoreHome.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lednScoreHome.FontSize = 70
        Me.lednScoreHome.ForeColor = System.Drawing.Color.Yellow
        Me.lednScoreHome.Location = New System.Drawing.Point(47, 254)
        Me.lednScoreHome.MaxValue = CType(99, Long)
        Me.lednScoreHome.Name = "lednScoreHome"
        Me.lednScoreHome.PaddingHoriz = 5
        Me.lednScoreHome.PaddingVertical = 5
        Me.lednScoreHome.Size = New System.Drawing.Size(100, 80)
        Me.lednScoreHome.Spacing = 12
        Me.lednScoreHome.TabIndex = 1
        Me.lednScoreHome.Text = "88"
        '
        'tmrClocks
        '
        Me.tmrClocks.Enabled = True
        Me.tmrClocks.Interval = 50
        '
        'tmrReg
        '
        Me.tmrReg.Interval = 240000
        '
        'ledtPeriodTime
        '
        Me.ledtPeriodTime.BackColor = System.Drawing.Color.Black
        Me.ledtPeriodTime.DigitType = MD.LED.LEDTypeEnum.Segments
        Me.ledtPeriodTime.FontDigitFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ledtPeriodTime.FontSize = 80
        Me.ledtPeriodTime.ForeColor = System.Drawing.Color.Yellow
        Me.ledtPeriodTime.Location = New System.Drawing.Point(353, 65)
        Me.ledtPeriodTime.Name = "ledtPeriodTime"
        Me.ledtPeriodTime.PaddingHoriz = 6
        Me.ledtPeriodTime.PaddingSeparator = 10
        Me.ledtPeriodTime.PaddingVertical = 6
        Me.ledtPeriodTime.Parts = New Long() {CType(99, Long), CType(99, Long)}
        Me.ledtPeriodTime.SeparatorColor = System.Drawing.Color.White
        Me.ledtPeriodTime.ShowSeparators = True
        Me.ledtPeriodTime.Size = New System.Drawing.Size(247, 92)
        Me.ledtPeriodTime.Spacing = 15
        Me.ledtPeriodTime.TabIndex = 0
        Me.ledtPeriodTime.Text = "59:59"
        Me.ledtPeriodTime.TextMode = MD.LED.LEDTime.TextModeEnum.Interpreted
        '
        'MyHighlight
        '
        Me.MyHighlight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MyHighlight.HideHighlight = False
        Me.MyHighlight.Location = New System.Drawing.Point(250, 301)
        Me.MyHighlight.Name = "MyHighlight"
        Me.MyHighlight.Size = New System.Drawing.Size(61, 39)
        Me.MyHighlight.TabIndex = 52
        Me.MyHighlight.TabStop = False
        Me.MyHighlight.Thickness = CType(0, Long)
        Me.MyHighlight.ThicknessProportion = 1
        '
        'shpInner
        '
        Me.shpInner.BorderColor = System.Drawing.Color.White
        Me.shpInner.BorderWidth = 7
        Me.shpInner.CornerRadius = 15
        Me.shpInner.Location = New System.Drawing.Point(178, 54)
        Me.shpInner.Name = "shpInner"
        Me.shpInner.SelectionColor = System.Drawing.Color.Transparent
        Me.shpInner.Size = New System.Drawing.Size(596, 159)
        '
        'shpOuter
        '
        Me.shpOuter.BorderColor = System.Drawing.Color.White
        Me.shpOuter.BorderWidth = 7
        Me.shpOuter.Location = New System.Drawing.Point(15, 54)
        Me.shpOuter.Name = "shpOuter"
        Me.shpOuter.SelectionColor = System.Drawing.Color.Transparent
        Me.shpOuter.Size = New System.Drawing.Size(922, 469)
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.shpInner, Me.shpOuter})
        Me.ShapeContainer1.Size = New System.Drawing.Size(952, 532)
        Me.ShapeContainer1.TabIndex = 62
        Me.ShapeContainer1.TabStop = False
        '
        'tsPeriodTime
        '
        Me.tsPeriodTime.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.tsPeriodTime.BackColor = System.Drawing.Color.Transparent
        Me.tsPeriodTime.BoxWidthHours = CType(83, Long)
        Me.tsPeriodTime.BoxWidthMinutes = CType(83, Long)
        Me.tsPeriodTime.BoxWidthSeconds = CType(106, Long)
        Me.tsPeriodTime.ForeColor = System.Drawing.Color.White
        Me.tsPeriodTime.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsPeriodTime.LabelWidth = CType(220, Long)
        Me.tsPeriodTime.Location = New System.Drawing.Point(258, 163)
        Me.tsPeriodTime.MaxHours = CType(0, Long)
        Me.tsPeriodTime.MaxMinutes = CType(99, Long)
        Me.tsPeriodTime.MaxSeconds = New Decimal(New Integer() {599, 0, 0, 65536})
        Me.tsPeriodTime.Name = "tsPeriodTime"
        Me.tsPeriodTime.SecondsDecimals = 1
        Me.tsPeriodTime.Size = New System.Drawing.Size(432, 40)
        Me.tsPeriodTime.TabIndex = 63
        Me.tsPeriodTime.TabStop = False
        Me.tsPeriodTime.Time = System.TimeSpan.Parse("00:00:00")
        Me.tsPeriodTime.TimeFont = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsPeriodTime.TimeLabel = "Period Time:"
        '
        'btnPeriodStartStop
        '
        Me.btnPeriodStartStop.BackColor = System.Drawing.Color.Transparent
        Me.btnPeriodStartStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPeriodStartStop.Location = New System.Drawing.Point(606, 65)
        Me.btnPeriodStartStop.Name = "btnPeriodStartStop"
        Me.btnPeriodStartStop.Size = New System.Drawing.Size(158, 43)
        Me.btnPeriodStartStop.TabIndex = 64
        Me.btnPeriodStartStop.TabStop = False
        Me.btnPeriodStartStop.Text = "Start / Stop"
        Me.btnPeriodStartStop.UseVisualStyleBackColor = True
        '
        'btnPeriodReset
        '
        Me.btnPeriodReset.BackColor = System.Drawing.Color.Transparent
        Me.btnPeriodReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPeriodReset.Location = New System.Drawing.Point(606, 114)
        Me.btnPeriodReset.Name = "btnPeriodReset"
        Me.btnPeriodReset.Size = New System.Drawing.Size(158, 43)
        Me.btnPeriodReset.TabIndex = 65
        Me.btnPeriodReset.TabStop = False
        Me.btnPeriodReset.Text = "Reset"
        Me.btnPeriodReset.UseVisualStyleBackColor = True
        '
        'btnPeriodSet
        '
        Me.btnPeriodSet.BackColor = System.Drawing.Color.Transparent
        Me.btnPeriodSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPeriodSet.Location = New System.Drawing.Point(696, 163)
        Me.btnPeriodSet.Name = "btnPeriodSet"
        Me.btnPeriodSet.Size = New System.Drawing.Size(68, 41)
        Me.btnPeriodSet.TabIndex = 66
        Me.btnPeriodSet.TabStop = False
        Me.btnPeriodSet.Text = "Set"
        Me.btnPeriodSet.UseVisualStyleBackColor = True
        '
        'btnGameClock
        '
        Me.btnGameClock.BackColor = System.Drawing.Color.Transparent
        Me.btnGameClock.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGameClock.Location = New System.Drawing.Point(189, 65)
        Me.btnGameClock.Name = "btnGameClock"
        Me.btnGameClock.Size = New System.Drawing.Size(158, 43)
        Me.btnGameClock.TabIndex = 67
        Me.btnGameClock.TabStop = False
        Me.btnGameClock.Text = "Game / Clock"
        Me.btnGameClock.UseVisualStyleBackColor = True
        '
        'btnScoreHomePlus1
        '
        Me.btnScoreHomePlus1.BackColor = System.Drawing.Color.Transparent
        Me.btnScoreHomePlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScoreHomePlus1.Location = New System.Drawing.Point(153, 254)
        Me.btnScoreHomePlus1.Name = "btnScoreHomePlus1"
        Me.btnScoreHomePlus1.Size = New System.Drawing.Size(60, 37)
        Me.btnScoreHomePlus1.TabIndex = 68
        Me.btnScoreHomePlus1.TabStop = False
        Me.btnScoreHomePlus1.Text = "+ 1"
        Me.btnScoreHomePlus1.UseVisualStyleBackColor = True
        '
        'btnScoreVisitorPlus1
        '
        Me.btnScoreVisitorPlus1.BackColor = System.Drawing.Color.Transparent
        Me.btnScoreVisitorPlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScoreVisitorPlus1.Location = New System.Drawing.Point(739, 254)
        Me.btnScoreVisitorPlus1.Name = "btnScoreVisitorPlus1"
        Me.btnScoreVisitorPlus1.Size = New System.Drawing.Size(60, 37)
        Me.btnScoreVisitorPlus1.TabIndex = 69
        Me.btnScoreVisitorPlus1.TabStop = False
        Me.btnScoreVisitorPlus1.Text = "+ 1"
        Me.btnScoreVisitorPlus1.UseVisualStyleBackColor = True
        '
        'btnShotsHomePlus1
        '
        Me.btnShotsHomePlus1.BackColor = System.Drawing.Color.Transparent
        Me.btnShotsHomePlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShotsHomePlus1.Location = New System.Drawing.Point(115, 384)
        Me.btnShotsHomePlus1.Name = "btnShotsHomePlus1"
        Me.btnShotsHomePlus1.Size = New System.Drawing.Size(60, 37)
        Me.btnShotsHomePlus1.TabIndex = 70
        Me.btnShotsHomePlus1.TabStop = False
        Me.btnShotsHomePlus1.Text = "+ 1"
        Me.btnShotsHomePlus1.UseVisualStyleBackColor = True
        '
        'btnShotsVisitorPlus1
        '
        Me.btnShotsVisitorPlus1.BackColor = System.Drawing.Color.Transparent
        Me.btnShotsVisitorPlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShotsVisitorPlus1.Location = New System.Drawing.Point(485, 384)
        Me.btnShotsVisitorPlus1.Name = "btnShotsVisitorPlus1"
        Me.btnShotsVisitorPlus1.Size = New System.Drawing.Size(60, 37)
        Me.btnShotsVisitorPlus1.TabIndex = 71
        Me.btnShotsVisitorPlus1.TabStop = False
        Me.btnShotsVisitorPlus1.Text = "+ 1"
        Me.btnShotsVisitorPlus1.UseVisualStyleBackColor = True
        '
        'btnCkVisitorPlus1
        '
        Me.btnCkVisitorPlus1.BackColor = System.Drawing.Color.Transparent
        Me.btnCkVisitorPlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCkVisitorPlus1.Location = New System.Drawing.Point(652, 384)
        Me.btnCkVisitorPlus1.Name = "btnCkVisitorPlus1"
        Me.btnCkVisitorPlus1.Size = New System.Drawing.Size(60, 37)
        Me.btnCkVisitorPlus1.TabIndex = 72
        Me.btnCkVisitorPlus1.TabStop = False
        Me.btnCkVisitorPlus1.Text = "+ 1"
        Me.btnCkVisitorPlus1.UseVisualStyleBackColor = True
        '
        'btnCkHomePlus1
        '
        Me.btnCkHomePlus1.BackColor = System.Drawing.Color.Transparent
        Me.btnCkHomePlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCkHomePlus1.Location = New System.Drawing.Point(241, 384)
        Me.btnCkHomePlus1.Name = "btnCkHomePlus1"
        Me.btnCkHomePlus1.Size = New System.Drawing.Size(60, 37)
        Me.btnCkHomePlus1.TabIndex = 73
        Me.btnCkHomePlus1.TabStop = False
        Me.btnCkHomePlus1.Text = "+ 1"
        Me.btnCkHomePlus1.UseVisualStyleBackColor = True
        '
        'btnSavesHomePlus1
        '
        Me.btnSavesHomePlus1.BackColor = System.Drawing.Color.Transparent
        Me.btnSavesHomePlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSavesHomePlus1.Location = New System.Drawing.Point(408, 384)
        Me.btnSavesHomePlus1.Name = "btnSavesHomePlus1"
        Me.btnSavesHomePlus1.Size = New System.Drawing.Size(60, 37)
        Me.btnSavesHomePlus1.TabIndex = 74
        Me.btnSavesHomePlus1.TabStop = False
        Me.btnSavesHomePlus1.Text = "+ 1"
        Me.btnSavesHomePlus1.UseVisualStyleBackColor = True
        '
        'btnSavesVisitorPlus1
        '
        Me.btnSavesVisitorPlus1.BackColor = System.Drawing.Color.Transparent
        Me.btnSavesVisitorPlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSavesVisitorPlus1.Location = New System.Drawing.Point(778, 384)
        Me.btnSavesVisitorPlus1.Name = "btnSavesVisitorPlus1"
        Me.btnSavesVisitorPlus1.Size = New System.Drawing.Size(60, 37)
        Me.btnSavesVisitorPlus1.TabIndex = 75
        Me.btnSavesVisitorPlus1.TabStop = False
        Me.btnSavesVisitorPlus1.Text = "+ 1"
        Me.btnSavesVisitorPlus1.UseVisualStyleBackColor = True
        '
        'btnPeriodPlus1
        '
        Me.btnPeriodPlus1.BackColor = System.Drawing.Color.Transparent
        Me.btnPeriodPlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPeriodPlus1.Location = New System.Drawing.Point(644, 225)
        Me.btnPeriodPlus1.Name = "btnPeriodPlus1"
        Me.btnPeriodPlus1.Size = New System.Drawing.Size(60, 37)
        Me.btnPeriodPlus1.TabIndex = 76
        Me.btnPeriodPlus1.TabStop = False
        Me.btnPeriodPlus1.Text = "+ 1"
        Me.btnPeriodPlus1.UseVisualStyleBackColor = True
        '
        'btnPeriodMinus1
        '
        Me.btnPeriodMinus1.BackColor = System.Drawing.Color.Transparent
        Me.btnPeriodMinus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPeriodMinus1.Location = New System.Drawing.Point(644, 268)
        Me.btnPeriodMinus1.Name = "btnPeriodMinus1"
        Me.btnPeriodMinus1.Size = New System.Drawing.Size(60, 37)
        Me.btnPeriodMinus1.TabIndex = 77
        Me.btnPeriodMinus1.TabStop = False
        Me.btnPeriodMinus1.Text = "- 1"
        Me.btnPeriodMinus1.UseVisualStyleBackColor = True
        '
        'btnNewGame
        '
        Me.btnNewGame.BackColor = System.Drawing.Color.Transparent
        Me.btnNewGame.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewGame.Location = New System.Drawing.Point(682, 471)
        Me.btnNewGame.Name = "btnNewGame"
        Me.btnNewGame.Size = New System.Drawing.Size(119, 43)
        Me.btnNewGame.TabIndex = 78
        Me.btnNewGame.TabStop = False
        Me.btnNewGame.Text = "New Game"
        Me.btnNewGame.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(807, 471)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(119, 43)
        Me.btnExit.TabIndex = 79
        Me.btnExit.TabStop = False
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnOptions
        '
        Me.btnOptions.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOptions.Location = New System.Drawing.Point(152, 471)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(119, 43)
        Me.btnOptions.TabIndex = 81
        Me.btnOptions.TabStop = False
        Me.btnOptions.Text = "Options"
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(27, 471)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(119, 43)
        Me.btnHelp.TabIndex = 80
        Me.btnHelp.TabStop = False
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnScoreHomeMinus1
        '
        Me.btnScoreHomeMinus1.BackColor = System.Drawing.Color.Transparent
        Me.btnScoreHomeMinus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScoreHomeMinus1.Location = New System.Drawing.Point(153, 297)
        Me.btnScoreHomeMinus1.Name = "btnScoreHomeMinus1"
        Me.btnScoreHomeMinus1.Size = New System.Drawing.Size(60, 37)
        Me.btnScoreHomeMinus1.TabIndex = 82
        Me.btnScoreHomeMinus1.TabStop = False
        Me.btnScoreHomeMinus1.Text = "- 1"
        Me.btnScoreHomeMinus1.UseVisualStyleBackColor = True
        '
        'btnScoreVisitorMinus1
        '
        Me.btnScoreVisitorMinus1.BackColor = System.Drawing.Color.Transparent
        Me.btnScoreVisitorMinus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScoreVisitorMinus1.Location = New System.Drawing.Point(739, 297)
        Me.btnScoreVisitorMinus1.Name = "btnScoreVisitorMinus1"
        Me.btnScoreVisitorMinus1.Size = New System.Drawing.Size(60, 37)
        Me.btnScoreVisitorMinus1.TabIndex = 83
        Me.btnScoreVisitorMinus1.TabStop = False
        Me.btnScoreVisitorMinus1.Text = "- 1"
        Me.btnScoreVisitorMinus1.UseVisualStyleBackColor = True
        '
        'btnSavesVisitorMinus1
        '
        Me.btnSavesVisitorMinus1.BackColor = System.Drawing.Color.Transparent
        Me.btnSavesVisitorMinus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSavesVisitorMinus1.Location = New System.Drawing.Point(778, 427)
        Me.btnSavesVisitorMinus1.Name = "btnSavesVisitorMinus1"
        Me.btnSavesVisitorMinus1.Size = New System.Drawing.Size(60, 37)
        Me.btnSavesVisitorMinus1.TabIndex = 89
        Me.btnSavesVisitorMinus1.TabStop = False
        Me.btnSavesVisitorMinus1.Text = "- 1"
        Me.btnSavesVisitorMinus1.UseVisualStyleBackColor = True
        '
        'btnSavesHomeMinus1
        '
        Me.btnSavesHomeMinus1.BackColor = System.Drawing.Color.Transparent
        Me.btnSavesHomeMinus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSavesHomeMinus1.Location = New System.Drawing.Point(408, 427)
        Me.btnSavesHomeMinus1.Name = "btnSavesHomeMinus1"
        Me.btnSavesHomeMinus1.Size = New System.Drawing.Size(60, 37)
        Me.btnSavesHomeMinus1.TabIndex = 88
        Me.btnSavesHomeMinus1.TabStop = False
        Me.btnSavesHomeMinus1.Text = "- 1"
        Me.btnSavesHomeMinus1.UseVisualStyleBackColor = True
        '
        'btnCkHomeMinus1
        '
        Me.btnCkHomeMinus1.BackColor = System.Drawing.Color.Transparent
        Me.btnCkHomeMinus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCkHomeMinus1.Location = New System.Drawing.Point(241, 427)
        Me.btnCkHomeMinus1.Name = "btnCkHomeMinus1"
        Me.btnCkHomeMinus1.Size = New System.Drawing.Size(60, 37)
        Me.btnCkHomeMinus1.TabIndex = 87
        Me.btnCkHomeMinus1.TabStop = False
        Me.btnCkHomeMinus1.Text = "- 1"
        Me.btnCkHomeMinus1.UseVisualStyleBackColor = True
        '
        'btnCkVisitorMinus1
        '
        Me.btnCkVisitorMinus1.BackColor = System.Drawing.Color.Transparent
        Me.btnCkVisitorMinus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCkVisitorMinus1.Location = New System.Drawing.Point(652, 427)
        Me.btnCkVisitorMinus1.Name = "btnCkVisitorMinus1"
        Me.btnCkVisitorMinus1.Size = New System.Drawing.Size(60, 37)
        Me.btnCkVisitorMinus1.TabIndex = 86
        Me.btnCkVisitorMinus1.TabStop = False
        Me.btnCkVisitorMinus1.Text = "- 1"
        Me.btnCkVisitorMinus1.UseVisualStyleBackColor = True
        '
        'btnShotsVisitorMinus1
        '
        Me.btnShotsVisitorMinus1.BackColor = System.Drawing.Color.Transparent
        Me.btnShotsVisitorMinus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShotsVisitorMinus1.Location = New System.Drawing.Point(485, 427)
        Me.btnShotsVisitorMinus1.Name = "btnShotsVisitorMinus1"
        Me.btnShotsVisitorMinus1.Size = New System.Drawing.Size(60, 37)
        Me.btnShotsVisitorMinus1.TabIndex = 85
        Me.btnShotsVisitorMinus1.TabStop = False
        Me.btnShotsVisitorMinus1.Text = "- 1"
        Me.btnShotsVisitorMinus1.UseVisualStyleBackColor = True
        '
        'btnShotsHomeMinus1
        '
        Me.btnShotsHomeMinus1.BackColor = System.Drawing.Color.Transparent
        Me.btnShotsHomeMinus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShotsHomeMinus1.Location = New System.Drawing.Point(115, 427)
        Me.btnShotsHomeMinus1.Name = "btnShotsHomeMinus1"
        Me.btnShotsHomeMinus1.Size = New System.Drawing.Size(60, 37)
        Me.btnShotsHomeMinus1.TabIndex = 84
        Me.btnShotsHomeMinus1.TabStop = False
        Me.btnShotsHomeMinus1.Text = "- 1"
        Me.btnShotsHomeMinus1.UseVisualStyleBackColor = True
        '
        'btnBuzzer
        '
        Me.btnBuzzer.BackColor = System.Drawing.Color.Transparent
        Me.btnBuzzer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuzzer.Location = New System.Drawing.Point(420, 471)
        Me.btnBuzzer.Name = "btnBuzzer"
        Me.btnBuzzer.Size = New System.Drawing.Size(112, 43)
        Me.btnBuzzer.TabIndex = 90
        Me.btnBuzzer.TabStop = False
        Me.btnBuzzer.Text = "Buzzer"
        Me.btnBuzzer.UseVisualStyleBackColor = True
        '
        'lblTimeout
        '
        Me.lblTimeout.AutoSize = True
        Me.lblTimeout.BackColor = System.Drawing.Color.Black
        Me.lblTimeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeout.ForeColor = System.Drawing.Color.Red
        Me.lblTimeout.Location = New System.Drawing.Point(189, 167)
        Me.lblTimeout.Name = "lblTimeout"
        Me.lblTimeout.Size = New System.Drawing.Size(56, 33)
        Me.lblTimeout.TabIndex = 115
        Me.lblTimeout.Text = "TO"
        Me.lblTimeout.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblTimeout.Visible = False
        '
        'btnTimeOut
        '
        Me.btnTimeOut.BackColor = System.Drawing.Color.Transparent
        Me.btnTimeOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimeOut.Location = New System.Drawing.Point(189, 114)
        Me.btnTimeOut.Name = "btnTimeOut"
        Me.btnTimeOut.Size = New System.Drawing.Size(158, 43)
        Me.btnTimeOut.TabIndex = 114
        Me.btnTimeOut.TabStop = False
        Me.btnTimeOut.Text = "Timeout"
        Me.btnTimeOut.UseVisualStyleBackColor = True
        '
        'frmController
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Green
        Me.ClientSize = New System.Drawing.Size(952, 532)
        Me.Controls.Add(Me.lblTimeout)
        Me.Controls.Add(Me.btnTimeOut)
        Me.Controls.Add(Me.btnBuzzer)
        Me.Controls.Add(Me.btnSavesVisitorMinus1)
        Me.Controls.Add(Me.btnSavesHomeMinus1)
        Me.Controls.Add(Me.btnCkHomeMinus1)
        Me.Controls.Add(Me.btnCkVisitorMinus1)
        Me.Controls.Add(Me.btnShotsVisitorMinus1)
        Me.Controls.Add(Me.btnShotsHomeMinus1)
        Me.Controls.Add(Me.btnScoreVisitorMinus1)
        Me.Controls.Add(Me.btnScoreHomeMinus1)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnNewGame)
        Me.Controls.Add(Me.btnPeriodMinus1)
        Me.Controls.Add(Me.btnPeriodPlus1)
        Me.Controls.Add(Me.btnSavesVisitorPlus1)
        Me.Controls.Add(Me.btnSavesHomePlus1)
        Me.Controls.Add(Me.btnCkHomePlus1)
        Me.Controls.Add(Me.btnCkVisitorPlus1)
        Me.Controls.Add(Me.btnShotsVisitorPlus1)
        Me.Controls.Add(Me.btnShotsHomePlus1)
        Me.Controls.Add(Me.btnScoreVisitorPlus1)
        Me.Controls.Add(Me.btnScoreHomePlus1)
        Me.Controls.Add(Me.btnGameClock)
        Me.Controls.Add(Me.btnPeriodSet)
        Me.Controls.Add(Me.btnPeriodReset)
        Me.Controls.Add(Me.btnPeriodStartStop)
        Me.Controls.Add(Me.tsPeriodTime)
        Me.Controls.Add(Me.lednSavesH)
        Me.Controls.Add(Me.lednShotsV)
        Me.Controls.Add(Me.lblSavesVisitor)
        Me.Controls.Add(Me.lblSavesHome)
        Me.Controls.Add(Me.picScoreboard)
        Me.Controls.Add(Me.lblCornerKicksHome)
        Me.Controls.Add(Me.lblCornerKicksVisitor)
        Me.Controls.Add(Me.lednCkV)
        Me.Controls.Add(Me.lednCkH)
        Me.Controls.Add(Me.lblShotsVisitor)
        Me.Controls.Add(Me.lblShotsHome)
        Me.Controls.Add(Me.lednSavesV)
        Me.Controls.Add(Me.lednShotsH)
        Me.Controls.Add(Me.lblPeriod)
        Me.Controls.Add(Me.picTeamLogoVisitor)
        Me.Controls.Add(Me.lblTeamNameVisitor)
        Me.Controls.Add(Me.picTeamLogoHome)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblTeamNameHome)
        Me.Controls.Add(Me.lblCreatedBy)
        Me.Controls.Add(Me.lednPeriod)
        Me.Controls.Add(Me.lednScoreVisitor)
        Me.Controls.Add(Me.lednScoreHome)
        Me.Controls.Add(Me.ledtPeriodTime)
        Me.Controls.Add(Me.MyHighlight)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmController"
        Me.Text = "Control Screen - Soccer Scoreboard Pro"
        CType(Me.picScoreboard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTeamLogoVisitor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTeamLogoHome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lednSavesH As MD.LED.LEDNumber
    Friend WithEvents lednShotsV As MD.LED.LEDNumber
    Friend WithEvents lblSavesVisitor As System.Windows.Forms.Label
    Friend WithEvents lblSavesHome As System.Windows.Forms.Label
    Friend WithEvents picScoreboard As System.Windows.Forms.PictureBox
    Friend WithEvents lblCornerKicksHome As System.Windows.Forms.Label
    Friend WithEvents lblCornerKicksVisitor As System.Windows.Forms.Label
    Friend WithEvents lednCkV As MD.LED.LEDNumber
    Friend WithEvents lednCkH As MD.LED.LEDNumber
    Friend WithEvents lblShotsVisitor As System.Windows.Forms.Label
    Friend WithEvents lblShotsHome As System.Windows.Forms.Label
    Friend WithEvents lednSavesV As MD.LED.LEDNumber
    Friend WithEvents lednShotsH As MD.LED.LEDNumber
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents picTeamLogoVisitor As System.Windows.Forms.PictureBox
    Friend WithEvents lblTeamNameVisitor As System.Windows.Forms.Label
    Friend WithEvents picTeamLogoHome As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblTeamNameHome As System.Windows.Forms.Label
    Friend WithEvents lblCreatedBy As System.Windows.Forms.Label
    Friend WithEvents lednPeriod As MD.LED.LEDNumber
    Friend WithEvents lednScoreVisitor As MD.LED.LEDNumber
    Friend WithEvents lednScoreHome As MD.LED.LEDNumber
    Friend WithEvents tmrClocks As System.Windows.Forms.Timer
    Friend WithEvents tmrReg As System.Windows.Forms.Timer
    Friend WithEvents ledtPeriodTime As MD.LED.LEDTime
    Friend WithEvents MyHighlight As MD.Common.Highlight
    Friend WithEvents shpInner As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents shpOuter As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents tsPeriodTime As MD.Options.TimeSelect
    Friend WithEvents btnPeriodStartStop As System.Windows.Forms.Button
    Friend WithEvents btnPeriodReset As System.Windows.Forms.Button
    Friend WithEvents btnPeriodSet As System.Windows.Forms.Button
    Friend WithEvents btnGameClock As System.Windows.Forms.Button
    Friend WithEvents btnScoreHomePlus1 As System.Windows.Forms.Button
    Friend WithEvents btnScoreVisitorPlus1 As System.Windows.Forms.Button
    Friend WithEvents btnShotsHomePlus1 As System.Windows.Forms.Button
    Friend WithEvents btnShotsVisitorPlus1 As System.Windows.Forms.Button
    Friend WithEvents btnCkVisitorPlus1 As System.Windows.Forms.Button
    Friend WithEvents btnCkHomePlus1 As System.Windows.Forms.Button
    Friend WithEvents btnSavesHomePlus1 As System.Windows.Forms.Button
    Friend WithEvents btnSavesVisitorPlus1 As System.Windows.Forms.Button
    Friend WithEvents btnPeriodPlus1 As System.Windows.Forms.Button
    Friend WithEvents btnPeriodMinus1 As System.Windows.Forms.Button
    Friend WithEvents btnNewGame As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnScoreHomeMinus1 As System.Windows.Forms.Button
    Friend WithEvents btnScoreVisitorMinus1 As System.Windows.Forms.Button
    Friend WithEvents btnSavesVisitorMinus1 As System.Windows.Forms.Button
    Friend WithEvents btnSavesHomeMinus1 As System.Windows.Forms.Button
    Friend WithEvents btnCkHomeMinus1 As System.Windows.Forms.Button
    Friend WithEvents btnCkVisitorMinus1 As System.Windows.Forms.Button
    Friend WithEvents btnShotsVisitorMinus1 As System.Windows.Forms.Button
    Friend WithEvents btnShotsHomeMinus1 As System.Windows.Forms.Button
    Friend WithEvents btnBuzzer As System.Windows.Forms.Button
    Friend WithEvents lblTimeout As System.Windows.Forms.Label
    Friend WithEvents btnTimeOut As System.Windows.Forms.Button

End Class
End Namespace
