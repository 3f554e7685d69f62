Public Class SmokeTests
    <Fact>
    Public Sub ErrorMessage_ReadsColumnFirst()
        Assert.Equal("Column(s) cannot be empty.", ErrorMessage(New Exception("Duplicate Column x")))
    End Sub
End Class
