Option Strict On
Option Explicit On

Namespace MD.LED
    ''' <summary>
    ''' An LED time display: digit groups (one per entry of Parts) with separators between them,
    ''' for example "MM:SS" for Parts {99, 99}.
    ''' </summary>
    ''' <remarks>In Interpreted mode the Text is split into groups at ":" or "."; each group is
    ''' right-aligned in its part, and the character that split them is drawn as the separator. With
    ''' fewer groups than parts, the groups fill the last parts.</remarks>
    Public Class LEDTime
        Inherits LEDDisplay

        ''' <summary>How the Text is read into the digit groups.</summary>
        Public Enum TextModeEnum
            ''' <summary>Split at ":" or "." into groups, the split character drawn as the separator.</summary>
            Interpreted = 0
        End Enum

        Private m_lParts() As Long = {99, 99}
        Private m_ShowSeparators As Boolean = True
        Private m_oSeparatorColor As Color = Color.White
        Private m_iPaddingSeparator As Integer = 4
        Private m_lTextMode As TextModeEnum = TextModeEnum.Interpreted

        ''' <summary>The largest value of each digit group; each one's number of digits is the group's digit count.</summary>
        Public Property Parts() As Long()
            Get
                Return m_lParts
            End Get
            Set(ByVal value As Long())
                m_lParts = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Whether the ":" and "." separators are drawn (their space is kept either way).</summary>
        Public Property ShowSeparators() As Boolean
            Get
                Return m_ShowSeparators
            End Get
            Set(ByVal value As Boolean)
                m_ShowSeparators = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The colour of the separators.</summary>
        Public Property SeparatorColor() As Color
            Get
                Return m_oSeparatorColor
            End Get
            Set(ByVal value As Color)
                m_oSeparatorColor = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Space on each side of a separator, at design scale.</summary>
        Public Property PaddingSeparator() As Integer
            Get
                Return m_iPaddingSeparator
            End Get
            Set(ByVal value As Integer)
                m_iPaddingSeparator = value
                Invalidate()
            End Set
        End Property

        ''' <summary>How the Text is read into the digit groups.</summary>
        Public Property TextMode() As TextModeEnum
            Get
                Return m_lTextMode
            End Get
            Set(ByVal value As TextModeEnum)
                m_lTextMode = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Draws the Text split into the parts, with the separators between them.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_lParts Is Nothing OrElse m_lParts.Length = 0 Then Return

            ' Split the text into groups and the characters between them. Without ":" or "." a space
            ' between digits splits too (SecondsHandler writes 125 s as "12 5"); it draws no separator.
            Dim sText As String = Text
            Dim bSpaceSplits As Boolean = sText.IndexOfAny(New Char() {":"c, "."c}) < 0
            Dim oTextGroups As New List(Of String)
            Dim oTextSeps As New List(Of Char)
            Dim sCurrent As String = ""
            For i As Integer = 0 To sText.Length - 1
                Dim chText As Char = sText(i)
                If chText = ":"c OrElse chText = "."c OrElse _
                   (bSpaceSplits AndAlso chText = " "c AndAlso sCurrent.Trim() <> "" AndAlso sText.Substring(i).Trim() <> "") Then
                    oTextGroups.Add(sCurrent)
                    oTextSeps.Add(chText)
                    sCurrent = ""
                Else
                    sCurrent &= chText
                End If
            Next
            oTextGroups.Add(sCurrent)

            ' Part i shows text group i - iOffset; the parts left of the text stay blank.
            Dim iParts As Integer = m_lParts.Length
            Dim iOffset As Integer = iParts - oTextGroups.Count
            Dim sGroups(iParts - 1) As String
            Dim chSeps(iParts - 1) As Char
            For i As Integer = 0 To iParts - 1
                Dim iDigits As Integer = CStr(Math.Abs(m_lParts(i))).Length
                Dim sGroup As String = If(i - iOffset >= 0, oTextGroups(i - iOffset), "")
                sGroups(i) = Strings.Right(sGroup, iDigits).PadLeft(iDigits)
                chSeps(i) = " "c
                If m_ShowSeparators AndAlso i < iParts - 1 AndAlso i - iOffset >= 0 Then chSeps(i) = oTextSeps(i - iOffset)
            Next
            PaintGroups(e.Graphics, sGroups, chSeps, m_iPaddingSeparator, m_oSeparatorColor)
        End Sub

    End Class
End Namespace
