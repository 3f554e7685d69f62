''' <summary>
''' The main window's menu: the server date/time dialog and the short-cut keys window.
''' </summary>
Public Class MainWindowTests
    <Fact>
    Public Sub Menu_ServerDateTimeShowsTheServersNow()
        Reset()
        Dim shown As String = Nothing
        ' The dialog is modal, so PerformClick below returns only after this handler has read the
        ' text and pressed OK.
        OnNextForm(Of DialogServerTimeCheck)(Sub(f)
                                                 shown = f.TextBoxServerDateTime.Text
                                                 f.OK_Button.PerformClick()
                                             End Sub)
        DraraTro.My.MyProject.Forms.MDIParent1.ServerDateTimeToolStripMenuItem.PerformClick()
        ' The server's time is read after the dialog closes.
        Dim serverNow As Date = Scalar("SELECT now()")
        ' The shown format has minute precision on a 12-hour clock, so a one-minute tolerance
        ' covers the minute turning between the two reads.
        Assert.True(Math.Abs((Date.ParseExact(shown, "dddd, dd MMMM yyyy hh:mm tt", Nothing) - serverNow).TotalMinutes) <= 1, shown)
    End Sub

    <Fact>
    Public Sub Menu_ShortCutKeysOpensOneHelpWindowOnThePage()
        Dim main = DraraTro.My.MyProject.Forms.MDIParent1
        main.ShortCutKeysToolStripMenuItem.PerformClick()
        ' The second click must bring up the same window, not open another one, which Single
        ' checks.
        main.ShortCutKeysToolStripMenuItem.PerformClick()
        Dim help = main.MdiChildren.OfType(Of frmHelp)().Single()
        Assert.Equal("Short-Cut Keys", help.Text)
        Assert.EndsWith("\Citrus SL Quick Reference\Short-Cut Keys\Short-Cut_Keys.html", help.url_wp)
        Dim page = IO.File.ReadAllText(IO.Path.Combine(DraraTro.My.MyProject.Application.Info.DirectoryPath, "Citrus SL Quick Reference", "Short-Cut Keys", "Short-Cut_Keys.html"))
        Assert.Contains("Ctrl+L", page)
        help.Close()
    End Sub
End Class
