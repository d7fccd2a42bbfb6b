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
        Protected Sub PaintGroups(ByVal oGraphics As Graphics, ByVal Groups() As String, ByVal Separators() As Char, ByVal PaddingSeparator As Integer, ByVal SeparatorColor As Color)
            Dim iDigits As Integer = 0
            For Each sGroup As String In Groups
                iDigits += sGroup.Length
            Next
            If iDigits = 0 Then Return
            Dim iSeps As Integer = Groups.Length - 1

            Dim fScale As Single = LayoutScale()
            Dim fPadH As Single = m_iPaddingHoriz * fScale
            Dim fPadV As Single = m_iPaddingVertical * fScale
            Dim fSpacing As Single = m_iSpacing * fScale
            Dim fPadSep As Single = PaddingSeparator * fScale
            ' The spacing is only used between digits of one group; a separator slot replaces it.
            Dim fFree As Single = ClientSize.Width - 2 * fPadH - (iDigits - 1 - iSeps) * fSpacing - iSeps * 2 * fPadSep
            Dim fWidth As Single = fFree / (iDigits + iSeps * cSeparatorWidth)
            Dim fHeight As Single = ClientSize.Height - 2 * fPadV
            If fWidth <= 0 OrElse fHeight <= 0 Then Return

            oGraphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim fThickness As Single = SegmentThickness(fWidth, fHeight)
            Dim fX As Single = fPadH
            Using oBrush As New SolidBrush(ForeColor), oSepBrush As New SolidBrush(SeparatorColor)
                For iGroup As Integer = 0 To Groups.Length - 1
                    For Each chDigit As Char In Groups(iGroup)
                        Dim oCell As New RectangleF(fX, fPadV, fWidth, fHeight)
                        If m_lDigitType = LEDTypeEnum.Font Then
                            DrawFontDigit(oGraphics, oBrush, chDigit, oCell)
                        Else
                            DrawSegmentDigit(oGraphics, oBrush, chDigit, oCell, fThickness)
                        End If
                        fX += fWidth + fSpacing
                    Next
                    If iGroup < iSeps Then
                        ' Undo the spacing added after the group's last digit; the separator slot replaces it.
                        fX -= fSpacing
                        Dim fSlot As Single = fWidth * cSeparatorWidth + 2 * fPadSep
                        DrawSeparator(oGraphics, oSepBrush, Separators(iGroup), New RectangleF(fX, fPadV, fSlot, fHeight), fThickness)
                        fX += fSlot
                    End If
                Next
            End Using
        End Sub

        ''' <summary>Segment thickness for a digit cell of the given size.</summary>
        Private Shared Function SegmentThickness(ByVal Width As Single, ByVal Height As Single) As Single
            Return Math.Min(Width * 0.2!, Height * 0.11!)
        End Function

        ''' <summary>Draws one character as seven segments: digits and "-" are lit, anything else is blank.</summary>
        Private Shared Sub DrawSegmentDigit(ByVal oGraphics As Graphics, ByVal oBrush As Brush, ByVal chDigit As Char, ByVal Cell As RectangleF, ByVal Thickness As Single)
            Dim sLit As String
            If chDigit >= "0"c AndAlso chDigit <= "9"c Then
                sLit = m_sSegments(AscW(chDigit) - AscW("0"c))
            ElseIf chDigit = "-"c Then
                sLit = "g"
            Else
                Return
            End If
            ' Centre lines of the segments.
            Dim fLeft As Single = Cell.Left + Thickness / 2
            Dim fRight As Single = Cell.Right - Thickness / 2
            Dim fTop As Single = Cell.Top + Thickness / 2
            Dim fMiddle As Single = Cell.Top + Cell.Height / 2
            Dim fBottom As Single = Cell.Bottom - Thickness / 2
            For Each chSeg As Char In sLit
                Select Case chSeg
                    Case "a"c
                        oGraphics.FillPolygon(oBrush, Segment(fLeft, fTop, fRight, fTop, Thickness))
                    Case "b"c
                        oGraphics.FillPolygon(oBrush, Segment(fRight, fTop, fRight, fMiddle, Thickness))
                    Case "c"c
                        oGraphics.FillPolygon(oBrush, Segment(fRight, fMiddle, fRight, fBottom, Thickness))
                    Case "d"c
                        oGraphics.FillPolygon(oBrush, Segment(fLeft, fBottom, fRight, fBottom, Thickness))
                    Case "e"c
                        oGraphics.FillPolygon(oBrush, Segment(fLeft, fMiddle, fLeft, fBottom, Thickness))
                    Case "f"c
                        oGraphics.FillPolygon(oBrush, Segment(fLeft, fTop, fLeft, fMiddle, Thickness))
                    Case "g"c
                        oGraphics.FillPolygon(oBrush, Segment(fLeft, fMiddle, fRight, fMiddle, Thickness))
                End Select
            Next
        End Sub

        ''' <summary>
        ''' A segment as a hexagon of the given thickness along the horizontal or vertical centre line
        ''' from (X1, Y1) to (X2, Y2), with pointed ends and a small gap to its neighbours.
        ''' </summary>
        Private Shared Function Segment(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, ByVal Thickness As Single) As PointF()
            Dim fHalf As Single = Thickness / 2
            Dim fGap As Single = Math.Max(1.0!, Thickness * 0.12!)
            If Y1 = Y2 Then
                X1 += fGap
                X2 -= fGap
                Return New PointF() {New PointF(X1, Y1), New PointF(X1 + fHalf, Y1 - fHalf), New PointF(X2 - fHalf, Y1 - fHalf), _
                                     New PointF(X2, Y1), New PointF(X2 - fHalf, Y1 + fHalf), New PointF(X1 + fHalf, Y1 + fHalf)}
            Else
                Y1 += fGap
                Y2 -= fGap
                Return New PointF() {New PointF(X1, Y1), New PointF(X1 + fHalf, Y1 + fHalf), New PointF(X1 + fHalf, Y2 - fHalf), _
                                     New PointF(X1, Y2), New PointF(X1 - fHalf, Y2 - fHalf), New PointF(X1 - fHalf, Y1 + fHalf)}
            End If
        End Function

        ''' <summary>
        ''' Draws one character with FontDigitFont's family, stretched so that an "8" would fill the
        ''' cell exactly; digits and "-" are drawn, anything else is blank.
        ''' </summary>
        Private Sub DrawFontDigit(ByVal oGraphics As Graphics, ByVal oBrush As Brush, ByVal chDigit As Char, ByVal Cell As RectangleF)
            If Not ((chDigit >= "0"c AndAlso chDigit <= "9"c) OrElse chDigit = "-"c) Then Return
            Dim oFont As Font = If(m_oDigitFont, Font)
            Using oRef As New Drawing2D.GraphicsPath(), oPath As New Drawing2D.GraphicsPath(), oMatrix As New Drawing2D.Matrix()
                oRef.AddString("8", oFont.FontFamily, CInt(oFont.Style), 100, PointF.Empty, StringFormat.GenericTypographic)
                oPath.AddString(CStr(chDigit), oFont.FontFamily, CInt(oFont.Style), 100, PointF.Empty, StringFormat.GenericTypographic)
                Dim oBounds As RectangleF = oRef.GetBounds()
                If oBounds.Width <= 0 OrElse oBounds.Height <= 0 Then Return
                ' Centre the character horizontally on the "8" so narrow ones ("1", "-") stay centred.
                Dim oOwn As RectangleF = oPath.GetBounds()
                oMatrix.Translate(Cell.X, Cell.Y)
                oMatrix.Scale(Cell.Width / oBounds.Width, Cell.Height / oBounds.Height)
                oMatrix.Translate((oBounds.Width - oOwn.Width) / 2 - oOwn.X, -oBounds.Y)
                oPath.Transform(oMatrix)
                oGraphics.FillPath(oBrush, oPath)
            End Using
        End Sub

        ''' <summary>Draws ":" as two dots and "." as one dot level with the bottom segment, centred in the slot.</summary>
        Private Shared Sub DrawSeparator(ByVal oGraphics As Graphics, ByVal oBrush As Brush, ByVal chSep As Char, ByVal Slot As RectangleF, ByVal Thickness As Single)
            Dim fDiameter As Single = Math.Min(Slot.Width, Thickness * 1.2!)
            Dim fX As Single = Slot.Left + (Slot.Width - fDiameter) / 2
            Select Case chSep
                Case ":"c
                    oGraphics.FillEllipse(oBrush, fX, Slot.Top + Slot.Height * 0.3! - fDiameter / 2, fDiameter, fDiameter)
                    oGraphics.FillEllipse(oBrush, fX, Slot.Top + Slot.Height * 0.7! - fDiameter / 2, fDiameter, fDiameter)
                Case "."c
                    oGraphics.FillEllipse(oBrush, fX, Slot.Bottom - fDiameter, fDiameter, fDiameter)
            End Select
        End Sub

#End Region

    End Class
End Namespace
