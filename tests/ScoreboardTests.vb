Imports MD.LED
Imports MD.Timing
Imports Soccer_Scoreboard_Pro

''' <summary>
''' What a user does with the program, tried on the scoreboard and, behind the licence check, on
''' the control screen, through the keys, buttons and menus that a user works.
''' </summary>
Public Class ScoreboardTests

    ''' <summary>
    ''' NewScoreboard builds both forms anew, so the defaults are expected: the title from the
    ''' options, the team names Home and Visitor, 45:00 on the period clock, period 1, every count 0
    ''' and the timeout label hidden. Both windows are looked up by the same control names.
    ''' </summary>
    <Fact>
    Public Sub StartShowsTheDefaultsOnBothWindows()
        Dim oBoard = NewScoreboard()
        For Each oForm As Form In New Form() {oBoard, Controller()}
            Assert.Equal(SBOptions.Text("Title"), oForm.Controls("lblTitle").Text)
            Assert.Equal("Home", oForm.Controls("lblTeamNameHome").Text)
            Assert.Equal("Visitor", oForm.Controls("lblTeamNameVisitor").Text)
            Assert.Equal("45:00", oForm.Controls("ledtPeriodTime").Text)
            Assert.Equal("1", oForm.Controls("lednPeriod").Text)
            For Each sCount As String In {"lednScoreHome", "lednScoreVisitor", "lednShotsH", "lednShotsV", "lednCkH", "lednCkV", "lednSavesH", "lednSavesV"}
                Assert.Equal("0", oForm.Controls(sCount).Text)
            Next
            Assert.False(oForm.Controls("lblTimeout").Visible)
        Next
    End Sub

    ''' <summary>
    ''' S starts the count-down. After about 1.3 seconds it reads 44:59 or 44:58, depending on how
    ''' the timer ticks fall. A second S stops it, and another 1.2 seconds must leave both windows
    ''' at the stopped time.
    ''' </summary>
    <Fact>
    Public Sub StartStopKeyRunsAndHoldsThePeriodClock()
        Dim oBoard = NewScoreboard()
        Press(oBoard, Keys.S)
        Pump(1300)
        Press(oBoard, Keys.S)
        Dim sStopped As String = oBoard.ledtPeriodTime.Text
        Assert.Contains(sStopped, {"44:59", "44:58"})
        Pump(1200)
        Assert.Equal(sStopped, oBoard.ledtPeriodTime.Text)
        Assert.Equal(sStopped, Controller.ledtPeriodTime.Text)
    End Sub

    ''' <summary>
    ''' The direction is Up with a 1-second period. The clock starts at 0:00, stops by itself at
    ''' 0:01 within 1.6 seconds, and reset brings it back to 0:00, the starting point when counting
    ''' up.
    ''' </summary>
    <Fact>
    Public Sub PeriodClockCountsUpWithTheDirectionOption()
        Dim oSaved As New MD.Options.OptionStore
        oSaved.Copy(SBOptions)
        Try
            SBOptions.ClockDirection("PeriodDirection") = TimeKeeper.CountDirectionEnum.Up
            SBOptions.Time("PeriodLength") = New TimeSpan(0, 0, 1)
            Dim oBoard = NewScoreboard()
            Assert.Equal("0:00", oBoard.ledtPeriodTime.Text)
            Controller.btnPeriodStartStop.PerformClick()
            Pump(1600)
            ' Counting up, the period ends at its length.
            Assert.False(oBoard.hPeriodTime.Running)
            Assert.Equal("0:01", oBoard.ledtPeriodTime.Text)
            Controller.btnPeriodReset.PerformClick()
            Assert.Equal("0:00", oBoard.ledtPeriodTime.Text)
        Finally
            SBOptions.Copy(oSaved)
        End Try
    End Sub

    ''' <summary>
    ''' R during a running count-down stops the clock and puts it back at the period length, 45:00.
    ''' </summary>
    <Fact>
    Public Sub ResetStopsTheClockAtThePeriodLength()
        Dim oBoard = NewScoreboard()
        Controller.btnPeriodStartStop.PerformClick()
        Pump(300)
        Press(oBoard, Keys.R)
        Assert.False(oBoard.hPeriodTime.Running)
        Assert.Equal("45:00", oBoard.ledtPeriodTime.Text)
    End Sub

    ''' <summary>
    ''' Set copies the selector's 12:34 to the clock on both windows and stops the clock, which
    ''' Start/Stop had just started.
    ''' </summary>
    <Fact>
    Public Sub SetCopiesTheTimeSelectorToTheClock()
        Dim oBoard = NewScoreboard()
        Controller.tsPeriodTime.Time = New TimeSpan(0, 0, 12, 34, 0)
        Controller.btnPeriodStartStop.PerformClick()
        Controller.btnPeriodSet.PerformClick()
        Assert.False(oBoard.hPeriodTime.Running)
        Assert.Equal("12:34", oBoard.ledtPeriodTime.Text)
        Assert.Equal("12:34", Controller.ledtPeriodTime.Text)
    End Sub

    ''' <summary>
    ''' With 0.4 seconds left, a second of pumping runs the clock out. It then stops and shows 0:00.
    ''' </summary>
    <Fact>
    Public Sub PeriodEndsAtZero()
        Dim oBoard = NewScoreboard()
        oBoard.hPeriodTime.Time = TimeSpan.FromMilliseconds(400)
        Press(oBoard, Keys.S)
        Pump(1000)
        Assert.False(oBoard.hPeriodTime.Running)
        Assert.Equal("0:00", oBoard.ledtPeriodTime.Text)
        ' A clock at the end of the period does not start again.
        Press(oBoard, Keys.S)
        Assert.False(oBoard.hPeriodTime.Running)
    End Sub

    <Fact>
    Public Sub GameClockSwitchShowsTheTimeOfDayAndBack()
        Dim oBoard = NewScoreboard()
        Controller.btnPeriodStartStop.PerformClick()
        Controller.btnGameClock.PerformClick()
        ' The "H:mm" format gives 24-hour time without a leading zero, for example 9:05 or 21:05,
        ' and both period displays must show it.
        Dim sNow As String = Now.ToString("H:mm")
        Assert.Equal(sNow, Controller.ledtPeriodTime.Text)
        Assert.Equal(sNow, oBoard.ledtPeriodTime.Text)
        Pump(1300)
        Press(oBoard, Keys.G)
        ' The period clock kept running behind the time of day.
        Assert.Contains(oBoard.ledtPeriodTime.Text, {"44:59", "44:58"})
    End Sub

    ''' <summary>
    ''' Keys and buttons each move one count by one. Twelve Z presses and twelve visitor-plus clicks
    ''' both stop at 9, the top of the corner range. One home minus then gives 8.
    ''' </summary>
    <Fact>
    Public Sub CountsMoveByOneWithinTheirRanges()
        Dim oBoard = NewScoreboard()
        Press(oBoard, Keys.Q)
        Controller.btnScoreVisitorPlus1.PerformClick()
        Controller.btnScoreVisitorPlus1.PerformClick()
        Controller.btnScoreVisitorMinus1.PerformClick()
        Press(oBoard, Keys.A)
        Press(oBoard, Keys.L)
        Press(oBoard, Keys.W)
        Press(oBoard, Keys.O)
        Controller.btnShotsHomeMinus1.PerformClick()
        Controller.btnSavesVisitorMinus1.PerformClick()
        Controller.btnSavesVisitorMinus1.PerformClick()
        For i As Integer = 1 To 12
            Press(oBoard, Keys.Z)
            Controller.btnCkVisitorPlus1.PerformClick()
        Next
        Controller.btnCkHomeMinus1.PerformClick()
        For Each oForm As Form In New Form() {oBoard, Controller()}
            Assert.Equal("1", oForm.Controls("lednScoreHome").Text)
            Assert.Equal("1", oForm.Controls("lednScoreVisitor").Text)
            Assert.Equal("0", oForm.Controls("lednShotsH").Text)
            Assert.Equal("1", oForm.Controls("lednShotsV").Text)
            Assert.Equal("1", oForm.Controls("lednSavesH").Text)
            Assert.Equal("0", oForm.Controls("lednSavesV").Text)
            ' Corner kicks are held to 0..9.
            Assert.Equal("8", oForm.Controls("lednCkH").Text)
            Assert.Equal("9", oForm.Controls("lednCkV").Text)
        Next
        ' Two minus steps from a home score of 1 stop at 0 rather than going below it.
        Controller.btnScoreHomeMinus1.PerformClick()
        Controller.btnScoreHomeMinus1.PerformClick()
        Assert.Equal("0", oBoard.lednScoreHome.Text)
    End Sub

    ''' <summary>
    ''' Minus at period 1 stays at 1, ten E presses stop at 9, and minus from 9 gives 8 on the
    ''' control screen as well.
    ''' </summary>
    <Fact>
    Public Sub PeriodStepsFromOneToNine()
        Dim oBoard = NewScoreboard()
        Controller.btnPeriodMinus1.PerformClick()
        Assert.Equal("1", oBoard.lednPeriod.Text)
        For i As Integer = 1 To 10
            Press(oBoard, Keys.E)
        Next
        Assert.Equal("9", oBoard.lednPeriod.Text)
        Controller.btnPeriodMinus1.PerformClick()
        Assert.Equal("8", Controller.lednPeriod.Text)
    End Sub

    ''' <summary>
    ''' 15 is typed on the board, then "+3" and Up on the control screen: 15 + 3 + 1 = 19. 120 is
    ''' over the score range and "-1" takes the corners below 0, so both are refused. "12.30" sets
    ''' the period clock on both windows.
    ''' </summary>
    <Fact>
    Public Sub TypingOnADisplaySetsIt()
        Dim oBoard = NewScoreboard()
        TypeOn(oBoard.lednScoreHome, Keys.D1, Keys.D5, Keys.Enter)
        TypeOn(Controller.lednScoreHome, Keys.Add, Keys.D3, Keys.Enter, Keys.Up)
        Assert.Equal("19", oBoard.lednScoreHome.Text)
        ' Out of range: refused.
        TypeOn(oBoard.lednScoreHome, Keys.D1, Keys.D2, Keys.D0, Keys.Enter)
        TypeOn(oBoard.lednCkH, Keys.Subtract, Keys.D1, Keys.Enter)
        Assert.Equal("19", Controller.lednScoreHome.Text)
        Assert.Equal("0", Controller.lednCkH.Text)
        TypeOn(oBoard.ledtPeriodTime, Keys.D1, Keys.D2, Keys.OemPeriod, Keys.D3, Keys.D0, Keys.Enter)
        Assert.Equal("12:30", Controller.ledtPeriodTime.Text)
    End Sub

    <Fact>
    Public Sub FocusedDisplayIsFramed()
        Dim oBoard = NewScoreboard()
        ' OnEnter is protected, so it is invoked by reflection to raise Enter as a focus change
        ' would. The frame must be visible and enclose the display with a margin, which is why
        ' Contains is checked and equality is not.
        GetType(Control).GetMethod("OnEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oBoard.lednScoreVisitor, New Object() {EventArgs.Empty})
        Assert.True(oBoard.MyHighlight.Visible)
        Assert.True(oBoard.MyHighlight.Bounds.Contains(oBoard.lednScoreVisitor.Bounds))
        Assert.NotEqual(oBoard.MyHighlight.Bounds, oBoard.lednScoreVisitor.Bounds)
    End Sub

    ''' <summary>
    ''' With a 1-second timeout, T shows the timeout label on both windows and puts 0:01 on the
    ''' period display. After 1.6 seconds, the label hides and the period's 45:00 comes back.
    ''' </summary>
    <Fact>
    Public Sub TimeoutCountsDownThenShowsThePeriodClock()
        Dim oSaved As New MD.Options.OptionStore
        oSaved.Copy(SBOptions)
        Try
            SBOptions.Time("TimeOutLength") = New TimeSpan(0, 0, 1)
            Dim oBoard = NewScoreboard()
            Press(oBoard, Keys.T)
            Assert.True(oBoard.lblTimeout.Visible)
            Assert.True(Controller.lblTimeout.Visible)
            Assert.Equal("0:01", oBoard.ledtPeriodTime.Text)
            Pump(1600)
            Assert.False(oBoard.lblTimeout.Visible)
            Assert.Equal("45:00", oBoard.ledtPeriodTime.Text)

            ' Pressed again, the timeout ends early.
            SBOptions.Time("TimeOutLength") = New TimeSpan(0, 1, 0)
            ' The 1-minute length, set after the board was built, is used by this timeout because
            ' the display shows 1:00. A second click ends the timeout and brings back 45:00.
            Controller.btnTimeOut.PerformClick()
            Assert.Equal("1:00", Controller.ledtPeriodTime.Text)
            Controller.btnTimeOut.PerformClick()
            Assert.False(Controller.lblTimeout.Visible)
            Assert.Equal("45:00", Controller.ledtPeriodTime.Text)
        Finally
            SBOptions.Copy(oSaved)
        End Try
    End Sub

    <Fact>
    Public Sub BuzzerSoundsWhileTheKeyIsHeld()
        Dim oBoard = NewScoreboard()
        ' m_bBuzzing is private, so it is read by reflection. KeyDown and KeyUp are sent one at a
        ' time because Press sends both at once and would hide the held state.
        Dim oBuzzing = GetType(frmScoreboard).GetField("m_bBuzzing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        oBoard.frmScoreboard_KeyDown(oBoard, New KeyEventArgs(Keys.B))
        Assert.True(CBool(oBuzzing.GetValue(oBoard)))
        oBoard.frmScoreboard_KeyUp(oBoard, New KeyEventArgs(Keys.B))
        Assert.False(CBool(oBuzzing.GetValue(oBoard)))
    End Sub

    ''' <summary>
    ''' Q makes the home score 1, E steps the period and T starts a timeout. Answering No to a new
    ''' game keeps the score at 1. Yes on the control screen brings back the defaults on both
    ''' windows.
    ''' </summary>
    <Fact>
    Public Sub NewGameAsksFirst()
        Dim oBoard = NewScoreboard()
        Press(oBoard, Keys.Q)
        Press(oBoard, Keys.E)
        Press(oBoard, Keys.T)
        Answer("No", Sub() Press(oBoard, Keys.N))
        Assert.Equal("1", oBoard.lednScoreHome.Text)
        Answer("Yes", AddressOf Controller.btnNewGame.PerformClick)
        For Each oForm As Form In New Form() {oBoard, Controller()}
            Assert.Equal("0", oForm.Controls("lednScoreHome").Text)
            Assert.Equal("1", oForm.Controls("lednPeriod").Text)
            Assert.Equal("45:00", oForm.Controls("ledtPeriodTime").Text)
            Assert.False(oForm.Controls("lblTimeout").Visible)
        Next
    End Sub

    <Fact>
    Public Sub OptionsOkAppliesToBothWindows()
        Dim oSaved As New MD.Options.OptionStore
        oSaved.Copy(SBOptions)
        Try
            Dim oBoard = NewScoreboard()
            ' Once the dialog is up, the edits are made and OK is clicked.
            Dim oTimer As New Timer With {.Interval = 100}
            AddHandler oTimer.Tick, Sub()
                                        For Each oForm As Form In Application.OpenForms
                                            If TypeOf oForm Is frmOptions Then
                                                oTimer.Stop()
                                                With CType(oForm, frmOptions)
                                                    .tsTitle.Text = "Cup Final"
                                                    .tsTeamNameVisitor.Text = "Rovers"
                                                    .dsDigitType.DigitTypeSetting = LEDTypeEnum.Font
                                                    .csScores.SelectedColor = Color.Red
                                                    .csText.SelectedColor = Color.Yellow
                                                    .btnOk.PerformClick()
                                                End With
                                                Exit For
                                            End If
                                        Next
                                    End Sub
            oTimer.Start()
            oBoard.ShowOptions()
            oTimer.Dispose()
            For Each oForm As Form In New Form() {oBoard, Controller()}
                Assert.Equal("Cup Final", oForm.Controls("lblTitle").Text)
                Assert.Equal("Rovers", oForm.Controls("lblTeamNameVisitor").Text)
                Assert.Equal(Color.Red.ToArgb, oForm.Controls("lednScoreHome").ForeColor.ToArgb)
                Assert.Equal(LEDTypeEnum.Font, CType(oForm.Controls("ledtPeriodTime"), LEDTime).DigitType)
                For Each oShape As Microsoft.VisualBasic.PowerPacks.Shape In CType(oForm.Controls("ShapeContainer1"), Microsoft.VisualBasic.PowerPacks.ShapeContainer).Shapes
                    Assert.Equal(Color.Yellow.ToArgb, oShape.BorderColor.ToArgb)
                Next
            Next
        Finally
            SBOptions.Copy(oSaved)
        End Try
    End Sub

    ''' <summary>
    ''' The home-plus key is set to F5 before the board is built. Q, F5 on the board and F5 typed on
    ''' the control screen give only 2, so the old key Q no longer adds, and F5 adds once on each
    ''' window.
    ''' </summary>
    <Fact>
    Public Sub ChosenKeyWorksOnEitherWindow()
        Dim oSaved As New MD.Options.OptionStore
        oSaved.Copy(SBOptions)
        Try
            SBOptions.Key("ScoreHomePlus1") = Keys.F5
            Dim oBoard = NewScoreboard()
            Press(oBoard, Keys.Q)
            Press(oBoard, Keys.F5)
            TypeOn(Controller, Keys.F5)
            Assert.Equal("2", oBoard.lednScoreHome.Text)
        Finally
            SBOptions.Copy(oSaved)
        End Try
    End Sub

    <Fact>
    Public Sub HelpOpensTheHelpPageInTheViewer()
        ' MONO_HELP_VIEWER names a shell script that writes its first argument to a temporary
        ' file. chmod makes the script runnable. The variable is set before the board is built,
        ' and after Help the file must name a page ending in Help.html that contains "Default
        ' keys".
        Dim sLog As String = IO.Path.GetTempFileName()
        Dim sViewer As String = sLog & ".sh"
        IO.File.WriteAllText(sViewer, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & sLog & "'" & vbLf)
        Process.Start("chmod", "+x " & sViewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", sViewer)
        Dim oBoard = NewScoreboard()
        Controller.btnHelp.PerformClick()
        Pump(1000)
        Dim sPage As String = IO.File.ReadAllText(sLog).Trim()
        Assert.EndsWith("Help.html", sPage)
        Assert.Contains("Default keys", IO.File.ReadAllText(sPage))
    End Sub

    ''' <summary>
    ''' Answering No to the close question sets Cancel on the closing arguments. Answering No to
    ''' Exit leaves both windows visible.
    ''' </summary>
    <Fact>
    Public Sub ExitAsksFirst()
        Dim oBoard = NewScoreboard()
        Dim oClosing As New FormClosingEventArgs(CloseReason.UserClosing, False)
        Answer("No", Sub() oBoard.CloseScoreboard(oClosing))
        Assert.True(oClosing.Cancel)
        Answer("No", AddressOf Controller.btnExit.PerformClick)
        Assert.True(oBoard.Visible)
        Assert.True(Controller.Visible)
    End Sub

    ''' <summary>
    ''' F11 makes the board's bounds equal to its screen's bounds and widens the score display. A
    ''' second F11 restores the exact bounds and the width to within one pixel either way.
    ''' </summary>
    <Fact>
    Public Sub F11GoesFullScreenAndBackStretchingTheDisplays()
        Dim oBoard = NewScoreboard()
        Dim oBounds As Rectangle = oBoard.Bounds
        Dim lScoreWidth As Integer = oBoard.lednScoreHome.Width
        Press(oBoard, Keys.F11)
        Pump(200)
        Assert.Equal(Screen.FromControl(oBoard).Bounds, oBoard.Bounds)
        Assert.True(oBoard.lednScoreHome.Width > lScoreWidth)
        Press(oBoard, Keys.F11)
        Pump(200)
        Assert.Equal(oBounds, oBoard.Bounds)
        Assert.InRange(oBoard.lednScoreHome.Width, lScoreWidth - 1, lScoreWidth + 1)
    End Sub

    ''' <summary>
    ''' The close question is answered Yes. A board built afterwards must come back at (40, 30, 700,
    ''' 400), so the bounds were kept when the board closed.
    ''' </summary>
    <Fact>
    Public Sub WindowComesBackWhereItWasLeft()
        Dim oBoard = NewScoreboard()
        oBoard.Bounds = New Rectangle(40, 30, 700, 400)
        Answer("Yes", AddressOf oBoard.Close)
        Dim oAgain = NewScoreboard()
        Assert.Equal(New Rectangle(40, 30, 700, 400), oAgain.Bounds)
    End Sub

    ''' <summary>
    ''' The digit type is set before the board is built. Only the forms' own Controls are walked,
    ''' not nested ones, and each LEDNumber and LEDTime found there must use Font.
    ''' </summary>
    <Fact>
    Public Sub DigitTypeOptionReachesEveryDisplay()
        Dim oSaved As New MD.Options.OptionStore
        oSaved.Copy(SBOptions)
        Try
            SBOptions.DigitType("DigitType") = LEDTypeEnum.Font
            Dim oBoard = NewScoreboard()
            For Each oForm As Form In New Form() {oBoard, Controller()}
                For Each oControl As Control In oForm.Controls
                    If TypeOf oControl Is LEDNumber Then Assert.Equal(LEDTypeEnum.Font, CType(oControl, LEDNumber).DigitType)
                    If TypeOf oControl Is LEDTime Then Assert.Equal(LEDTypeEnum.Font, CType(oControl, LEDTime).DigitType)
                Next
            Next
        Finally
            SBOptions.Copy(oSaved)
        End Try
    End Sub

End Class
