''' <summary>
''' Saves printing font settings keyed by document type and description, and checks that a second
''' save of one pair replaces the first, that pairs stay apart, and that an unsaved pair reads back
''' as an empty PRINTING_SETUP_DATA.
''' </summary>
Public Class ModulePrintingSetupTests
    <Fact>
    Public Sub SetThenChange_ReadsTheChange_UnknownPairGivesEmpty()
        Reset()
        Assert.True(SetPrintingValues("RECEIPT", "Body", "Courier New", "10"))
        Assert.True(SetPrintingValues("RECEIPT", "Body", "Arial", "12"))
        Assert.True(SetPrintingValues("RECEIPT", "Header", "Tahoma", "14"))
        Dim body = GetPrintingValues("RECEIPT", "Body")
        Assert.Equal({"RECEIPT", "Body", "Arial", "12"}, {body.document_type, body.description, body.font_name, body.font_size})
        Assert.Equal("Tahoma", GetPrintingValues("RECEIPT", "Header").font_name)
        Assert.Equal(New PRINTING_SETUP_DATA, GetPrintingValues("RECEIPT", "Footer"))
    End Sub
End Class
