Imports System.Reflection
Imports MD.Options
Imports Soccer_Scoreboard_Pro

''' <summary>
''' The options dialog and the option store behind it: what the dialog shows, and what OK, Cancel
''' and its buttons leave in the program's settings and in the saved ones.
''' </summary>
Public Class OptionsTests

    ''' <summary>
    ''' The shared SBOptions is copied first and copied back in Finally, so the changes a test makes
    ''' do not carry into the next test. Values put in the store before the dialog opens must appear
    ''' in its selectors.
    ''' </summary>
    <Fact>
    Public Sub DialogShowsTheSettings()
        Dim oSaved As New OptionStore : oSaved.Copy(SBOptions)
        Try
            SBOptions.Key("NewGame") = Keys.F5
            SBOptions.Color("Scores") = Color.Red
            SBOptions.Text("TeamNameHome") = "Lions"
            SBOptions.Time("PeriodLength") = New TimeSpan(0, 40, 0)
            SBOptions.Text("SelectedThicknes") = "5"
            Dim oDialog As frmOptions = OpenOptions()
            Assert.Equal(Keys.F5, oDialog.ksNewGame.KeyCode)
            Assert.Equal(Color.Red.ToArgb, oDialog.csScores.SelectedColor.ToArgb)
            Assert.Equal("Lions", oDialog.tsTeamNameHome.Text)
            Assert.Equal(New TimeSpan(0, 40, 0), oDialog.tsPeriodLength.Time)
            ' The thickness is kept as the text "5" but is shown in a numeric control, which holds
            ' it as the Decimal 5.
            Assert.Equal(5D, oDialog.udSelectedThickness.Value)
            oDialog.btnCancel.PerformClick()
        Finally
            SBOptions.Copy(oSaved)
        End Try
    End Sub

    ''' <summary>
    ''' OK must update SBOptions and also save to the registry. A fresh store loaded from the
    ''' registry under cAppName is checked next to it, and the thickness 4 comes back as the text
    ''' "4". Edits followed by Cancel must leave both stores with the values accepted before.
    ''' </summary>
    <Fact>
    Public Sub OkStoresAndSavesEditsAndCancelDropsThem()
        Dim oSaved As New OptionStore : oSaved.Copy(SBOptions)
        Try
            Dim oDialog As frmOptions = OpenOptions()
            oDialog.ksNewGame.KeyCode = Keys.F6
            oDialog.csScores.SelectedColor = Color.Blue
            oDialog.tsTeamNameHome.Text = "Eagles"
            oDialog.tsPeriodLength.Time = New TimeSpan(0, 30, 0)
            oDialog.udSelectedThickness.Value = 4
            oDialog.btnOk.PerformClick()
            ' The dialog was opened with Show, not ShowDialog, so closing it through OK also
            ' disposes it.
            Assert.True(oDialog.IsDisposed)
            Dim oLoaded As New OptionStore
            oLoaded.LoadFromRegistry(cAppName)
            For Each oStore As OptionStore In New OptionStore() {SBOptions, oLoaded}
                Assert.Equal(Keys.F6, oStore.Key("NewGame"))
                Assert.Equal(Color.Blue.ToArgb, oStore.Color("Scores").ToArgb)
                Assert.Equal("Eagles", oStore.Text("TeamNameHome"))
                Assert.Equal(New TimeSpan(0, 30, 0), oStore.Time("PeriodLength"))
                Assert.Equal("4", oStore.Text("SelectedThicknes"))
            Next

            oDialog = OpenOptions()
            oDialog.tsTeamNameHome.Text = "Falcons"
            oDialog.ksNewGame.KeyCode = Keys.F9
            oDialog.btnCancel.PerformClick()
            ' The same store is reloaded from the registry after Cancel, so any write made by
            ' Cancel would show up in it.
            oLoaded.LoadFromRegistry(cAppName)
            For Each oStore As OptionStore In New OptionStore() {SBOptions, oLoaded}
                Assert.Equal("Eagles", oStore.Text("TeamNameHome"))
                Assert.Equal(Keys.F6, oStore.Key("NewGame"))
            Next
        Finally
            SBOptions.Copy(oSaved)
        End Try
    End Sub

    ''' <summary>
    ''' Resetting the keys asks for confirmation first, and Answer clicks Yes on that question. The
    ''' defaults, N for NewGame and B for Buzzer, appear in the dialog, and OK then carries them
    ''' into SBOptions.
    ''' </summary>
    <Fact>
    Public Sub ResetAllKeysBringsBackTheDefaults()
        Dim oSaved As New OptionStore : oSaved.Copy(SBOptions)
        Try
            SBOptions.Key("NewGame") = Keys.F7
            SBOptions.Key("Buzzer") = Keys.F8
            Dim oDialog As frmOptions = OpenOptions()
            Answer("Yes", AddressOf oDialog.btnResetKeys.PerformClick)
            Assert.Equal(Keys.N, oDialog.ksNewGame.KeyCode)
            Assert.Equal(Keys.B, oDialog.ksBuzzer.KeyCode)
            oDialog.btnOk.PerformClick()
            Assert.Equal(Keys.N, SBOptions.Key("NewGame"))
            Assert.Equal(Keys.B, SBOptions.Key("Buzzer"))
        Finally
            SBOptions.Copy(oSaved)
        End Try
    End Sub

    ''' <summary>
    ''' The box is clicked through the protected OnClick, as a mouse click would be, so the dialog's
    ''' click handling runs. The refusal is a modal message, which Answer closes with OK.
    ''' </summary>
    <Fact>
    Public Sub ControlScreenIsRefusedWithoutRegistration()
        Dim oSaved As New OptionStore : oSaved.Copy(SBOptions)
        Try
            Dim oDialog As frmOptions = OpenOptions()
            Dim lChanges As Integer = 0
            AddHandler oDialog.chkShowControlScreen.CheckedChanged, Sub() lChanges += 1
            Dim oClick As MethodInfo = GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            Answer("OK", Sub() oClick.Invoke(oDialog.chkShowControlScreen, New Object() {EventArgs.Empty}))
            ' The click ticked the box, and the refusal took the tick off again.
            Assert.Equal(2, lChanges)
            Assert.Equal(CheckState.Unchecked, oDialog.chkShowControlScreen.CheckState)
            oDialog.btnOk.PerformClick()
            ' The check state is stored as the text of its number, so Unchecked is kept as "0".
            Assert.Equal(CStr(CInt(CheckState.Unchecked)), SBOptions.Text("ShowControlScreen"))
        Finally
            SBOptions.Copy(oSaved)
        End Try
    End Sub

    ''' <summary>Opens the options dialog as the scoreboard does, but without waiting for it.</summary>
    Private Shared Function OpenOptions() As frmOptions
        ' Show returns at once, unlike ShowDialog, so the test can work the controls itself.
        ' DoEvents handles the messages queued by showing the dialog before its controls are read.
        Dim oDialog As New frmOptions
        oDialog.Show()
        Application.DoEvents()
        Return oDialog
    End Function

End Class
