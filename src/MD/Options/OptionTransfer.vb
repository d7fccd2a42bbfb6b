Option Strict On
Option Explicit On

Namespace MD.Options
    ''' <summary>
    ''' Connects editor controls to an OptionStore by name: fills them from the store or its
    ''' defaults, and the transfer of each kind writes every change made in them back to the store.
    ''' </summary>
    Public MustInherit Class OptionTransfer(Of TSelect)

        Protected m_oStore As OptionStore
        ''' <summary>The option name of each control added.</summary>
        Private m_oNames As New Dictionary(Of TSelect, String)
        ''' <summary>The prefix last loaded; changes are stored under it.</summary>
        Private m_sPrefix As String = ""

        Protected Sub New(ByVal Store As OptionStore)
            m_oStore = Store
        End Sub

        Protected Sub Add(ByVal Control As TSelect, ByVal Name As String)
            m_oNames(Control) = Name
        End Sub

        ''' <summary>Fills every control from the store's value under Prefix &amp; Name.</summary>
        Public Sub LoadFromStore(ByVal Prefix As String)
            Load(Prefix, False)
        End Sub

        ''' <summary>Sets every control to the store's default under Prefix &amp; Name, which also stores it.</summary>
        Public Sub LoadFromDefaults(ByVal Prefix As String)
            Load(Prefix, True)
        End Sub

        Private Sub Load(ByVal Prefix As String, ByVal FromDefaults As Boolean)
            m_sPrefix = Prefix
            For Each oPair As KeyValuePair(Of TSelect, String) In m_oNames
                Fill(oPair.Key, Prefix & oPair.Value, FromDefaults)
            Next
        End Sub

        ''' <summary>Sets the control to the store's value, or default, under Name.</summary>
        Protected MustOverride Sub Fill(ByVal Control As TSelect, ByVal Name As String, ByVal FromDefaults As Boolean)

        ''' <summary>The name under which a change in the control is stored.</summary>
        Protected Function StoredName(ByVal Control As TSelect) As String
            Return m_sPrefix & m_oNames(Control)
        End Function

    End Class
End Namespace
