Option Strict On
Option Explicit On

Namespace MD.Common
    ''' <summary>
    ''' Saves and restores a window's normal bounds and its Normal/Maximized state in the
    ''' application's settings, and flips the window between full screen and its earlier look.
    ''' </summary>
    Public Class WindowState

        Private m_sAppName As String
        Private m_sWindowName As String
        Private m_oForm As Form
        Private m_bFullScreen As Boolean
        ''' <summary>How the window was before full screen, to go back to it.</summary>
        Private m_lBorderStyle As FormBorderStyle
        Private m_oBounds As Rectangle
        Private m_lState As FormWindowState

        ''' <summary>
        ''' The settings are kept under AppName, in a section named WindowName.
        ''' </summary>
        Public Sub New(ByVal AppName As String, ByVal WindowName As String, ByVal TheForm As Form)
            m_sAppName = AppName
            m_sWindowName = WindowName
            m_oForm = TheForm
        End Sub

        ''' <summary>
        ''' Saves the window's normal bounds and whether it is maximized. While full screen the
        ''' window from before full screen is saved.
        ''' </summary>
        Public Sub Save()
            Dim oBounds As Rectangle
            Dim lState As FormWindowState
            If m_bFullScreen Then
                oBounds = m_oBounds
                lState = m_lState
            Else
                oBounds = NormalBounds()
                lState = m_oForm.WindowState
            End If
            If lState <> FormWindowState.Maximized Then lState = FormWindowState.Normal

            SaveSetting(m_sAppName, m_sWindowName, "Left", CStr(oBounds.Left))
            SaveSetting(m_sAppName, m_sWindowName, "Top", CStr(oBounds.Top))
            SaveSetting(m_sAppName, m_sWindowName, "Width", CStr(oBounds.Width))
            SaveSetting(m_sAppName, m_sWindowName, "Height", CStr(oBounds.Height))
            SaveSetting(m_sAppName, m_sWindowName, "State", CStr(CInt(lState)))
        End Sub

        ''' <summary>
        ''' Restores the saved bounds and state. Without saved settings nothing changes.
        ''' </summary>
        Public Sub Load()
            Dim sWidth As String = GetSetting(m_sAppName, m_sWindowName, "Width", "")
            If sWidth = "" Then Exit Sub

            m_oForm.WindowState = FormWindowState.Normal
            m_oForm.Bounds = New Rectangle(CInt(GetSetting(m_sAppName, m_sWindowName, "Left", "0")), _
                                           CInt(GetSetting(m_sAppName, m_sWindowName, "Top", "0")), _
                                           CInt(sWidth), _
                                           CInt(GetSetting(m_sAppName, m_sWindowName, "Height", "0")))
            If CInt(GetSetting(m_sAppName, m_sWindowName, "State", "0")) = FormWindowState.Maximized Then
                m_oForm.WindowState = FormWindowState.Maximized
            End If
        End Sub

        ''' <summary>
        ''' Switches between a borderless window covering the whole screen and the window as it
        ''' was before. The bounds are set directly, as there may be no window manager to
        ''' maximize the window.
        ''' </summary>
        Public Sub FlipFullScreen()
            If Not m_bFullScreen Then
                m_lBorderStyle = m_oForm.FormBorderStyle
                m_oBounds = NormalBounds()
                m_lState = m_oForm.WindowState
                m_bFullScreen = True
                m_oForm.WindowState = FormWindowState.Normal
                m_oForm.FormBorderStyle = FormBorderStyle.None
                m_oForm.Bounds = Screen.FromControl(m_oForm).Bounds
            Else
                m_bFullScreen = False
                m_oForm.FormBorderStyle = m_lBorderStyle
                m_oForm.Bounds = m_oBounds
                m_oForm.WindowState = m_lState
            End If
        End Sub

        ''' <summary>The bounds the window has, or returns to, in the Normal state.</summary>
        Private Function NormalBounds() As Rectangle
            If m_oForm.WindowState = FormWindowState.Normal Then
                Return m_oForm.Bounds
            Else
                Return m_oForm.RestoreBounds
            End If
        End Function

    End Class
End Namespace
