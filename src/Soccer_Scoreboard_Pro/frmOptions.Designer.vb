Namespace Soccer_Scoreboard_Pro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ksTimeOut = New MD.Options.KeySelect
        Me.btnPrintForm = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.ksSavesVisitorPlus1 = New MD.Options.KeySelect
        Me.ksSavesHomePlus1 = New MD.Options.KeySelect
        Me.ksCkVisitorPlus1 = New MD.Options.KeySelect
        Me.ksCkHomePlus1 = New MD.Options.KeySelect
        Me.ksShotsVisitorPlus1 = New MD.Options.KeySelect
        Me.ksScoreVisitorPlus1 = New MD.Options.KeySelect
        Me.ksShotsHomePlus1 = New MD.Options.KeySelect
        Me.ksNewGame = New MD.Options.KeySelect
        Me.ksPeriodPlus1 = New MD.Options.KeySelect
        Me.ksScoreHomePlus1 = New MD.Options.KeySelect
        Me.btnResetKeys = New System.Windows.Forms.Button
        Me.ksBuzzer = New MD.Options.KeySelect
        Me.ksGameClockSwitch = New MD.Options.KeySelect
        Me.ksResetClock = New MD.Options.KeySelect
        Me.Label1 = New System.Windows.Forms.Label
        Me.ksStartStopClock = New MD.Options.KeySelect
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.csSaves = New MD.Options.ColorSelect
        Me.btnResetColors = New System.Windows.Forms.Button
        Me.csPeriodTime = New MD.Options.ColorSelect
        Me.csCk = New MD.Options.ColorSelect
        Me.csText = New MD.Options.ColorSelect
        Me.csShots = New MD.Options.ColorSelect
        Me.csScores = New MD.Options.ColorSelect
        Me.csPeriod = New MD.Options.ColorSelect
        Me.csNumberBackground = New MD.Options.ColorSelect
        Me.Label2 = New System.Windows.Forms.Label
        Me.udSelectedThickness = New System.Windows.Forms.NumericUpDown
        Me.csSelectedElement = New MD.Options.ColorSelect
        Me.csFormBackground = New MD.Options.ColorSelect
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.psTeamLogoVisitor = New MD.Options.PictureSelect
        Me.psTeamLogoHome = New MD.Options.PictureSelect
        Me.tsTeamNameVisitor = New MD.Options.TextSelect
        Me.tsTeamNameHome = New MD.Options.TextSelect
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.ssEndOfTimeout = New MD.Options.SoundSelect
        Me.ssEndOfPeriod = New MD.Options.SoundSelect
        Me.ssBuzzer = New MD.Options.SoundSelect
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.btnResetAllText = New System.Windows.Forms.Button
        Me.tsSaves = New MD.Options.TextSelect
        Me.tsCornerKicks = New MD.Options.TextSelect
        Me.tsShots = New MD.Options.TextSelect
        Me.tsPeriodHalf = New MD.Options.TextSelect
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.tsTimeOutLength = New MD.Options.TimeSelect
        Me.chkSaveWindowState = New System.Windows.Forms.CheckBox
        Me.cdsPeriodDirection = New MD.Options.ClockDirectionSelect
        Me.psScoreboard = New MD.Options.PictureSelect
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tsPeriodLength = New MD.Options.TimeSelect
        Me.chkShowControlScreen = New System.Windows.Forms.CheckBox
        Me.dsDigitType = New MD.Options.DigitTypeSelect
        Me.tsTitle = New MD.Options.TextSelect
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.udSelectedThickness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(644, 449)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ksTimeOut)
        Me.TabPage1.Controls.Add(Me.btnPrintForm)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.ksSavesVisitorPlus1)
        Me.TabPage1.Controls.Add(Me.ksSavesHomePlus1)
        Me.TabPage1.Controls.Add(Me.ksCkVisitorPlus1)
        Me.TabPage1.Controls.Add(Me.ksCkHomePlus1)
        Me.TabPage1.Controls.Add(Me.ksShotsVisitorPlus1)
        Me.TabPage1.Controls.Add(Me.ksScoreVisitorPlus1)
        Me.TabPage1.Controls.Add(Me.ksShotsHomePlus1)
        Me.TabPage1.Controls.Add(Me.ksNewGame)
        Me.TabPage1.Controls.Add(Me.ksPeriodPlus1)
        Me.TabPage1.Controls.Add(Me.ksScoreHomePlus1)
        Me.TabPage1.Controls.Add(Me.btnResetKeys)
        Me.TabPage1.Controls.Add(Me.ksBuzzer)
        Me.TabPage1.Controls.Add(Me.ksGameClockSwitch)
        Me.TabPage1.Controls.Add(Me.ksResetClock)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.ksStartStopClock)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(636, 423)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Key Settings"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ksTimeOut
        '
        Me.ksTimeOut.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksTimeOut.BackColor = System.Drawing.Color.Transparent
        Me.ksTimeOut.BackColorActive = System.Drawing.Color.Yellow
        Me.ksTimeOut.BoxWidth = CType(100, Long)
        Me.ksTimeOut.KeyCode = System.Windows.Forms.Keys.None
        Me.ksTimeOut.KeyLabel = "Timeout:"
        Me.ksTimeOut.KeyName = "Timeout"
        Me.ksTimeOut.LabelWidth = CType(150, Long)
        Me.ksTimeOut.Location = New System.Drawing.Point(345, 75)
        Me.ksTimeOut.Name = "ksTimeOut"
        Me.ksTimeOut.Size = New System.Drawing.Size(250, 20)
        Me.ksTimeOut.TabIndex = 4
        '
        'btnPrintForm
        '
        Me.btnPrintForm.Location = New System.Drawing.Point(31, 383)
        Me.btnPrintForm.Name = "btnPrintForm"
        Me.btnPrintForm.Size = New System.Drawing.Size(75, 23)
        Me.btnPrintForm.TabIndex = 18
        Me.btnPrintForm.Text = "Print Keys"
        Me.btnPrintForm.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(333, 139)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "VISITOR CONTROLS"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(28, 139)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(114, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "HOME CONTROLS"
        '
        'ksSavesVisitorPlus1
        '
        Me.ksSavesVisitorPlus1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksSavesVisitorPlus1.BackColor = System.Drawing.Color.Transparent
        Me.ksSavesVisitorPlus1.BackColorActive = System.Drawing.Color.Yellow
        Me.ksSavesVisitorPlus1.BoxWidth = CType(100, Long)
        Me.ksSavesVisitorPlus1.KeyCode = System.Windows.Forms.Keys.None
        Me.ksSavesVisitorPlus1.KeyLabel = "Saves +1:"
        Me.ksSavesVisitorPlus1.KeyName = "Saves +1"
        Me.ksSavesVisitorPlus1.LabelWidth = CType(150, Long)
        Me.ksSavesVisitorPlus1.Location = New System.Drawing.Point(345, 242)
        Me.ksSavesVisitorPlus1.Name = "ksSavesVisitorPlus1"
        Me.ksSavesVisitorPlus1.Size = New System.Drawing.Size(250, 20)
        Me.ksSavesVisitorPlus1.TabIndex = 14
        '
        'ksSavesHomePlus1
        '
        Me.ksSavesHomePlus1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksSavesHomePlus1.BackColor = System.Drawing.Color.Transparent
        Me.ksSavesHomePlus1.BackColorActive = System.Drawing.Color.Yellow
        Me.ksSavesHomePlus1.BoxWidth = CType(100, Long)
        Me.ksSavesHomePlus1.KeyCode = System.Windows.Forms.Keys.None
        Me.ksSavesHomePlus1.KeyLabel = "Saves +1:"
        Me.ksSavesHomePlus1.KeyName = "Saves +1"
        Me.ksSavesHomePlus1.LabelWidth = CType(150, Long)
        Me.ksSavesHomePlus1.Location = New System.Drawing.Point(43, 242)
        Me.ksSavesHomePlus1.Name = "ksSavesHomePlus1"
        Me.ksSavesHomePlus1.Size = New System.Drawing.Size(250, 20)
        Me.ksSavesHomePlus1.TabIndex = 13
        '
        'ksCkVisitorPlus1
        '
        Me.ksCkVisitorPlus1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksCkVisitorPlus1.BackColor = System.Drawing.Color.Transparent
        Me.ksCkVisitorPlus1.BackColorActive = System.Drawing.Color.Yellow
        Me.ksCkVisitorPlus1.BoxWidth = CType(100, Long)
        Me.ksCkVisitorPlus1.KeyCode = System.Windows.Forms.Keys.None
        Me.ksCkVisitorPlus1.KeyLabel = "C/K +1:"
        Me.ksCkVisitorPlus1.KeyName = "C/K +1"
        Me.ksCkVisitorPlus1.LabelWidth = CType(150, Long)
        Me.ksCkVisitorPlus1.Location = New System.Drawing.Point(345, 216)
        Me.ksCkVisitorPlus1.Name = "ksCkVisitorPlus1"
        Me.ksCkVisitorPlus1.Size = New System.Drawing.Size(250, 20)
        Me.ksCkVisitorPlus1.TabIndex = 12
        '
        'ksCkHomePlus1
        '
        Me.ksCkHomePlus1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksCkHomePlus1.BackColor = System.Drawing.Color.Transparent
        Me.ksCkHomePlus1.BackColorActive = System.Drawing.Color.Yellow
        Me.ksCkHomePlus1.BoxWidth = CType(100, Long)
        Me.ksCkHomePlus1.KeyCode = System.Windows.Forms.Keys.None
        Me.ksCkHomePlus1.KeyLabel = "C/K +1:"
        Me.ksCkHomePlus1.KeyName = "C/K +1"
        Me.ksCkHomePlus1.LabelWidth = CType(150, Long)
        Me.ksCkHomePlus1.Location = New System.Drawing.Point(43, 216)
        Me.ksCkHomePlus1.Name = "ksCkHomePlus1"
        Me.ksCkHomePlus1.Size = New System.Drawing.Size(250, 20)
        Me.ksCkHomePlus1.TabIndex = 11
        '
        'ksShotsVisitorPlus1
        '
        Me.ksShotsVisitorPlus1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksShotsVisitorPlus1.BackColor = System.Drawing.Color.Transparent
        Me.ksShotsVisitorPlus1.BackColorActive = System.Drawing.Color.Yellow
        Me.ksShotsVisitorPlus1.BoxWidth = CType(100, Long)
        Me.ksShotsVisitorPlus1.KeyCode = System.Windows.Forms.Keys.None
        Me.ksShotsVisitorPlus1.KeyLabel = "Shots +1:"
        Me.ksShotsVisitorPlus1.KeyName = "Shots +1"
        Me.ksShotsVisitorPlus1.LabelWidth = CType(150, Long)
        Me.ksShotsVisitorPlus1.Location = New System.Drawing.Point(345, 190)
        Me.ksShotsVisitorPlus1.Name = "ksShotsVisitorPlus1"
        Me.ksShotsVisitorPlus1.Size = New System.Drawing.Size(250, 20)
        Me.ksShotsVisitorPlus1.TabIndex = 10
        '
        'ksScoreVisitorPlus1
        '
        Me.ksScoreVisitorPlus1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksScoreVisitorPlus1.BackColor = System.Drawing.Color.Transparent
        Me.ksScoreVisitorPlus1.BackColorActive = System.Drawing.Color.Yellow
        Me.ksScoreVisitorPlus1.BoxWidth = CType(100, Long)
        Me.ksScoreVisitorPlus1.KeyCode = System.Windows.Forms.Keys.None
        Me.ksScoreVisitorPlus1.KeyLabel = "Score +1:"
        Me.ksScoreVisitorPlus1.KeyName = "Score +1"
        Me.ksScoreVisitorPlus1.LabelWidth = CType(150, Long)
        Me.ksScoreVisitorPlus1.Location = New System.Drawing.Point(345, 164)
        Me.ksScoreVisitorPlus1.Name = "ksScoreVisitorPlus1"
        Me.ksScoreVisitorPlus1.Size = New System.Drawing.Size(250, 20)
        Me.ksScoreVisitorPlus1.TabIndex = 8
        '
        'ksShotsHomePlus1
        '
        Me.ksShotsHomePlus1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksShotsHomePlus1.BackColor = System.Drawing.Color.Transparent
        Me.ksShotsHomePlus1.BackColorActive = System.Drawing.Color.Yellow
        Me.ksShotsHomePlus1.BoxWidth = CType(100, Long)
        Me.ksShotsHomePlus1.KeyCode = System.Windows.Forms.Keys.None
        Me.ksShotsHomePlus1.KeyLabel = "Shots +1:"
        Me.ksShotsHomePlus1.KeyName = "Shots +1"
        Me.ksShotsHomePlus1.LabelWidth = CType(150, Long)
        Me.ksShotsHomePlus1.Location = New System.Drawing.Point(43, 190)
        Me.ksShotsHomePlus1.Name = "ksShotsHomePlus1"
        Me.ksShotsHomePlus1.Size = New System.Drawing.Size(250, 20)
        Me.ksShotsHomePlus1.TabIndex = 9
        '
        'ksNewGame
        '
        Me.ksNewGame.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksNewGame.BackColor = System.Drawing.Color.Transparent
        Me.ksNewGame.BackColorActive = System.Drawing.Color.Yellow
        Me.ksNewGame.BoxWidth = CType(100, Long)
        Me.ksNewGame.KeyCode = System.Windows.Forms.Keys.None
        Me.ksNewGame.KeyLabel = "New game:"
        Me.ksNewGame.KeyName = "New Game"
        Me.ksNewGame.LabelWidth = CType(150, Long)
        Me.ksNewGame.Location = New System.Drawing.Point(345, 315)
        Me.ksNewGame.Name = "ksNewGame"
        Me.ksNewGame.Size = New System.Drawing.Size(250, 20)
        Me.ksNewGame.TabIndex = 16
        '
        'ksPeriodPlus1
        '
        Me.ksPeriodPlus1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksPeriodPlus1.BackColor = System.Drawing.Color.Transparent
        Me.ksPeriodPlus1.BackColorActive = System.Drawing.Color.Yellow
        Me.ksPeriodPlus1.BoxWidth = CType(100, Long)
        Me.ksPeriodPlus1.KeyCode = System.Windows.Forms.Keys.None
        Me.ksPeriodPlus1.KeyLabel = "Period +1:"
        Me.ksPeriodPlus1.KeyName = "Period +1"
        Me.ksPeriodPlus1.LabelWidth = CType(150, Long)
        Me.ksPeriodPlus1.Location = New System.Drawing.Point(43, 315)
        Me.ksPeriodPlus1.Name = "ksPeriodPlus1"
        Me.ksPeriodPlus1.Size = New System.Drawing.Size(250, 20)
        Me.ksPeriodPlus1.TabIndex = 15
        '
        'ksScoreHomePlus1
        '
        Me.ksScoreHomePlus1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksScoreHomePlus1.BackColor = System.Drawing.Color.Transparent
        Me.ksScoreHomePlus1.BackColorActive = System.Drawing.Color.Yellow
        Me.ksScoreHomePlus1.BoxWidth = CType(100, Long)
        Me.ksScoreHomePlus1.KeyCode = System.Windows.Forms.Keys.None
        Me.ksScoreHomePlus1.KeyLabel = "Score +1:"
        Me.ksScoreHomePlus1.KeyName = "Score +1"
        Me.ksScoreHomePlus1.LabelWidth = CType(150, Long)
        Me.ksScoreHomePlus1.Location = New System.Drawing.Point(43, 164)
        Me.ksScoreHomePlus1.Name = "ksScoreHomePlus1"
        Me.ksScoreHomePlus1.Size = New System.Drawing.Size(250, 20)
        Me.ksScoreHomePlus1.TabIndex = 7
        '
        'btnResetKeys
        '
        Me.btnResetKeys.Location = New System.Drawing.Point(500, 383)
        Me.btnResetKeys.Name = "btnResetKeys"
        Me.btnResetKeys.Size = New System.Drawing.Size(95, 23)
        Me.btnResetKeys.TabIndex = 19
        Me.btnResetKeys.Text = "Reset All Keys"
        Me.btnResetKeys.UseVisualStyleBackColor = True
        '
        'ksBuzzer
        '
        Me.ksBuzzer.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksBuzzer.BackColor = System.Drawing.Color.Transparent
        Me.ksBuzzer.BackColorActive = System.Drawing.Color.Yellow
        Me.ksBuzzer.BoxWidth = CType(100, Long)
        Me.ksBuzzer.KeyCode = System.Windows.Forms.Keys.None
        Me.ksBuzzer.KeyLabel = "Buzzer sound:"
        Me.ksBuzzer.KeyName = "Buzzer Sound"
        Me.ksBuzzer.LabelWidth = CType(150, Long)
        Me.ksBuzzer.Location = New System.Drawing.Point(43, 341)
        Me.ksBuzzer.Name = "ksBuzzer"
        Me.ksBuzzer.Size = New System.Drawing.Size(250, 20)
        Me.ksBuzzer.TabIndex = 17
        '
        'ksGameClockSwitch
        '
        Me.ksGameClockSwitch.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksGameClockSwitch.BackColor = System.Drawing.Color.Transparent
        Me.ksGameClockSwitch.BackColorActive = System.Drawing.Color.Yellow
        Me.ksGameClockSwitch.BoxWidth = CType(100, Long)
        Me.ksGameClockSwitch.KeyCode = System.Windows.Forms.Keys.None
        Me.ksGameClockSwitch.KeyLabel = "Game / clock switch:"
        Me.ksGameClockSwitch.KeyName = "Gane / Clock Switch"
        Me.ksGameClockSwitch.LabelWidth = CType(150, Long)
        Me.ksGameClockSwitch.Location = New System.Drawing.Point(345, 49)
        Me.ksGameClockSwitch.Name = "ksGameClockSwitch"
        Me.ksGameClockSwitch.Size = New System.Drawing.Size(250, 20)
        Me.ksGameClockSwitch.TabIndex = 2
        '
        'ksResetClock
        '
        Me.ksResetClock.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksResetClock.BackColor = System.Drawing.Color.Transparent
        Me.ksResetClock.BackColorActive = System.Drawing.Color.Yellow
        Me.ksResetClock.BoxWidth = CType(100, Long)
        Me.ksResetClock.KeyCode = System.Windows.Forms.Keys.None
        Me.ksResetClock.KeyLabel = "Reset period clock:"
        Me.ksResetClock.KeyName = "Reset Period Clock"
        Me.ksResetClock.LabelWidth = CType(150, Long)
        Me.ksResetClock.Location = New System.Drawing.Point(43, 75)
        Me.ksResetClock.Name = "ksResetClock"
        Me.ksResetClock.Size = New System.Drawing.Size(250, 20)
        Me.ksResetClock.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(232, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(186, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Click on current key to change."
        '
        'ksStartStopClock
        '
        Me.ksStartStopClock.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ksStartStopClock.BackColor = System.Drawing.Color.Transparent
        Me.ksStartStopClock.BackColorActive = System.Drawing.Color.Yellow
        Me.ksStartStopClock.BoxWidth = CType(100, Long)
        Me.ksStartStopClock.KeyCode = System.Windows.Forms.Keys.None
        Me.ksStartStopClock.KeyLabel = "Start/stop period clock:"
        Me.ksStartStopClock.KeyName = "Start/Stop Period Clock"
        Me.ksStartStopClock.LabelWidth = CType(150, Long)
        Me.ksStartStopClock.Location = New System.Drawing.Point(43, 49)
        Me.ksStartStopClock.Name = "ksStartStopClock"
        Me.ksStartStopClock.Size = New System.Drawing.Size(250, 20)
        Me.ksStartStopClock.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.csSaves)
        Me.TabPage2.Controls.Add(Me.btnResetColors)
        Me.TabPage2.Controls.Add(Me.csPeriodTime)
        Me.TabPage2.Controls.Add(Me.csCk)
        Me.TabPage2.Controls.Add(Me.csText)
        Me.TabPage2.Controls.Add(Me.csShots)
        Me.TabPage2.Controls.Add(Me.csScores)
        Me.TabPage2.Controls.Add(Me.csPeriod)
        Me.TabPage2.Controls.Add(Me.csNumberBackground)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.udSelectedThickness)
        Me.TabPage2.Controls.Add(Me.csSelectedElement)
        Me.TabPage2.Controls.Add(Me.csFormBackground)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(636, 423)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Color Settings"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'csSaves
        '
        Me.csSaves.BackColor = System.Drawing.Color.Transparent
        Me.csSaves.ChangeButtonText = "Change"
        Me.csSaves.ColorLabel = "Saves:"
        Me.csSaves.Location = New System.Drawing.Point(176, 199)
        Me.csSaves.Name = "csSaves"
        Me.csSaves.SelectedColor = System.Drawing.Color.Empty
        Me.csSaves.Size = New System.Drawing.Size(86, 39)
        Me.csSaves.TabIndex = 11
        '
        'btnResetColors
        '
        Me.btnResetColors.Location = New System.Drawing.Point(535, 394)
        Me.btnResetColors.Name = "btnResetColors"
        Me.btnResetColors.Size = New System.Drawing.Size(95, 23)
        Me.btnResetColors.TabIndex = 10
        Me.btnResetColors.Text = "Reset All Colors"
        Me.btnResetColors.UseVisualStyleBackColor = True
        '
        'csPeriodTime
        '
        Me.csPeriodTime.BackColor = System.Drawing.Color.Transparent
        Me.csPeriodTime.ChangeButtonText = "Change"
        Me.csPeriodTime.ColorLabel = "Period time:"
        Me.csPeriodTime.Location = New System.Drawing.Point(176, 118)
        Me.csPeriodTime.Name = "csPeriodTime"
        Me.csPeriodTime.SelectedColor = System.Drawing.Color.Empty
        Me.csPeriodTime.Size = New System.Drawing.Size(86, 39)
        Me.csPeriodTime.TabIndex = 5
        '
        'csCk
        '
        Me.csCk.BackColor = System.Drawing.Color.Transparent
        Me.csCk.ChangeButtonText = "Change"
        Me.csCk.ColorLabel = "C/K:"
        Me.csCk.Location = New System.Drawing.Point(444, 118)
        Me.csCk.Name = "csCk"
        Me.csCk.SelectedColor = System.Drawing.Color.Empty
        Me.csCk.Size = New System.Drawing.Size(86, 39)
        Me.csCk.TabIndex = 7
        '
        'csText
        '
        Me.csText.BackColor = System.Drawing.Color.Transparent
        Me.csText.ChangeButtonText = "Change"
        Me.csText.ColorLabel = "Text and borders:"
        Me.csText.Location = New System.Drawing.Point(50, 118)
        Me.csText.Name = "csText"
        Me.csText.SelectedColor = System.Drawing.Color.Empty
        Me.csText.Size = New System.Drawing.Size(107, 39)
        Me.csText.TabIndex = 4
        '
        'csShots
        '
        Me.csShots.BackColor = System.Drawing.Color.Transparent
        Me.csShots.ChangeButtonText = "Change"
        Me.csShots.ColorLabel = "Shots:"
        Me.csShots.Location = New System.Drawing.Point(322, 118)
        Me.csShots.Name = "csShots"
        Me.csShots.SelectedColor = System.Drawing.Color.Empty
        Me.csShots.Size = New System.Drawing.Size(86, 39)
        Me.csShots.TabIndex = 6
        '
        'csScores
        '
        Me.csScores.BackColor = System.Drawing.Color.Transparent
        Me.csScores.ChangeButtonText = "Change"
        Me.csScores.ColorLabel = "Scores:"
        Me.csScores.Location = New System.Drawing.Point(444, 45)
        Me.csScores.Name = "csScores"
        Me.csScores.SelectedColor = System.Drawing.Color.Empty
        Me.csScores.Size = New System.Drawing.Size(86, 39)
        Me.csScores.TabIndex = 3
        '
        'csPeriod
        '
        Me.csPeriod.BackColor = System.Drawing.Color.Transparent
        Me.csPeriod.ChangeButtonText = "Change"
        Me.csPeriod.ColorLabel = "Period:"
        Me.csPeriod.Location = New System.Drawing.Point(322, 45)
        Me.csPeriod.Name = "csPeriod"
        Me.csPeriod.SelectedColor = System.Drawing.Color.Empty
        Me.csPeriod.Size = New System.Drawing.Size(86, 39)
        Me.csPeriod.TabIndex = 2
        '
        'csNumberBackground
        '
        Me.csNumberBackground.BackColor = System.Drawing.Color.Transparent
        Me.csNumberBackground.ChangeButtonText = "Change"
        Me.csNumberBackground.ColorLabel = "Number background:"
        Me.csNumberBackground.Location = New System.Drawing.Point(176, 45)
        Me.csNumberBackground.Name = "csNumberBackground"
        Me.csNumberBackground.SelectedColor = System.Drawing.Color.Empty
        Me.csNumberBackground.Size = New System.Drawing.Size(125, 39)
        Me.csNumberBackground.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(47, 251)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Thickness:"
        '
        'udSelectedThickness
        '
        Me.udSelectedThickness.Location = New System.Drawing.Point(112, 249)
        Me.udSelectedThickness.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.udSelectedThickness.Name = "udSelectedThickness"
        Me.udSelectedThickness.Size = New System.Drawing.Size(44, 20)
        Me.udSelectedThickness.TabIndex = 9
        '
        'csSelectedElement
        '
        Me.csSelectedElement.BackColor = System.Drawing.Color.Transparent
        Me.csSelectedElement.ChangeButtonText = "Change"
        Me.csSelectedElement.ColorLabel = "Selected element:"
        Me.csSelectedElement.Location = New System.Drawing.Point(50, 199)
        Me.csSelectedElement.Name = "csSelectedElement"
        Me.csSelectedElement.SelectedColor = System.Drawing.Color.Empty
        Me.csSelectedElement.Size = New System.Drawing.Size(109, 39)
        Me.csSelectedElement.TabIndex = 8
        '
        'csFormBackground
        '
        Me.csFormBackground.BackColor = System.Drawing.Color.Transparent
        Me.csFormBackground.ChangeButtonText = "Change"
        Me.csFormBackground.ColorLabel = "Background:"
        Me.csFormBackground.Location = New System.Drawing.Point(50, 45)
        Me.csFormBackground.Name = "csFormBackground"
        Me.csFormBackground.SelectedColor = System.Drawing.Color.Empty
        Me.csFormBackground.Size = New System.Drawing.Size(86, 39)
        Me.csFormBackground.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.psTeamLogoVisitor)
        Me.TabPage3.Controls.Add(Me.psTeamLogoHome)
        Me.TabPage3.Controls.Add(Me.tsTeamNameVisitor)
        Me.TabPage3.Controls.Add(Me.tsTeamNameHome)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(636, 423)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Team Settings"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'psTeamLogoVisitor
        '
        Me.psTeamLogoVisitor.BackColor = System.Drawing.Color.Transparent
        Me.psTeamLogoVisitor.ChangeButtonText = "Change"
        Me.psTeamLogoVisitor.ClearButtonText = "Clear"
        Me.psTeamLogoVisitor.Location = New System.Drawing.Point(317, 86)
        Me.psTeamLogoVisitor.Name = "psTeamLogoVisitor"
        Me.psTeamLogoVisitor.Picture = Nothing
        Me.psTeamLogoVisitor.PictureLabel = "Picture:"
        Me.psTeamLogoVisitor.PictureSize = New System.Drawing.Size(125, 125)
        Me.psTeamLogoVisitor.Size = New System.Drawing.Size(188, 141)
        Me.psTeamLogoVisitor.TabIndex = 3
        '
        'psTeamLogoHome
        '
        Me.psTeamLogoHome.BackColor = System.Drawing.Color.Transparent
        Me.psTeamLogoHome.ChangeButtonText = "Change"
        Me.psTeamLogoHome.ClearButtonText = "Clear"
        Me.psTeamLogoHome.Location = New System.Drawing.Point(44, 86)
        Me.psTeamLogoHome.Name = "psTeamLogoHome"
        Me.psTeamLogoHome.Picture = Nothing
        Me.psTeamLogoHome.PictureLabel = "Picture:"
        Me.psTeamLogoHome.PictureSize = New System.Drawing.Size(125, 125)
        Me.psTeamLogoHome.Size = New System.Drawing.Size(188, 141)
        Me.psTeamLogoHome.TabIndex = 2
        '
        'tsTeamNameVisitor
        '
        Me.tsTeamNameVisitor.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.tsTeamNameVisitor.BackColor = System.Drawing.Color.Transparent
        Me.tsTeamNameVisitor.BoxWidth = CType(100, Long)
        Me.tsTeamNameVisitor.LabelWidth = CType(110, Long)
        Me.tsTeamNameVisitor.Location = New System.Drawing.Point(317, 60)
        Me.tsTeamNameVisitor.MaxLength = 30
        Me.tsTeamNameVisitor.Name = "tsTeamNameVisitor"
        Me.tsTeamNameVisitor.SelectionLength = 0
        Me.tsTeamNameVisitor.SelectionStart = 0
        Me.tsTeamNameVisitor.Size = New System.Drawing.Size(210, 20)
        Me.tsTeamNameVisitor.TabIndex = 1
        Me.tsTeamNameVisitor.Text = Nothing
        Me.tsTeamNameVisitor.TextLabel = "Visitor team name:"
        '
        'tsTeamNameHome
        '
        Me.tsTeamNameHome.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.tsTeamNameHome.BackColor = System.Drawing.Color.Transparent
        Me.tsTeamNameHome.BoxWidth = CType(100, Long)
        Me.tsTeamNameHome.LabelWidth = CType(110, Long)
        Me.tsTeamNameHome.Location = New System.Drawing.Point(44, 60)
        Me.tsTeamNameHome.MaxLength = 30
        Me.tsTeamNameHome.Name = "tsTeamNameHome"
        Me.tsTeamNameHome.SelectionLength = 0
        Me.tsTeamNameHome.SelectionStart = 0
        Me.tsTeamNameHome.Size = New System.Drawing.Size(210, 20)
        Me.tsTeamNameHome.TabIndex = 0
        Me.tsTeamNameHome.Text = Nothing
        Me.tsTeamNameHome.TextLabel = "Home team name:"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.ssEndOfTimeout)
        Me.TabPage4.Controls.Add(Me.ssEndOfPeriod)
        Me.TabPage4.Controls.Add(Me.ssBuzzer)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(636, 423)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Sound Settings"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'ssEndOfTimeout
        '
        Me.ssEndOfTimeout.BackColor = System.Drawing.Color.Transparent
        Me.ssEndOfTimeout.ChangeButtonText = "Change"
        Me.ssEndOfTimeout.ClearButtonText = "Clear"
        Me.ssEndOfTimeout.DefaultButtonText = "Default"
        Me.ssEndOfTimeout.FileNameWidth = CType(100, Long)
        Me.ssEndOfTimeout.Location = New System.Drawing.Point(129, 256)
        Me.ssEndOfTimeout.Name = "ssEndOfTimeout"
        Me.ssEndOfTimeout.Size = New System.Drawing.Size(343, 39)
        Me.ssEndOfTimeout.Sound = Nothing
        Me.ssEndOfTimeout.SoundLabel = "End of Timeout:"
        Me.ssEndOfTimeout.TabIndex = 2
        '
        'ssEndOfPeriod
        '
        Me.ssEndOfPeriod.BackColor = System.Drawing.Color.Transparent
        Me.ssEndOfPeriod.ChangeButtonText = "Change"
        Me.ssEndOfPeriod.ClearButtonText = "Clear"
        Me.ssEndOfPeriod.DefaultButtonText = "Default"
        Me.ssEndOfPeriod.FileNameWidth = CType(100, Long)
        Me.ssEndOfPeriod.Location = New System.Drawing.Point(129, 162)
        Me.ssEndOfPeriod.Name = "ssEndOfPeriod"
        Me.ssEndOfPeriod.Size = New System.Drawing.Size(343, 39)
        Me.ssEndOfPeriod.Sound = Nothing
        Me.ssEndOfPeriod.SoundLabel = "End of period/half:"
        Me.ssEndOfPeriod.TabIndex = 1
        '
        'ssBuzzer
        '
        Me.ssBuzzer.BackColor = System.Drawing.Color.Transparent
        Me.ssBuzzer.ChangeButtonText = "Change"
        Me.ssBuzzer.ClearButtonText = "Clear"
        Me.ssBuzzer.DefaultButtonText = "Default"
        Me.ssBuzzer.FileNameWidth = CType(100, Long)
        Me.ssBuzzer.Location = New System.Drawing.Point(129, 68)
        Me.ssBuzzer.Name = "ssBuzzer"
        Me.ssBuzzer.Size = New System.Drawing.Size(343, 39)
        Me.ssBuzzer.Sound = Nothing
        Me.ssBuzzer.SoundLabel = "Buzzer:"
        Me.ssBuzzer.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.btnResetAllText)
        Me.TabPage6.Controls.Add(Me.tsSaves)
        Me.TabPage6.Controls.Add(Me.tsCornerKicks)
        Me.TabPage6.Controls.Add(Me.tsShots)
        Me.TabPage6.Controls.Add(Me.tsPeriodHalf)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(636, 423)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Text Settings"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'btnResetAllText
        '
        Me.btnResetAllText.Location = New System.Drawing.Point(523, 381)
        Me.btnResetAllText.Name = "btnResetAllText"
        Me.btnResetAllText.Size = New System.Drawing.Size(95, 23)
        Me.btnResetAllText.TabIndex = 4
        Me.btnResetAllText.Text = "Reset All Text"
        Me.btnResetAllText.UseVisualStyleBackColor = True
        '
        'tsSaves
        '
        Me.tsSaves.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.tsSaves.BackColor = System.Drawing.Color.Transparent
        Me.tsSaves.BoxWidth = CType(100, Long)
        Me.tsSaves.LabelWidth = CType(110, Long)
        Me.tsSaves.Location = New System.Drawing.Point(213, 244)
        Me.tsSaves.MaxLength = 16
        Me.tsSaves.Name = "tsSaves"
        Me.tsSaves.SelectionLength = 0
        Me.tsSaves.SelectionStart = 0
        Me.tsSaves.Size = New System.Drawing.Size(210, 20)
        Me.tsSaves.TabIndex = 3
        Me.tsSaves.Text = Nothing
        Me.tsSaves.TextLabel = "Saves:"
        '
        'tsCornerKicks
        '
        Me.tsCornerKicks.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.tsCornerKicks.BackColor = System.Drawing.Color.Transparent
        Me.tsCornerKicks.BoxWidth = CType(100, Long)
        Me.tsCornerKicks.LabelWidth = CType(110, Long)
        Me.tsCornerKicks.Location = New System.Drawing.Point(213, 188)
        Me.tsCornerKicks.MaxLength = 10
        Me.tsCornerKicks.Name = "tsCornerKicks"
        Me.tsCornerKicks.SelectionLength = 0
        Me.tsCornerKicks.SelectionStart = 0
        Me.tsCornerKicks.Size = New System.Drawing.Size(210, 20)
        Me.tsCornerKicks.TabIndex = 2
        Me.tsCornerKicks.Text = Nothing
        Me.tsCornerKicks.TextLabel = "Corner kicks:"
        '
        'tsShots
        '
        Me.tsShots.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.tsShots.BackColor = System.Drawing.Color.Transparent
        Me.tsShots.BoxWidth = CType(100, Long)
        Me.tsShots.LabelWidth = CType(110, Long)
        Me.tsShots.Location = New System.Drawing.Point(213, 132)
        Me.tsShots.MaxLength = 16
        Me.tsShots.Name = "tsShots"
        Me.tsShots.SelectionLength = 0
        Me.tsShots.SelectionStart = 0
        Me.tsShots.Size = New System.Drawing.Size(210, 20)
        Me.tsShots.TabIndex = 1
        Me.tsShots.Text = Nothing
        Me.tsShots.TextLabel = "Shots:"
        '
        'tsPeriodHalf
        '
        Me.tsPeriodHalf.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.tsPeriodHalf.BackColor = System.Drawing.Color.Transparent
        Me.tsPeriodHalf.BoxWidth = CType(100, Long)
        Me.tsPeriodHalf.LabelWidth = CType(110, Long)
        Me.tsPeriodHalf.Location = New System.Drawing.Point(213, 76)
        Me.tsPeriodHalf.MaxLength = 16
        Me.tsPeriodHalf.Name = "tsPeriodHalf"
        Me.tsPeriodHalf.SelectionLength = 0
        Me.tsPeriodHalf.SelectionStart = 0
        Me.tsPeriodHalf.Size = New System.Drawing.Size(210, 20)
        Me.tsPeriodHalf.TabIndex = 0
        Me.tsPeriodHalf.Text = Nothing
        Me.tsPeriodHalf.TextLabel = "Period / half:"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.tsTimeOutLength)
        Me.TabPage5.Controls.Add(Me.chkSaveWindowState)
        Me.TabPage5.Controls.Add(Me.cdsPeriodDirection)
        Me.TabPage5.Controls.Add(Me.psScoreboard)
        Me.TabPage5.Controls.Add(Me.Label4)
        Me.TabPage5.Controls.Add(Me.Label3)
        Me.TabPage5.Controls.Add(Me.tsPeriodLength)
        Me.TabPage5.Controls.Add(Me.chkShowControlScreen)
        Me.TabPage5.Controls.Add(Me.dsDigitType)
        Me.TabPage5.Controls.Add(Me.tsTitle)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(636, 423)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Other Settings"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'tsTimeOutLength
        '
        Me.tsTimeOutLength.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.tsTimeOutLength.BackColor = System.Drawing.Color.Transparent
        Me.tsTimeOutLength.BoxWidthHours = CType(40, Long)
        Me.tsTimeOutLength.BoxWidthMinutes = CType(40, Long)
        Me.tsTimeOutLength.BoxWidthSeconds = CType(40, Long)
        Me.tsTimeOutLength.LabelWidth = CType(100, Long)
        Me.tsTimeOutLength.Location = New System.Drawing.Point(63, 148)
        Me.tsTimeOutLength.MaxHours = 0
        Me.tsTimeOutLength.MaxMinutes = CType(99, Long)
        Me.tsTimeOutLength.MaxSeconds = New Decimal(New Integer() {59, 0, 0, 0})
        Me.tsTimeOutLength.Name = "tsTimeOutLength"
        Me.tsTimeOutLength.Size = New System.Drawing.Size(190, 20)
        Me.tsTimeOutLength.TabIndex = 4
        Me.tsTimeOutLength.Time = System.TimeSpan.Parse("00:00:00")
        Me.tsTimeOutLength.TimeLabel = "Timeout length:"
        '
        'chkSaveWindowState
        '
        Me.chkSaveWindowState.AutoSize = True
        Me.chkSaveWindowState.Location = New System.Drawing.Point(63, 277)
        Me.chkSaveWindowState.Name = "chkSaveWindowState"
        Me.chkSaveWindowState.Size = New System.Drawing.Size(188, 17)
        Me.chkSaveWindowState.TabIndex = 7
        Me.chkSaveWindowState.Text = "Save size and position of windows"
        Me.chkSaveWindowState.UseVisualStyleBackColor = True
        '
        'cdsPeriodDirection
        '
        Me.cdsPeriodDirection.BackColor = System.Drawing.Color.Transparent
        Me.cdsPeriodDirection.BoxWidth = CType(70, Long)
        Me.cdsPeriodDirection.ClockDirectionLabel = "Clock direction:"
        Me.cdsPeriodDirection.ClockDirectionSetting = MD.Timing.TimeKeeper.CountDirectionEnum.Down
        Me.cdsPeriodDirection.LabelWidth = CType(100, Long)
        Me.cdsPeriodDirection.Location = New System.Drawing.Point(63, 200)
        Me.cdsPeriodDirection.Name = "cdsPeriodDirection"
        Me.cdsPeriodDirection.Size = New System.Drawing.Size(170, 21)
        Me.cdsPeriodDirection.TabIndex = 5
        '
        'psScoreboard
        '
        Me.psScoreboard.BackColor = System.Drawing.Color.Transparent
        Me.psScoreboard.ChangeButtonText = "Change"
        Me.psScoreboard.ClearButtonText = "Clear"
        Me.psScoreboard.Location = New System.Drawing.Point(382, 33)
        Me.psScoreboard.Name = "psScoreboard"
        Me.psScoreboard.Picture = Nothing
        Me.psScoreboard.PictureLabel = "Picture:"
        Me.psScoreboard.PictureSize = New System.Drawing.Size(125, 125)
        Me.psScoreboard.Size = New System.Drawing.Size(188, 141)
        Me.psScoreboard.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(206, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Seconds"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(155, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Minutes"
        '
        'tsPeriodLength
        '
        Me.tsPeriodLength.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.tsPeriodLength.BackColor = System.Drawing.Color.Transparent
        Me.tsPeriodLength.BoxWidthHours = CType(40, Long)
        Me.tsPeriodLength.BoxWidthMinutes = CType(40, Long)
        Me.tsPeriodLength.BoxWidthSeconds = CType(40, Long)
        Me.tsPeriodLength.LabelWidth = CType(100, Long)
        Me.tsPeriodLength.Location = New System.Drawing.Point(63, 122)
        Me.tsPeriodLength.MaxHours = 0
        Me.tsPeriodLength.MaxMinutes = CType(99, Long)
        Me.tsPeriodLength.MaxSeconds = New Decimal(New Integer() {59, 0, 0, 0})
        Me.tsPeriodLength.Name = "tsPeriodLength"
        Me.tsPeriodLength.Size = New System.Drawing.Size(190, 20)
        Me.tsPeriodLength.TabIndex = 3
        Me.tsPeriodLength.Time = System.TimeSpan.Parse("00:00:00")
        Me.tsPeriodLength.TimeLabel = "Period duration:"
        '
        'chkShowControlScreen
        '
        Me.chkShowControlScreen.AutoSize = True
        Me.chkShowControlScreen.Location = New System.Drawing.Point(63, 254)
        Me.chkShowControlScreen.Name = "chkShowControlScreen"
        Me.chkShowControlScreen.Size = New System.Drawing.Size(123, 17)
        Me.chkShowControlScreen.TabIndex = 6
        Me.chkShowControlScreen.Text = "Show control screen"
        Me.chkShowControlScreen.UseVisualStyleBackColor = True
        '
        'dsDigitType
        '
        Me.dsDigitType.BackColor = System.Drawing.Color.Transparent
        Me.dsDigitType.BoxWidth = CType(120, Long)
        Me.dsDigitType.DigitSize = CType(45, Long)
        Me.dsDigitType.DigitTypeLabel = "Digit type:"
        Me.dsDigitType.DigitTypeSetting = MD.LED.LEDTypeEnum.Segments
        Me.dsDigitType.Location = New System.Drawing.Point(382, 218)
        Me.dsDigitType.Name = "dsDigitType"
        Me.dsDigitType.Size = New System.Drawing.Size(158, 55)
        Me.dsDigitType.TabIndex = 9
        '
        'tsTitle
        '
        Me.tsTitle.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.tsTitle.BackColor = System.Drawing.Color.Transparent
        Me.tsTitle.BoxWidth = CType(170, Long)
        Me.tsTitle.LabelWidth = CType(110, Long)
        Me.tsTitle.Location = New System.Drawing.Point(63, 50)
        Me.tsTitle.MaxLength = 80
        Me.tsTitle.Name = "tsTitle"
        Me.tsTitle.SelectionLength = 0
        Me.tsTitle.SelectionStart = 0
        Me.tsTitle.Size = New System.Drawing.Size(280, 20)
        Me.tsTitle.TabIndex = 0
        Me.tsTitle.Text = Nothing
        Me.tsTitle.TextLabel = "Scoreboard title:"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(496, 477)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(577, 477)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 512)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options - Soccer Scoreboard Pro"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.udSelectedThickness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents csPeriodTime As MD.Options.ColorSelect
    Friend WithEvents csCk As MD.Options.ColorSelect
    Friend WithEvents csText As MD.Options.ColorSelect
    Friend WithEvents csShots As MD.Options.ColorSelect
    Friend WithEvents csScores As MD.Options.ColorSelect
    Friend WithEvents csPeriod As MD.Options.ColorSelect
    Friend WithEvents csNumberBackground As MD.Options.ColorSelect
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents udSelectedThickness As System.Windows.Forms.NumericUpDown
    Friend WithEvents csSelectedElement As MD.Options.ColorSelect
    Friend WithEvents csFormBackground As MD.Options.ColorSelect
    Friend WithEvents btnResetColors As System.Windows.Forms.Button
    Friend WithEvents tsTeamNameVisitor As MD.Options.TextSelect
    Friend WithEvents tsTeamNameHome As MD.Options.TextSelect
    Friend WithEvents tsTitle As MD.Options.TextSelect
    Friend WithEvents tsPeriodHalf As MD.Options.TextSelect
    Friend WithEvents psTeamLogoVisitor As MD.Options.PictureSelect
    Friend WithEvents psTeamLogoHome As MD.Options.PictureSelect
    Friend WithEvents ssEndOfPeriod As MD.Options.SoundSelect
    Friend WithEvents ssBuzzer As MD.Options.SoundSelect
    Friend WithEvents chkShowControlScreen As System.Windows.Forms.CheckBox
    Friend WithEvents dsDigitType As MD.Options.DigitTypeSelect
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tsPeriodLength As MD.Options.TimeSelect
    Friend WithEvents psScoreboard As MD.Options.PictureSelect
    Friend WithEvents csSaves As MD.Options.ColorSelect
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ksCkVisitorPlus1 As MD.Options.KeySelect
    Friend WithEvents ksCkHomePlus1 As MD.Options.KeySelect
    Friend WithEvents ksShotsVisitorPlus1 As MD.Options.KeySelect
    Friend WithEvents ksScoreVisitorPlus1 As MD.Options.KeySelect
    Friend WithEvents ksShotsHomePlus1 As MD.Options.KeySelect
    Friend WithEvents ksNewGame As MD.Options.KeySelect
    Friend WithEvents ksPeriodPlus1 As MD.Options.KeySelect
    Friend WithEvents ksScoreHomePlus1 As MD.Options.KeySelect
    Friend WithEvents btnResetKeys As System.Windows.Forms.Button
    Friend WithEvents ksBuzzer As MD.Options.KeySelect
    Friend WithEvents ksGameClockSwitch As MD.Options.KeySelect
    Friend WithEvents ksResetClock As MD.Options.KeySelect
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ksStartStopClock As MD.Options.KeySelect
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ksSavesVisitorPlus1 As MD.Options.KeySelect
    Friend WithEvents ksSavesHomePlus1 As MD.Options.KeySelect
    Friend WithEvents cdsPeriodDirection As MD.Options.ClockDirectionSelect
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents btnPrintForm As System.Windows.Forms.Button
    Friend WithEvents chkSaveWindowState As System.Windows.Forms.CheckBox
    Friend WithEvents ksTimeOut As MD.Options.KeySelect
    Friend WithEvents tsTimeOutLength As MD.Options.TimeSelect
    Friend WithEvents ssEndOfTimeout As MD.Options.SoundSelect
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents tsSaves As MD.Options.TextSelect
    Friend WithEvents tsCornerKicks As MD.Options.TextSelect
    Friend WithEvents tsShots As MD.Options.TextSelect
    Friend WithEvents btnResetAllText As System.Windows.Forms.Button

End Class
End Namespace
