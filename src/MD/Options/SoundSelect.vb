Option Strict On
Option Explicit On

Imports System.IO

Namespace MD.Options
    ''' <summary>
    ''' Edits the path of a .wav file: a label on top, and below it a box with the file's name
    ''' and buttons to choose a file, clear it or ask for the default.
    ''' </summary>
    Public Class SoundSelect
        Inherits OptionSelect

        Private m_oFileName As New TextBox
        Private WithEvents m_oChange As New Button
        Private WithEvents m_oClear As New Button
        Private WithEvents m_oDefault As New Button

        Private m_sSound As String = ""
        Private m_lFileNameWidth As Long = 100

        ''' <summary>Raised when Sound changes, through the buttons or from code.</summary>
        Public Event SoundChanged(ByRef sender As SoundSelect, ByVal NewSound As String)
        ''' <summary>
        ''' Raised by the Default button. The control does not know the default: the handler sets
        ''' Sound to it.
        ''' </summary>
        Public Event DefaultClicked(ByRef sender As SoundSelect)

        Public Sub New()
            m_oFileName.ReadOnly = True
            m_oFileName.TabStop = False
            m_oChange.Text = "Change"
            m_oClear.Text = "Clear"
            m_oDefault.Text = "Default"
            m_oChange.UseVisualStyleBackColor = True
            m_oClear.UseVisualStyleBackColor = True
            m_oDefault.UseVisualStyleBackColor = True
            Controls.Add(m_oFileName)
            Controls.Add(m_oChange)
            Controls.Add(m_oClear)
            Controls.Add(m_oDefault)
            DoLayout()
        End Sub

        ''' <summary>The path of the sound file, or "" for none. The box shows its file name.</summary>
        Public Property Sound() As String
            Get
                Return m_sSound
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = ""
                If value = m_sSound Then Return
                m_sSound = value
                m_oFileName.Text = Path.GetFileName(value)
                RaiseEvent SoundChanged(Me, value)
            End Set
        End Property

        ''' <summary>The text above the file name.</summary>
        Public Property SoundLabel() As String
            Get
                Return m_oLabel.Text
            End Get
            Set(ByVal value As String)
                m_oLabel.Text = value
            End Set
        End Property

        ''' <summary>The width of the box showing the file name.</summary>
        Public Property FileNameWidth() As Long
            Get
                Return m_lFileNameWidth
            End Get
            Set(ByVal value As Long)
                m_lFileNameWidth = value
                DoLayout()
            End Set
        End Property

        ''' <summary>The text of the button that opens a file dialog.</summary>
        Public Property ChangeButtonText() As String
            Get
                Return m_oChange.Text
            End Get
            Set(ByVal value As String)
                m_oChange.Text = value
                DoLayout()
            End Set
        End Property

        ''' <summary>The text of the button that removes the sound.</summary>
        Public Property ClearButtonText() As String
            Get
                Return m_oClear.Text
            End Get
            Set(ByVal value As String)
                m_oClear.Text = value
                DoLayout()
            End Set
        End Property

        ''' <summary>The text of the button that raises DefaultClicked.</summary>
        Public Property DefaultButtonText() As String
            Get
                Return m_oDefault.Text
            End Get
            Set(ByVal value As String)
                m_oDefault.Text = value
                DoLayout()
            End Set
        End Property

        Private Sub m_oChange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_oChange.Click
            Using oDialog As New OpenFileDialog
                oDialog.Filter = "Sounds (*.wav)|*.wav"
                oDialog.FileName = m_sSound
                If oDialog.ShowDialog(Me) = DialogResult.OK Then Sound = oDialog.FileName
            End Using
        End Sub

        Private Sub m_oClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_oClear.Click
            Sound = ""
        End Sub

        Private Sub m_oDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_oDefault.Click
            RaiseEvent DefaultClicked(Me)
        End Sub

        ''' <summary>
        ''' The label takes one line at the top. Below it come the file name box and the three
        ''' buttons, each as wide as its text needs.
        ''' </summary>
        Protected Overrides Sub DoLayout()
            Dim iLabelHeight As Integer = Font.Height + 2
            Dim iRowHeight As Integer = Math.Max(Height - iLabelHeight, m_oFileName.Height)
            Dim iLeft As Integer = CInt(m_lFileNameWidth * m_oScale.Width) + 4
            m_oLabel.SetBounds(0, 0, Width, iLabelHeight)
            m_oFileName.SetBounds(0, iLabelHeight + (iRowHeight - m_oFileName.Height) \ 2, iLeft - 4, m_oFileName.Height)
            For Each oButton As Button In New Button() {m_oChange, m_oClear, m_oDefault}
                Dim iWidth As Integer = TextRenderer.MeasureText(oButton.Text, oButton.Font).Width + 16
                oButton.SetBounds(iLeft, iLabelHeight, iWidth, iRowHeight)
                iLeft += iWidth + 4
            Next
        End Sub

    End Class
End Namespace
