Option Strict On
Option Explicit On

Namespace MD.Common
    ''' <summary>
    ''' Gives a group of labels one font size: the largest at which every label's text fits inside
    ''' its label. Labels that belong together (e.g. both team names) so keep the same size.
    ''' </summary>
    Public Class TextAutoSize

        Private m_MultiLine As Boolean
        Private m_oLabels As Label()

        ''' <summary>
        ''' Groups the labels and fits their texts. With MultiLine the text may wrap to the label's
        ''' width; without it the text must fit on one line. A new text in any of the labels is
        ''' fitted again at once.
        ''' </summary>
        Public Sub New(ByVal MultiLine As Boolean, ByVal ParamArray Labels() As Label)
            m_MultiLine = MultiLine
            m_oLabels = Labels
            For Each oLabel As Label In m_oLabels
                AddHandler oLabel.TextChanged, AddressOf Label_TextChanged
            Next
            RefreshFont()
        End Sub

        Private Sub Label_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            RefreshFont()
        End Sub

        ''' <summary>
        ''' Sets every label of the group to the largest font size at which all their current
        ''' texts fit. A label without text sets no limit; when none has text nothing changes.
        ''' </summary>
        Public Sub RefreshFont()
            Dim fSize As Single = Single.MaxValue
            For Each oLabel As Label In m_oLabels
                If oLabel.Text <> "" Then fSize = Math.Min(fSize, LargestFittingSize(oLabel))
            Next
            If fSize = Single.MaxValue Then Exit Sub

            For Each oLabel As Label In m_oLabels
                If oLabel.Font.Size <> fSize Then
                    oLabel.Font = New Font(oLabel.Font.FontFamily, fSize, oLabel.Font.Style, oLabel.Font.Unit)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Finds by halving steps the largest font size (to a tenth) at which the label's text
        ''' fits inside the label, measured as the label draws it. 1 is the smallest size given.
        ''' </summary>
        Private Function LargestFittingSize(ByVal TheLabel As Label) As Single
            Dim oArea As Size = TheLabel.ClientSize - TheLabel.Padding.Size
            ' A font size in points or pixels is never larger than the line height in pixels.
            Dim fLow As Single = 1
            Dim fHigh As Single = Math.Max(1, oArea.Height)
            Do While fHigh - fLow > 0.1F
                Dim fMiddle As Single = (fLow + fHigh) / 2
                If Fits(TheLabel, oArea, fMiddle) Then fLow = fMiddle Else fHigh = fMiddle
            Loop
            Return fLow
        End Function

        ''' <summary>Whether the label's text in the given font size fits inside Area.</summary>
        Private Function Fits(ByVal TheLabel As Label, ByVal Area As Size, ByVal FontSize As Single) As Boolean
            Dim lFlags As TextFormatFlags = If(m_MultiLine, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine)
            Using oFont As New Font(TheLabel.Font.FontFamily, FontSize, TheLabel.Font.Style, TheLabel.Font.Unit)
                Dim oText As Size = TextRenderer.MeasureText(TheLabel.Text, oFont, New Size(Area.Width, Integer.MaxValue), lFlags)
                Return oText.Width <= Area.Width AndAlso oText.Height <= Area.Height
            End Using
        End Function

    End Class
End Namespace
