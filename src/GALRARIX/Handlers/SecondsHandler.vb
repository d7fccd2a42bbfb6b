' Keeps a clock time in a TimeKeeper and mirrors it to every registered LEDNumber (whole seconds)
' and LEDTime (seconds with optional decimals and a digit split) display. Changes from the Time
' property, from keys pressed on a display, or from clearing all go through ChangeTime or
' ClearTimeInternal, which raise a cancellable "-ing" event, stop the clock, redraw through
' UpdateValue, then raise RunningChanged and the matching "-ed" event. AdjustTime bounds every
' displayed value to zero, MaxTime and, when counting up, CountUpToTime. Keyboard entry builds
' digits in m_sTyped with a pending add or subtract mode and is committed on Enter or, in
' single-digit mode, on each digit.
Option Strict On
Option Explicit On

Imports MD.Timing
Imports MD.LED

Namespace GALRARIX.Handlers
Friend Class SecondsHandler

  ''' <summary>
  ''' Handlers set Cancel to True to veto the change; OldTime is the raw clock time, not passed
  ''' through AdjustTime.
  ''' </summary>
  Public Event TimeChanging(ByVal OldTime As TimeSpan, ByVal NewTime As TimeSpan, ByVal Reason As TimeChangingReason, ByRef Cancel As Boolean)
  Public Enum TimeChangingReason
    UserEntry
    TimeProperty
  End Enum
  Public Event TimeChanged(ByVal NewTime As TimeSpan, ByVal Reason As TimeChangedReason)
  Public Enum TimeChangedReason
    UserEntry
    TimeProperty
  End Enum
  Public Event TimeClearing(ByVal OldTime As TimeSpan, ByVal Reason As TimeClearingReason, ByRef Cancel As Boolean)
  Public Enum TimeClearingReason
    UserEntry
    ClearTimeCall
  End Enum
  Public Event TimeCleared(ByVal Reason As TimeClearedReason)
  Public Enum TimeClearedReason
    UserEntry
    ClearTimeCall
  End Enum
  Public Event TimeTicked(ByVal NewTime As TimeSpan)
  Public Event RunningChanged(ByVal NewRunning As Boolean)

  Private m_oMaxTime As TimeSpan
  Private m_CanClear As Boolean
  Private m_UpDownKeysIncrementDecrement As Boolean
  Private m_MultiDigitCalc As Boolean

  Public Sub New(ByVal MaxTime As TimeSpan, ByVal CanClear As Boolean, ByVal UpDownKeysIncrementDecrement As Boolean, ByVal MultiDigitCalc As Boolean)
    Me.New(MaxTime, CanClear, UpDownKeysIncrementDecrement, MultiDigitCalc, 0)
  End Sub
  ''' <summary>
  ''' The four-argument overload passes 0 for DigitsRight, so the field's initial 1 is always
  ''' overwritten here; negative values become 0.
  ''' </summary>
  Public Sub New(ByVal MaxTime As TimeSpan, ByVal CanClear As Boolean, ByVal UpDownKeysIncrementDecrement As Boolean, ByVal MultiDigitCalc As Boolean, ByVal DigitsRight As Long)
    m_oMaxTime = MaxTime
    m_oCountUpToTime = MaxTime
    m_CanClear = CanClear
    m_UpDownKeysIncrementDecrement = UpDownKeysIncrementDecrement
    m_MultiDigitCalc = MultiDigitCalc
    If DigitsRight < 0 Then DigitsRight = 0
    m_lDigitsRight = DigitsRight
    ' The TimeKeeper already exists from its field initializer, so the display texts are filled
    ' before any display is added.
    UpdateValue(AdjustTime(m_oTimeKeeper.ClockTime))
  End Sub

  Private m_oLEDNumbers As New List(Of LEDNumber)
  ''' <summary>
  ''' Duplicates are ignored so the key and leave handlers are never attached twice; an added
  ''' display gets the current text at once if enabled.
  ''' </summary>
  Public Sub AddLEDNumber(ByRef NewNumber As LEDNumber)
    If m_oLEDNumbers.Contains(NewNumber) Then Exit Sub
    m_oLEDNumbers.Add(NewNumber)
    If m_Enabled Then NewNumber.Text = m_sDisplayText
    AddHandler NewNumber.KeyDown, AddressOf LEDNumberKeyDown
    AddHandler NewNumber.Leave, AddressOf LEDNumberLeave
  End Sub
  ''' <summary>
  ''' Detaches the handlers but leaves whatever text the display last showed.
  ''' </summary>
  Public Sub RemoveLEDNumber(ByRef TheNumber As LEDNumber)
    If Not m_oLEDNumbers.Contains(TheNumber) Then Exit Sub
    m_oLEDNumbers.Remove(TheNumber)
    RemoveHandler TheNumber.KeyDown, AddressOf LEDNumberKeyDown
    RemoveHandler TheNumber.Leave, AddressOf LEDNumberLeave
  End Sub

  Private m_oLEDTimes As New List(Of LEDTime)
  Public Sub AddLEDTime(ByRef NewTime As LEDTime)
    If m_oLEDTimes.Contains(NewTime) Then Exit Sub
    m_oLEDTimes.Add(NewTime)
    If m_Enabled Then NewTime.Text = m_sDisplayTextTime
    AddHandler NewTime.KeyDown, AddressOf LEDNumberKeyDown
    AddHandler NewTime.Leave, AddressOf LEDNumberLeave
  End Sub
  Public Sub RemoveLEDTime(ByRef TheTime As LEDTime)
    If Not m_oLEDTimes.Contains(TheTime) Then Exit Sub
    m_oLEDTimes.Remove(TheTime)
    RemoveHandler TheTime.KeyDown, AddressOf LEDNumberKeyDown
    RemoveHandler TheTime.Leave, AddressOf LEDNumberLeave
  End Sub

  ''' <summary>
  ''' Setting goes through ChangeTime, which ignores out-of-range values instead of clamping: with
  ''' MaxTime 99 s, setting 120 s gives AdjustTime 99 s, which differs, so nothing changes and no
  ''' event fires.
  ''' </summary>
  Public Property Time() As TimeSpan
    Get
      Return AdjustTime(m_oTimeKeeper.ClockTime)
    End Get
    Set(ByVal Value As TimeSpan)
      ChangeTime(Value, TimeChangingReason.TimeProperty, TimeChangedReason.TimeProperty)
    End Set
  End Property

  Private m_TimeEmpty As Boolean
  Public ReadOnly Property TimeEmpty() As Boolean
    Get
      Return m_TimeEmpty
    End Get
  End Property
  Public Sub ClearTime()
    ClearTimeInternal(TimeClearingReason.ClearTimeCall, TimeClearedReason.ClearTimeCall)
  End Sub
  ''' <summary>
  ''' Returns True only when clearing is allowed and no handler cancels; the key handler uses this
  ''' to decide whether to drop the typed entry.
  ''' </summary>
  Private Function ClearTimeInternal(ByVal ClearingReason As TimeClearingReason, ByVal ClearedReason As TimeClearedReason) As Boolean
    Dim Cancel As Boolean = False

    If Not m_CanClear Then Return False
    RaiseEvent TimeClearing(AdjustTime(m_oTimeKeeper.ClockTime), ClearingReason, Cancel)
    If Cancel Then Return False

    ' The clock value itself is kept; setting the flag first makes both formatters return empty
    ' strings, and it stays set until ChangeTime succeeds.
    m_TimeEmpty = True
    m_oTimeKeeper.Running = False
    UpdateValue(TimeSpan.Zero)
    RaiseEvent RunningChanged(False)
    RaiseEvent TimeCleared(ClearedReason)

    Return True
  End Function

  Private m_lDecimalsUnderTime As Long
  ''' <summary>
  ''' Held to 0..7 because a second has 10^7 ticks, so seven decimals is the finest unit a tick can
  ''' express.
  ''' </summary>
  Public Property DecimalsUnderTime() As Long
    Get
      Return m_lDecimalsUnderTime
    End Get
    Set(ByVal Value As Long)
      If Value < 0 Then
        Value = 0
      Else
        If Value > 7 Then Value = 7
      End If
      m_lDecimalsUnderTime = Value
    End Set
  End Property

  Private m_oBelowTimeShowDecimals As TimeSpan = TimeSpan.Zero
  ''' <summary>
  ''' With the default zero, neither direction's test in ShowDecimals can pass for a clamped time,
  ''' so decimals never appear.
  ''' </summary>
  Public Property BelowTimeShowDecimals() As System.TimeSpan
    Get
      Return m_oBelowTimeShowDecimals
    End Get
    Set(ByVal Value As System.TimeSpan)
      m_oBelowTimeShowDecimals = Value
    End Set
  End Property
  Private m_lDigitsRight As Long = 1
  Private m_oTimeKeeper As New TimeKeeper

  Private m_Mode As ModeEnum
  Private Enum ModeEnum
    Unknown = 0
    Add = 1
    Substract = -1
  End Enum
  ''' <summary>
  ''' Stops the clock, clamps under the old direction, then clamps again under the new one
  ''' (CountUpToTime applies only when counting up), and restores the running state; no events are
  ''' raised.
  ''' </summary>
  Public Property CountDirection() As TimeKeeper.CountDirectionEnum
    Get
      Return m_oTimeKeeper.Direction
    End Get
    Set(ByVal Value As TimeKeeper.CountDirectionEnum)
      Dim WasRunning As Boolean

      If Value = m_oTimeKeeper.Direction Then Exit Property
      WasRunning = m_oTimeKeeper.Running
      m_oTimeKeeper.Running = False
      m_oTimeKeeper.ClockTime = AdjustTime(m_oTimeKeeper.ClockTime)
      m_oTimeKeeper.Direction = Value
      m_oTimeKeeper.ClockTime = AdjustTime(m_oTimeKeeper.ClockTime)
      m_oTimeKeeper.Running = WasRunning
    End Set
  End Property
  ''' <summary>
  ''' Ignored while the time is empty, so a cleared clock cannot start until a value is set;
  ''' RunningChanged fires even when the value is unchanged.
  ''' </summary>
  Public Property Running() As Boolean
    Get
      Return m_oTimeKeeper.Running
    End Get
    Set(ByVal Value As Boolean)
      If m_TimeEmpty Then Exit Property
      m_oTimeKeeper.Running = Value
      RaiseEvent RunningChanged(Value)
    End Set
  End Property


  Private m_oCountUpToTime As TimeSpan
  ''' <summary>
  ''' Capped at MaxTime but not at zero; changing it does not redraw until the next UpdateValue.
  ''' </summary>
  Public Property CountUpToTime() As TimeSpan
    Get
      Return m_oCountUpToTime
    End Get
    Set(ByVal Value As TimeSpan)
      If Value > m_oMaxTime Then Value = m_oMaxTime
      m_oCountUpToTime = Value
    End Set
  End Property
  Private m_lClearKey As Keys
  Public Property ClearKey() As Keys
    Get
      Return m_lClearKey
    End Get
    Set(ByVal Value As Keys)
      m_lClearKey = Value
    End Set
  End Property

  ''' <summary>
  ''' Disabling leaves the displays showing their last text; the texts are still recomputed, and
  ''' enabling redraws through UpdateDisplay, which also raises TimeTicked.
  ''' </summary>
  Private m_Enabled As Boolean = True
  Public Property Enabled() As Boolean
    Get
      Return m_Enabled
    End Get
    Set(ByVal Value As Boolean)
      m_Enabled = Value
      If m_Enabled Then UpdateDisplay()
    End Set
  End Property
  Private m_AllowUserInput As Boolean = True
  Public Property AllowUserEntry() As Boolean
    Get
      Return m_AllowUserInput
    End Get
    Set(ByVal Value As Boolean)
      m_AllowUserInput = Value
    End Set
  End Property

  Private m_sDisplayText As String = ""
  Public ReadOnly Property DisplayText() As String
    Get
      Return m_sDisplayText
    End Get
  End Property

  Private m_sDisplayTextTime As String = ""
  Public ReadOnly Property DisplayTextTime() As String
    Get
      Return m_sDisplayTextTime
    End Get
  End Property

  ''' <summary>
  ''' The only member that raises TimeTicked; it redraws from the current clock and returns the
  ''' clamped time.
  ''' </summary>
  Public Function UpdateDisplay() As TimeSpan
    Dim NewTime As TimeSpan

    NewTime = AdjustTime(m_oTimeKeeper.ClockTime)
    UpdateValue(NewTime)
    RaiseEvent TimeTicked(NewTime)
    Return NewTime
  End Function

#Region "Time Handling"
  ''' <summary>
  ''' Example with CountUpToTime 60 s and MaxTime 99 s: counting up, 75 s gives 60 s; counting down,
  ''' 75 s stays 75 s; -3 s gives zero in both.
  ''' </summary>
  Private Function AdjustTime(ByVal TheTime As TimeSpan) As TimeSpan
    If TheTime < TimeSpan.Zero Then Return TimeSpan.Zero
    If m_oTimeKeeper.Direction = TimeKeeper.CountDirectionEnum.Up Then
      If TheTime > m_oCountUpToTime Then Return m_oCountUpToTime
    End If
    If TheTime > m_oMaxTime Then Return m_oMaxTime
    Return TheTime
  End Function
  Private Sub ChangeTime(ByVal NewTime As TimeSpan, ByVal ChangingReason As TimeChangingReason, ByVal ChangedReason As TimeChangedReason)
    Dim Cancel As Boolean = False
    ' Any value AdjustTime would alter is rejected outright, with no event.
    If NewTime <> AdjustTime(NewTime) Then Exit Sub
    RaiseEvent TimeChanging(m_oTimeKeeper.ClockTime, NewTime, ChangingReason, Cancel)
    If Cancel Then Exit Sub
    ' Every accepted change stops the clock, which is why RunningChanged(False) follows.
    m_oTimeKeeper.Running = False
    m_oTimeKeeper.ClockTime = NewTime
    m_TimeEmpty = False
    UpdateValue(NewTime)
    RaiseEvent RunningChanged(False)
    RaiseEvent TimeChanged(NewTime, ChangedReason)
  End Sub
#End Region

#Region "Converters"
  Private Sub UpdateValue(ByVal DisplayTime As TimeSpan)
    Dim TheNumber As LEDNumber
    Dim TheTime As LEDTime

    ' Both texts are stored even when disabled, so DisplayText and DisplayTextTime stay current.
    m_sDisplayText = TimeToLEDNumberText(DisplayTime)
    m_sDisplayTextTime = TimeToLEDTimeText(DisplayTime)
    If Not Enabled Then Exit Sub
    For Each TheNumber In m_oLEDNumbers
      TheNumber.Text = m_sDisplayText
    Next
    For Each TheTime In m_oLEDTimes
      TheTime.Text = m_sDisplayTextTime
    Next
  End Sub

  ''' <summary>
  ''' Counting down rounds up so the display reaches 0 only at zero: 0.2 s is 2,000,000 + 9,999,999
  ''' = 11,999,999 ticks, \ 10,000,000 = 1. Counting up truncates. If the addition overflows, the
  ''' unrounded ticks are kept.
  ''' </summary>
  Private Function TimeToLEDNumberText(ByVal TheTime As TimeSpan) As String
    Dim TotalTicks As Long

    If m_TimeEmpty Then Return ""
    TotalTicks = TheTime.Ticks
    If m_oTimeKeeper.Direction = TimeKeeper.CountDirectionEnum.Down Then
      On Error Resume Next
      TotalTicks = TotalTicks + TimeSpan.TicksPerSecond - 1
      On Error GoTo 0
    End If
    Return CStr(TotalTicks \ TimeSpan.TicksPerSecond)
  End Function

  Private Function TimeToLEDTimeText(ByVal TheTime As TimeSpan) As String
    Dim DesiredTime As Long
    Dim DecimalPrecision As Long
    Dim Direction As TimeKeeper.CountDirectionEnum
    Dim ToReturn As String = ""
    Dim DecimalsTime As Long
    Dim DecimalsPadded As String

    If m_TimeEmpty Then Return "" Else Direction = m_oTimeKeeper.Direction
    ' DecimalsUnderTime is held to 0..7, so this runs from 1 to 10^7 and TicksPerSecond \
    ' DecimalPrecision is never zero. With 2 decimals the unit is 100000 ticks, or 0.01 s.
    DecimalPrecision = CLng(10 ^ m_lDecimalsUnderTime)
    ' Example, 2 decimals, threshold 5 s: counting up, 1.234 s gives 12,340,000 \ 100,000 = 123,
    ' shown "1.23"; counting down it rounds up to 124, shown "1.24".
    If ShowDecimals(Direction, TheTime, DecimalPrecision) Then
      DesiredTime = RoundTime(TheTime, TimeSpan.TicksPerSecond \ DecimalPrecision, Direction)
      ToReturn = ToReturn & CStr(DesiredTime \ DecimalPrecision)
      ToReturn = ToReturn & "."
      DecimalsTime = DesiredTime Mod DecimalPrecision
      DecimalsPadded = CStr(DecimalsTime)
      ' Keeps leading zeros: 5 hundredths becomes "05", not "5".
      DecimalsPadded = DecimalsPadded.PadLeft(CInt(m_lDecimalsUnderTime), "0"c)
      ToReturn = ToReturn & DecimalsPadded.PadRight(CInt(m_lDigitsRight))
    Else
      ' Whole seconds with the last DigitsRight digits set apart by a space: DigitsRight 2 and 125
      ' s give "1 25"; a string no longer than DigitsRight, such as "7", is shown unsplit.
      DesiredTime = RoundTime(TheTime, TimeSpan.TicksPerSecond, Direction)
      Dim DesiredTimeString As String = CStr(DesiredTime)
      If DesiredTimeString.Length > m_lDigitsRight Then
        ToReturn = ToReturn & Left(DesiredTimeString, DesiredTimeString.Length - CInt(m_lDigitsRight))
        ToReturn = ToReturn & " " & Right(DesiredTimeString, CInt(m_lDigitsRight))
      Else
        ToReturn = ToReturn & DesiredTimeString
      End If
    End If
    Return ToReturn
  End Function

  ''' <summary>
  ''' Counting down, the displayed value is rounded up, so the test subtracts one unit: threshold 10
  ''' s with 1 decimal, 9.95 s would round to 10.0 and fails 9.95 &lt;= 9.9, showing "10", while 9.9
  ''' s shows "9.9".
  ''' </summary>
  Private Function ShowDecimals(ByVal Direction As TimeKeeper.CountDirectionEnum, ByVal DisplayTime As TimeSpan, ByVal DecimalPrecision As Long) As Boolean
    If m_lDecimalsUnderTime < 1 Then Return False
    If Direction = TimeKeeper.CountDirectionEnum.Down Then
      Return (DisplayTime.Ticks <= m_oBelowTimeShowDecimals.Ticks - (TimeSpan.TicksPerSecond \ DecimalPrecision))
    Else
      Return (DisplayTime < m_oBelowTimeShowDecimals)
    End If
  End Function

  ''' <summary>
  ''' Ceiling division when counting down, floor when counting up; an overflow in the addition
  ''' leaves the ticks unrounded.
  ''' </summary>
  Private Function RoundTime(ByVal DisplayTime As TimeSpan, ByVal TickDivisor As Long, ByVal Direction As TimeKeeper.CountDirectionEnum) As Long
    Dim TotalTicks As Long

    TotalTicks = DisplayTime.Ticks
    If Direction = TimeKeeper.CountDirectionEnum.Down Then
      On Error Resume Next
      TotalTicks = TotalTicks + TickDivisor - 1
      On Error GoTo 0
    End If
    Return TotalTicks \ TickDivisor
  End Function
#End Region

#Region "User Entry"
  ''' <summary>
  ''' Shared by both display kinds. Example: at 30 s with MultiDigitCalc off, pressing + then 5 sets
  ''' 35 s at once; with it on, +, 1, 5, Enter sets 45 s.
  ''' </summary>
  Private Sub LEDNumberKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    If Not m_Enabled Then Exit Sub
    If Not m_AllowUserInput Then Exit Sub
    Select Case e.KeyCode
      Case Keys.Up
        ' Steps one second from the raw clock time; at 0 s, Down gives -1 s, which ChangeTime
        ' rejects.
        If m_UpDownKeysIncrementDecrement Then DoTimeCalculation(New TimeSpan(0, 0, 1))
      Case Keys.Down
        If m_UpDownKeysIncrementDecrement Then DoTimeCalculation(New TimeSpan(0, 0, -1))
      Case Keys.NumPad0 To Keys.NumPad9
        ' The NumPad key codes run in order, so subtracting NumPad0 gives the digit; so do D0..D9.
        m_sTyped = m_sTyped & CStr(e.KeyCode - Keys.NumPad0)
        If (Not m_MultiDigitCalc) And Not (m_Mode = ModeEnum.Unknown) Then DoCalculation()
      Case Keys.D0 To Keys.D9
        m_sTyped = m_sTyped & CStr(e.KeyCode - Keys.D0)
        If (Not m_MultiDigitCalc) And Not (m_Mode = ModeEnum.Unknown) Then DoCalculation()
      Case Keys.OemPeriod, Keys.OemSemicolon
        m_sTyped = m_sTyped & "."
      Case Keys.Decimal
        m_sTyped = m_sTyped & "."
      ' An operator key starts a fresh operand, discarding digits typed before it.
      Case Keys.Add, Keys.Oemplus
        m_Mode = ModeEnum.Add
        m_sTyped = ""
      Case Keys.Subtract, Keys.OemMinus
        m_Mode = ModeEnum.Substract
        m_sTyped = ""
      Case Keys.Space
        m_Mode = ModeEnum.Unknown
        m_sTyped = ""
      ' With no pending mode the entry is an absolute time; otherwise it is a delta. Enter always
      ' resets the mode, even with nothing typed.
      Case Keys.Enter
        If Not m_sTyped = "" Then
          If m_Mode = ModeEnum.Unknown Then
            ' If parsing fails, control jumps to BadValue, which discards the entry and the mode.
            On Error GoTo BadValue
            Dim ToChange As TimeSpan = GetTypedAsTimespan()
            On Error GoTo 0
            m_sTyped = ""
            ChangeTime(ToChange, TimeChangingReason.UserEntry, TimeChangedReason.UserEntry)
          Else
            DoCalculation()
          End If
        End If
        m_Mode = ModeEnum.Unknown
      ' Evaluated at run time after the fixed cases, so a ClearKey equal to one of them never
      ' reaches this branch.
      Case m_lClearKey
        If ClearTimeInternal(TimeClearingReason.UserEntry, TimeClearedReason.UserEntry) Then
          m_sTyped = ""
          m_Mode = ModeEnum.Unknown
        End If
    End Select
    Exit Sub

BadValue:
    m_sTyped = ""
    m_Mode = ModeEnum.Unknown
  End Sub

  ''' <summary>
  ''' Starts as Nothing, which VB string comparison and concatenation treat as an empty string.
  ''' </summary>
  Private m_sTyped As String
  ''' <summary>
  ''' "12.5" splits into "12" and "5": 12 × 10,000,000 plus Val("5000000") gives 125,000,000 ticks,
  ''' or 12.5 s. Fraction digits past seven are dropped, more than one point yields zero, and an
  ''' error returns whatever was accumulated.
  ''' </summary>
  Private Function GetTypedAsTimespan() As TimeSpan
    Dim ToReturn As Long = 0
    If m_sTyped = "" Then Return TimeSpan.Zero
    Dim sSplit() As String = Split(m_sTyped, ".")
    Dim TheSplitLength As Long = sSplit.GetLength(0)
    Dim TheString As String
    If TheSplitLength > 0 AndAlso TheSplitLength < 3 Then
      TheString = sSplit(0)
      On Error GoTo BadValue
      ToReturn = CLng(Val(TheString) * TimeSpan.TicksPerSecond)
      On Error GoTo 0
      If TheSplitLength > 1 Then
        TheString = sSplit(1)
        On Error GoTo BadValue
        TheString = Left(TheString, 7)
        ToReturn = CLng(ToReturn + Val(TheString.PadRight(7, "0"c)))
        On Error GoTo 0
      End If
    End If
BadValue:
    Return New TimeSpan(ToReturn)
  End Function
  ''' <summary>
  ''' Subtract mode negates the parsed operand before it is applied to the clock.
  ''' </summary>
  Private Sub DoCalculation()
    Dim Changing As TimeSpan

    Changing = GetTypedAsTimespan()
    If m_Mode = ModeEnum.Substract Then
      Changing = Changing.Negate()
    End If

    On Error GoTo BadValue
    DoTimeCalculation(Changing)
    On Error GoTo 0
    Exit Sub

BadValue:
    m_sTyped = ""
    m_Mode = ModeEnum.Unknown
  End Sub
  ''' <summary>
  ''' An empty time counts as zero, so "+5" on a cleared display sets 5 s; the entry is cleared even
  ''' when ChangeTime then rejects the result.
  ''' </summary>
  Private Sub DoTimeCalculation(ByVal TimeDelta As TimeSpan)
    Dim ToChange As TimeSpan = TimeSpan.Zero

    If Not m_TimeEmpty Then ToChange = m_oTimeKeeper.ClockTime
    On Error GoTo BadValue
    ToChange = ToChange.Add(TimeDelta)
    On Error GoTo 0
    m_sTyped = ""
    m_Mode = ModeEnum.Unknown
    ChangeTime(ToChange, TimeChangingReason.UserEntry, TimeChangedReason.UserEntry)

    Exit Sub

BadValue:
    m_sTyped = ""
    m_Mode = ModeEnum.Unknown
  End Sub
#End Region

  ''' <summary>
  ''' Losing focus discards any half-typed entry and pending operator.
  ''' </summary>
  Private Sub LEDNumberLeave(ByVal sender As Object, ByVal e As System.EventArgs)
    m_Mode = ModeEnum.Unknown
    m_sTyped = ""
  End Sub

End Class
End Namespace
