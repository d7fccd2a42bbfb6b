Option Strict On
Option Explicit On

Namespace MD.Options
    ''' <summary>
    ''' Connects ColorSelect controls to an OptionStore by name: fills them from the store or its
    ''' defaults, and writes every change made in them back to the store.
    ''' </summary>
    Public Class ColorTransfer

        Private m_oStore As OptionStore
        ''' <summary>The option name of each control added.</summary>
        Private m_oNames As New Dictionary(Of ColorSelect, String)
        ''' <summary>The prefix last loaded; changes are stored under it.</summary>
        Private m_sPrefix As String = ""
        ''' <summary>True while LoadFromStore fills the controls, so nothing is written back.</summary>
        Private m_bLoading As Boolean

        Public Sub New(ByVal Store As OptionStore)
            m_oStore = Store
        End Sub

        ''' <summary>Adds a control holding the colour stored under Name.</summary>
        Public Sub AddColorSelect(ByVal Control As ColorSelect, ByVal Name As String)
            m_oNames(Control) = Name
            AddHandler Control.SelectedColorChanged, AddressOf Control_SelectedColorChanged
        End Sub

        ''' <summary>Fills every control from the store's Color(Prefix &amp; Name).</summary>
        Public Sub LoadFromStore(ByVal Prefix As String)
            m_sPrefix = Prefix
            m_bLoading = True
            For Each oPair As KeyValuePair(Of ColorSelect, String) In m_oNames
                oPair.Key.SelectedColor = m_oStore.Color(Prefix & oPair.Value)
            Next
            m_bLoading = False
        End Sub

        ''' <summary>Sets every control to the store's ColorDefault(Prefix &amp; Name), which also stores it.</summary>
        Public Sub LoadFromDefaults(ByVal Prefix As String)
            m_sPrefix = Prefix
            For Each oPair As KeyValuePair(Of ColorSelect, String) In m_oNames
                oPair.Key.SelectedColor = m_oStore.ColorDefault(Prefix & oPair.Value)
            Next
        End Sub

        Private Sub Control_SelectedColorChanged(ByRef sender As ColorSelect, ByVal NewColor As Color)
            If Not m_bLoading Then m_oStore.Color(m_sPrefix & m_oNames(sender)) = NewColor
        End Sub

    End Class
End Namespace
