Option Strict On
Option Explicit On

Namespace MD.Options
    ''' <summary>
    ''' Connects KeySelect controls to an OptionStore's keys.
    ''' </summary>
    Public Class KeyTransfer
        Inherits OptionTransfer(Of KeySelect)

        Public Sub New(ByVal Store As OptionStore)
            MyBase.New(Store)
        End Sub

        ''' <summary>Adds a control holding the key stored under Name.</summary>
        Public Sub AddKeySelect(ByVal Control As KeySelect, ByVal Name As String)
            Add(Control, Name)
            ' The handler is attached only after Add returns, so a key change that Add itself
            ' causes is not written back to the store.
            AddHandler Control.KeyCodeChanged, AddressOf Control_KeyCodeChanged
        End Sub

        Protected Overrides Sub Fill(ByVal Control As KeySelect, ByVal Name As String, ByVal FromDefaults As Boolean)
            ' KeyCode raises KeyCodeChanged only for a different key, and then the handler below
            ' copies it into the store, so filling from the defaults also stores the default as a
            ' set value.
            Control.KeyCode = If(FromDefaults, m_oStore.KeyDefault(Name), m_oStore.Key(Name))
        End Sub

        Private Sub Control_KeyCodeChanged(ByRef sender As KeySelect, ByVal NewKeyCode As Keys)
            m_oStore.Key(StoredName(sender)) = NewKeyCode
        End Sub

    End Class
End Namespace
