''' <summary>
''' RawPrinter.PrintRaw through the winspool.drv stand-in (stubs/winspool), which writes each job
''' to a file named after the printer in the folder DRARATRO_SPOOL names.
''' </summary>
Public Class RawPrinterTests
    <Fact>
    Public Sub PrintRaw_PutsTheTextInThePrintersSpoolFile()
        Dim spool = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "spool-" & Guid.NewGuid().ToString("N"))).FullName
        Environment.SetEnvironmentVariable("DRARATRO_SPOOL", spool)
        Try
            Dim job = Chr(27) & "@LOAN RECEIPT No. 0001" & vbCrLf & "Amount:    1,250.00" & vbCrLf & Chr(12)
            Assert.Empty(WithMsgBoxes(Sub() Assert.True(RawPrinter.PrintRaw("EPSON LX-310", job))))
            Assert.Equal(Text.Encoding.ASCII.GetBytes(job), IO.File.ReadAllBytes(IO.Path.Combine(spool, "EPSON LX-310")))
        Finally
            Environment.SetEnvironmentVariable("DRARATRO_SPOOL", Nothing)
            IO.Directory.Delete(spool, True)
        End Try
    End Sub
End Class
