Imports CustomerFiles
Imports Ui = CustomerFiles.Tests.Ui

Public Class G9Tests
    ' Jobs 42, 43, 45: the built-in mailer (record screen) and bulk mail with its attachment rows (list)
    ' need a licence: in the free edition their ribbon buttons stay off, the side panel's mailer row is
    ' hidden, a click opens no window, and no mail reaches the SMTP server for the customers' addresses.
    <Fact>
    Public Sub BuiltInAndBulkMailAreRefusedInTheFreeEdition()
        TestProgram.Fresh()
        Dim qTag = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim oOn As New List(Of Boolean)
        Dim nRows As Integer = 0
        Dim Rec = Function(n As Integer) Ui.On(Of MainForm)(
            Sub(f)
                If n > 1 Then f.NewButton.PerformClick()
                f.AabARibbonButton.PerformClick()
                Dim o = FormLauncher.EntryWindow.MainSpread
                Type(o, 2, AccessRowExporter.Headers(1).HeaderName1, "顧客" & n)
                Type(o, 2, AccessRowExporter.Headers(1).HeaderMail, "g9-" & qTag & "-" & n & "@example.jp")
                f.SaveButton.PerformClick()
                oOn.Add(f.MailListButton.Enabled)
                oOn.Add(FormLauncher.EntryWindow.ActionSpread.ActiveSheet.Rows(11).Visible)
                f.MailListButton.PerformClick()          ' a window opened here would stop the next step
                f.SelectAllButton.PerformClick()
            End Sub)
        TestProgram.StartEvr(True, Rec(1), Rec(2),
            Ui.On(Of MainForm)(Sub(f)
                                   nRows = FormLauncher.ListWindow.ResultSpread.ActiveSheet.RowCount
                                   oOn.Add(f.MlyFRibbonButton.Enabled)
                                   f.MlyFRibbonButton.PerformClick()
                               End Sub))
        Assert.Equal(2, nRows)
        Assert.Equal({False, False, False, False, False}, oOn.ToArray())
        Threading.Thread.Sleep(1000)
        Dim qBox = Path.Combine(If(Environment.GetEnvironmentVariable("CUSTOMERFILES_SERVERS"), "/tmp/customerfiles-servers"), "mail", "new")
        Assert.DoesNotContain(Directory.GetFiles(qBox), Function(q) File.ReadAllText(q).Contains("g9-" & qTag))
    End Sub
End Class
