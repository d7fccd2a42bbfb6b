Option Strict On
Option Explicit On

Namespace MD.Common
    ''' <summary>
    ''' Keeps a form from laying out and drawing its controls while they are moved one by one, and
    ''' draws it once when done, so the in-between layouts are not seen.
    ''' </summary>
    Public Class RedrawCover

        Private m_oForm As Form

        Public Sub New(ByVal TheForm As Form)
            m_oForm = TheForm
        End Sub

        ''' <summary>Stops the form's layout until Uncover.</summary>
        Public Sub Cover()
            m_oForm.SuspendLayout()
        End Sub

        ''' <summary>Resumes the form's layout and redraws the whole form at once.</summary>
        Public Sub Uncover()
            m_oForm.ResumeLayout()
            m_oForm.Refresh()
        End Sub

    End Class
End Namespace
