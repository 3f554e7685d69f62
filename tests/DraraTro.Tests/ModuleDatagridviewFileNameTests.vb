''' <summary>
''' ErrorMessage (ModuleDatagridview) and RemoveInvalidFileNameChars (ModuleFileName).
''' </summary>
Public Class ModuleDatagridviewFileNameTests
    ' Each message also holds the patterns checked after its own, so the first match must win.
    <Theory>
    <InlineData("Column 'amount' cannot be null; Duplicate entry", "Column(s) cannot be empty.")>
    <InlineData("Duplicate entry 'LN-1' for key 'doc_num'; Out of range", "Duplicate entry. Try again.")>
    <InlineData("Out of range value for column 'terms'; Cannot delete", "Out of range. Try again.")>
    <InlineData("Cannot delete or update a parent row; Procedure or function", "Cannot delete this item." & vbCrLf & "Please remove links to other document(s) first.")>
    <InlineData("Procedure or function `x` cannot be found; Authentication to host", "Stored Procedure was not found.")>
    <InlineData("Authentication to host 'localhost' for user 'admin' failed", "Connection failed. Invalid Username/Password.")>
    <InlineData("Data too long for column 'notes'", "Data too long for column 'notes'")>
    Public Sub ErrorMessage_FirstMatchingPatternWins(ByVal message As String, ByVal expected As String)
        ' Each message holds its own pattern plus the next one, so a test passes only if the
        ' earlier pattern is checked first. A message that matches no pattern comes back
        ' unchanged.
        Assert.Equal(expected, ErrorMessage(New Exception(message)))
    End Sub

    <Fact>
    Public Sub RemoveInvalidFileNameChars_DeletesEachInvalidChar()
        ' Every invalid character is placed at the start, in the middle and at the end of the
        ' name. Spaces, digits, the hyphen and the dot survive.
        Dim invalid As New String(IO.Path.GetInvalidFileNameChars())
        Assert.Equal("Loan 2024-01.pdf", RemoveInvalidFileNameChars(invalid & "Loan " & invalid & "2024-01.pdf" & invalid))
    End Sub
End Class
