Option Strict On
Option Explicit On

Namespace MD.Common
    ''' <summary>
    ''' Frames the selected element of a form with a border in the BackColor. The control takes the
    ''' element's bounds grown by the thickness and lies directly behind the element in the
    ''' z-order, so only the frame around it shows. It never takes focus.
    ''' </summary>
    Public Class Highlight
        Inherits Control

        Private m_HideHighlight As Boolean
        Private m_lThickness As Long
        Private m_fThicknessProportion As Single = 1
        Private m_oElement As Control

        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
            TabStop = False
            Visible = False
        End Sub

        ''' <summary>While True the frame is not shown, whatever is selected.</summary>
        Public Property HideHighlight() As Boolean
            Get
                Return m_HideHighlight
            End Get
            Set(ByVal value As Boolean)
                m_HideHighlight = value
                PlaceFrame()
            End Set
        End Property

        ''' <summary>Width of the frame in pixels before ThicknessProportion; 0 shows no frame.</summary>
        Public Property Thickness() As Long
            Get
                Return m_lThickness
            End Get
            Set(ByVal value As Long)
                m_lThickness = value
                PlaceFrame()
            End Set
        End Property

        ''' <summary>
        ''' Factor applied to Thickness, so a window drawn larger can draw a thicker frame.
        ''' </summary>
        Public Property ThicknessProportion() As Single
            Get
                Return m_fThicknessProportion
            End Get
            Set(ByVal value As Single)
                m_fThicknessProportion = value
                PlaceFrame()
            End Set
        End Property

        ''' <summary>
        ''' Frames the given control, or hides the frame when Element is Nothing. With SetFocus the
        ''' element is also focused.
        ''' </summary>
        Public Sub SelectedElement(ByVal Element As Object, ByVal SetFocus As Boolean)
            m_oElement = TryCast(Element, Control)
            PlaceFrame()
            If SetFocus AndAlso m_oElement IsNot Nothing Then
                m_oElement.Focus()
            End If
        End Sub

        ''' <summary>Hides the frame.</summary>
        Public Sub SelectNothing()
            SelectedElement(Nothing, False)
        End Sub

        ''' <summary>
        ''' Puts the frame around the selected element, or hides it when there is nothing to show.
        ''' </summary>
        Private Sub PlaceFrame()
            Dim iWidth As Integer = CInt(Math.Round(m_lThickness * m_fThicknessProportion))
            If m_oElement Is Nothing OrElse m_HideHighlight OrElse iWidth <= 0 _
               OrElse m_oElement.Parent Is Nothing OrElse m_oElement.Parent IsNot Parent Then
                Visible = False
                Exit Sub
            End If

            Dim oBounds As Rectangle = m_oElement.Bounds
            oBounds.Inflate(iWidth, iWidth)
            Bounds = oBounds

            ' Moving a control to an index first takes it out of the list, which shifts the
            ' element's index down by one when the frame was in front of it.
            Dim iElementIndex As Integer = Parent.Controls.GetChildIndex(m_oElement)
            If Parent.Controls.GetChildIndex(Me) < iElementIndex Then
                Parent.Controls.SetChildIndex(Me, iElementIndex)
            Else
                Parent.Controls.SetChildIndex(Me, iElementIndex + 1)
            End If
            Visible = True
        End Sub

    End Class
End Namespace
