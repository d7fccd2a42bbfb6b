' Runs an options dialog that edits a private working copy of the global SBOptions store rather
' than the live settings. On load the working copy is filled from SBOptions and every control is
' set from it, and each control's change event then writes the new value back into that copy.
' Keys, colors and scoreboard text are handed to transfer objects that share the same working
' store, while the other settings are read and written directly by name. The copy reaches
' SBOptions and the registry only when the form closes with an OK result, so Cancel discards every
' edit.
Namespace Soccer_Scoreboard_Pro
''' <summary>
''' Every option name used here must match the same name in both the load and change handlers, or an
''' edit is stored under one name and reloaded from another.
''' </summary>
Friend Class frmOptions
    ' Declare an internal option store to hold settings changed within the dialog
    Private PageOptionStore As New MD.Options.OptionStore

    ' The key transfer object
    Private KeyT As New MD.Options.KeyTransfer(PageOptionStore)

    ' The color selection transfer object
    Private ColorT As New MD.Options.ColorTransfer(PageOptionStore)

    ' The text selection transfer object
    Private TextT As New MD.Options.TextTransfer(PageOptionStore)


    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub tsTitle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTitle.Load

    End Sub

    ''' <summary>
    ''' Commits only on OK; a Cancel or any other DialogResult closes without touching SBOptions,
    ''' which drops all edits made in the working store.
    ''' </summary>
    Private Sub frmOptions_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The copy must come before the save, or the registry would receive the settings as
            ' they were before the dialog opened.
            SBOptions.Copy(PageOptionStore)
            SBOptions.SaveToRegistry(cAppName)
        End If

        ' After this the form instance cannot be shown again, so each use of the dialog needs a
        ' new frmOptions.
        Me.Dispose()
    End Sub

    Private Sub frmOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' PageOptionStore.Copy must run first because every later read, including the transfer
    ''' objects' LoadFromStore calls, takes its values from the working store.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Copy the options to the page store
        PageOptionStore.Copy(SBOptions)

        ' Add the key selections
        KeyT.AddKeySelect(ksStartStopClock, "StartStopClock")
        KeyT.AddKeySelect(ksResetClock, "ResetClock")
        KeyT.AddKeySelect(ksGameClockSwitch, "GameClockSwitch")
        KeyT.AddKeySelect(ksBuzzer, "Buzzer")
        KeyT.AddKeySelect(ksScoreHomePlus1, "ScoreHomePlus1")
        KeyT.AddKeySelect(ksScoreVisitorPlus1, "ScoreVisitorPlus1")
        KeyT.AddKeySelect(ksShotsHomePlus1, "ShotsHomePlus1")
        KeyT.AddKeySelect(ksShotsVisitorPlus1, "ShotsVisitorPlus1")
        KeyT.AddKeySelect(ksCkHomePlus1, "CkHomePlus1")
        KeyT.AddKeySelect(ksCkVisitorPlus1, "CkVisitorPlus1")
        KeyT.AddKeySelect(ksSavesHomePlus1, "SavesHomePlus1")
        KeyT.AddKeySelect(ksSavesVisitorPlus1, "SavesVisitorPlus1")
        KeyT.AddKeySelect(ksPeriodPlus1, "PeriodPlus1")
        KeyT.AddKeySelect(ksNewGame, "NewGame")
        KeyT.AddKeySelect(ksTimeOut, "TimeOut")
        ' Called only after all key selections are registered, so the transfer object can fill
        ' every control it holds from the working store.
        KeyT.LoadFromStore("")

        ' Add the color selections
        ColorT.AddColorSelect(csFormBackground, "FormBackground")
        ColorT.AddColorSelect(csNumberBackground, "NumberBackground")
        ColorT.AddColorSelect(csPeriod, "Period")
        ColorT.AddColorSelect(csScores, "Scores")
        ColorT.AddColorSelect(csText, "Text")
        ColorT.AddColorSelect(csPeriodTime, "PeriodTime")
        ColorT.AddColorSelect(csShots, "Shots")
        ColorT.AddColorSelect(csCk, "Ck")
        ColorT.AddColorSelect(csSaves, "Saves")
        ColorT.AddColorSelect(csSelectedElement, "SelectedElement")
        ' As with keys, the color controls are filled only once the full set has been registered.
        ColorT.LoadFromStore("")

        ' Set the selected element thickness
        udSelectedThickness.Value = PageOptionStore.Text("SelectedThicknes")

        ' The home and visitor team name
        tsTeamNameHome.Text = PageOptionStore.Text("TeamNameHome")
        ' If setting Text raises TextChanged here, the handler writes the same value back into the
        ' store, so the round trip leaves it unchanged.
        tsTeamNameVisitor.Text = PageOptionStore.Text("TeamNameVisitor")

        ' The home and visitor team logos
        psTeamLogoHome.Picture = PageOptionStore.Picture("TeamLogoHome")
        psTeamLogoVisitor.Picture = PageOptionStore.Picture("TeamLogoVisitor")

        ' The scoreboard picture
        psScoreboard.Picture = PageOptionStore.Picture("ScoreboardPicture")

        ' Set the buzzer sound
        ssBuzzer.Sound = PageOptionStore.Sound("Buzzer")

        ' Set the end of period sound
        ssEndOfPeriod.Sound = PageOptionStore.Sound("EndOfPeriod")

        ' Set the end of timeout sound
        ssEndOfTimeout.Sound = PageOptionStore.Sound("EndOfTimeOut")

        ' Add and load the scoreboard text
        TextT.AddTextSelect(tsPeriodHalf, "PeriodHalf")
        TextT.AddTextSelect(tsShots, "Shots")
        TextT.AddTextSelect(tsCornerKicks, "CornerKicks")
        TextT.AddTextSelect(tsSaves, "Saves")
        ' Scoreboard text follows the same register-then-load order as keys and colors.
        TextT.LoadFromStore("")

        ' Set the scoreboard title
        tsTitle.Text = PageOptionStore.Text("Title")

        ' Set the period time
        tsPeriodLength.Time = PageOptionStore.Time("PeriodLength")

        ' Set the time out length
        tsTimeOutLength.Time = PageOptionStore.Time("TimeOutLength")

        ' Set the clock countdown direction control
        cdsPeriodDirection.ClockDirectionSetting = PageOptionStore.ClockDirection("PeriodDirection")

        ' update the visibility of the controll screen
        chkShowControlScreen.CheckState = PageOptionStore.Text("ShowControlScreen")

        ' Update if the window size should be saves
        chkSaveWindowState.CheckState = PageOptionStore.Text("SaveWindowState")

        ' Update the digit type control type
        dsDigitType.DigitTypeSetting = PageOptionStore.DigitType("DigitType")

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' DialogResult is set before Close so that frmOptions_FormClosed sees Cancel and skips the
        ' commit.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Setting OK before Close is what makes frmOptions_FormClosed copy and save the working
        ' store.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnResetKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetKeys.Click
        ' Only a Yes answer resets; No leaves the current key assignments as they are, and a reset
        ' still reaches SBOptions only if the dialog is later closed with OK.
        If (MsgBox("Are you sure you want to reset all keys?", _
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                  "Reset All Keys?") = MsgBoxResult.Yes) Then

            ' Reset the keys
            KeyT.LoadFromDefaults("")
        End If

    End Sub

    Private Sub btnResetColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetColors.Click
        ' Same confirm-then-reset pattern as the keys, applied to the registered color selections.
        If (MsgBox("Are you sure you want to reset all colors?", _
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                  "Reset All Colors?") = MsgBoxResult.Yes) Then

            ' Reset the color
            ColorT.LoadFromDefaults("")
        End If

    End Sub
    Private Sub udSelectedThickness_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udSelectedThickness.ValueChanged
        ' The decimal value is kept as text, for example 3 becomes "3"; on load the text is
        ' converted back, and a value outside the control's Minimum to Maximum range makes the
        ' assignment throw.
        PageOptionStore.Text("SelectedThicknes") = udSelectedThickness.Value
    End Sub

    Private Sub tsTeamNameHome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTeamNameHome.TextChanged
        PageOptionStore.Text("TeamNameHome") = tsTeamNameHome.Text
    End Sub

    Private Sub tsTeamNameVisitor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTeamNameVisitor.TextChanged
        PageOptionStore.Text("TeamNameVisitor") = tsTeamNameVisitor.Text
    End Sub

    Private Sub psTeamLogoHome_PictureChanged(ByRef sender As MD.Options.PictureSelect, ByVal NewPicture As String) Handles psTeamLogoHome.PictureChanged
        ' The new picture string replaces the stored one at once, but only in the working store
        ' until OK.
        PageOptionStore.Picture("TeamLogoHome") = NewPicture
    End Sub

    Private Sub psTeamLogoVisitor_PictureChanged(ByRef sender As MD.Options.PictureSelect, ByVal NewPicture As String) Handles psTeamLogoVisitor.PictureChanged
        PageOptionStore.Picture("TeamLogoVisitor") = NewPicture
    End Sub

    Private Sub ssBuzzer_SoundChanged(ByRef sender As MD.Options.SoundSelect, ByVal NewSound As String) Handles ssBuzzer.SoundChanged
        ' Keeps the buzzer sound in the working store in step with the control.
        PageOptionStore.Sound("Buzzer") = NewSound
    End Sub

    Private Sub ssEndOfPeriod_SoundChanged(ByRef sender As MD.Options.SoundSelect, ByVal NewSound As String) Handles ssEndOfPeriod.SoundChanged
        PageOptionStore.Sound("EndOfPeriod") = NewSound
    End Sub

    Private Sub ssBuzzer_DefaultClicked(ByRef sender As MD.Options.SoundSelect) Handles ssBuzzer.DefaultClicked
        ' The store is not written here; the default reaches it only through
        ' ssBuzzer_SoundChanged, if assigning Sound raises that event.
        ssBuzzer.Sound = PageOptionStore.SoundDefault("Buzzer")
    End Sub

    Private Sub ssEndOfPeriod_DefaultClicked(ByRef sender As MD.Options.SoundSelect) Handles ssEndOfPeriod.DefaultClicked
        ' As with the buzzer, the default is set on the control and reaches the store only through
        ' its SoundChanged handler.
        ssEndOfPeriod.Sound = PageOptionStore.SoundDefault("EndOfPeriod")
    End Sub

    Private Sub tsTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsTitle.TextChanged
        PageOptionStore.Text("Title") = tsTitle.Text
    End Sub

    Private Sub dsDigitType_DigitTypeChanged(ByRef sender As MD.Options.DigitTypeSelect, ByVal NewSetting As MD.LED.LEDTypeEnum) Handles dsDigitType.DigitTypeChanged
        ' Stored through the typed DigitType accessor, matching how Load reads it back.
        PageOptionStore.DigitType("DigitType") = NewSetting
    End Sub

    Private Sub tsPeriodLength_TimeChanged(ByRef sender As MD.Options.TimeSelect, ByVal NewTime As System.TimeSpan) Handles tsPeriodLength.TimeChanged
        ' The new TimeSpan is stored as is and read back by the Time accessor when the dialog
        ' loads.
        PageOptionStore.Time("PeriodLength") = NewTime
    End Sub

    Private Sub chkShowControlScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowControlScreen.Click
        ' Check the licencing
        If chkShowControlScreen.CheckState = CheckState.Checked Then
            ' When the box has just been ticked and the registration check returns Disable for
            ' this feature, the tick is undone so the setting cannot be turned on.
            If MyReg.FeatureEnable(1027, "Control Screen") = MD.Registration.RegMain.FeatureStateReturn.Disable Then
                chkShowControlScreen.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        End If


        ' Runs whether or not the tick was undone, so a refused tick stores Unchecked (0); an
        ' allowed one stores Checked (1) as text, which Load converts back into a CheckState.
        PageOptionStore.Text("ShowControlScreen") = chkShowControlScreen.CheckState
    End Sub

    Private Sub ksBuzzer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ksBuzzer.Load

    End Sub

    Private Sub psScoreboard_PictureChanged(ByRef sender As MD.Options.PictureSelect, ByVal NewPicture As String) Handles psScoreboard.PictureChanged
        ' Keeps the scoreboard picture in the working store in step with the control.
        PageOptionStore.Picture("ScoreboardPicture") = NewPicture
    End Sub

    Private Sub csSaves_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csSaves.Load

    End Sub

    Private Sub cdsPeriodDirection_ClockDirectionChanged(ByRef sender As MD.Options.ClockDirectionSelect, ByVal NewSetting As MD.Timing.TimeKeeper.CountDirectionEnum) Handles cdsPeriodDirection.ClockDirectionChanged
        ' The count direction is stored through the typed ClockDirection accessor that Load reads
        ' from.
        PageOptionStore.ClockDirection("PeriodDirection") = NewSetting
    End Sub

    Private Sub btnPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintForm.Click
        ' Any result other than Cancel goes ahead with printing.
        If (PrintDialog1.ShowDialog(Me) <> System.Windows.Forms.DialogResult.Cancel) Then
            PrintForm1.PrinterSettings = PrintDialog1.PrinterSettings
            ' Landscape is forced after the user's printer settings are taken, so it overrides
            ' whatever orientation was chosen in the dialog.
            PrintForm1.PrinterSettings.DefaultPageSettings.Landscape = True
            ' ClientAreaOnly prints the form's contents without its title bar and borders.
            PrintForm1.Print(Me, Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.PrintOption.ClientAreaOnly)
        End If

    End Sub

    Private Sub chkSaveWindowState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSaveWindowState.Click
        ' Stored as the CheckState number in text form, 1 for Checked and 0 for Unchecked, without
        ' any licensing check.
        PageOptionStore.Text("SaveWindowState") = chkSaveWindowState.CheckState
    End Sub

    Private Sub tsTimeOutLength_TimeChanged(ByRef sender As MD.Options.TimeSelect, ByVal NewTime As System.TimeSpan) Handles tsTimeOutLength.TimeChanged
        ' Time-out length follows the same direct TimeSpan store as the period length.
        PageOptionStore.Time("TimeOutLength") = NewTime
    End Sub

    Private Sub ssEndOfTimeout_DefaultClicked(ByRef sender As MD.Options.SoundSelect) Handles ssEndOfTimeout.DefaultClicked
        ' Note the stored name "EndOfTimeOut", which must match the spelling used in Load and in
        ' ssEndOfTimeout_SoundChanged.
        ssEndOfTimeout.Sound = PageOptionStore.SoundDefault("EndOfTimeOut")
    End Sub

    Private Sub ssEndOfTimeout_SoundChanged(ByRef sender As MD.Options.SoundSelect, ByVal NewSound As String) Handles ssEndOfTimeout.SoundChanged
        ' Keeps the end-of-timeout sound in the working store in step with the control.
        PageOptionStore.Sound("EndOfTimeOut") = NewSound
    End Sub

    Private Sub btnResetAllText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetAllText.Click
        ' Only a Yes answer reloads the registered scoreboard text controls from their defaults.
        If (MsgBox("Are you sure you want to reset all text?", _
                  MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                  "Reset All Text?") = MsgBoxResult.Yes) Then

            ' Reset the text
            TextT.LoadFromDefaults("")
        End If

    End Sub

End Class
End Namespace
