Option Strict On
Option Explicit On

Namespace MD.Options
    ''' <summary>
    ''' Edits one keyboard key: a label and a box showing the key's name. A click on the box makes
    ''' it wait for a key, and the next key pressed becomes KeyCode.
    ''' </summary>
    Public Class KeySelect
        Inherits OptionSelect

        Private m_oBox As New Label
        Private m_oToolTip As New ToolTip

        Private m_lKeyCode As Keys = Keys.None
        Private m_sKeyName As String = ""
        Private m_oBackColorActive As Color = Color.Yellow
        ''' <summary>True while the box waits for a key.</summary>
        Private m_bWaiting As Boolean

        ''' <summary>Raised when KeyCode changes, by a key press or from code.</summary>
        Public Event KeyCodeChanged(ByRef sender As KeySelect, ByVal NewKeyCode As Keys)

        Public Sub New()
            m_oLabel.TextAlign = ContentAlignment.MiddleLeft
            m_oBox.TextAlign = ContentAlignment.MiddleCenter
            m_oBox.BorderStyle = BorderStyle.Fixed3D
            m_oBox.BackColor = SystemColors.Window
            m_oBox.ForeColor = SystemColors.WindowText
            m_oBox.Cursor = Cursors.Hand
            AddHandler m_oBox.Click, AddressOf Box_Click
            Controls.Add(m_oBox)
            ShowKey()
            DoLayout()
        End Sub

        ''' <summary>The key chosen.</summary>
        Public Property KeyCode() As Keys
            Get
                Return m_lKeyCode
            End Get
            Set(ByVal value As Keys)
                If value = m_lKeyCode Then Return
                m_lKeyCode = value
                ShowKey()
                RaiseEvent KeyCodeChanged(Me, value)
            End Set
        End Property

        ''' <summary>The text of the label left of the box.</summary>
        Public Property KeyLabel() As String
            Get
                Return m_oLabel.Text
            End Get
            Set(ByVal value As String)
                m_oLabel.Text = value
            End Set
        End Property

        ''' <summary>The name of the action the key triggers, used in the box's tool tip.</summary>
        Public Property KeyName() As String
            Get
                Return m_sKeyName
            End Get
            Set(ByVal value As String)
                m_sKeyName = If(value, "")
                m_oToolTip.SetToolTip(m_oBox, "Click, then press the key for " & m_sKeyName)
            End Set
        End Property

        ''' <summary>The box's colour while it waits for a key.</summary>
        Public Property BackColorActive() As Color
            Get
                Return m_oBackColorActive
            End Get
            Set(ByVal value As Color)
                m_oBackColorActive = value
                If m_bWaiting Then m_oBox.BackColor = value
            End Set
        End Property

        ''' <summary>
        ''' Takes the next key pressed while waiting, without its modifiers. ProcessCmdKey sees
        ''' every key (Tab, Enter, arrows, F-keys, Alt) before the form can use it.
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If m_bWaiting Then
                StopWaiting()
                KeyCode = keyData And Keys.KeyCode
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            StopWaiting()
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            StopWaiting()
            MyBase.OnLostFocus(e)
        End Sub

        Private Sub Box_Click(ByVal sender As Object, ByVal e As EventArgs)
            Focus()
            m_bWaiting = True
            m_oBox.BackColor = m_oBackColorActive
            m_oBox.Text = "Press a key"
        End Sub

        Private Sub StopWaiting()
            If Not m_bWaiting Then Return
            m_bWaiting = False
            m_oBox.BackColor = SystemColors.Window
            ShowKey()
        End Sub

        Private Sub ShowKey()
            m_oBox.Text = New KeysConverter().ConvertToString(m_lKeyCode)
        End Sub

        Protected Overrides Sub DoLayout()
            Dim iLabelWidth As Integer = CInt(m_lLabelWidth * m_oScale.Width)
            m_oLabel.SetBounds(0, 0, iLabelWidth, Height)
            m_oBox.SetBounds(iLabelWidth, 0, CInt(m_lBoxWidth * m_oScale.Width), Height)
        End Sub

    End Class
End Namespace
