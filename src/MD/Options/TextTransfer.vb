Option Strict On
Option Explicit On

Namespace MD.Options
    ''' <summary>
    ''' Connects TextSelect controls to an OptionStore's texts.
    ''' </summary>
    Public Class TextTransfer
        Inherits OptionTransfer(Of TextSelect)

        Public Sub New(ByVal Store As OptionStore)
            MyBase.New(Store)
        End Sub

        ''' <summary>Adds a control holding the text stored under Name.</summary>
        Public Sub AddTextSelect(ByVal Control As TextSelect, ByVal Name As String)
            Add(Control, Name)
            ' Each change in the control's text, typed or set by Fill, is written back to the
            ' store by Control_TextChanged.
            AddHandler Control.TextChanged, AddressOf Control_TextChanged
        End Sub

        Protected Overrides Sub Fill(ByVal Control As TextSelect, ByVal Name As String, ByVal FromDefaults As Boolean)
            ' Load sets the prefix before calling Fill, so when this assignment changes the text,
            ' the handler stores it under this same Name; that is how loading defaults also stores
            ' them.
            Control.Text = If(FromDefaults, m_oStore.TextDefault(Name), m_oStore.Text(Name))
        End Sub

        Private Sub Control_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim oControl As TextSelect = DirectCast(sender, TextSelect)
            ' StoredName puts the prefix of the last load before the control's name, or no prefix
            ' if nothing has been loaded yet.
            m_oStore.Text(StoredName(oControl)) = oControl.Text
        End Sub

    End Class
End Namespace
