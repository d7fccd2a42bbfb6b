Public Class Smoke
    <Fact>
    Public Sub Builds()
        Dim h As New GALRARIX.Handlers.NumberHandler(0, 99, False, True, True)
        Assert.Equal("0", h.Value)
    End Sub
End Class
