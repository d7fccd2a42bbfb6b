Imports System.Reflection
Imports GALRARIX.Handlers
Imports MD.LED
Imports MD.Timing

''' <summary>
''' The handlers behind the scoreboard's displays: what they show, and how typed keys and set values
''' change it.
''' </summary>
Public Class HandlerTests

    ''' <summary>
    ''' One NumberHandler drives two LEDNumber displays, and typing on either sets both. Digits 4, 2
    ''' and Enter set 42. "+10" adds to give 52. "-7" gives 45. Then Up, Up, Down leaves 46 on both.
    ''' </summary>
    <Fact>
    Public Sub TypedNumbersAndStepsSetEveryDisplay()
        Dim hScore As New NumberHandler(0, 99, False, True, True)
        Dim oMain As New LEDNumber, oControl As New LEDNumber
        hScore.AddLEDNumber(oMain)
        hScore.AddLEDNumber(oControl)
        ' A display shows the handler's value as soon as it is added, 0 here, before anything is
        ' typed.
        Assert.Equal("0", oControl.Text)
        TypeOn(oMain, Keys.D4, Keys.D2, Keys.Enter)
        Assert.Equal("42", oControl.Text)
        TypeOn(oControl, Keys.Add, Keys.D1, Keys.D0, Keys.Enter)
        Assert.Equal("52", oMain.Text)
        TypeOn(oMain, Keys.OemMinus, Keys.D7, Keys.Enter)
        Assert.Equal("45", oControl.Text)
        TypeOn(oMain, Keys.Up, Keys.Up, Keys.Down)
        Assert.Equal("46", oMain.Text)
        Assert.Equal("46", oControl.Text)
    End Sub

    ''' <summary>
    ''' The range is 0 to 9. Typing 12 is refused and 0 stays. A Down step and "-1" from 0 are
    ''' refused as well. "+2" on 8 would give 10, so 8 stays. Two Up steps from 8 stop at 9.
    ''' </summary>
    <Fact>
    Public Sub NumbersOutsideRangeAreRefused()
        Dim hCk As New NumberHandler(0, 9, False, True, True)
        Dim oCk As New LEDNumber
        hCk.AddLEDNumber(oCk)
        TypeOn(oCk, Keys.D1, Keys.D2, Keys.Enter)
        Assert.Equal("0", oCk.Text)
        TypeOn(oCk, Keys.Down, Keys.Subtract, Keys.D1, Keys.Enter)
        Assert.Equal("0", oCk.Text)
        TypeOn(oCk, Keys.D8, Keys.Enter, Keys.Add, Keys.D2, Keys.Enter)
        Assert.Equal("8", oCk.Text)
        TypeOn(oCk, Keys.Up, Keys.Up)
        Assert.Equal("9", oCk.Text)
        ' With a lower bound of 1, the display starts at 1 rather than 0, and Up moves it to 2.
        Dim hFromOne As New NumberHandler(1, 9, False, True, True)
        Dim oFromOne As New LEDNumber
        hFromOne.AddLEDNumber(oFromOne)
        Assert.Equal("1", oFromOne.Text)
        TypeOn(oFromOne, Keys.Up)
        Assert.Equal("2", oFromOne.Text)
    End Sub

    ''' <summary>
    ''' A partly typed entry is dropped when its display raises Leave. The 5 typed on oMain is
    ''' discarded, so 3 typed on oControl sets 3, not 53. The pending "+" on oControl is likewise
    ''' dropped, so 4 typed on oMain sets 4 rather than adding to 3.
    ''' </summary>
    <Fact>
    Public Sub LeavingDropsPendingEntry()
        Dim hScore As New NumberHandler(0, 99, False, True, True)
        Dim oMain As New LEDNumber, oControl As New LEDNumber
        hScore.AddLEDNumber(oMain)
        hScore.AddLEDNumber(oControl)
        TypeOn(oMain, Keys.D5)
        RaiseLeave(oMain)
        TypeOn(oControl, Keys.D3, Keys.Enter)
        Assert.Equal("3", oMain.Text)
        TypeOn(oControl, Keys.Add)
        RaiseLeave(oControl)
        TypeOn(oMain, Keys.D4, Keys.Enter)
        Assert.Equal("4", oControl.Text)
    End Sub

    ''' <summary>
    ''' The list holds "1" to "3". PreviousValue on the first item stays on "1", and three NextValue
    ''' calls stop at "3". From "3", "+" then "-" gives "2". Two "-" steps reach "1", where the
    ''' second is refused, and Oemplus acts like "+", bringing it back to "2".
    ''' </summary>
    <Fact>
    Public Sub ListStepsStopAtItsEnds()
        Dim hPeriod As New ListHandler(New String() {"1", "2", "3"}, False, True)
        Dim oPeriod As New LEDNumber
        hPeriod.AddLEDNumber(oPeriod)
        hPeriod.PreviousValue()
        Assert.Equal("1", oPeriod.Text)
        hPeriod.NextValue()
        hPeriod.NextValue()
        hPeriod.NextValue()
        Assert.Equal("3", oPeriod.Text)
        TypeOn(oPeriod, Keys.Add, Keys.Subtract)
        Assert.Equal("2", oPeriod.Text)
        TypeOn(oPeriod, Keys.Subtract, Keys.Subtract, Keys.Oemplus)
        Assert.Equal("2", oPeriod.Text)
    End Sub

    ''' <summary>
    ''' The limit is 99:59.9. Counting up, 59.9 seconds shows 0:59, with the fraction dropped.
    ''' Counting down, the same time shows 1:00, and 0.4 seconds shows 0:01, so a count-down reads
    ''' 0:00 only at zero itself.
    ''' </summary>
    <Fact>
    Public Sub CountingDownRoundsUpAndCountingUpTruncates()
        Dim hClock As New TimeHandler(New TimeSpan(0, 0, 99, 59, 900), False, 2)
        Dim oClock As New LEDTime
        hClock.AddLEDTime(oClock)
        hClock.Time = TimeSpan.FromSeconds(59.9)
        Assert.Equal("0:59", oClock.Text)
        hClock.CountDirection = TimeKeeper.CountDirectionEnum.Down
        ' UpdateDisplay is called after the direction change, so the display is redrawn with the
        ' new rounding before it is read.
        hClock.UpdateDisplay()
        Assert.Equal("1:00", oClock.Text)
        hClock.Time = TimeSpan.FromSeconds(0.4)
        Assert.Equal("0:01", oClock.Text)
        hClock.Time = TimeSpan.Zero
        Assert.Equal("0:00", oClock.Text)
    End Sub

    ''' <summary>
    ''' In HoursMinutes mode, 1:30:59 shows as "1:30". The seconds are dropped rather than rounded
    ''' up to 1:31.
    ''' </summary>
    <Fact>
    Public Sub HoursMinutesShowWholeMinutes()
        Dim hTimeOfDay As New TimeHandler(TimeSpan.FromDays(1), False, 2)
        hTimeOfDay.TimeMode = TimeHandler.TimeModeEnum.HoursMinutes
        Dim oClock As New LEDTime
        hTimeOfDay.AddLEDTime(oClock)
        hTimeOfDay.Time = New TimeSpan(1, 30, 59)
        Assert.Equal("1:30", oClock.Text)
    End Sub

    ''' <summary>
    ''' Typing "12.30" sets 12:30. "1.2.3", with two separators, is refused. Setting 100 minutes in
    ''' code, above the 99:59.9 limit, is refused too, and both the value and the display keep
    ''' 12:30.
    ''' </summary>
    <Fact>
    Public Sub TypedTimeWithinLimitsIsSet()
        Dim hClock As New TimeHandler(New TimeSpan(0, 0, 99, 59, 900), False, 2)
        Dim oClock As New LEDTime
        hClock.AddLEDTime(oClock)
        TypeOn(oClock, Keys.D1, Keys.D2, Keys.OemPeriod, Keys.D3, Keys.D0, Keys.Enter)
        Assert.Equal("12:30", oClock.Text)
        TypeOn(oClock, Keys.D1, Keys.OemPeriod, Keys.D2, Keys.OemPeriod, Keys.D3, Keys.Enter)
        Assert.Equal("12:30", oClock.Text)
        hClock.Time = New TimeSpan(0, 100, 0)
        Assert.Equal(New TimeSpan(0, 12, 30), hClock.Time)
        Assert.Equal("12:30", oClock.Text)
    End Sub

    ''' <summary>
    ''' While the handler is disabled, the display keeps 0:00 through a set Time and a typed 7.
    ''' Enabling it redraws the display with 5:00, the value set in the meantime, so the typed 7 was
    ''' not applied.
    ''' </summary>
    <Fact>
    Public Sub DisabledTimeHandlerFreezesDisplays()
        Dim hClock As New TimeHandler(New TimeSpan(0, 0, 99, 59, 900), False, 2)
        Dim oClock As New LEDTime
        hClock.AddLEDTime(oClock)
        hClock.Enabled = False
        hClock.Time = New TimeSpan(0, 5, 0)
        TypeOn(oClock, Keys.D7, Keys.Enter)
        Assert.Equal("0:00", oClock.Text)
        hClock.Enabled = True
        Assert.Equal("5:00", oClock.Text)
    End Sub

    ''' <summary>
    ''' Each keeper runs for about 1.2 seconds. oUp goes from 10 to about 11.2, and oDown from 10 to
    ''' about 8.8. oReset is set to 30 halfway through and carries on from there to about 30.6. The
    ''' ranges leave room for sleeps that overrun. Once stopped, oUp must not change over another
    ''' 0.3 seconds.
    ''' </summary>
    <Fact>
    Public Sub TimeKeeperMovesWithRealTimeOnlyWhileRunning()
        Dim oUp As New TimeKeeper With {.ClockTime = TimeSpan.FromSeconds(10)}
        Dim oDown As New TimeKeeper With {.Direction = TimeKeeper.CountDirectionEnum.Down, .ClockTime = TimeSpan.FromSeconds(10)}
        Dim oReset As New TimeKeeper With {.Running = True}
        oUp.Running = True
        oDown.Running = True
        Threading.Thread.Sleep(600)
        oReset.ClockTime = TimeSpan.FromSeconds(30)
        Threading.Thread.Sleep(600)
        oUp.Running = False
        Dim oHeld As TimeSpan = oUp.ClockTime
        Assert.InRange(oHeld.TotalSeconds, 11.1, 12.5)
        Assert.InRange(oDown.ClockTime.TotalSeconds, 7.5, 8.9)
        Assert.InRange(oReset.ClockTime.TotalSeconds, 30.5, 31.9)
        Threading.Thread.Sleep(300)
        Assert.Equal(oHeld, oUp.ClockTime)
    End Sub

    ''' <summary>
    ''' 125 seconds shows as "125" on a number display and "12 5" on a time display. Typing 90 on
    ''' the time display stops the running count and sets 90 on both. "+15" then Up gives 90 + 15 +
    ''' 1 = 106. Counting down, 4.2 seconds rounds up to "5".
    ''' </summary>
    <Fact>
    Public Sub SecondsShowAsCountAndTypedEntrySetsThem()
        Dim hSeconds As New SecondsHandler(TimeSpan.FromSeconds(999), False, True, True, 1)
        Dim oNumber As New LEDNumber, oTime As New LEDTime
        hSeconds.AddLEDNumber(oNumber)
        hSeconds.AddLEDTime(oTime)
        hSeconds.Time = TimeSpan.FromSeconds(125)
        Assert.Equal("125", oNumber.Text)
        Assert.Equal("12 5", oTime.Text)
        hSeconds.Running = True
        TypeOn(oTime, Keys.D9, Keys.D0, Keys.Enter)
        Assert.False(hSeconds.Running)
        Assert.Equal("90", oNumber.Text)
        Assert.Equal("9 0", oTime.Text)
        TypeOn(oNumber, Keys.Add, Keys.D1, Keys.D5, Keys.Enter, Keys.Up)
        Assert.Equal("106", oNumber.Text)
        hSeconds.CountDirection = TimeKeeper.CountDirectionEnum.Down
        hSeconds.Time = TimeSpan.FromSeconds(4.2)
        Assert.Equal("5", oNumber.Text)
    End Sub

    ''' <summary>Raises Leave on a display, as moving the focus away from it does.</summary>
    Private Shared Sub RaiseLeave(ByVal Target As Control)
        ' OnLeave is protected on Control, so it is reached by reflection. This raises Leave on a
        ' display that sits on no form and so cannot lose real focus.
        GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, New Object() {EventArgs.Empty})
    End Sub

End Class
