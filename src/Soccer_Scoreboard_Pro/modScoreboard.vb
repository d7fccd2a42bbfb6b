Imports MD.Options

Namespace Soccer_Scoreboard_Pro
''' <summary>
''' The settings and the registration check that every window of the program shares.
''' </summary>
Friend Module modScoreboard
    ''' <summary>
    ''' The settings and the window states are kept under this name.
    ''' </summary>
    Friend Const cAppName As String = "Soccer Scoreboard Pro"

    ''' <summary>
    ''' The program's settings, with their defaults, loaded from the registry at start-up.
    ''' </summary>
    Friend SBOptions As OptionStore = LoadOptions()

    Friend MyReg As New MD.Registration.RegMain

    ''' <summary>
    ''' True when the option "Save size and position of windows" is ticked.
    ''' </summary>
    Friend Function SaveWindowState() As Boolean
        Return SBOptions.Text("SaveWindowState") = CStr(CInt(CheckState.Checked))
    End Function

    ''' <summary>
    ''' Creates the store with a default for every setting, then reads what was saved over it.
    ''' </summary>
    Private Function LoadOptions() As OptionStore
        Dim oStore As New OptionStore

        ' One key for each action
        oStore.KeyDefault("StartStopClock") = Keys.S
        oStore.KeyDefault("ResetClock") = Keys.R
        oStore.KeyDefault("GameClockSwitch") = Keys.G
        oStore.KeyDefault("Buzzer") = Keys.B
        oStore.KeyDefault("ScoreHomePlus1") = Keys.Q
        oStore.KeyDefault("ScoreVisitorPlus1") = Keys.P
        oStore.KeyDefault("ShotsHomePlus1") = Keys.A
        oStore.KeyDefault("ShotsVisitorPlus1") = Keys.L
        oStore.KeyDefault("CkHomePlus1") = Keys.Z
        oStore.KeyDefault("CkVisitorPlus1") = Keys.M
        oStore.KeyDefault("SavesHomePlus1") = Keys.W
        oStore.KeyDefault("SavesVisitorPlus1") = Keys.O
        oStore.KeyDefault("PeriodPlus1") = Keys.E
        oStore.KeyDefault("NewGame") = Keys.N
        oStore.KeyDefault("TimeOut") = Keys.T

        ' The colours of the designed windows
        oStore.ColorDefault("FormBackground") = Color.Green
        oStore.ColorDefault("NumberBackground") = Color.Black
        oStore.ColorDefault("Period") = Color.Yellow
        oStore.ColorDefault("Scores") = Color.Yellow
        oStore.ColorDefault("Text") = Color.White
        oStore.ColorDefault("PeriodTime") = Color.Yellow
        oStore.ColorDefault("Shots") = Color.Yellow
        oStore.ColorDefault("Ck") = Color.Yellow
        oStore.ColorDefault("Saves") = Color.Yellow
        oStore.ColorDefault("SelectedElement") = Color.FromArgb(255, 128, 0)

        ' The texts, and the check boxes and thickness that frmOptions keeps as text
        oStore.TextDefault("PeriodHalf") = "Period"
        oStore.TextDefault("Shots") = "Shots"
        oStore.TextDefault("CornerKicks") = "C/K"
        oStore.TextDefault("Saves") = "Saves"
        oStore.TextDefault("Title") = "Soccer Scoreboard"
        oStore.TextDefault("TeamNameHome") = "Home"
        oStore.TextDefault("TeamNameVisitor") = "Visitor"
        oStore.TextDefault("SelectedThicknes") = "2"
        oStore.TextDefault("ShowControlScreen") = CStr(CInt(CheckState.Unchecked))
        oStore.TextDefault("SaveWindowState") = CStr(CInt(CheckState.Checked))

        ' The sounds shipped beside the program
        Dim sSounds As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Data", "Sounds")
        oStore.SoundDefault("Buzzer") = IO.Path.Combine(sSounds, "Buzzer.wav")
        oStore.SoundDefault("EndOfPeriod") = IO.Path.Combine(sSounds, "EndOfPeriod.wav")
        oStore.SoundDefault("EndOfTimeOut") = IO.Path.Combine(sSounds, "EndOfTimeOut.wav")

        oStore.TimeDefault("PeriodLength") = New TimeSpan(0, 45, 0)
        oStore.TimeDefault("TimeOutLength") = New TimeSpan(0, 1, 0)
        oStore.ClockDirectionDefault("PeriodDirection") = MD.Timing.TimeKeeper.CountDirectionEnum.Down
        oStore.DigitTypeDefault("DigitType") = MD.LED.LEDTypeEnum.Segments

        oStore.LoadFromRegistry(cAppName)
        Return oStore
    End Function

End Module
End Namespace
