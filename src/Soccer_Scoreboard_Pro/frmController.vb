' Acts as an operator panel. Each game action, from a button click or a key press, is passed on to
' a method of frmScoreboard, and the form's own fields hold only layout and window helpers, never
' game values. Load builds those helpers: stretching, saved window placement and auto-sized label
' fonts. SizeChanged reuses them on each resize, and so does FormClosed, which is why both check
' for Nothing first. When an LED element gets focus it is highlighted through MyHighlight, and
' focus on any button, shape or the time setter clears the highlight. Closing is routed through
' frmScoreboard.CloseScoreboard, whether it starts from the Exit button or from the window frame.
Imports MD
Imports MD.Common
Imports MD.LED


Namespace Soccer_Scoreboard_Pro
Partial Class frmController
    ''' <summary>
    ''' Paired with cAppName when building m_oWindowState, so this window's saved placement is kept
    ''' under its own name.
    ''' </summary>
    Const cWindowName As String = "Control"
    ''' <summary>
    ''' Created in Load, not in the constructor. Until Load runs it stays Nothing, and SizeChanged
    ''' uses that as its signal to skip all layout work.
    ''' </summary>
    Dim m_oStretch As Stretch
    Dim m_oWindowState As WindowState
    Dim m_oCover As RedrawCover
    ''' <summary>
    ''' Each TextAutoSize wraps a group of labels, so the labels in one group are refreshed together
    ''' by a single RefreshFont call.
    ''' </summary>
    Dim tasTitle As TextAutoSize
    Dim tasTeamNames As TextAutoSize
    Dim tasPeriod As TextAutoSize
    Dim tasBottomRow As TextAutoSize

    ''' <summary>
    ''' m_oCover is built from the form before InitializeComponent creates the controls. Because of
    ''' that, it is already set by the time any handler below can run.
    ''' </summary>
    Public Sub New()

        m_oCover = New RedrawCover(Me)   ' To remove flicker
        InitializeComponent()

    End Sub

    Private Sub btnStartStopClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmScoreboard.PeriodClockStartStop()
    End Sub

    Private Sub btnResetClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmScoreboard.PeriodClockReset()
    End Sub

    Private Sub btnSetTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmScoreboard.hPeriodTime.Time = tsPeriodTime.Time
    End Sub

    ''' <summary>
    ''' m_oWindowState is only created in Load, so the check covers a form that closes before Load
    ''' has run.
    ''' </summary>
    Private Sub frmController_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If Not m_oWindowState Is Nothing Then
            m_oWindowState.Save()
        End If

    End Sub

    ''' <summary>
    ''' The same FormClosingEventArgs is handed on. If CloseScoreboard sets e.Cancel, this form
    ''' stays open too, because WinForms reads Cancel after this handler returns.
    ''' </summary>
    Private Sub frmController_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        frmScoreboard.CloseScoreboard(e)

    End Sub

    Private Sub frmController_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F11 is handled here and is not forwarded. Full-screen switching changes this
            ' window's size, and the highlight is cleared so no element stays marked at its old
            ' position.
            Case Keys.F11
                m_oWindowState.FlipFullScreen()
                MyHighlight.SelectedElement(Nothing, False)

            Case Else
                ' Every other key goes to the scoreboard's own KeyDown handler, so the same
                ' shortcuts work whichever of the two forms has focus.
                frmScoreboard.frmScoreboard_KeyDown(sender, e)
        End Select


    End Sub

    Private Sub shpOuter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Key releases are forwarded the same way, so each forwarded KeyDown has a matching KeyUp on
    ''' the scoreboard.
    ''' </summary>
    Private Sub frmController_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        frmScoreboard.frmScoreboard_KeyUp(sender, e)

    End Sub

    Private Sub frmController_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' RecordProps runs before the saved window state is loaded. What it records therefore
        ' comes from the layout as InitializeComponent left it, before any restore can resize the
        ' form.
        m_oStretch = New Stretch(Me, Nothing)
        m_oStretch.RecordProps()
        m_oWindowState = New WindowState(cAppName, cWindowName, Me)
        ' The saved placement is applied only when SaveWindowState() returns True. When it is
        ' False the form keeps its designer size, but the state is still saved on close.
        If SaveWindowState() Then
            m_oWindowState.Load()
        End If
        ' Team names share one helper, and so do the six bottom-row statistic labels, so each
        ' group is refreshed together.
        tasTitle = New MD.Common.TextAutoSize(False, lblTitle)
        tasTeamNames = New MD.Common.TextAutoSize(False, lblTeamNameHome, lblTeamNameVisitor)
        tasPeriod = New MD.Common.TextAutoSize(False, lblPeriod)
        tasBottomRow = New MD.Common.TextAutoSize(False, lblShotsHome, lblCornerKicksHome, lblSavesHome, lblShotsVisitor, lblCornerKicksVisitor, lblSavesVisitor)

    End Sub

    ''' <summary>
    ''' This can fire during InitializeComponent or early in Load. Until m_oStretch exists there is
    ''' no recorded layout to stretch from, so nothing is done.
    ''' </summary>
    Private Sub frmController_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        If Not IsNothing(m_oStretch) Then

            ' Cover and Uncover wrap the stretch so the many control moves are not shown one by
            ' one. StretchProps must stay between them.
            m_oCover.Cover()
            m_oStretch.StretchProps(Nothing)
            m_oCover.Uncover()

            ' Clearing the highlight after every resize keeps it from pointing at a control whose
            ' bounds have just changed.
            MyHighlight.SelectedElement(Nothing, False)

            ' Load creates the four helpers after m_oStretch. A resize in between, for example
            ' from m_oWindowState.Load if it changes the size, arrives with tasTitle still
            ' Nothing. Checking tasTitle alone is enough because all four are assigned on
            ' consecutive lines.
            If Not IsNothing(tasTitle) Then
                ' Fonts are refreshed only after StretchProps, so they are fitted to the labels'
                ' new sizes.
                tasTitle.RefreshFont()
                tasTeamNames.RefreshFont()
                tasPeriod.RefreshFont()
                tasBottomRow.RefreshFont()

            End If

        End If

    End Sub


    Private Sub ledtPeriodTime_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        MyHighlight.SelectedElement(sender, False)

    End Sub

    Private Sub lednScoreHome_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        MyHighlight.SelectedElement(sender, False)

    End Sub

    Private Sub lednPeriod_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        MyHighlight.SelectedElement(sender, False)

    End Sub

    Private Sub lednScoreVisitor_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

        MyHighlight.SelectedElement(sender, False)

    End Sub

    Private Sub btnScoreHomePlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmScoreboard.ScoreHomePlus1()
    End Sub

    Private Sub btnScoreVisitorPlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmScoreboard.ScoreVisitorPlus1()
    End Sub

    Private Sub btnPeriodPlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmScoreboard.PeriodPlus1()
    End Sub

    Private Sub btnPeriodMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmScoreboard.PeriodMinus1()
    End Sub

    Private Sub btnPeriodStartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmScoreboard.PeriodClockStartStop()
    End Sub

    Private Sub btnPeriodReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmScoreboard.PeriodClockReset()
    End Sub

    Private Sub btnPeriodSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmScoreboard.hPeriodTime.Time = tsPeriodTime.Time
    End Sub

    ''' <summary>
    ''' Each LED score, statistic, period and clock element that receives focus becomes the element
    ''' MyHighlight marks.
    ''' </summary>
    Private Sub HighlightElement_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lednScoreVisitor.Enter, lednScoreHome.Enter, lednPeriod.Enter, lednSavesH.Enter, lednCkV.Enter, lednCkH.Enter, lednShotsH.Enter, lednSavesV.Enter, lednShotsV.Enter, ledtPeriodTime.Enter

        MyHighlight.SelectedElement(sender, False)

    End Sub

    ''' <summary>
    ''' Every button, the two shapes and tsPeriodTime clear the highlight on focus. A tab from an
    ''' LED element to a button therefore leaves nothing highlighted.
    ''' </summary>
    Private Sub HighlightNothing_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles shpInner.Enter, shpOuter.Enter, btnShotsHomeMinus1.Enter, btnBuzzer.Enter, btnScoreVisitorMinus1.Enter, btnScoreHomeMinus1.Enter, btnTimeOut.Enter, btnSavesVisitorMinus1.Enter, btnSavesHomeMinus1.Enter, btnShotsVisitorMinus1.Enter, btnCkVisitorMinus1.Enter, btnOptions.Enter, btnNewGame.Enter, btnHelp.Enter, btnExit.Enter, btnCkHomeMinus1.Enter, tsPeriodTime.Enter, btnPeriodSet.Enter, btnSavesVisitorPlus1.Enter, btnSavesHomePlus1.Enter, btnScoreVisitorPlus1.Enter, btnScoreHomePlus1.Enter, btnShotsVisitorPlus1.Enter, btnShotsHomePlus1.Enter, btnCkVisitorPlus1.Enter, btnCkHomePlus1.Enter, btnPeriodReset.Enter, btnPeriodPlus1.Enter, btnPeriodMinus1.Enter, btnGameClock.Enter, btnPeriodStartStop.Enter
        MyHighlight.SelectNothing()
    End Sub

    ''' <summary>
    ''' Hooked on the form, all buttons and both shapes, so arrow keys are handled the same way
    ''' wherever focus sits.
    ''' </summary>
    Private Sub ArrowKeys_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown, btnTimeOut.PreviewKeyDown, btnShotsHomeMinus1.PreviewKeyDown, btnBuzzer.PreviewKeyDown, btnScoreVisitorMinus1.PreviewKeyDown, btnScoreHomeMinus1.PreviewKeyDown, btnSavesVisitorMinus1.PreviewKeyDown, btnSavesHomeMinus1.PreviewKeyDown, btnShotsVisitorMinus1.PreviewKeyDown, btnCkVisitorMinus1.PreviewKeyDown, btnOptions.PreviewKeyDown, btnNewGame.PreviewKeyDown, btnHelp.PreviewKeyDown, btnExit.PreviewKeyDown, btnCkHomeMinus1.PreviewKeyDown, btnPeriodSet.PreviewKeyDown, btnSavesVisitorPlus1.PreviewKeyDown, btnSavesHomePlus1.PreviewKeyDown, btnScoreVisitorPlus1.PreviewKeyDown, btnScoreHomePlus1.PreviewKeyDown, btnShotsVisitorPlus1.PreviewKeyDown, btnShotsHomePlus1.PreviewKeyDown, btnCkVisitorPlus1.PreviewKeyDown, btnCkHomePlus1.PreviewKeyDown, btnPeriodReset.PreviewKeyDown, btnPeriodPlus1.PreviewKeyDown, btnPeriodMinus1.PreviewKeyDown, btnGameClock.PreviewKeyDown, btnPeriodStartStop.PreviewKeyDown, shpOuter.PreviewKeyDown, shpInner.PreviewKeyDown

        ' Setting IsInputKey makes WinForms treat the arrow key as input for the focused control
        ' instead of moving focus. For example, Left pressed on btnBuzzer then raises KeyDown
        ' rather than tabbing away.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.IsInputKey = True
        End If

    End Sub


    Private Sub btnNewGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmScoreboard.NewGameWithPrompt()
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmScoreboard.CloseScoreboard(New FormClosingEventArgs(CloseReason.UserClosing, False))
    End Sub
    Private Sub btnGameClock_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmScoreboard.GameClockSwitch()
    End Sub
    Private Sub ledtPeriodTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Each of the handlers below that has a Handles clause forwards exactly one frmScoreboard call
    ''' and adds no logic of its own.
    ''' </summary>
    Private Sub btnPeriodStartStop_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPeriodStartStop.Click
        frmScoreboard.PeriodClockStartStop()
    End Sub
    Private Sub btnPeriodReset_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPeriodReset.Click
        frmScoreboard.PeriodClockReset()
    End Sub

    Private Sub btnGameClock_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGameClock.Click
        frmScoreboard.GameClockSwitch()
    End Sub

    Private Sub btnPeriodSet_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPeriodSet.Click
        ' The value typed into tsPeriodTime is copied straight into the scoreboard's period clock.
        ' That clock is then only changed by the scoreboard until Set is pressed again.
        frmScoreboard.hPeriodTime.Time = tsPeriodTime.Time
    End Sub

    Private Sub btnScoreHomePlus1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScoreHomePlus1.Click
        frmScoreboard.ScoreHomePlus1()
    End Sub

    Private Sub btnScoreVisitorPlus1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScoreVisitorPlus1.Click
        frmScoreboard.ScoreVisitorPlus1()
    End Sub

    Private Sub btnShotsHomePlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShotsHomePlus1.Click
        frmScoreboard.ShotsHomePlus1()
    End Sub

    Private Sub btnShotsVisitorPlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShotsVisitorPlus1.Click
        frmScoreboard.ShotsVisitorPlus1()
    End Sub

    Private Sub lednShotsV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lednShotsV.Load

    End Sub

    Private Sub btnCkHomePlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCkHomePlus1.Click
        frmScoreboard.CkHomePlus1()

    End Sub

    Private Sub btnCkVisitorPlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCkVisitorPlus1.Click
        frmScoreboard.CkVisitorPlus1()
    End Sub

    Private Sub btnSavesHomePlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavesHomePlus1.Click
        frmScoreboard.SavesHomePlus1()

    End Sub

    Private Sub btnSavesVisitorPlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavesVisitorPlus1.Click
        frmScoreboard.SavesVisitorPlus1()
    End Sub

    Private Sub btnPeriodPlus1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPeriodPlus1.Click
        frmScoreboard.PeriodPlus1()
    End Sub

    Private Sub btnPeriodMinus1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPeriodMinus1.Click
        frmScoreboard.PeriodMinus1()
    End Sub

    ''' <summary>
    ''' Close raises FormClosing, so the Exit button reaches frmScoreboard.CloseScoreboard through
    ''' the same path as closing the window itself.
    ''' </summary>
    Private Sub btnExit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnNewGame_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewGame.Click
        frmScoreboard.NewGameWithPrompt()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        frmScoreboard.ShowHelp()
    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        frmScoreboard.ShowOptions()
    End Sub

    ''' <summary>
    ''' WinForms calls this during automatic scaling. At 120 DPI on a form designed at 96 DPI,
    ''' factor is 1.25 in both directions.
    ''' </summary>
    Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)

        ' The shapes in ShapeContainer1 get the same factor and bounds flags first, then the base
        ' class scales the ordinary controls, so both stay in proportion.
        CommonFunctions.ScaleShapes(ShapeContainer1, factor, specified)
        MyBase.ScaleControl(factor, specified)

    End Sub

    Private Sub btnScoreHomeMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScoreHomeMinus1.Click
        frmScoreboard.ScoreHomeMinus1()
    End Sub

    Private Sub btnScoreVisitorMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScoreVisitorMinus1.Click
        frmScoreboard.ScoreVisitorMinus1()
    End Sub

    Private Sub btnShotsHomeMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShotsHomeMinus1.Click
        frmScoreboard.ShotsHomeMinus1()
    End Sub

    Private Sub btnCkHomeMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCkHomeMinus1.Click
        frmScoreboard.CkHomeMinus1()
    End Sub

    Private Sub btnSavesHomeMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavesHomeMinus1.Click
        frmScoreboard.SavesHomeMinus1()
    End Sub

    Private Sub btnShotsVisitorMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShotsVisitorMinus1.Click
        frmScoreboard.ShotsVisitorMinus1()
    End Sub

    Private Sub btnCkVisitorMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCkVisitorMinus1.Click
        frmScoreboard.CkVisitorMinus1()
    End Sub

    Private Sub btnSavesVisitorMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSavesVisitorMinus1.Click
        frmScoreboard.SavesVisitorMinus1()
    End Sub

    ''' <summary>
    ''' The buzzer runs only while the mouse button is held down. A keyboard press on btnBuzzer
    ''' raises Click but not MouseDown, so it does not start the buzzer.
    ''' </summary>
    Private Sub btnBuzzer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBuzzer.MouseDown

        frmScoreboard.BuzzerStart()

    End Sub

    ''' <summary>
    ''' MouseUp is raised on the control that received MouseDown even if the pointer has left it, so
    ''' releasing off the button still stops the buzzer.
    ''' </summary>
    Private Sub btnBuzzer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBuzzer.MouseUp

        frmScoreboard.BuzzerStop()

    End Sub

    ''' <summary>
    ''' The form keeps no time-out state itself; each click is just reported to
    ''' frmScoreboard.TimeOutPressed.
    ''' </summary>
    Private Sub btnTimeOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTimeOut.Click
        frmScoreboard.TimeOutPressed()

    End Sub

End Class
End Namespace
