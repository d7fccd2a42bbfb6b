Option Strict On
Option Explicit On

Namespace MD.LED
    ''' <summary>
    ''' Shared base of LEDNumber and LEDTime: the common properties, focus and key handling, and the
    ''' drawing of digit groups (seven segments or font characters) and the separators between them.
    ''' </summary>
    ''' <remarks>The drawing always fills the control, so the displays can be stretched to any size.
    ''' FontSize is the digit height the layout was designed for; the paddings and spacing are
    ''' scaled by ClientSize.Height / (FontSize + 2 * PaddingVertical).</remarks>
    Public MustInherit Class LEDDisplay
        Inherits UserControl

        ''' <summary>Width of a separator (without its padding) as a fraction of the digit width.</summary>
        Private Const cSeparatorWidth As Single = 0.3!

        ''' <summary>The lit segments of "0" to "9", a = top, then clockwise, g = middle.</summary>
        Private Shared ReadOnly m_sSegments() As String = {"abcdef", "bc", "abdeg", "abcdg", "bcfg", "acdfg", "acdefg", "abc", "abcdefg", "abcdfg"}

        Private m_lDigitType As LEDTypeEnum = LEDTypeEnum.Segments
        Private m_oDigitFont As Font = Control.DefaultFont
        Private m_iFontSize As Integer = 60
        Private m_iPaddingHoriz As Integer = 4
        Private m_iPaddingVertical As Integer = 4
        Private m_iSpacing As Integer = 8

        ''' <summary>Sets up a double-buffered, self-painted control that takes focus by click and Tab.</summary>
        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or _
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            DoubleBuffered = True
            TabStop = True
        End Sub

#Region "Properties"

        ''' <summary>Whether the digits are drawn as seven segments or as characters of FontDigitFont.</summary>
        Public Property DigitType() As LEDTypeEnum
            Get
                Return m_lDigitType
            End Get
            Set(ByVal value As LEDTypeEnum)
                m_lDigitType = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The font whose family (and style) draws the digits when DigitType is Font.</summary>
        Public Property FontDigitFont() As Font
            Get
                Return m_oDigitFont
            End Get
            Set(ByVal value As Font)
                m_oDigitFont = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The digit height the layout was designed for; sets the scale of the paddings and spacing.</summary>
        Public Property FontSize() As Integer
            Get
                Return m_iFontSize
            End Get
            Set(ByVal value As Integer)
                m_iFontSize = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Space left of the first digit and right of the last one, at design scale.</summary>
        Public Property PaddingHoriz() As Integer
            Get
                Return m_iPaddingHoriz
            End Get
            Set(ByVal value As Integer)
                m_iPaddingHoriz = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Space above and below the digits, at design scale.</summary>
        Public Property PaddingVertical() As Integer
            Get
                Return m_iPaddingVertical
            End Get
            Set(ByVal value As Integer)
                m_iPaddingVertical = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Space between two neighbouring digits, at design scale.</summary>
        Public Property Spacing() As Integer
            Get
                Return m_iSpacing
            End Get
            Set(ByVal value As Integer)
                m_iSpacing = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The text shown in the digits; visible in the designer and repaints when set.</summary>
        <System.ComponentModel.Browsable(True), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always), _
         System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
        Public Overrides Property Text() As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

#End Region

#Region "Focus and keys"

        ''' <summary>Arrow keys and Enter reach KeyDown instead of moving the focus or pressing a default button.</summary>
        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Enter
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>A click gives the display the focus, so it raises Enter and gets the keys.</summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If Not Focused Then Focus()
            MyBase.OnMouseDown(e)
        End Sub

        ''' <summary>Repaints with the new colour.</summary>
        Protected Overrides Sub OnForeColorChanged(ByVal e As EventArgs)
            MyBase.OnForeColorChanged(e)
            Invalidate()
        End Sub

#End Region

#Region "Drawing"

        ''' <summary>The factor between the design layout and the current height.</summary>
        Protected Function LayoutScale() As Single
            Dim iDesignHeight As Integer = m_iFontSize + 2 * m_iPaddingVertical
            If iDesignHeight <= 0 Then Return 1
            Return CSng(ClientSize.Height / iDesignHeight)
        End Function

        ''' <summary>
        ''' Draws the digit groups filling the control. Each group string holds exactly one character
        ''' per digit; Separators(i) goes between group i and i + 1 (":" two dots, "." one low dot, any
        ''' other character a blank gap). Separator slots take a fixed width plus 2 * PaddingSeparator.
        ''' </summary>
        Protected Sub PaintGroups(ByVal g As Graphics, ByVal Groups() As String, ByVal Separators() As Char, ByVal PaddingSeparator As Integer, ByVal SeparatorColor As Color)
            Dim iDigits As Integer = 0
            For Each sGroup As String In Groups
                iDigits += sGroup.Length
            Next
            If iDigits = 0 Then Return
            Dim iSeps As Integer = Groups.Length - 1

            Dim sScale As Single = LayoutScale()
            Dim sPadH As Single = m_iPaddingHoriz * sScale
            Dim sPadV As Single = m_iPaddingVertical * sScale
            Dim sSpacing As Single = m_iSpacing * sScale
            Dim sPadSep As Single = PaddingSeparator * sScale
            ' The spacing is only used between digits of one group; a separator slot replaces it.
            Dim sFree As Single = ClientSize.Width - 2 * sPadH - (iDigits - 1 - iSeps) * sSpacing - iSeps * 2 * sPadSep
            Dim sW As Single = sFree / (iDigits + iSeps * cSeparatorWidth)
            Dim sH As Single = ClientSize.Height - 2 * sPadV
            If sW <= 0 OrElse sH <= 0 Then Return

            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim sThick As Single = SegmentThickness(sW, sH)
            Dim sX As Single = sPadH
            Using oBrush As New SolidBrush(ForeColor), oSepBrush As New SolidBrush(SeparatorColor)
                For i As Integer = 0 To Groups.Length - 1
                    For Each chDigit As Char In Groups(i)
                        Dim oCell As New RectangleF(sX, sPadV, sW, sH)
                        If m_lDigitType = LEDTypeEnum.Font Then
                            DrawFontDigit(g, oBrush, chDigit, oCell)
                        Else
                            DrawSegmentDigit(g, oBrush, chDigit, oCell, sThick)
                        End If
                        sX += sW + sSpacing
                    Next
                    If i < iSeps Then
                        ' Undo the spacing added after the group's last digit; the separator slot replaces it.
                        sX -= sSpacing
                        Dim sSlot As Single = sW * cSeparatorWidth + 2 * sPadSep
                        DrawSeparator(g, oSepBrush, Separators(i), New RectangleF(sX, sPadV, sSlot, sH), sThick)
                        sX += sSlot
                    End If
                Next
            End Using
        End Sub

        ''' <summary>Segment thickness for a digit cell of the given size.</summary>
        Private Shared Function SegmentThickness(ByVal w As Single, ByVal h As Single) As Single
            Return Math.Min(w * 0.2!, h * 0.11!)
        End Function

        ''' <summary>Draws one character as seven segments: digits and "-" are lit, anything else is blank.</summary>
        Private Shared Sub DrawSegmentDigit(ByVal g As Graphics, ByVal oBrush As Brush, ByVal chDigit As Char, ByVal r As RectangleF, ByVal t As Single)
            Dim sLit As String
            If chDigit >= "0"c AndAlso chDigit <= "9"c Then
                sLit = m_sSegments(AscW(chDigit) - AscW("0"c))
            ElseIf chDigit = "-"c Then
                sLit = "g"
            Else
                Return
            End If
            ' Centre lines of the segments.
            Dim xL As Single = r.Left + t / 2, xR As Single = r.Right - t / 2
            Dim yT As Single = r.Top + t / 2, yM As Single = r.Top + r.Height / 2, yB As Single = r.Bottom - t / 2
            For Each chSeg As Char In sLit
                Select Case chSeg
                    Case "a"c : g.FillPolygon(oBrush, Segment(xL, yT, xR, yT, t))
                    Case "b"c : g.FillPolygon(oBrush, Segment(xR, yT, xR, yM, t))
                    Case "c"c : g.FillPolygon(oBrush, Segment(xR, yM, xR, yB, t))
                    Case "d"c : g.FillPolygon(oBrush, Segment(xL, yB, xR, yB, t))
                    Case "e"c : g.FillPolygon(oBrush, Segment(xL, yM, xL, yB, t))
                    Case "f"c : g.FillPolygon(oBrush, Segment(xL, yT, xL, yM, t))
                    Case "g"c : g.FillPolygon(oBrush, Segment(xL, yM, xR, yM, t))
                End Select
            Next
        End Sub

        ''' <summary>
        ''' A segment as a hexagon of thickness t along the horizontal or vertical centre line from
        ''' (x1, y1) to (x2, y2), with pointed ends and a small gap to its neighbours.
        ''' </summary>
        Private Shared Function Segment(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal t As Single) As PointF()
            Dim h As Single = t / 2
            Dim gap As Single = Math.Max(1.0!, t * 0.12!)
            If y1 = y2 Then
                x1 += gap : x2 -= gap
                Return New PointF() {New PointF(x1, y1), New PointF(x1 + h, y1 - h), New PointF(x2 - h, y1 - h), _
                                     New PointF(x2, y1), New PointF(x2 - h, y1 + h), New PointF(x1 + h, y1 + h)}
            Else
                y1 += gap : y2 -= gap
                Return New PointF() {New PointF(x1, y1), New PointF(x1 + h, y1 + h), New PointF(x1 + h, y2 - h), _
                                     New PointF(x1, y2), New PointF(x1 - h, y2 - h), New PointF(x1 - h, y1 + h)}
            End If
        End Function

        ''' <summary>
        ''' Draws one character with FontDigitFont's family, stretched so that an "8" would fill the
        ''' cell exactly; digits and "-" are drawn, anything else is blank.
        ''' </summary>
        Private Sub DrawFontDigit(ByVal g As Graphics, ByVal oBrush As Brush, ByVal chDigit As Char, ByVal r As RectangleF)
            If Not ((chDigit >= "0"c AndAlso chDigit <= "9"c) OrElse chDigit = "-"c) Then Return
            Dim oFont As Font = If(m_oDigitFont, Font)
            Using oRef As New Drawing2D.GraphicsPath(), oPath As New Drawing2D.GraphicsPath(), oMatrix As New Drawing2D.Matrix()
                oRef.AddString("8", oFont.FontFamily, CInt(oFont.Style), 100, PointF.Empty, StringFormat.GenericTypographic)
                oPath.AddString(CStr(chDigit), oFont.FontFamily, CInt(oFont.Style), 100, PointF.Empty, StringFormat.GenericTypographic)
                Dim oBounds As RectangleF = oRef.GetBounds()
                If oBounds.Width <= 0 OrElse oBounds.Height <= 0 Then Return
                ' Centre the character horizontally on the "8" so narrow ones ("1", "-") stay centred.
                Dim oOwn As RectangleF = oPath.GetBounds()
                oMatrix.Translate(r.X, r.Y)
                oMatrix.Scale(r.Width / oBounds.Width, r.Height / oBounds.Height)
                oMatrix.Translate((oBounds.Width - oOwn.Width) / 2 - oOwn.X, -oBounds.Y)
                oPath.Transform(oMatrix)
                g.FillPath(oBrush, oPath)
            End Using
        End Sub

        ''' <summary>Draws ":" as two dots and "." as one dot level with the bottom segment, centred in the slot.</summary>
        Private Shared Sub DrawSeparator(ByVal g As Graphics, ByVal oBrush As Brush, ByVal chSep As Char, ByVal r As RectangleF, ByVal t As Single)
            Dim d As Single = Math.Min(r.Width, t * 1.2!)
            Dim x As Single = r.Left + (r.Width - d) / 2
            Select Case chSep
                Case ":"c
                    g.FillEllipse(oBrush, x, r.Top + r.Height * 0.3! - d / 2, d, d)
                    g.FillEllipse(oBrush, x, r.Top + r.Height * 0.7! - d / 2, d, d)
                Case "."c
                    g.FillEllipse(oBrush, x, r.Bottom - d, d, d)
            End Select
        End Sub

#End Region

    End Class
End Namespace
