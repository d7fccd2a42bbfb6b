Option Strict On
Option Explicit On

Namespace MD.Options
    ''' <summary>
    ''' Edits the path of a picture file: a label on top, a preview below it and, right of the
    ''' preview, buttons to choose a file or clear it.
    ''' </summary>
    Public Class PictureSelect
        Inherits OptionSelect

        Private m_oPreview As New PictureBox
        Private WithEvents m_oChange As New Button
        Private WithEvents m_oClear As New Button

        Private m_sPicture As String = ""
        Private m_oPictureSize As New Size(100, 100)

        ''' <summary>Raised when Picture changes through the Change or Clear button.</summary>
        Public Event PictureChanged(ByRef sender As PictureSelect, ByVal NewPicture As String)

        Public Sub New()
            m_oPreview.BorderStyle = BorderStyle.FixedSingle
            m_oPreview.SizeMode = PictureBoxSizeMode.Zoom
            m_oChange.Text = "Change"
            m_oClear.Text = "Clear"
            m_oChange.UseVisualStyleBackColor = True
            m_oClear.UseVisualStyleBackColor = True
            Controls.Add(m_oPreview)
            Controls.Add(m_oChange)
            Controls.Add(m_oClear)
            DoLayout()
        End Sub

        ''' <summary>The path of the picture file, or "" for none.</summary>
        Public Property Picture() As String
            Get
                Return m_sPicture
            End Get
            Set(ByVal value As String)
                m_sPicture = If(value, "")
                ShowPicture()
            End Set
        End Property

        ''' <summary>The text above the preview.</summary>
        Public Property PictureLabel() As String
            Get
                Return m_oLabel.Text
            End Get
            Set(ByVal value As String)
                m_oLabel.Text = value
            End Set
        End Property

        ''' <summary>The size of the preview.</summary>
        Public Property PictureSize() As Size
            Get
                Return m_oPictureSize
            End Get
            Set(ByVal value As Size)
                m_oPictureSize = value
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

        ''' <summary>The text of the button that removes the picture.</summary>
        Public Property ClearButtonText() As String
            Get
                Return m_oClear.Text
            End Get
            Set(ByVal value As String)
                m_oClear.Text = value
                DoLayout()
            End Set
        End Property

        Private Sub m_oChange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_oChange.Click
            Using oDialog As New OpenFileDialog
                oDialog.Filter = "Pictures (*.bmp;*.jpg;*.jpeg;*.gif;*.png)|*.bmp;*.jpg;*.jpeg;*.gif;*.png|All files (*.*)|*.*"
                oDialog.FileName = m_sPicture
                If oDialog.ShowDialog(Me) = DialogResult.OK Then
                    Picture = oDialog.FileName
                    RaiseEvent PictureChanged(Me, m_sPicture)
                End If
            End Using
        End Sub

        Private Sub m_oClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_oClear.Click
            Picture = ""
            RaiseEvent PictureChanged(Me, m_sPicture)
        End Sub

        ''' <summary>
        ''' Shows the picture, without holding its file open. A missing or unreadable file shows an
        ''' empty preview.
        ''' </summary>
        Private Sub ShowPicture()
            Dim oOld As Image = m_oPreview.Image
            m_oPreview.Image = MD.Common.CommonFunctions.LoadPicture(m_sPicture)
            If oOld IsNot Nothing Then oOld.Dispose()
        End Sub

        ''' <summary>
        ''' The label takes one line at the top, the preview sits below it, and the buttons are
        ''' stacked right of the preview, as wide as the wider text needs.
        ''' </summary>
        Protected Overrides Sub DoLayout()
            Dim iLabelHeight As Integer = Font.Height + 3
            Dim oPictureSize As New Size(CInt(m_oPictureSize.Width * m_oScale.Width), CInt(m_oPictureSize.Height * m_oScale.Height))
            Dim iButtonLeft As Integer = oPictureSize.Width + 4
            Dim iButtonWidth As Integer = Math.Max(TextRenderer.MeasureText(m_oChange.Text, m_oChange.Font).Width, _
                                                   TextRenderer.MeasureText(m_oClear.Text, m_oClear.Font).Width) + 12
            m_oLabel.SetBounds(0, 0, Width, iLabelHeight)
            m_oPreview.SetBounds(0, iLabelHeight, oPictureSize.Width, oPictureSize.Height)
            m_oChange.SetBounds(iButtonLeft, iLabelHeight, iButtonWidth, 23)
            m_oClear.SetBounds(iButtonLeft, iLabelHeight + 27, iButtonWidth, 23)
        End Sub

    End Class
End Namespace
