Option Strict On
Option Explicit On

Imports System.ComponentModel

Namespace MD.Options
    ''' <summary>
    ''' Edits one line of text: a label and a text box. Text is the box's text, and TextChanged is
    ''' raised whenever the box's text changes.
    ''' </summary>
    Public Class TextSelect
        Inherits OptionSelect

        Private WithEvents m_oBox As New TextBox

        Public Sub New()
            m_oLabel.TextAlign = ContentAlignment.MiddleLeft
            Controls.Add(m_oBox)
            DoLayout()
        End Sub

        ''' <summary>The text in the box.</summary>
        <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
        Public Overrides Property Text() As String
            Get
                Return m_oBox.Text
            End Get
            Set(ByVal value As String)
                m_oBox.Text = value
            End Set
        End Property

        ''' <summary>The text of the label left of the box.</summary>
        Public Property TextLabel() As String
            Get
                Return m_oLabel.Text
            End Get
            Set(ByVal value As String)
                m_oLabel.Text = value
            End Set
        End Property

        ''' <summary>The most characters the box takes.</summary>
        Public Property MaxLength() As Integer
            Get
                Return m_oBox.MaxLength
            End Get
            Set(ByVal value As Integer)
                m_oBox.MaxLength = value
            End Set
        End Property

        ''' <summary>Where the box's selection starts.</summary>
        Public Property SelectionStart() As Integer
            Get
                Return m_oBox.SelectionStart
            End Get
            Set(ByVal value As Integer)
                m_oBox.SelectionStart = value
            End Set
        End Property

        ''' <summary>How many characters of the box are selected.</summary>
        Public Property SelectionLength() As Integer
            Get
                Return m_oBox.SelectionLength
            End Get
            Set(ByVal value As Integer)
                m_oBox.SelectionLength = value
            End Set
        End Property

        Private Sub m_oBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_oBox.TextChanged
            OnTextChanged(EventArgs.Empty)
        End Sub

        Protected Overrides Sub DoLayout()
            Dim iLabelWidth As Integer = CInt(m_lLabelWidth * m_oScale.Width)
            m_oLabel.SetBounds(0, 0, iLabelWidth, Height)
            m_oBox.SetBounds(iLabelWidth, Math.Max((Height - m_oBox.Height) \ 2, 0), CInt(m_lBoxWidth * m_oScale.Width), m_oBox.Height)
        End Sub

    End Class
End Namespace
