Option Explicit On
Option Strict On

Namespace GALRARIX.Handlers
    ''' <summary>
    ''' Handles various MD.LED.LEDNumber controls based on a List of values.
    ''' </summary>
    ''' <remarks>
    ''' An object of this type takes over the event handling of a list of MD.LED.LEDNumber controls, assesses the input
    ''' and redirects it to register a normalised input safely.
    ''' </remarks>
    Friend Class ListHandler

        ''' <summary>
        ''' Only holds lists that passed ValidateList: not Nothing, with no Nothing, empty or
        ''' duplicate items.
        ''' </summary>
        Dim m_sListItems() As String
        Dim m_CanClear As Boolean
        Dim m_UpDownKeysIncrementDecrement As Boolean

        Dim m_oLEDNumbers As New List(Of MD.LED.LEDNumber)

        Dim m_Enabled As Boolean = True
        Dim m_AllowUserInput As Boolean = True
        Dim m_lClearKey As System.Windows.Forms.Keys

        ''' <summary>
        ''' Starts blank. Because list items can never be empty, a blank value is never found in the
        ''' list by index lookups.
        ''' </summary>
        Dim m_sCurVal As String = ""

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

#Region "Constructor"

        ''' <summary>
        ''' Creates an instance of a List Handler
        ''' </summary>
        ''' <param name="ListItems">The initial list of strings to be handled</param>
        ''' <param name="CanClear">Whether all the MD.LED.LEDNumber controls can be blanked</param>
        ''' <param name="UpDownKeysIncrementDecrement">Whether the UP/DOWN keys will Increment/Decrement the value</param>
        Public Sub New(ByVal ListItems() As String, _
                        ByVal CanClear As Boolean, _
                        ByVal UpDownKeysIncrementDecrement As Boolean)

            ' UpdateList runs before m_CanClear is set, so the empty start value counts as invalid
            ' here and a non-empty list always starts on its first item.
            UpdateList(ListItems)
            m_CanClear = CanClear
            m_UpDownKeysIncrementDecrement = UpDownKeysIncrementDecrement
        End Sub

#End Region

#Region "Public"

        ''' <summary>Adds a new LEDNumber object to our list</summary>
        Public Sub AddLEDNumber(ByRef NewNumber As MD.LED.LEDNumber)
            ' Attaching a display twice would add a second KeyDown handler and process every key
            ' twice.
            If m_oLEDNumbers.Contains(NewNumber) Then Exit Sub

            m_oLEDNumbers.Add(NewNumber)
            ' While disabled the display keeps its own text; setting Enabled to True later pushes
            ' the stored value to it.
            If m_Enabled Then NewNumber.Text = m_sCurVal

            AddHandler NewNumber.KeyDown, AddressOf LEDNumberKeyDown
        End Sub

        ''' <summary>Removes an existing LEDNumber object from our list.</summary>
        Public Sub RemoveLEDNumber(ByRef TheNumber As MD.LED.LEDNumber)
            ' Guards RemoveHandler so it only runs for displays this handler actually attached to.
            If Not m_oLEDNumbers.Contains(TheNumber) Then Exit Sub

            m_oLEDNumbers.Remove(TheNumber)

            RemoveHandler TheNumber.KeyDown, AddressOf LEDNumberKeyDown

        End Sub

        ''' <summary>Sets or gets the current value of the list handler</summary>
        Public Property Value() As String
            Get
                Return m_sCurVal
            End Get
            Set(ByVal value As String)
                ' Values outside the list, or blank when CanClear is False, are dropped silently
                ' with no events.
                If IsValueValid(value) Then
                    UpdateValue(value, ValueChangingReason.ValueProperty, ValueChangedReason.ValueProperty)
                End If
            End Set
        End Property

        ''' <summary>Moves to the next value in the list.</summary>
        Public Sub NextValue()
            UpdateValueWithOffset(1, ValueChangingReason.ValueProperty, ValueChangedReason.ValueProperty)
        End Sub

        ''' <summary>Moves to the prev value in the list.</summary>
        Public Sub PreviousValue()
            UpdateValueWithOffset(-1, ValueChangingReason.ValueProperty, ValueChangedReason.ValueProperty)
        End Sub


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
                ' Catches the displays up with any value stored while disabled, since UpdateValue
                ' only redraws when enabled.
                If m_Enabled Then UpdateDisplay()
            End Set
        End Property


        ''' <summary>Sets or gets list of items the code will handle.</summary>
        ''' <remarks>If the current Value is not present in the new list then the Value will revert to the first item in the list
        ''' and a change of value event may fire. The MD.LED.LEDNumber display will also change to reflefect this.</remarks>
        ''' <exception cref="Exception"></exception>
        Public Property ListItems() As String()
            Get
                Return m_sListItems
            End Get
            Set(ByVal value() As String)
                UpdateList(value)
            End Set
        End Property

        ''' <summary>
        ''' Sets or gets if the user cn enter values as opposed to relying on the List items or the Value Property.
        ''' </summary>
        ''' <remarks>Does not affect actions carried out by the Value property, NextValue, PreviousValue</remarks>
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

            ' Equal values raise no events. In VB, Nothing compares equal to "", so Nothing never
            ' replaces a blank value.
            If NewValue = m_sCurVal Then Exit Sub

            ' Handlers set Cancel through the ByRef argument. When it is set, both the value and
            ' the displays stay unchanged.
            RaiseEvent ValueChanging(m_sCurVal, NewValue, ChangingReason, bCancel)
            If bCancel Then Exit Sub

            m_sCurVal = NewValue
            ' The displays are redrawn before ValueChanged fires, so its handlers see the new text
            ' already shown.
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

        ''' <summary>Given a list determine if it is valid</summary>
        Private Sub ValidateList(ByVal TheList() As String)
            Dim oDictionary As New Dictionary(Of String, String)
            Dim sItem As String

            ' All checks run before UpdateList stores the list, so a failing list leaves the
            ' previous one in place.
            If TheList Is Nothing Then Throw New Exception("ListItems cannot be Nothing")

            For Each sItem In TheList
                If sItem Is Nothing Then Throw New Exception("ListItems cannot contain Nothing values")
                If sItem = "" Then Throw New Exception("ListItems cannot contain empty strings")
                ' The dictionary's default comparer is ordinal and case-sensitive, so items
                ' differing only in case are accepted as distinct.
                If oDictionary.ContainsKey(sItem) Then Throw New Exception("ListItems cannot contain duplicate values")
                oDictionary.Add(sItem, sItem)
            Next

        End Sub


        ''' <summary>Determines if a passed in value is good for display in our MD.LED.LEDNumber controls.</summary>
        ''' <remarks>The test is based on if the value is in the List, or it is an empty string and
        ''' the m_CanClear value was set to true when created.</remarks>
        Private Function IsValueValid(ByVal NewValue As String) As Boolean
            ' Nothing also equals "" here, so it is treated as a request to blank.
            If NewValue = "" Then
                Return m_CanClear
            Else
                ' String.Equals is an ordinal, case-sensitive match against the list items.
                Return Array.Exists(m_sListItems, AddressOf NewValue.Equals)
            End If
        End Function

        ''' <summary>The main processor for any keys that are pressed.</summary>
        Private Sub LEDNumberKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

            ' When disabled or user entry is off, keys are ignored entirely and are left for the
            ' owner of the controls to handle.
            If m_Enabled = False Then Exit Sub
            If m_AllowUserInput = False Then Exit Sub

            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.Up
                    If m_UpDownKeysIncrementDecrement Then
                        UpdateValueWithOffset(1, ValueChangingReason.UserEntry, ValueChangedReason.UserEntry)
                    End If
                Case System.Windows.Forms.Keys.Down
                    If m_UpDownKeysIncrementDecrement Then
                        UpdateValueWithOffset(-1, ValueChangingReason.UserEntry, ValueChangedReason.UserEntry)
                    End If
                ' Plus and minus always step through the list. Up and Down step only when the
                ' constructor flag allows it.
                Case System.Windows.Forms.Keys.Add, System.Windows.Forms.Keys.Oemplus
                    UpdateValueWithOffset(1, ValueChangingReason.UserEntry, ValueChangedReason.UserEntry)
                Case System.Windows.Forms.Keys.Subtract, System.Windows.Forms.Keys.OemMinus
                    UpdateValueWithOffset(-1, ValueChangingReason.UserEntry, ValueChangedReason.UserEntry)
                ' Select Case takes the first matching branch, so a clear key equal to Up, Down,
                ' Add or Subtract never clears.
                Case m_lClearKey
                    If m_CanClear Then
                        UpdateValue("", ValueChangingReason.UserEntry, ValueChangedReason.UserEntry)
                    End If
            End Select

        End Sub

        ''' <summary>Updates the Value to be the entry that sits at a given Offset from the next item at CurrentValue..</summary>
        ''' <remarks>If the Offset takes us off the ends of our list then we do not Update the current Value</remarks>
        Private Sub UpdateValueWithOffset(ByVal Offset As Integer, ByVal ChangingReason As ValueChangingReason, ByVal ChangedReason As ValueChangedReason)
            Dim sNewVal As String

            ' There is no wrap-around. With list {"1","2","3"} and value "3", offset +1 gives
            ' index 3, which is past the upper bound, so nothing changes.
            sNewVal = GetItemAtOffsetFromCurrent(m_sCurVal, Offset)
            If sNewVal Is Nothing Then
                Exit Sub
            Else
                If IsValueValid(sNewVal) = False Then Exit Sub
                UpdateValue(sNewVal, ChangingReason, ChangedReason)
            End If

        End Sub

        ''' <summary>Given a list string value determine which entry sits Offset-Entries from our Current value.</summary>
        ''' <param name="CurrentValue">The entry in the list used to find our next item.</param>
        ''' <param name="Offset">The number of entries either side of our Current Item.</param>
        ''' <returns>nothing if the new item cannot be determined.</returns>
        ''' <remarks>In the event that Current Value cannot be found (e.g. it is blank) A +ve offset will return the lowest 
        ''' index entry, and a -ve will return nothing as we do not have a valid ptrevious entry.</remarks>
        Private Function GetItemAtOffsetFromCurrent(ByVal CurrentValue As String, ByVal Offset As Integer) As String
            Dim lIndex As Integer
            Dim lNewIndex As Integer

            ' Returns -1 when the current value is blank.
            lIndex = Array.IndexOf(m_sListItems, CurrentValue)
            If lIndex = -1 Then
                If Offset > 0 Then
                    If m_sListItems.Length > 0 Then
                        ' From blank, stepping forward lands on the first item; stepping back
                        ' returns Nothing and the value stays blank.
                        GetItemAtOffsetFromCurrent = m_sListItems(m_sListItems.GetLowerBound(0))
                    Else
                        GetItemAtOffsetFromCurrent = Nothing
                    End If
                Else
                    GetItemAtOffsetFromCurrent = Nothing
                End If
            Else
                lNewIndex = lIndex + Offset
                If (lNewIndex >= m_sListItems.GetLowerBound(0)) AndAlso (lNewIndex <= m_sListItems.GetUpperBound(0)) Then
                    GetItemAtOffsetFromCurrent = m_sListItems(lNewIndex)
                Else
                    GetItemAtOffsetFromCurrent = Nothing
                End If
            End If

        End Function


        ''' <summary>
        ''' Updates the existing list after first ensuring that teh new list is valid. 
        ''' Perfoms all the tests on behave of both the constructor and ListItems Property setter
        ''' </summary>
        ''' <remarks>
        ''' All errors raised are for developer option rather than user option and should not be seen unless the developer
        ''' has botched up.
        ''' </remarks>
        Private Sub UpdateList(ByVal NewList() As String)

            ' Valdate the new list
            ValidateList(NewList)

            ' Taken as reasonable
            m_sListItems = NewList

            ' There are 2 possible values change events here.
            ' 1. If we pass a new list where the existing value is not present
            '    In which case, if the list starts with a valid value then change tp that else blank
            ' 2. The value will change to nothing if we pass an empty list whether or not CanClear is True.
            If IsValueValid(m_sCurVal) = False Then
                ' A value missing from the new list moves to its first item. For example, with
                ' value "C", setting {"A","B"} moves it to "A". A blank value is kept only when
                ' CanClear is True.
                If m_sListItems.Length > 0 Then
                    UpdateValue(m_sListItems(m_sListItems.GetLowerBound(0)), ValueChangingReason.ValueProperty, ValueChangedReason.ValueProperty)
                Else
                    UpdateValue("", ValueChangingReason.ValueProperty, ValueChangedReason.ValueProperty)
                End If
            End If

        End Sub

#End Region

    End Class
End Namespace
