Imports MD.LED

Namespace Soccer_Scoreboard_Pro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScoreboard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScoreboard))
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
        Me.lednPeriod = New MD.LED.LEDNumber
        Me.lednScoreVisitor = New MD.LED.LEDNumber
        Me.lednScoreHome = New MD.LED.LEDNumber
        Me.tmrClocks = New System.Windows.Forms.Timer(Me.components)
        Me.cmsScoreboard = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.ledtPeriodTime = New MD.LED.LEDTime
        Me.MyHighlight = New MD.Common.Highlight
        Me.shpInner = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.shpOuter = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.lblTimeout = New System.Windows.Forms.Label
        CType(Me.picScoreboard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTeamLogoVisitor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTeamLogoHome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsScoreboard.SuspendLayout()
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
        'cmsScoreboard
        '
        Me.cmsScoreboard.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptions, Me.mnuHelp, Me.mnuExit})
        Me.cmsScoreboard.Name = "cmsScoreboard"
        Me.cmsScoreboard.Size = New System.Drawing.Size(117, 70)
        '
        'mnuOptions
        '
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(116, 22)
        Me.mnuOptions.Text = "Options..."
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(116, 22)
        Me.mnuHelp.Text = "Help"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(116, 22)
        Me.mnuExit.Text = "Exit"
        '
        'frmScoreboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Green
        Me.ClientSize = New System.Drawing.Size(952, 532)
        Me.Controls.Add(Me.lblTimeout)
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
        Me.Controls.Add(Me.lednPeriod)
        Me.Controls.Add(Me.lednScoreVisitor)
        Me.Controls.Add(Me.lednScoreHome)
        Me.Controls.Add(Me.ledtPeriodTime)
        Me.Controls.Add(Me.MyHighlight)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.ContextMenuStrip = Me.cmsScoreboard
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmScoreboard"
        Me.Text = "Soccer Scoreboard Pro"
        CType(Me.picScoreboard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTeamLogoVisitor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTeamLogoHome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsScoreboard.ResumeLayout(False)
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
    Friend WithEvents lednPeriod As MD.LED.LEDNumber
    Friend WithEvents lednScoreVisitor As MD.LED.LEDNumber
    Friend WithEvents lednScoreHome As MD.LED.LEDNumber
    Friend WithEvents tmrClocks As System.Windows.Forms.Timer
    Friend WithEvents ledtPeriodTime As MD.LED.LEDTime
    Friend WithEvents MyHighlight As MD.Common.Highlight
    Friend WithEvents shpInner As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents shpOuter As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents cmsScoreboard As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTimeout As System.Windows.Forms.Label

End Class
End Namespace
