Imports MD.Common
Imports MD.LED
Imports MD.Timing
Imports GALRARIX.Handlers


Namespace Soccer_Scoreboard_Pro
''' <summary>
''' The big display window and the main form. It owns the handlers that drive its displays and
''' the control screen's, so both windows always show the same game.
''' </summary>
Partial Class frmScoreboard
    ''' <summary>
    ''' The window state is saved under this name together with the application name.
    ''' </summary>
    Const cWindowName As String = "Scoreboard"
    Dim m_oStretch As Stretch
    Dim m_oWindowState As WindowState
    Dim m_oCover As RedrawCover
    Dim tasTitle As TextAutoSize
    Dim tasTeamNames As TextAutoSize
    Dim tasPeriod As TextAutoSize
    Dim tasBottomRow As TextAutoSize

    ''' <summary>
    ''' The period clock. The control screen sets its time directly.
    ''' </summary>
    Friend hPeriodTime As TimeHandler
    ''' <summary>The time of day, shown on the clock display by the game / clock switch.</summary>
    Dim hTimeOfDay As TimeHandler
    ''' <summary>The timeout count down, shown on the clock display during a timeout.</summary>
    Dim hTimeOut As TimeHandler
    Dim hScoreHome As NumberHandler
    Dim hScoreVisitor As NumberHandler
    Dim hShotsHome As NumberHandler
    Dim hShotsVisitor As NumberHandler
    Dim hCkHome As NumberHandler
    Dim hCkVisitor As NumberHandler
    Dim hSavesHome As NumberHandler
    Dim hSavesVisitor As NumberHandler
    Dim hPeriod As ListHandler

    Dim m_bShowTimeOfDay As Boolean
    Dim m_bTimeOut As Boolean
    ''' <summary>Set once closing is confirmed, so the question is asked only once.</summary>
    Dim m_bClosing As Boolean
    Dim m_bInFormClosing As Boolean
    Dim m_bBuzzing As Boolean
    ''' <summary>The player of the buzzer's current pass.</summary>
    Dim m_oBuzzer As Media.SoundPlayer

    Public Sub New()

        m_oCover = New RedrawCover(Me)   ' To remove flicker
        InitializeComponent()

        ' The period clock holds up to 99:59.9, the largest time the control screen can set.
        hPeriodTime = New TimeHandler(New TimeSpan(0, 0, 99, 59, 900), False, 2)
        hTimeOfDay = New TimeHandler(TimeSpan.FromDays(1), False, 2)
        hTimeOfDay.TimeMode = TimeHandler.TimeModeEnum.HoursMinutes
        hTimeOfDay.AllowUserEntry = False
        hTimeOut = New TimeHandler(New TimeSpan(0, 99, 59), False, 2)
        hTimeOut.CountDirection = TimeKeeper.CountDirectionEnum.Down
        hScoreHome = New NumberHandler(0, 99, False, True, True)
        hScoreVisitor = New NumberHandler(0, 99, False, True, True)
        hShotsHome = New NumberHandler(0, 99, False, True, True)
        hShotsVisitor = New NumberHandler(0, 99, False, True, True)
        hCkHome = New NumberHandler(0, 9, False, True, True)
        hCkVisitor = New NumberHandler(0, 9, False, True, True)
        hSavesHome = New NumberHandler(0, 99, False, True, True)
        hSavesVisitor = New NumberHandler(0, 99, False, True, True)
        hPeriod = New ListHandler(New String() {"1", "2", "3", "4", "5", "6", "7", "8", "9"}, False, True)

    End Sub

    Private Sub frmScoreboard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Both windows' displays are driven by the same handlers. The clock display shows one of
        ' the three time handlers at a time.
        For Each oForm As Form In New Form() {Me, frmController}
            hPeriodTime.AddLEDTime(CType(oForm.Controls("ledtPeriodTime"), LEDTime))
            hTimeOfDay.AddLEDTime(CType(oForm.Controls("ledtPeriodTime"), LEDTime))
            hTimeOut.AddLEDTime(CType(oForm.Controls("ledtPeriodTime"), LEDTime))
            hScoreHome.AddLEDNumber(CType(oForm.Controls("lednScoreHome"), LEDNumber))
            hScoreVisitor.AddLEDNumber(CType(oForm.Controls("lednScoreVisitor"), LEDNumber))
            hShotsHome.AddLEDNumber(CType(oForm.Controls("lednShotsH"), LEDNumber))
            hShotsVisitor.AddLEDNumber(CType(oForm.Controls("lednShotsV"), LEDNumber))
            hCkHome.AddLEDNumber(CType(oForm.Controls("lednCkH"), LEDNumber))
            hCkVisitor.AddLEDNumber(CType(oForm.Controls("lednCkV"), LEDNumber))
            hSavesHome.AddLEDNumber(CType(oForm.Controls("lednSavesH"), LEDNumber))
            hSavesVisitor.AddLEDNumber(CType(oForm.Controls("lednSavesV"), LEDNumber))
            hPeriod.AddLEDNumber(CType(oForm.Controls("lednPeriod"), LEDNumber))
        Next
        UpdateClockDisplay()

        ' A new period clock differs from the options' direction or length (or already stands at
        ' 0:00 counting up), so this also sets it to the start of a period.
        ApplyOptions()

        ' As on the control screen, the designer layout is recorded before the saved window state
        ' can change the size.
        m_oStretch = New Stretch(Me, Nothing)
        m_oStretch.RecordProps()
        m_oWindowState = New WindowState(cAppName, cWindowName, Me)
        If SaveWindowState() Then
            m_oWindowState.Load()
        End If
        tasTitle = New MD.Common.TextAutoSize(False, lblTitle)
        tasTeamNames = New MD.Common.TextAutoSize(False, lblTeamNameHome, lblTeamNameVisitor)
        tasPeriod = New MD.Common.TextAutoSize(False, lblPeriod)
        tasBottomRow = New MD.Common.TextAutoSize(False, lblShotsHome, lblCornerKicksHome, lblSavesHome, lblShotsVisitor, lblCornerKicksVisitor, lblSavesVisitor)

        ShowControlScreen()

    End Sub

    Private Sub frmScoreboard_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        ' SizeChanged fires while InitializeComponent sets ClientSize, before Load creates
        ' m_oStretch.
        If Not IsNothing(m_oStretch) Then
            m_oCover.Cover()
            m_oStretch.StretchProps(Nothing)
            m_oCover.Uncover()
            MyHighlight.SelectedElement(Nothing, False)
            If Not IsNothing(tasTitle) Then
                tasTitle.RefreshFont()
                tasTeamNames.RefreshFont()
                tasPeriod.RefreshFont()
                tasBottomRow.RefreshFont()
            End If
        End If

    End Sub

    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)

        ' The shapes are not child controls, so they are scaled here with the same factor.
        CommonFunctions.ScaleShapes(ShapeContainer1, factor, specified)
        MyBase.ScaleControl(factor, specified)

    End Sub

    Private Sub frmScoreboard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        m_bInFormClosing = True
        CloseScoreboard(e)
        m_bInFormClosing = False
    End Sub

    Private Sub frmScoreboard_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not m_oWindowState Is Nothing Then
            m_oWindowState.Save()
        End If
        BuzzerStop()
    End Sub

    ''' <summary>
    ''' Focusing one of the LED displays moves the highlight onto it.
    ''' </summary>
    Private Sub HighlightElement_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lednScoreVisitor.Enter, lednScoreHome.Enter, lednPeriod.Enter, lednSavesH.Enter, lednCkV.Enter, lednCkH.Enter, lednShotsH.Enter, lednSavesV.Enter, lednShotsV.Enter, ledtPeriodTime.Enter
        MyHighlight.SelectedElement(sender, False)
    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        ShowOptions()
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowHelp()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Close raises FormClosing, so exiting from the menu also goes through CloseScoreboard.
        Me.Close()
    End Sub

#Region "Keys"

    ''' <summary>
    ''' Runs the action of every key chosen in the options. The control screen forwards its keys
    ''' here, so both windows share one set of shortcuts.
    ''' </summary>
    Public Sub frmScoreboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F11
                m_oWindowState.FlipFullScreen()
                MyHighlight.SelectedElement(Nothing, False)
            Case SBOptions.Key("StartStopClock")
                PeriodClockStartStop()
            Case SBOptions.Key("ResetClock")
                PeriodClockReset()
            Case SBOptions.Key("GameClockSwitch")
                GameClockSwitch()
            Case SBOptions.Key("Buzzer")
                BuzzerStart()
            Case SBOptions.Key("ScoreHomePlus1")
                ScoreHomePlus1()
            Case SBOptions.Key("ScoreVisitorPlus1")
                ScoreVisitorPlus1()
            Case SBOptions.Key("ShotsHomePlus1")
                ShotsHomePlus1()
            Case SBOptions.Key("ShotsVisitorPlus1")
                ShotsVisitorPlus1()
            Case SBOptions.Key("CkHomePlus1")
                CkHomePlus1()
            Case SBOptions.Key("CkVisitorPlus1")
                CkVisitorPlus1()
            Case SBOptions.Key("SavesHomePlus1")
                SavesHomePlus1()
            Case SBOptions.Key("SavesVisitorPlus1")
                SavesVisitorPlus1()
            Case SBOptions.Key("PeriodPlus1")
                PeriodPlus1()
            Case SBOptions.Key("NewGame")
                NewGameWithPrompt()
            Case SBOptions.Key("TimeOut")
                TimeOutPressed()
        End Select
    End Sub

    ''' <summary>
    ''' The buzzer sounds from the key's press to its release.
    ''' </summary>
    Public Sub frmScoreboard_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = SBOptions.Key("Buzzer") Then
            BuzzerStop()
        End If
    End Sub

#End Region

#Region "Clocks"

    ''' <summary>
    ''' Every 50 ms: moves the clocks on, and ends the period or the timeout when its time is up.
    ''' </summary>
    Private Sub tmrClocks_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClocks.Tick

        hTimeOfDay.Time = DateTime.Now.TimeOfDay

        Dim oPeriodTime As TimeSpan = hPeriodTime.UpdateDisplay()
        If hPeriodTime.Running AndAlso PeriodAtEnd(oPeriodTime) Then
            hPeriodTime.Running = False
            PlaySound(SBOptions.Sound("EndOfPeriod"))
        End If

        If m_bTimeOut AndAlso hTimeOut.UpdateDisplay() <= TimeSpan.Zero Then
            EndTimeOut()
            PlaySound(SBOptions.Sound("EndOfTimeOut"))
        End If

    End Sub

    ''' <summary>
    ''' True when the period clock stands at 0:00 counting down, or at the period length counting
    ''' up.
    ''' </summary>
    Private Function PeriodAtEnd(ByVal PeriodTime As TimeSpan) As Boolean
        If hPeriodTime.CountDirection = TimeKeeper.CountDirectionEnum.Down Then
            Return PeriodTime <= hPeriodTime.CountDownToTime
        Else
            Return PeriodTime >= hPeriodTime.CountUpToTime
        End If
    End Function

    ''' <summary>
    ''' Starts or stops the period clock. A clock that has reached the end of the period does not
    ''' start again until it is reset or set.
    ''' </summary>
    Public Sub PeriodClockStartStop()
        If hPeriodTime.Running Then
            hPeriodTime.Running = False
        ElseIf Not PeriodAtEnd(hPeriodTime.Time) Then
            hPeriodTime.Running = True
        End If
    End Sub

    ''' <summary>
    ''' Stops the period clock and sets it back to the period length, or to 0:00 counting up.
    ''' </summary>
    Public Sub PeriodClockReset()
        hPeriodTime.Running = False
        If hPeriodTime.CountDirection = TimeKeeper.CountDirectionEnum.Down Then
            hPeriodTime.Time = SBOptions.Time("PeriodLength")
        Else
            hPeriodTime.Time = TimeSpan.Zero
        End If
    End Sub

    ''' <summary>
    ''' Switches the clock display between the period clock and the time of day. The period clock
    ''' keeps its own time meanwhile.
    ''' </summary>
    Public Sub GameClockSwitch()
        m_bShowTimeOfDay = Not m_bShowTimeOfDay
        UpdateClockDisplay()
    End Sub

    ''' <summary>
    ''' Starts a timeout, or ends the running one early.
    ''' </summary>
    Public Sub TimeOutPressed()
        If m_bTimeOut Then
            EndTimeOut()
        Else
            hTimeOut.Time = SBOptions.Time("TimeOutLength")
            hTimeOut.Running = True
            m_bTimeOut = True
            UpdateClockDisplay()
        End If
    End Sub

    Private Sub EndTimeOut()
        hTimeOut.Running = False
        m_bTimeOut = False
        UpdateClockDisplay()
    End Sub

    ''' <summary>
    ''' Lets the one time handler that the clock display shows write to it: the timeout, else the
    ''' time of day or the period clock. "TO" shows on both windows during a timeout.
    ''' </summary>
    Private Sub UpdateClockDisplay()
        hTimeOfDay.Time = DateTime.Now.TimeOfDay
        hPeriodTime.Enabled = False
        hTimeOfDay.Enabled = False
        hTimeOut.Enabled = False
        If m_bTimeOut Then
            hTimeOut.Enabled = True
        ElseIf m_bShowTimeOfDay Then
            hTimeOfDay.Enabled = True
        Else
            hPeriodTime.Enabled = True
        End If
        lblTimeout.Visible = m_bTimeOut
        frmController.lblTimeout.Visible = m_bTimeOut
    End Sub

#End Region

#Region "Counts"

    ''' <summary>
    ''' Adds Change to a count. A result outside the handler's range is refused.
    ''' </summary>
    Private Sub AddToCount(ByVal Count As NumberHandler, ByVal Change As Long)
        Count.Value = CStr(Val(Count.Value) + Change)
    End Sub

    Public Sub ScoreHomePlus1()
        AddToCount(hScoreHome, 1)
    End Sub

    Public Sub ScoreHomeMinus1()
        AddToCount(hScoreHome, -1)
    End Sub

    Public Sub ScoreVisitorPlus1()
        AddToCount(hScoreVisitor, 1)
    End Sub

    Public Sub ScoreVisitorMinus1()
        AddToCount(hScoreVisitor, -1)
    End Sub

    Public Sub ShotsHomePlus1()
        AddToCount(hShotsHome, 1)
    End Sub

    Public Sub ShotsHomeMinus1()
        AddToCount(hShotsHome, -1)
    End Sub

    Public Sub ShotsVisitorPlus1()
        AddToCount(hShotsVisitor, 1)
    End Sub

    Public Sub ShotsVisitorMinus1()
        AddToCount(hShotsVisitor, -1)
    End Sub

    Public Sub CkHomePlus1()
        AddToCount(hCkHome, 1)
    End Sub

    Public Sub CkHomeMinus1()
        AddToCount(hCkHome, -1)
    End Sub

    Public Sub CkVisitorPlus1()
        AddToCount(hCkVisitor, 1)
    End Sub

    Public Sub CkVisitorMinus1()
        AddToCount(hCkVisitor, -1)
    End Sub

    Public Sub SavesHomePlus1()
        AddToCount(hSavesHome, 1)
    End Sub

    Public Sub SavesHomeMinus1()
        AddToCount(hSavesHome, -1)
    End Sub

    Public Sub SavesVisitorPlus1()
        AddToCount(hSavesVisitor, 1)
    End Sub

    Public Sub SavesVisitorMinus1()
        AddToCount(hSavesVisitor, -1)
    End Sub

    Public Sub PeriodPlus1()
        hPeriod.NextValue()
    End Sub

    Public Sub PeriodMinus1()
        hPeriod.PreviousValue()
    End Sub

    Public Sub NewGameWithPrompt()
        If MsgBox("Are you sure you want to start a new game?", _
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                  "New Game?") = MsgBoxResult.Yes Then
            NewGame()
        End If
    End Sub

    ''' <summary>
    ''' Sets every count to 0, the period to 1, ends any timeout and resets the period clock.
    ''' </summary>
    Friend Sub NewGame()
        For Each hCount As NumberHandler In New NumberHandler() {hScoreHome, hScoreVisitor, hShotsHome, hShotsVisitor, hCkHome, hCkVisitor, hSavesHome, hSavesVisitor}
            hCount.Value = "0"
        Next
        hPeriod.Value = "1"
        If m_bTimeOut Then EndTimeOut()
        PeriodClockReset()
    End Sub

#End Region

#Region "Sounds"

    ''' <summary>
    ''' Plays the buzzer sound over and over until BuzzerStop. Key repeats while the key is held
    ''' change nothing.
    ''' </summary>
    Public Sub BuzzerStart()
        If m_bBuzzing OrElse Not IO.File.Exists(SBOptions.Sound("Buzzer")) Then Exit Sub
        m_bBuzzing = True
        Dim oLoop As New Threading.Thread(AddressOf BuzzerLoop)
        oLoop.IsBackground = True
        oLoop.Start(SBOptions.Sound("Buzzer"))
    End Sub

    ''' <summary>
    ''' Each pass plays the sound with a new player: Mono's SoundPlayer plays a loaded sound only
    ''' once, so its PlayLooping falls silent after the first pass.
    ''' </summary>
    Private Sub BuzzerLoop(ByVal SoundFile As Object)
        Do While m_bBuzzing
            Using oPlayer As New Media.SoundPlayer(CStr(SoundFile))
                m_oBuzzer = oPlayer
                oPlayer.PlaySync()
            End Using
        Loop
    End Sub

    Public Sub BuzzerStop()
        m_bBuzzing = False
        If m_oBuzzer IsNot Nothing Then m_oBuzzer.Stop()
    End Sub

    ''' <summary>
    ''' Plays a sound file once. A sound that is cleared or whose file is gone is not played.
    ''' </summary>
    Private Sub PlaySound(ByVal SoundFile As String)
        If IO.File.Exists(SoundFile) Then
            Dim oPlayer As New Media.SoundPlayer(SoundFile)
            oPlayer.Play()
        End If
    End Sub

#End Region

#Region "Options, help and closing"

    ''' <summary>
    ''' Opens a new options dialog; OK applies the new settings to both windows.
    ''' </summary>
    Public Sub ShowOptions()
        Dim oOptions As New frmOptions
        If oOptions.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ApplyOptions()
            ShowControlScreen()
        End If
    End Sub

    ''' <summary>
    ''' Opens the help page shipped beside the program.
    ''' </summary>
    Public Sub ShowHelp()
        Help.ShowHelp(Me, IO.Path.Combine(My.Application.Info.DirectoryPath, "Data", "Help", "Help.html"))
    End Sub

    ''' <summary>
    ''' Asks before the program closes; No sets e.Cancel and keeps both windows open. Yes closes
    ''' both windows, whichever of them started the closing.
    ''' </summary>
    Public Sub CloseScoreboard(ByVal e As FormClosingEventArgs)
        If m_bClosing Then Exit Sub
        If MsgBox("Are you sure you want to exit?", _
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                  "Exit?") = MsgBoxResult.No Then
            e.Cancel = True
            Exit Sub
        End If

        m_bClosing = True
        If m_bInFormClosing Then
            ' The scoreboard is closing: the control screen closes with it.
            If frmController.Visible Then frmController.Close()
        Else
            ' The control screen is closing: the scoreboard, the main window, closes after it.
            BeginInvoke(New MethodInvoker(AddressOf Close))
        End If
    End Sub

    ''' <summary>
    ''' Shows the control screen only where its option is ticked and the registration allows it.
    ''' </summary>
    Private Sub ShowControlScreen()
        If SBOptions.Text("ShowControlScreen") = CStr(CInt(CheckState.Checked)) AndAlso _
           MyReg.FeatureEnable(1027, "Control Screen") <> MD.Registration.RegMain.FeatureStateReturn.Disable Then
            frmController.Show()
        Else
            frmController.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Applies the settings to both windows: colours, texts, pictures, digit type, highlight and
    ''' the period clock's direction and length.
    ''' </summary>
    Private Sub ApplyOptions()
        Dim oLogoHome As Image = LoadPicture(SBOptions.Picture("TeamLogoHome"))
        Dim oLogoVisitor As Image = LoadPicture(SBOptions.Picture("TeamLogoVisitor"))
        Dim oPicture As Image = LoadPicture(SBOptions.Picture("ScoreboardPicture"))

        For Each oForm As Form In New Form() {Me, frmController}
            oForm.BackColor = SBOptions.Color("FormBackground")

            For Each oControl As Control In oForm.Controls
                If TypeOf oControl Is Label AndAlso oControl.Name <> "lblTimeout" Then
                    oControl.ForeColor = SBOptions.Color("Text")
                ElseIf TypeOf oControl Is LEDDisplay Then
                    With CType(oControl, LEDDisplay)
                        .BackColor = SBOptions.Color("NumberBackground")
                        .DigitType = SBOptions.DigitType("DigitType")
                    End With
                End If
            Next
            For Each oShape As Microsoft.VisualBasic.PowerPacks.Shape In CType(oForm.Controls("ShapeContainer1"), Microsoft.VisualBasic.PowerPacks.ShapeContainer).Shapes
                oShape.BorderColor = SBOptions.Color("Text")
            Next

            oForm.Controls("ledtPeriodTime").ForeColor = SBOptions.Color("PeriodTime")
            oForm.Controls("lednPeriod").ForeColor = SBOptions.Color("Period")
            oForm.Controls("lednScoreHome").ForeColor = SBOptions.Color("Scores")
            oForm.Controls("lednScoreVisitor").ForeColor = SBOptions.Color("Scores")
            oForm.Controls("lednShotsH").ForeColor = SBOptions.Color("Shots")
            oForm.Controls("lednShotsV").ForeColor = SBOptions.Color("Shots")
            oForm.Controls("lednCkH").ForeColor = SBOptions.Color("Ck")
            oForm.Controls("lednCkV").ForeColor = SBOptions.Color("Ck")
            oForm.Controls("lednSavesH").ForeColor = SBOptions.Color("Saves")
            oForm.Controls("lednSavesV").ForeColor = SBOptions.Color("Saves")

            oForm.Controls("lblTitle").Text = SBOptions.Text("Title")
            oForm.Controls("lblTeamNameHome").Text = SBOptions.Text("TeamNameHome")
            oForm.Controls("lblTeamNameVisitor").Text = SBOptions.Text("TeamNameVisitor")
            oForm.Controls("lblPeriod").Text = SBOptions.Text("PeriodHalf")
            oForm.Controls("lblShotsHome").Text = SBOptions.Text("Shots")
            oForm.Controls("lblShotsVisitor").Text = SBOptions.Text("Shots")
            oForm.Controls("lblCornerKicksHome").Text = SBOptions.Text("CornerKicks")
            oForm.Controls("lblCornerKicksVisitor").Text = SBOptions.Text("CornerKicks")
            oForm.Controls("lblSavesHome").Text = SBOptions.Text("Saves")
            oForm.Controls("lblSavesVisitor").Text = SBOptions.Text("Saves")

            CType(oForm.Controls("picTeamLogoHome"), PictureBox).Image = oLogoHome
            CType(oForm.Controls("picTeamLogoVisitor"), PictureBox).Image = oLogoVisitor
            CType(oForm.Controls("picScoreboard"), PictureBox).Image = oPicture

            With CType(oForm.Controls("MyHighlight"), Highlight)
                .BackColor = SBOptions.Color("SelectedElement")
                .Thickness = CLng(Val(SBOptions.Text("SelectedThicknes")))
            End With
        Next
        frmController.tsPeriodTime.ForeColor = SBOptions.Color("Text")

        ' A new direction or period length starts the period clock afresh.
        If hPeriodTime.CountDirection <> SBOptions.ClockDirection("PeriodDirection") OrElse _
           hPeriodTime.CountUpToTime <> SBOptions.Time("PeriodLength") Then
            hPeriodTime.CountDirection = SBOptions.ClockDirection("PeriodDirection")
            hPeriodTime.CountUpToTime = SBOptions.Time("PeriodLength")
            PeriodClockReset()
        End If
    End Sub

#End Region

End Class
End Namespace
