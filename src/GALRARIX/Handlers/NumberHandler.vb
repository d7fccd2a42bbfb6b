Option Explicit On
Option Strict On

Namespace GALRARIX.Handlers
    ''' <summary>
    ''' Handles various MD.LED.LEDNumber controls based on long values.
    ''' </summary>
    ''' <remarks>An object of this type takes over the event handling of a list of MD.LED.LEDNumber controls, assesses the input
    ''' and redirects it to register a normalised input safely.</remarks>
    Friend Class NumberHandler

        Dim m_lMin As Long
        Dim m_lMax As Long
        Dim m_CanClear As Boolean
        Dim m_UpDownKeysIncrementDecrement As Boolean
        Dim m_MultiDigitCalc As Boolean

        ''' <summary>
        ''' All displays share one typed-digit buffer and one mode, so keys pressed on different
        ''' displays combine.
        ''' </summary>
        Dim m_oLEDNumbers As New List(Of MD.LED.LEDNumber)

        Dim m_Enabled As Boolean = True
        Dim m_AllowUserInput As Boolean = True
        Dim m_lClearKey As System.Windows.Forms.Keys

        Dim m_sCurVal As String = CStr(0)
        ''' <summary>
        ''' Starts as Nothing. The &amp; operator treats Nothing as "" and so does the &lt;&gt; ""
        ''' test, so no initial value is needed.
        ''' </summary>
        Dim m_sTyped As String

        Dim m_Mode As ModeEnum

        Public Event ValueChanging(ByVal OldValue As String, ByVal NewValue As String, ByVal Reason As ValueChangingReason, ByRef Cancel As Boolean)
        Public Enum ValueChangingReason
            UserEntry
            ValueProperty
        End Enum

        Public Event ValueChanged(ByVal NewValue As String, ByVal Reason As ValueChangedReason)
        Public Enum ValueChangedReason
            UserEntry
            ValueProperty
        End Enum


        ''' <summary>Add/Subtract mode the next key will be a digit to add/subtract or take the new
        ''' value as the calculated one.</summary>
        ''' <remarks>Values chosen fo ease of Math calculation on calculating New Value from
        ''' the Current Value</remarks>
        Private Enum ModeEnum
            ''' <summary>
            ''' The values double as the sign in DoCalculation: Add = +1 and Substract = -1 multiply
            ''' the typed number.
            ''' </summary>
            Unknown = 0
            Add = 1
            Substract = -1
        End Enum

#Region "Constructor"

        ''' <summary>
        ''' Creates a number handler object with the specified functionality over the given range.
        ''' </summary>
        ''' <param name="Min">The minimum value allowwed by the numerci controls</param>
        ''' <param name="Max">The maximum value allowwed by the numerci controls</param>
        ''' <param name="CanClear">Whether we can blank the LEDNumber controls</param>
        ''' <param name="UpDownKeysIncrementDecrement">Whether Up/DOWN key presses act as Increment/Decrement functions</param>
        ''' <param name="MultiDigitCalc">Whether we can type multi-digit values into the MD.LED.LEDNumber controls.</param>
        ''' <remarks>If more than 1 MD.LED.LEDNumber control is active then they all auto-update in unison.
        ''' Any value changes are notified via events.
        ''' Events libe Up/Down will change the [Value] property (hence will update the MD.LED.LEDNumber).</remarks>
        Public Sub New(ByVal Min As Long, _
                        ByVal Max As Long, _
                        ByVal CanClear As Boolean, _
                        ByVal UpDownKeysIncrementDecrement As Boolean, _
                        ByVal MultiDigitCalc As Boolean)

            m_lMin = Min
            m_lMax = Max
            m_CanClear = CanClear
            m_UpDownKeysIncrementDecrement = UpDownKeysIncrementDecrement
            m_MultiDigitCalc = MultiDigitCalc
            If IsValueValid(m_sCurVal) = False Then m_sCurVal = CStr(m_lMin)
        End Sub

#End Region

#Region "Public"

        ''' <summary>Adds a new LEDNumber object to our list</summary>
        Public Sub AddLEDNumber(ByRef NewNumber As MD.LED.LEDNumber)
            If m_oLEDNumbers.Contains(NewNumber) Then Exit Sub

            m_oLEDNumbers.Add(NewNumber)
            If m_Enabled Then NewNumber.Text = m_sCurVal

            AddHandler NewNumber.KeyDown, AddressOf LEDNumberKeyDown
            AddHandler NewNumber.Leave, AddressOf LEDNumberLeave
        End Sub

        ''' <summary>Removes an existing LEDNumber object from our list.</summary>
        Public Sub RemoveLEDNumber(ByRef TheNumber As MD.LED.LEDNumber)
            If Not m_oLEDNumbers.Contains(TheNumber) Then Exit Sub

            m_oLEDNumbers.Remove(TheNumber)

            RemoveHandler TheNumber.KeyDown, AddressOf LEDNumberKeyDown
            RemoveHandler TheNumber.Leave, AddressOf LEDNumberLeave

        End Sub

        ''' <summary>Sets or gets the current value of the number handler</summary>
        Public Property Value() As String
            Get
                Return m_sCurVal
            End Get
            Set(ByVal value As String)
                If IsValueValid(value) Then
                    UpdateValue(value, ValueChangingReason.ValueProperty, ValueChangedReason.ValueProperty)
                End If
            End Set
        End Property

        ''' <summary>Sets or gets the Clear key if required</summary>
        Public Property ClearKey() As System.Windows.Forms.Keys
            Get
                Return m_lClearKey
            End Get
            Set(ByVal value As System.Windows.Forms.Keys)
                m_lClearKey = value
            End Set
        End Property

        ''' <summary>Sets or gets Enabled status. If set to True and Value has changed from the last time we were
        ''' enabled then the display will be updated accordingly.
        ''' Note when any value is changes then Enabled MUST BE TRUE otherwise the display will not immediately change.
        ''' When set to false no response is given to any key presses leaving the user
        ''' to handle things themselves</summary>
        Public Property Enabled() As Boolean
            Get
                Return m_Enabled
            End Get
            Set(ByVal value As Boolean)
                m_Enabled = value
                If m_Enabled Then UpdateDisplay()
            End Set
        End Property

        ''' <summary>Sets or gets the current minimum value handled by the handler.</summary>
        ''' <remarks>The current Value will be checked once the new Min value is set. If it is not valid then
        ''' it will be set to the new Min value</remarks>
        Public Property Min() As Long
            Get
                Return m_lMin
            End Get
            Set(ByVal value As Long)
                m_lMin = value
                If IsValueValid(m_sCurVal) = False Then
                    ' Example: with range 0..99 and value "5", setting Min to 10 moves the value
                    ' to "10" and raises the change events.
                    UpdateValue(CStr(m_lMin), ValueChangingReason.ValueProperty, ValueChangedReason.ValueProperty)
                End If
            End Set
        End Property

        ''' <summary>Sets or gets the current maximum value handled by the handler.</summary>
        ''' <remarks>The current Value will be checked once the new Max value is set. If it is not valid then
        ''' it will be set to the new Max value</remarks>
        Public Property Max() As Long
            Get
                Return m_lMax
            End Get
            Set(ByVal value As Long)
                m_lMax = value
                If IsValueValid(m_sCurVal) = False Then
                    ' Example: with value "50", setting Max to 30 moves the value to "30".
                    UpdateValue(CStr(m_lMax), ValueChangingReason.ValueProperty, ValueChangedReason.ValueProperty)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Sets or gets if the user cn enter values as opposed to relying on the Min/Max range or the Value Property.
        ''' </summary>
        ''' <remarks>Does not affect actions carried out by the Value property</remarks>
        Public Property AllowUserEntry() As Boolean
            Get
                Return m_AllowUserInput
            End Get
            Set(ByVal value As Boolean)
                m_AllowUserInput = value
            End Set
        End Property


#End Region

#Region "Private"

        ''' <summary>
        ''' Updates the Value of the Handler
        ''' </summary>
        Private Sub UpdateValue(ByVal NewValue As String, ByVal ChangingReason As ValueChangingReason, ByVal ChangedReason As ValueChangedReason)
            Dim bCancel As Boolean = False

            If NewValue = m_sCurVal Then Exit Sub

            RaiseEvent ValueChanging(m_sCurVal, NewValue, ChangingReason, bCancel)
            If bCancel Then Exit Sub

            m_sCurVal = NewValue
            If m_Enabled Then UpdateDisplay()

            RaiseEvent ValueChanged(NewValue, ChangedReason)
        End Sub

        ''' <summary>Updates the display of all the MD.LED.LEDNumber controls to the current value.</summary>
        Private Sub UpdateDisplay()
            Dim oTheNumber As MD.LED.LEDNumber

            For Each oTheNumber In m_oLEDNumbers
                oTheNumber.Text = m_sCurVal
            Next oTheNumber

        End Sub

        ''' <summary>Determines if a passed in value is good for display in our MD.LED.LEDNumber controls.</summary>
        ''' <remarks>The test is based on if the value is in the Min/Max range, It is an empty string and
        ''' the m_CanClear value was set to true when created.</remarks>
        Private Function IsValueValid(ByVal NewValue As String) As Boolean
            Dim lVal As Long

            If NewValue = "" Then
                Return m_CanClear
            Else
                ' Accepts only an optional leading minus followed by digits, so "+5", " 5" and
                ' "5.0" are rejected before conversion.
                If System.Text.RegularExpressions.Regex.IsMatch(NewValue, "^-?\d+$") = False Then
                    Return False
                Else
                    On Error GoTo ErrorHandler

                    ' Val returns a Double. Digit strings too large for a Long make CLng fail, and
                    ' ErrorHandler then reports the value as invalid.
                    lVal = CLng(Val(NewValue))
                    On Error GoTo 0
                    If lVal > m_lMax Then
                        Return False
                    Else
                        If lVal < m_lMin Then
                            Return False
                        Else
                            Return True
                        End If
                    End If
                End If
            End If
            Exit Function

ErrorHandler:
            Return False
        End Function

        ''' <summary>The main processor for any keys that are pressed.</summary>
        Private Sub LEDNumberKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            Dim sValue As String

            If m_Enabled = False Then Exit Sub
            If m_AllowUserInput = False Then Exit Sub

            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.Up
                    If m_UpDownKeysIncrementDecrement Then
                        On Error GoTo ErrHandler
                        ' Val of a blank value is 0, so Up from blank gives "1". Any pending
                        ' digits or mode are discarded.
                        sValue = CStr(Val(m_sCurVal) + 1)
                        On Error GoTo 0
                        m_sTyped = ""
                        m_Mode = ModeEnum.Unknown
                        If IsValueValid(sValue) Then
                            UpdateValue(sValue, ValueChangingReason.UserEntry, ValueChangedReason.UserEntry)
                        End If
                    End If
                Case System.Windows.Forms.Keys.Down
                    If m_UpDownKeysIncrementDecrement Then
                        On Error GoTo ErrHandler
                        sValue = CStr(Val(m_sCurVal) - 1)
                        On Error GoTo 0
                        m_sTyped = ""
                        m_Mode = ModeEnum.Unknown
                        If IsValueValid(sValue) Then
                            UpdateValue(sValue, ValueChangingReason.UserEntry, ValueChangedReason.UserEntry)
                        End If
                    End If
                Case System.Windows.Forms.Keys.NumPad0 To System.Windows.Forms.Keys.NumPad9 ' Normal numbers
                    ' The NumPad key codes are consecutive, so for example NumPad7 - NumPad0 gives
                    ' 7.
                    m_sTyped = m_sTyped & CStr(e.KeyCode - System.Windows.Forms.Keys.NumPad0)
                    ' In single-digit mode, after + or - the first digit applies at once: value
                    ' 12, then "-", then "3" gives 9 without Enter. With no mode set, digits only
                    ' accumulate until Enter.
                    If (Not m_MultiDigitCalc) And (m_Mode <> ModeEnum.Unknown) Then
                        DoCalculation()
                    End If

                Case System.Windows.Forms.Keys.D0 To System.Windows.Forms.Keys.D9 ' Top row numbers
                    m_sTyped = m_sTyped & CStr(e.KeyCode - System.Windows.Forms.Keys.D0)
                    If (Not m_MultiDigitCalc) And (m_Mode <> ModeEnum.Unknown) Then
                        DoCalculation()
                    End If

                Case System.Windows.Forms.Keys.Add, System.Windows.Forms.Keys.Oemplus
                    'Do simple maths on the LED.LEDNumber. Set Mode as Add, flush current text.
                    m_Mode = ModeEnum.Add
                    ' Pressing + or - discards any digits typed before it, so the operand is only
                    ' what follows.
                    m_sTyped = ""
                Case System.Windows.Forms.Keys.Subtract, System.Windows.Forms.Keys.OemMinus
                    'Do simple maths on the LED.LEDNumber. Set Mode as Subtract, flush current text.
                    m_Mode = ModeEnum.Substract
                    m_sTyped = ""
                Case System.Windows.Forms.Keys.Space
                    'The user wants to reset the calculation to the intrinsic [Value] property
                    m_Mode = ModeEnum.Unknown
                    m_sTyped = ""
                Case System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.Return
                    ' Accept the current entry and update calculations
                    If m_sTyped <> "" Then
                        If m_Mode = ModeEnum.Unknown Then
                            ' The text is stored exactly as typed: "007" passes validation and is
                            ' shown as "007", not "7".
                            sValue = m_sTyped
                            m_sTyped = ""
                            If IsValueValid(sValue) Then
                                UpdateValue(sValue, ValueChangingReason.UserEntry, ValueChangedReason.UserEntry)
                            End If
                        Else
                            DoCalculation()
                        End If
                    End If
                    m_Mode = ModeEnum.Unknown
                ' Reached only for keys not matched above, so a clear key equal to a digit, +, -,
                ' Space or Enter never clears.
                Case m_lClearKey
                    If m_CanClear Then
                        m_Mode = ModeEnum.Unknown
                        UpdateValue("", ValueChangingReason.UserEntry, ValueChangedReason.UserEntry)
                    End If
            End Select
            Exit Sub

            ' Just flush out any stray keys after an error
ErrHandler:
            ' Drops the pending digits and mode so the next key starts afresh.
            m_sTyped = ""
            m_Mode = ModeEnum.Unknown
        End Sub
         
        ''' <summary>
        ''' Make any approriate calculations depending on the current operating mode.
        ''' </summary>
        Private Sub DoCalculation()
            Dim sNewVal As String

            On Error GoTo ErrHandler

            ' Example: value "12", mode Add, typed "30" gives 12 + 1 * 30 = 42. Mode Substract
            ' with typed "5" gives 12 - 5 = 7.
            sNewVal = CStr(Val(m_sCurVal) + (m_Mode * Val(m_sTyped)))
            On Error GoTo 0
            ' The state is cleared before validation, so a result outside Min..Max is discarded
            ' together with the typed digits and mode.
            m_sTyped = ""
            m_Mode = ModeEnum.Unknown
            If IsValueValid(sNewVal) Then
                UpdateValue(sNewVal, ValueChangingReason.UserEntry, ValueChangedReason.UserEntry)
            End If
            Exit Sub

ErrHandler:
            m_sTyped = ""
            m_Mode = ModeEnum.Unknown
        End Sub

        ''' <summary>When we leave the current control we are no longer adding just typing</summary>
        Private Sub LEDNumberLeave(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Keeps a pending + or - and its digits from carrying over to the next display the
            ' user moves to.
            m_Mode = ModeEnum.Unknown
            m_sTyped = ""
        End Sub

#End Region

    End Class
End Namespace
