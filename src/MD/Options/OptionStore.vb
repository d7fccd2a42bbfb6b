Option Strict On
Option Explicit On

Imports Microsoft.Win32

Namespace MD.Options
    ''' <summary>
    ''' Holds the program's settings by kind and name, each with a default, and keeps them in the
    ''' registry under the program's name.
    ''' </summary>
    ''' <remarks>A name may be used by more than one kind ("Shots" is a colour and a text), so every
    ''' value is kept under its kind and its name. A name with no value set reads its default.</remarks>
    Public Class OptionStore

        ''' <summary>
        ''' Each kind is both the prefix of the dictionary keys and the name of a registry subkey,
        ''' so renaming one leaves values saved under the old name unread.
        ''' </summary>
        Private Const cText As String = "Text"
        Private Const cKey As String = "Key"
        Private Const cColor As String = "Color"
        Private Const cPicture As String = "Picture"
        Private Const cSound As String = "Sound"
        Private Const cTime As String = "Time"
        Private Const cClockDirection As String = "ClockDirection"
        Private Const cDigitType As String = "DigitType"
        ''' <summary>
        ''' SaveToRegistry and LoadFromRegistry handle only these kinds; a kind left out here would
        ''' be kept in memory but never saved or loaded.
        ''' </summary>
        Private Shared ReadOnly m_sKinds() As String = {cText, cKey, cColor, cPicture, cSound, cTime, cClockDirection, cDigitType}

        ''' <summary>The values set, keyed by kind and name as "Kind\Name".</summary>
        Private m_oValues As New Dictionary(Of String, String)
        ''' <summary>The defaults, keyed as the values are.</summary>
        Private m_oDefaults As New Dictionary(Of String, String)

#Region "Values"

        ''' <summary>
        ''' A Nothing set here is read back as Nothing, not the default, because its key then
        ''' exists; saving writes it as an empty string.
        ''' </summary>
        Public Property Text(ByVal Name As String) As String
            Get
                Return GetValue(cText, Name)
            End Get
            Set(ByVal value As String)
                m_oValues(cText & "\" & Name) = value
            End Set
        End Property

        Public Property Key(ByVal Name As String) As Keys
            Get
                ' Keys are stored as their integer value, e.g. Keys.F5 as "116"; a missing or
                ' unparsable entry reads as 0, which is Keys.None.
                Return CType(ToLong(GetValue(cKey, Name)), Keys)
            End Get
            Set(ByVal value As Keys)
                m_oValues(cKey & "\" & Name) = CStr(CInt(value))
            End Set
        End Property

        Public Property Color(ByVal Name As String) As Color
            Get
                Return ToColor(GetValue(cColor, Name))
            End Get
            Set(ByVal value As Color)
                ' ToArgb packs the colour into one Integer, e.g. Color.Red as "-65536"; read back
                ' it is an unnamed colour, so = against Color.Red is False despite equal ARGB, and
                ' Color.Empty is stored as "0", which reads back as transparent black.
                m_oValues(cColor & "\" & Name) = CStr(value.ToArgb)
            End Set
        End Property

        ''' <summary>The path of a picture file, or "" for none.</summary>
        Public Property Picture(ByVal Name As String) As String
            Get
                ' There is no PictureDefault, so an unset picture always reads as the empty
                ' string.
                Return GetValue(cPicture, Name)
            End Get
            Set(ByVal value As String)
                m_oValues(cPicture & "\" & Name) = value
            End Set
        End Property

        ''' <summary>The path of a sound file, or "" for none.</summary>
        Public Property Sound(ByVal Name As String) As String
            Get
                Return GetValue(cSound, Name)
            End Get
            Set(ByVal value As String)
                m_oValues(cSound & "\" & Name) = value
            End Set
        End Property

        Public Property Time(ByVal Name As String) As TimeSpan
            Get
                ' Stored as ticks, e.g. 90 seconds as "900000000"; an unset time with no default
                ' reads as TimeSpan.Zero.
                Return New TimeSpan(ToLong(GetValue(cTime, Name)))
            End Get
            Set(ByVal value As TimeSpan)
                m_oValues(cTime & "\" & Name) = CStr(value.Ticks)
            End Set
        End Property

        Public Property ClockDirection(ByVal Name As String) As MD.Timing.TimeKeeper.CountDirectionEnum
            Get
                ' The number is cast without a check, so any stored integer, even one outside the
                ' enum, comes back as it is; a missing entry reads as 0.
                Return CType(ToLong(GetValue(cClockDirection, Name)), MD.Timing.TimeKeeper.CountDirectionEnum)
            End Get
            Set(ByVal value As MD.Timing.TimeKeeper.CountDirectionEnum)
                m_oValues(cClockDirection & "\" & Name) = CStr(CInt(value))
            End Set
        End Property

        Public Property DigitType(ByVal Name As String) As MD.LED.LEDTypeEnum
            Get
                ' A missing or unparsable entry reads as 0, which is LEDTypeEnum.Segments.
                Return CType(ToLong(GetValue(cDigitType, Name)), MD.LED.LEDTypeEnum)
            End Get
            Set(ByVal value As MD.LED.LEDTypeEnum)
                m_oValues(cDigitType & "\" & Name) = CStr(CInt(value))
            End Set
        End Property

#End Region

#Region "Defaults"

        ''' <summary>
        ''' Defaults live only in memory and are never saved, so they hold only what was set since
        ''' the store was made or last copied.
        ''' </summary>
        Public Property TextDefault(ByVal Name As String) As String
            Get
                Return GetDefault(cText, Name)
            End Get
            Set(ByVal value As String)
                m_oDefaults(cText & "\" & Name) = value
            End Set
        End Property

        Public Property KeyDefault(ByVal Name As String) As Keys
            Get
                Return CType(ToLong(GetDefault(cKey, Name)), Keys)
            End Get
            Set(ByVal value As Keys)
                m_oDefaults(cKey & "\" & Name) = CStr(CInt(value))
            End Set
        End Property

        Public Property ColorDefault(ByVal Name As String) As Color
            Get
                Return ToColor(GetDefault(cColor, Name))
            End Get
            Set(ByVal value As Color)
                m_oDefaults(cColor & "\" & Name) = CStr(value.ToArgb)
            End Set
        End Property

        Public Property SoundDefault(ByVal Name As String) As String
            Get
                Return GetDefault(cSound, Name)
            End Get
            Set(ByVal value As String)
                m_oDefaults(cSound & "\" & Name) = value
            End Set
        End Property

        Public Property TimeDefault(ByVal Name As String) As TimeSpan
            Get
                Return New TimeSpan(ToLong(GetDefault(cTime, Name)))
            End Get
            Set(ByVal value As TimeSpan)
                m_oDefaults(cTime & "\" & Name) = CStr(value.Ticks)
            End Set
        End Property

        Public Property ClockDirectionDefault(ByVal Name As String) As MD.Timing.TimeKeeper.CountDirectionEnum
            Get
                Return CType(ToLong(GetDefault(cClockDirection, Name)), MD.Timing.TimeKeeper.CountDirectionEnum)
            End Get
            Set(ByVal value As MD.Timing.TimeKeeper.CountDirectionEnum)
                m_oDefaults(cClockDirection & "\" & Name) = CStr(CInt(value))
            End Set
        End Property

        Public Property DigitTypeDefault(ByVal Name As String) As MD.LED.LEDTypeEnum
            Get
                Return CType(ToLong(GetDefault(cDigitType, Name)), MD.LED.LEDTypeEnum)
            End Get
            Set(ByVal value As MD.LED.LEDTypeEnum)
                m_oDefaults(cDigitType & "\" & Name) = CStr(CInt(value))
            End Set
        End Property

#End Region

#Region "Copy and persistence"

        ''' <summary>
        ''' Makes this store hold the same values and defaults as another.
        ''' </summary>
        Public Sub Copy(ByVal Other As OptionStore)
            ' New dictionaries are built from the other store's, so later changes to either store
            ' leave the other alone; entries only in this store are dropped, not merged.
            m_oValues = New Dictionary(Of String, String)(Other.m_oValues)
            m_oDefaults = New Dictionary(Of String, String)(Other.m_oDefaults)
        End Sub

        ''' <summary>
        ''' Writes every value set under HKEY_CURRENT_USER\Software\AppName\Options\Kind.
        ''' </summary>
        Public Sub SaveToRegistry(ByVal AppName As String)
            For Each sKind As String In m_sKinds
                ' CreateSubKey opens the subkey or creates it with its parents, so each kind gets
                ' its own subkey even when it has no values.
                Using oKey As RegistryKey = Registry.CurrentUser.CreateSubKey(RegistryPath(AppName, sKind))
                    ' Every value is scanned once per kind; the "Kind\" prefix with its backslash
                    ' picks the entries, and the rest of the key becomes the value name, e.g.
                    ' "Color\Shots" is written as Shots under ...\Options\Color.
                    For Each oPair As KeyValuePair(Of String, String) In m_oValues
                        If oPair.Key.StartsWith(sKind & "\", StringComparison.Ordinal) Then
                            ' Only set values are written, never defaults, and registry values
                            ' with no entry here stay in place; Nothing is written as "" because
                            ' SetValue rejects a null value.
                            oKey.SetValue(oPair.Key.Substring(sKind.Length + 1), If(oPair.Value, ""))
                        End If
                    Next
                End Using
            Next
        End Sub

        ''' <summary>
        ''' Reads back every value that SaveToRegistry wrote. Names with nothing saved keep their
        ''' defaults.
        ''' </summary>
        Public Sub LoadFromRegistry(ByVal AppName As String)
            For Each sKind As String In m_sKinds
                ' OpenSubKey opens read-only and gives Nothing for a kind never saved, which is
                ' then skipped.
                Using oKey As RegistryKey = Registry.CurrentUser.OpenSubKey(RegistryPath(AppName, sKind))
                    If oKey IsNot Nothing Then
                        For Each sName As String In oKey.GetValueNames
                            ' Loaded entries overwrite set values of the same name; names not in
                            ' the registry keep the value set before, or fall back to their
                            ' default.
                            m_oValues(sKind & "\" & sName) = CStr(oKey.GetValue(sName, ""))
                        Next
                    End If
                End Using
            Next
        End Sub

#End Region

#Region "Private"

        Private Shared Function RegistryPath(ByVal AppName As String, ByVal Kind As String) As String
            ' The path is relative to HKEY_CURRENT_USER, e.g. AppName "Timer" and kind Color give
            ' Software\Timer\Options\Color.
            Return "Software\" & AppName & "\Options\" & Kind
        End Function

        Private Function GetValue(ByVal Kind As String, ByVal Name As String) As String
            Dim sValue As String = Nothing
            ' A set value wins even when it is the empty string, so setting "" hides the default.
            If m_oValues.TryGetValue(Kind & "\" & Name, sValue) Then Return sValue
            Return GetDefault(Kind, Name)
        End Function

        Private Function GetDefault(ByVal Kind As String, ByVal Name As String) As String
            Dim sValue As String = Nothing
            If m_oDefaults.TryGetValue(Kind & "\" & Name, sValue) Then Return sValue
            ' With no default either, the result is "", which the typed getters turn into 0,
            ' Color.Empty or TimeSpan.Zero.
            Return ""
        End Function

        ''' <summary>A stored number, or 0 where none is stored.</summary>
        Private Shared Function ToLong(ByVal Value As String) As Long
            Dim lValue As Long
            ' TryParse fails on empty, Nothing or non-numeric text and on numbers beyond the Long
            ' range, all of which give 0.
            If Long.TryParse(Value, lValue) Then Return lValue
            Return 0
        End Function

        ''' <summary>A stored colour, or Color.Empty where none is stored.</summary>
        Private Shared Function ToColor(ByVal Value As String) As Color
            If String.IsNullOrEmpty(Value) Then Return Drawing.Color.Empty
            ' CInt throws OverflowException for a stored number outside the Integer range; values
            ' written by the Color setters come from ToArgb and always fit.
            Return Drawing.Color.FromArgb(CInt(ToLong(Value)))
        End Function

#End Region

    End Class
End Namespace
