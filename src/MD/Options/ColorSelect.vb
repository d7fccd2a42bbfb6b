Option Strict On
Option Explicit On

Namespace MD.Options
    ''' <summary>
    ''' Edits one colour: a label on top, and below it a swatch of the colour and a button that
    ''' opens a colour dialog.
    ''' </summary>
    Public Class ColorSelect
        Inherits OptionSelect

        Private m_oSwatch As New Label
        Private WithEvents m_oChange As New Button

        Private m_oColor As Color = Color.Empty

        ''' <summary>Raised when SelectedColor changes, by the dialog or from code.</summary>
        Public Event SelectedColorChanged(ByRef sender As ColorSelect, ByVal NewColor As Color)

        Public Sub New()
            m_oLabel.AutoEllipsis = True
            m_oSwatch.BorderStyle = BorderStyle.FixedSingle
            m_oChange.Text = "Change"
            m_oChange.UseVisualStyleBackColor = True
            Controls.Add(m_oSwatch)
            Controls.Add(m_oChange)
            DoLayout()
        End Sub

        ''' <summary>The colour chosen, shown in the swatch.</summary>
        Public Property SelectedColor() As Color
            Get
                Return m_oColor
            End Get
            Set(ByVal value As Color)
                If value = m_oColor Then Return
                m_oColor = value
                m_oSwatch.BackColor = value
                RaiseEvent SelectedColorChanged(Me, value)
            End Set
        End Property

        ''' <summary>The text above the swatch.</summary>
        Public Property ColorLabel() As String
            Get
                Return m_oLabel.Text
            End Get
            Set(ByVal value As String)
                m_oLabel.Text = value
            End Set
        End Property

        ''' <summary>The text of the button that opens the colour dialog.</summary>
        Public Property ChangeButtonText() As String
            Get
                Return m_oChange.Text
            End Get
            Set(ByVal value As String)
                m_oChange.Text = value
                DoLayout()
            End Set
        End Property

        Private Sub m_oChange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_oChange.Click
            Using oDialog As New ColorDialog
                oDialog.Color = m_oColor
                If oDialog.ShowDialog(Me) = DialogResult.OK Then SelectedColor = oDialog.Color
            End Using
        End Sub

        ''' <summary>
        ''' The label takes one line at the top. Below it the swatch is a square as high as the
        ''' row, and the button follows, as wide as its text needs.
        ''' </summary>
        Protected Overrides Sub DoLayout()
            Dim iLabelHeight As Integer = Font.Height + 2
            Dim iRowHeight As Integer = Math.Max(Height - iLabelHeight, 1)
            Dim iButtonWidth As Integer = TextRenderer.MeasureText(m_oChange.Text, m_oChange.Font).Width + 12
            m_oLabel.SetBounds(0, 0, Width, iLabelHeight)
            m_oSwatch.SetBounds(0, iLabelHeight + 1, iRowHeight - 2, iRowHeight - 2)
            m_oChange.SetBounds(iRowHeight + 2, iLabelHeight, iButtonWidth, iRowHeight)
        End Sub

    End Class
End Namespace
