Imports MD.Common

''' <summary>
''' The helpers that lay out the program's windows: fitted label texts and stretched layouts.
''' </summary>
Public Class CommonTests

    ''' <summary>
    ''' TextAutoSize is expected to give every label of its group one font size: the largest at
    ''' which the longest text fits. In a 150-pixel label, "Wolverhampton Wanderers" should then
    ''' measure between 100 and 150 pixels wide.
    ''' </summary>
    <Fact>
    Public Sub LabelsOfAGroupShareTheSizeAtWhichTheLongestFits()
        Dim oLong As New Label With {.Size = New Size(150, 40), .Text = "Wolverhampton Wanderers"}
        Dim oShort As New Label With {.Size = New Size(150, 40), .Text = "Leeds"}
        Dim oFit As New TextAutoSize(False, oLong, oShort)
        Dim fSize As Single = oLong.Font.Size
        Assert.Equal(fSize, oShort.Font.Size)
        Assert.InRange(TextRenderer.MeasureText(oLong.Text, oLong.Font).Width, 100, 150)
        ' When the longest text becomes "Leeds", both fonts must grow together. The group's size
        ' therefore follows text changes made after construction, not only the texts present when
        ' it was built.
        oLong.Text = "Leeds"
        Assert.True(oShort.Font.Size > fSize)
        Assert.Equal(oLong.Font.Size, oShort.Font.Size)
    End Sub

    ''' <summary>
    ''' The client area goes from 400 by 300 to 800 by 450, a factor of 2 across and 1.5 down. The
    ''' button at (10, 20, 100, 30) should land near (20, 30, 200, 45), the label near (300, 150,
    ''' 160, 60), and the label's font should grow by about 1.5, the smaller of the two factors.
    ''' </summary>
    <Fact>
    Public Sub StretchedFormScalesItsControls()
        Using oForm As New Form With {.ClientSize = New Size(400, 300)}
            Dim oButton As New Button With {.Bounds = New Rectangle(10, 20, 100, 30)}
            Dim oLabel As New Label With {.Bounds = New Rectangle(150, 100, 80, 40)}
            oForm.Controls.AddRange(New Control() {oButton, oLabel})
            oForm.Show()
            Dim fFontSize As Single = oLabel.Font.Size
            Dim oStretch As New Stretch(oForm, Nothing)
            ' The properties are recorded at 400 by 300, before the resize, and StretchProps is
            ' called only after it.
            oStretch.RecordProps()
            oForm.ClientSize = New Size(800, 450)
            oStretch.StretchProps(Nothing)
            Near(New Rectangle(20, 30, 200, 45), oButton.Bounds)
            Near(New Rectangle(300, 150, 160, 60), oLabel.Bounds)
            Assert.InRange(oLabel.Font.Size, fFontSize * 1.45, fFontSize * 1.55)
        End Using
    End Sub

    ''' <summary>Asserts that two bounds differ by at most two pixels on every edge.</summary>
    Private Shared Sub Near(ByVal Expected As Rectangle, ByVal Actual As Rectangle)
        ' Each edge is compared on its own. A rectangle whose size matches but which is shifted by
        ' three pixels still fails.
        Assert.True(Math.Abs(Expected.Left - Actual.Left) <= 2 AndAlso Math.Abs(Expected.Top - Actual.Top) <= 2 AndAlso
                    Math.Abs(Expected.Right - Actual.Right) <= 2 AndAlso Math.Abs(Expected.Bottom - Actual.Bottom) <= 2,
                    "Expected about " & Expected.ToString & ", got " & Actual.ToString)
    End Sub

End Class
