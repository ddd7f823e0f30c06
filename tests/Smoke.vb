Public Class Smoke
    <Fact>
    Public Sub PaperNameOfKnownNumber()
        Assert.Equal("証明願", mdlPaperCustom.GetPaperName(2801))
    End Sub
End Class
