Option Strict On
Option Explicit On

Namespace MD.Options
    ''' <summary>
    ''' Connects TextSelect controls to an OptionStore by name: fills them from the store or its
    ''' defaults, and writes every change made in them back to the store.
    ''' </summary>
    Public Class TextTransfer

        Private m_oStore As OptionStore
        ''' <summary>The option name of each control added.</summary>
        Private m_oNames As New Dictionary(Of TextSelect, String)
        ''' <summary>The prefix last loaded; changes are stored under it.</summary>
        Private m_sPrefix As String = ""
        ''' <summary>True while LoadFromStore fills the controls, so nothing is written back.</summary>
        Private m_bLoading As Boolean

        Public Sub New(ByVal Store As OptionStore)
            m_oStore = Store
        End Sub

        ''' <summary>Adds a control holding the text stored under Name.</summary>
        Public Sub AddTextSelect(ByVal Control As TextSelect, ByVal Name As String)
            m_oNames(Control) = Name
            AddHandler Control.TextChanged, AddressOf Control_TextChanged
        End Sub

        ''' <summary>Fills every control from the store's Text(Prefix &amp; Name).</summary>
        Public Sub LoadFromStore(ByVal Prefix As String)
            m_sPrefix = Prefix
            m_bLoading = True
            For Each oPair As KeyValuePair(Of TextSelect, String) In m_oNames
                oPair.Key.Text = m_oStore.Text(Prefix & oPair.Value)
            Next
            m_bLoading = False
        End Sub

        ''' <summary>Sets every control to the store's TextDefault(Prefix &amp; Name), which also stores it.</summary>
        Public Sub LoadFromDefaults(ByVal Prefix As String)
            m_sPrefix = Prefix
            For Each oPair As KeyValuePair(Of TextSelect, String) In m_oNames
                oPair.Key.Text = m_oStore.TextDefault(Prefix & oPair.Value)
            Next
        End Sub

        Private Sub Control_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Not m_bLoading Then m_oStore.Text(m_sPrefix & m_oNames(DirectCast(sender, TextSelect))) = DirectCast(sender, TextSelect).Text
        End Sub

    End Class
End Namespace
