Option Strict On
Option Explicit On

Namespace MD.Options
    ''' <summary>
    ''' Connects ColorSelect controls to an OptionStore's colours.
    ''' </summary>
    Public Class ColorTransfer
        Inherits OptionTransfer(Of ColorSelect)

        Public Sub New(ByVal Store As OptionStore)
            MyBase.New(Store)
        End Sub

        ''' <summary>Adds a control holding the colour stored under Name.</summary>
        Public Sub AddColorSelect(ByVal Control As ColorSelect, ByVal Name As String)
            Add(Control, Name)
            ' The handler is attached only after Add returns, so a colour change that Add itself
            ' causes is not written back to the store.
            AddHandler Control.SelectedColorChanged, AddressOf Control_SelectedColorChanged
        End Sub

        Protected Overrides Sub Fill(ByVal Control As ColorSelect, ByVal Name As String, ByVal FromDefaults As Boolean)
            ' SelectedColor raises SelectedColorChanged only when the colour differs, and then the
            ' handler below copies it into the store, so filling from the defaults also stores the
            ' default as a set value.
            Control.SelectedColor = If(FromDefaults, m_oStore.ColorDefault(Name), m_oStore.Color(Name))
        End Sub

        Private Sub Control_SelectedColorChanged(ByRef sender As ColorSelect, ByVal NewColor As Color)
            m_oStore.Color(StoredName(sender)) = NewColor
        End Sub

    End Class
End Namespace
