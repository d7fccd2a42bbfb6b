Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks

Namespace MD.Common
    ''' <summary>
    ''' Keeps a form's layout when the form is resized: it records the bounds and font sizes of the
    ''' form's controls (and the shapes of its ShapeContainers) once, and later scales them all from
    ''' those recorded values to the new client size. Scaling from the record, not from the last
    ''' layout, keeps rounding errors from adding up.
    ''' </summary>
    Public Class Stretch

        ''' <summary>
        ''' What is recorded of a control or shape: its bounds, and its font size or border width.
        ''' </summary>
        Private Structure RecordedProps
            Dim Bounds As Rectangle
            Dim Size As Single
        End Structure

        Private m_oForm As Form
        Private m_oSkip As Control()
        Private m_oRecordedClientSize As Size
        Private m_oControls As New Dictionary(Of Control, RecordedProps)
        Private m_oShapes As New Dictionary(Of Shape, RecordedProps)

        ''' <summary>
        ''' Prepares stretching of TheForm. The controls in Skip (may be Nothing) are left alone.
        ''' </summary>
        Public Sub New(ByVal TheForm As Form, ByVal Skip As Control())
            m_oForm = TheForm
            m_oSkip = If(Skip, New Control() {})
        End Sub

        ''' <summary>
        ''' Records the current layout against the form's current client size.
        ''' </summary>
        Public Sub RecordProps()
            m_oRecordedClientSize = m_oForm.ClientSize
            m_oControls.Clear()
            m_oShapes.Clear()
            For Each oControl As Control In m_oForm.Controls
                If Array.IndexOf(m_oSkip, oControl) < 0 Then
                    m_oControls(oControl) = New RecordedProps With {.Bounds = oControl.Bounds, .Size = oControl.Font.Size}
                End If
                Dim oContainer As ShapeContainer = TryCast(oControl, ShapeContainer)
                If oContainer IsNot Nothing Then
                    For Each oShape As Shape In oContainer.Shapes
                        m_oShapes(oShape) = New RecordedProps With {.Bounds = New Rectangle(oShape.Location, oShape.Size), .Size = oShape.BorderWidth}
                    Next
                End If
            Next
        End Sub

        ''' <summary>
        ''' Scales the recorded layout to NewClientSize (Size.Empty, as Nothing gives: the form's
        ''' current client size). X and width follow the width ratio, y and height the height
        ''' ratio, font sizes and border widths the smaller ratio.
        ''' </summary>
        Public Sub StretchProps(ByVal NewClientSize As Size)
            If NewClientSize.IsEmpty Then NewClientSize = m_oForm.ClientSize
            ' A minimized form has no client area; there is nothing to fit then.
            If NewClientSize.Width <= 0 OrElse NewClientSize.Height <= 0 Then Exit Sub
            If m_oRecordedClientSize.Width <= 0 OrElse m_oRecordedClientSize.Height <= 0 Then Exit Sub

            Dim fX As Single = CSng(NewClientSize.Width / m_oRecordedClientSize.Width)
            Dim fY As Single = CSng(NewClientSize.Height / m_oRecordedClientSize.Height)
            Dim fSize As Single = Math.Min(fX, fY)

            For Each oPair As KeyValuePair(Of Control, RecordedProps) In m_oControls
                Dim oControl As Control = oPair.Key
                oControl.Bounds = ScaleRectangle(oPair.Value.Bounds, fX, fY)
                Dim fFontSize As Single = Math.Max(1.0F, oPair.Value.Size * fSize)
                If oControl.Font.Size <> fFontSize Then
                    oControl.Font = New Font(oControl.Font.FontFamily, fFontSize, oControl.Font.Style, oControl.Font.Unit)
                End If
            Next
            For Each oPair As KeyValuePair(Of Shape, RecordedProps) In m_oShapes
                Dim oBounds As Rectangle = ScaleRectangle(oPair.Value.Bounds, fX, fY)
                oPair.Key.Location = oBounds.Location
                oPair.Key.Size = oBounds.Size
                oPair.Key.BorderWidth = CInt(Math.Round(oPair.Value.Size * fSize))
            Next
        End Sub

        ''' <summary>
        ''' Scales a rectangle by rounding its edges, so neighbours that touched still touch.
        ''' </summary>
        Private Shared Function ScaleRectangle(ByVal Bounds As Rectangle, ByVal X As Single, ByVal Y As Single) As Rectangle
            Return Rectangle.FromLTRB(CInt(Math.Round(Bounds.Left * X)), CInt(Math.Round(Bounds.Top * Y)), _
                                      CInt(Math.Round(Bounds.Right * X)), CInt(Math.Round(Bounds.Bottom * Y)))
        End Function

    End Class
End Namespace
