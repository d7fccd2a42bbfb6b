' Keeps a clock value in a TimeKeeper, clamps it to configured bounds, formats it as text and
' copies that text to every registered LEDTime control, and lets the user type a new time into
' those controls. Data flows from TimeKeeper.ClockTime through AdjustTime and TimeToLEDTimeText
' into UpdateValue, which writes each control's Text. The class has no timer of its own, so a
' running clock is shown only when UpdateDisplay is called. Changes and clears raise a cancellable
' "-ing" event, stop the clock between RunningChanging and RunningChanged, then raise the matching
' "-ed" event. Key presses are collected in a typed-text buffer and applied when Enter is pressed.
Option Strict On
Option Explicit On

Imports MD.Timing
Imports MD.LED

Namespace GALRARIX.Handlers
Friend Class TimeHandler
    Private m_oMaxTime As TimeSpan
    Private m_CanClear As Boolean
    ''' <summary>
    ''' Every control in this list receives the same display text; AddLEDTime refuses duplicates.
    ''' </summary>
    Private m_oLEDTimes As New List(Of LEDTime)
    Private m_oTimeKeeper As New TimeKeeper
    ''' <summary>
    ''' Set by a clear and reset by ChangeTime; while it is set the display text is blank and the
    ''' Running setter does nothing.
    ''' </summary>
    Private m_TimeEmpty As Boolean
    ''' <summary>
    ''' Width to which the digits after the separator are padded with spaces.
    ''' </summary>
    Private m_lDigitsRight As Long = 2
    ''' <summary>
    ''' Held between 0 and 7; with 7, TicksPerSecond \ 10^7 is 1 tick, so a larger value would make
    ''' the rounding divisor zero.
    ''' </summary>
    Private m_lDecimalsUnderMinute As Long = 0
    ''' <summary>
    ''' Upper bound used by AdjustTime when counting up; CountUpToTime caps it at m_oMaxTime.
    ''' </summary>
    Private m_oCountUpToTime As TimeSpan
    ''' <summary>
    ''' Lower bound used by AdjustTime when counting down; CountDownToTime floors it at zero.
    ''' </summary>
    Private m_oCountDownToTime As TimeSpan
    Private m_Enabled As Boolean = True
    Private m_AllowUserInput As Boolean = True
    Private m_lTimeMode As TimeModeEnum = TimeModeEnum.MinutesSeconds
    Private m_lClearKey As Keys
    ''' <summary>
    ''' Keystroke buffer; it is emptied by Space, Enter, a successful clear, BadValue and TimeLeave.
    ''' </summary>
    Private m_sTyped As String
    ''' <summary>
    ''' Formatted even while disabled, so that re-enabling or adding a control can show the current
    ''' value at once.
    ''' </summary>
    Private m_sDisplayText As String = ""
    Public Event TimeChanging(ByVal OldTime As TimeSpan, ByVal NewTime As TimeSpan, ByVal Reason As TimeChangingReason, ByRef Cancel As Boolean)
    Public Event TimeChanged(ByVal NewTime As TimeSpan, ByVal Reason As TimeChangedReason)
    Public Event TimeClearing(ByVal OldTime As TimeSpan, ByVal Reason As TimeClearingReason, ByRef Cancel As Boolean)
    Public Event TimeCleared(ByVal Reason As TimeClearedReason)
    Public Event TimeTicked(ByVal NewTime As TimeSpan)
    Public Event RunningChanging(ByVal NewRunning As Boolean)
    Public Event RunningChanged(ByVal NewRunning As Boolean)

    ''' <summary>
    ''' The count-up bound starts at MaxTime and the count-down bound at zero; the initial text is
    ''' then built from the clamped clock.
    ''' </summary>
    Public Sub New(ByVal MaxTime As TimeSpan, ByVal CanClear As Boolean, ByVal DigitsRight As Long)
        m_oMaxTime = MaxTime
        m_oCountUpToTime = MaxTime
        m_oCountDownToTime = TimeSpan.Zero
        m_CanClear = CanClear
        m_lDigitsRight = DigitsRight
        UpdateValue(AdjustTime(m_oTimeKeeper.ClockTime))
    End Sub
    ''' <summary>
    ''' The current text is pushed only when enabled; key and focus-loss events are hooked so typed
    ''' entry works on this control.
    ''' </summary>
    Public Sub AddLEDTime(ByRef NewTime As LEDTime)
        If m_oLEDTimes.Contains(NewTime) Then Return
        m_oLEDTimes.Add(NewTime)
        If m_Enabled Then NewTime.Text = m_sDisplayText
        AddHandler NewTime.KeyDown, AddressOf TimeKeyDown
        AddHandler NewTime.Leave, AddressOf TimeLeave
    End Sub
    ''' <summary>
    ''' Unhooks the same handlers AddLEDTime attached.
    ''' </summary>
    Public Sub RemoveLEDTime(ByRef TheTime As LEDTime)
        If Not m_oLEDTimes.Contains(TheTime) Then Return
        m_oLEDTimes.Remove(TheTime)
        RemoveHandler TheTime.KeyDown, AddressOf TimeKeyDown
        RemoveHandler TheTime.Leave, AddressOf TimeLeave
    End Sub
    Public Property Time() As TimeSpan
        Get
            ' Returns the clamped value, not the raw clock, which may have run past a bound.
            Time = AdjustTime(m_oTimeKeeper.ClockTime)
        End Get
        Set(ByVal value As TimeSpan)
            ' Out-of-range values are dropped silently by ChangeTime, and an accepted value stops
            ' the clock.
            ChangeTime(value, TimeChangingReason.TimeProperty, TimeChangedReason.TimeProperty)
        End Set
    End Property
    Public ReadOnly Property TimeEmpty() As Boolean
        Get
            TimeEmpty = m_TimeEmpty
        End Get
    End Property
    Public Sub ClearTime()
        ClearTimeInternal(TimeClearingReason.ClearTimeCall, TimeClearedReason.ClearTimeCall)
    End Sub
    ''' <summary>
    ''' Returns True only when the clear happened; False if clearing is not allowed or a handler set
    ''' Cancel. The flag is set before UpdateValue, so the zero passed there formats as an empty
    ''' string. The clock is stopped, but ClockTime itself is not reset.
    ''' </summary>
    Private Function ClearTimeInternal(ByVal ClearingReason As TimeClearingReason, ByVal ClearedReason As TimeClearedReason) As Boolean
        Dim Cancel As Boolean = False
        If Not m_CanClear Then Return False
        RaiseEvent TimeClearing(AdjustTime(m_oTimeKeeper.ClockTime), ClearingReason, Cancel)
        If Cancel Then Return False
        RaiseEvent RunningChanging(False)
        m_TimeEmpty = True
        m_oTimeKeeper.Running = False
        UpdateValue(TimeSpan.Zero)
        RaiseEvent RunningChanged(False)
        RaiseEvent TimeCleared(ClearedReason)
        Return True
    End Function
    Public Property DecimalsUnderMinute() As Long
        Get
            DecimalsUnderMinute = m_lDecimalsUnderMinute
        End Get
        Set(ByVal value As Long)
            If value < 0 Then
                value = 0
            ElseIf value > 7 Then
                value = 7
            End If

            m_lDecimalsUnderMinute = value
        End Set
    End Property
    Public Property CountDirection() As TimeKeeper.CountDirectionEnum
        Get
            CountDirection = m_oTimeKeeper.Direction
        End Get
        Set(ByVal Value As TimeKeeper.CountDirectionEnum)
            ' The raw clock can run past a bound because AdjustTime clamps only on read. It is
            ' therefore written back clamped under the old direction and again under the new one.
            ' Example: counting up with CountUpToTime 45:00 and a raw clock of 45:30, the first
            ' write sets 45:00, so counting down starts there.
            If Value <> m_oTimeKeeper.Direction Then
                Dim WasRunning As Boolean = m_oTimeKeeper.Running
                m_oTimeKeeper.Running = False
                m_oTimeKeeper.ClockTime = AdjustTime(m_oTimeKeeper.ClockTime)
                m_oTimeKeeper.Direction = Value
                m_oTimeKeeper.ClockTime = AdjustTime(m_oTimeKeeper.ClockTime)
                m_oTimeKeeper.Running = WasRunning
            End If
        End Set
    End Property
    Public Property Running() As Boolean
        Get
            Running = m_oTimeKeeper.Running
        End Get
        Set(ByVal Value As Boolean)
            ' No events are raised and the clock stays stopped while the time is empty.
            If Not m_TimeEmpty Then
                RaiseEvent RunningChanging(Value)
                m_oTimeKeeper.Running = Value
                RaiseEvent RunningChanged(Value)
            End If
        End Set
    End Property
    Public Property CountUpToTime() As TimeSpan
        Get
            CountUpToTime = m_oCountUpToTime
        End Get
        Set(ByVal Value As TimeSpan)
            If Value > m_oMaxTime Then Value = m_oMaxTime
            m_oCountUpToTime = Value
        End Set
    End Property
    Public Property CountDownToTime() As TimeSpan
        Get
            CountDownToTime = m_oCountDownToTime
        End Get
        Set(ByVal Value As TimeSpan)
            If Value < TimeSpan.Zero Then Value = TimeSpan.Zero
            m_oCountDownToTime = Value
        End Set
    End Property
    Public Property ClearKey() As Keys
        Get
            Return m_lClearKey
        End Get
        Set(ByVal Value As Keys)
            m_lClearKey = Value
        End Set
    End Property
    Public Property Enabled() As Boolean
        Get
            Enabled = m_Enabled
        End Get
        Set(ByVal value As Boolean)
            m_Enabled = value
            ' Re-enabling refreshes the controls and raises TimeTicked; disabling leaves them
            ' showing their last text.
            If m_Enabled Then UpdateDisplay()
        End Set
    End Property
    Public Property AllowUserEntry() As Boolean
        Get
            AllowUserEntry = m_AllowUserInput
        End Get
        Set(ByVal value As Boolean)
            m_AllowUserInput = value
        End Set
    End Property
    Public ReadOnly Property DisplayText() As String
        Get
            Return m_sDisplayText
        End Get
    End Property
    Public Property TimeMode() As TimeModeEnum
        Get
            TimeMode = m_lTimeMode
        End Get
        Set(ByVal Value As TimeModeEnum)
            ' No refresh happens here; the new mode applies at the next UpdateValue.
            m_lTimeMode = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads the clamped clock, rewrites the text and raises TimeTicked with the same value it
    ''' returns.
    ''' </summary>
    Public Function UpdateDisplay() As TimeSpan
        Dim CurrentTime As TimeSpan = AdjustTime(m_oTimeKeeper.ClockTime)
        UpdateValue(CurrentTime)
        RaiseEvent TimeTicked(CurrentTime)
        Return CurrentTime
    End Function
    ''' <summary>
    ''' The direction-specific bound is applied first, then the 0..MaxTime range. Example: counting
    ''' up with CountUpToTime 45:00, 46:10 becomes 45:00; counting down with CountDownToTime zero, a
    ''' negative value becomes zero.
    ''' </summary>
    Private Function AdjustTime(ByVal TheTime As TimeSpan) As TimeSpan
        If m_oTimeKeeper.Direction = TimeKeeper.CountDirectionEnum.Up AndAlso TheTime > m_oCountUpToTime Then Return m_oCountUpToTime
        If m_oTimeKeeper.Direction = TimeKeeper.CountDirectionEnum.Down AndAlso TheTime < m_oCountDownToTime Then Return m_oCountDownToTime
        If TheTime < TimeSpan.Zero Then Return TimeSpan.Zero
        If TheTime > m_oMaxTime Then Return m_oMaxTime
        Return TheTime
    End Function
    Private Sub ChangeTime(ByVal NewTime As TimeSpan, ByVal ChangingReason As TimeChangingReason, ByVal ChangedReason As TimeChangedReason)
        Dim Cancel As Boolean = False
        ' A value that AdjustTime would alter is ignored without any event. Example: counting down
        ' with CountDownToTime 1:00, setting 0:30 does nothing.
        If NewTime <> AdjustTime(NewTime) Then Return
        ' OldTime is the raw clock, not the clamped value that the Time getter returns.
        RaiseEvent TimeChanging(m_oTimeKeeper.ClockTime, NewTime, ChangingReason, Cancel)
        If Cancel Then Return
        RaiseEvent RunningChanging(False)
        m_oTimeKeeper.Running = False
        m_oTimeKeeper.ClockTime = NewTime
        ' Cleared before UpdateValue so the new time is not formatted as blank.
        m_TimeEmpty = False
        UpdateValue(NewTime)
        RaiseEvent RunningChanged(False)
        RaiseEvent TimeChanged(NewTime, ChangedReason)
    End Sub
    Private Sub UpdateValue(ByVal DisplayTime As TimeSpan)
        m_sDisplayText = TimeToLEDTimeText(DisplayTime)
        If m_Enabled Then
            For Each Clock As LEDTime In m_oLEDTimes
                Clock.Text = m_sDisplayText
            Next
        End If
    End Sub
    Private Function TimeToLEDTimeText(ByVal TheTime As TimeSpan) As String
        Dim Rv As String = ""
        Dim DecimalPrecision As Long
        If m_TimeEmpty Then Return ""
        Dim TheDirection As TimeKeeper.CountDirectionEnum = m_oTimeKeeper.Direction
        Select Case m_lTimeMode
            Case TimeModeEnum.HoursMinutes
                ' Whole minutes, shown as hours:minutes. Example: 1:05:30 counting up rounds to 65
                ' and shows "1:05"; counting down it rounds to 66 and shows "1:06".
                Dim RoundedTime As Long = RoundTime(TheTime, TimeSpan.TicksPerMinute, TheDirection)
                Rv &= CStr(RoundedTime \ 60)
                Rv &= ":"
                Rv &= (RoundedTime Mod 60).ToString.PadLeft(2, "0"c).PadRight(CInt(m_lDigitsRight), " "c)
            Case Else
                ' Example: one decimal gives 10, so the rounding unit is 1,000,000 ticks, a tenth
                ' of a second.
                DecimalPrecision = CLng(10 ^ m_lDecimalsUnderMinute)
                If ShowDecimals(TheDirection, TheTime, DecimalPrecision) Then
                    ' Example: 12.34 s counting up gives 123, shown as "12.3"; counting down gives
                    ' 124, shown as "12.4".
                    Dim RoundedTime As Long = RoundTime(TheTime, TimeSpan.TicksPerSecond \ DecimalPrecision, TheDirection)
                    Rv &= CStr(RoundedTime \ DecimalPrecision)
                    Rv &= "."
                    Rv &= (RoundedTime Mod DecimalPrecision).ToString.PadLeft(CInt(m_lDecimalsUnderMinute), "0"c).PadRight(CInt(m_lDigitsRight), " "c)
                Else
                    Dim RoundedTime As Long = RoundTime(TheTime, TimeSpan.TicksPerSecond, TheDirection)
                    ' Minutes are not wrapped into hours, so 75 minutes shows as "75:00".
                    Rv &= CStr(RoundedTime \ 60)
                    Rv &= ":"
                    Rv &= (RoundedTime Mod 60).ToString.PadLeft(2, "0"c).PadRight(CInt(m_lDigitsRight), " "c)
                End If
        End Select
        Return Rv
    End Function
    ''' <summary>
    ''' When counting down, the switch happens at 60 - 1/precision, because rounding up would
    ''' otherwise show "60.0". Example with precision 10: 59.95 s returns False and shows "1:00";
    ''' 59.85 s returns True and rounds up to "59.9".
    ''' </summary>
    Private Function ShowDecimals(ByVal Direction As TimeKeeper.CountDirectionEnum, ByVal DisplayTime As TimeSpan, ByVal DecimalPrecision As Long) As Boolean
        If m_lDecimalsUnderMinute < 1 Then Return False
        If Direction = TimeKeeper.CountDirectionEnum.Down Then
            ShowDecimals = DisplayTime.TotalSeconds <= 60 - 1 / DecimalPrecision
        Else
            ShowDecimals = DisplayTime.TotalSeconds < 60
        End If
    End Function
    ''' <summary>
    ''' Floors when counting up and takes the ceiling when counting down, so a countdown reads zero
    ''' only at exactly zero. If the addition overflows, the statement is skipped and the value is
    ''' floored instead.
    ''' </summary>
    Private Function RoundTime(ByVal DisplayTime As TimeSpan, ByVal TickDivisor As Long, ByVal Direction As TimeKeeper.CountDirectionEnum) As Long
        Dim TotalTicks As Long = DisplayTime.Ticks
        If Direction = TimeKeeper.CountDirectionEnum.Down Then
            On Error Resume Next
            TotalTicks += TickDivisor - 1
            On Error GoTo 0
        End If

        Return TotalTicks \ TickDivisor
    End Function
    ''' <summary>
    ''' Ignored while disabled or while user entry is off. Digits and separators accumulate in the
    ''' buffer until Enter parses it.
    ''' </summary>
    Private Sub TimeKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If Not m_Enabled Then Return
        If Not m_AllowUserInput Then Return
        Select Case e.KeyCode
            Case Keys.NumPad0 To Keys.NumPad9
                m_sTyped &= CStr(e.KeyCode - Keys.NumPad0)
            Case Keys.D0 To Keys.D9
                m_sTyped &= CStr(e.KeyCode - Keys.D0)
            ' All three keys act as the separator between the whole part and the fractional part.
            Case Keys.OemPeriod, Keys.OemSemicolon, Keys.Decimal
                m_sTyped &= "."
            Case Keys.Space
                m_sTyped = ""
            Case Keys.Enter
                If m_sTyped <> "" Then
                    Dim SplitValues() As String = Split(m_sTyped, ".")
                    Dim SplitValuesLen As Long = SplitValues.GetLength(0)
                    ' Only one or two parts are accepted; for example "1.2.3" is discarded at the
                    ' buffer reset below without changing the time.
                    If SplitValuesLen > 0 And SplitValuesLen < 3 Then
                        Dim Working As String
                        Dim TotalTime As Long
                        Select Case m_lTimeMode
                            ' The whole part is hours. After the separator, the first two digits
                            ' are minutes ("1.3" pads to 30 minutes), and up to nine more are
                            ' padded and added as ticks, i.e. seconds followed by seven fractional
                            ' digits. Example: "1.3015" gives 1:30:15.
                            Case TimeModeEnum.HoursMinutes
                                Working = SplitValues(0)
                                On Error GoTo BadValue
                                TotalTime = CLng(Val(Working) * TimeSpan.TicksPerHour)
                                On Error GoTo 0
                                If SplitValuesLen > 1 Then
                                    On Error GoTo BadValue
                                    Working = Left(SplitValues(1), 2)
                                    TotalTime = CLng(TotalTime + Val(Working.PadRight(2, "0"c)) * TimeSpan.TicksPerMinute)
                                    Working = Mid(SplitValues(1), 3, 9)
                                    TotalTime = CLng(TotalTime + Val(Working.PadRight(9, "0"c)))
                                    On Error GoTo 0
                                End If
                            Case Else
                                ' The whole part is minutes. Up to nine digits after the separator
                                ' are padded to nine and added as ticks, so they read as two
                                ' second digits plus seven fractional digits. Example: "2.3" gives
                                ' 2 min + 300,000,000 ticks = 2:30.
                                Working = SplitValues(0)
                                On Error GoTo BadValue
                                TotalTime = CLng(Val(Working) * TimeSpan.TicksPerMinute)
                                On Error GoTo 0
                                If SplitValuesLen > 1 Then
                                    Working = SplitValues(1)
                                    On Error GoTo BadValue
                                    Working = Left(Working, 9)
                                    TotalTime = CLng(TotalTime + Val(Working.PadRight(9, "0"c)))
                                    On Error GoTo 0
                                End If
                        End Select
                        ' Goes through ChangeTime, so an entry outside the current bounds is
                        ' dropped silently.
                        ChangeTime(New TimeSpan(TotalTime), TimeChangingReason.UserEntry, TimeChangedReason.UserEntry)
                    End If
                    m_sTyped = ""
                End If
            ' This case is tested after the ones above, so a clear key equal to a digit,
            ' separator, Space or Enter never reaches it.
            Case m_lClearKey
                ' The buffer is kept if clearing is refused or cancelled.
                If ClearTimeInternal(TimeClearingReason.UserEntry, TimeClearedReason.UserEntry) Then m_sTyped = ""
        End Select
        Return
' A failed conversion discards the typed text and leaves the time unchanged.
BadValue:
        m_sTyped = ""
    End Sub
    ''' <summary>
    ''' A partial entry is dropped when the control loses focus.
    ''' </summary>
    Public Sub TimeLeave(ByVal sender As Object, ByVal e As EventArgs)
        m_sTyped = ""
    End Sub
    ''' <summary>
    ''' The reason enums tell handlers whether a change or clear came from the keyboard or from
    ''' code.
    ''' </summary>
    Public Enum TimeChangedReason As Integer
        UserEntry = 0
        TimeProperty = 1
    End Enum

    Public Enum TimeChangingReason As Integer
        UserEntry = 0
        TimeProperty = 1
    End Enum

    Public Enum TimeClearedReason As Integer
        UserEntry = 0
        ClearTimeCall = 1
    End Enum

    Public Enum TimeClearingReason As Integer
        UserEntry = 0
        ClearTimeCall = 1
    End Enum

    Public Enum TimeModeEnum As Integer
        MinutesSeconds = 0
        HoursMinutes = 1
    End Enum
End Class
End Namespace
