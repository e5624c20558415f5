Imports CustomerFiles
Imports Ui = CustomerFiles.Tests.Ui

''' <summary>
''' Each test collects the messages it answers and compares them with the expected texts after the
''' run has returned.
''' </summary>
Public Class G3Tests
    ' Jobs 41, 46, 47: the mailer, the web site and the map open through the desktop's opener.
    <Fact>
    Public Sub MailerSiteAndMapOpenThroughTheDesktop()
        TestProgram.Fresh()
        ' The opener log named by XDG_OPEN_LOG is removed first, so only this run's entries are
        ' searched.
        File.Delete(Environment.GetEnvironmentVariable("XDG_OPEN_LOG"))
        Dim oMsg As New List(Of String)
        ' Ui.Drive starts the program with its own setup: the account kind is set to evr before
        ' MainEvr runs, and the first screen expected is FirstStepEditForm.
        Ui.Drive(Sub()
                     AppModule.Account.Kind = "evr"
                     AppSettings.MainEvr()
                 End Sub,
            Ui.On(Of FirstStepEditForm)(Sub(f) f.BtnHyp1.PerformClick()),
            Ui.Answer(1),
            Ui.On(Of MainForm)(Sub(f)
                                   ' Headers(1) supplies the row numbers of the mail, URL and
                                   ' first address items, and each value goes in column 2 of that
                                   ' row.
                                   With AccessRowExporter.Headers(1)
                                       SpreadHelper.aXss_SetTxt(FormLauncher.EntryWindow.MainSpread, 2, .HeaderMail, "taro@example.jp")
                                       SpreadHelper.aXss_SetTxt(FormLauncher.EntryWindow.MainSpread, 2, .nHedUrl, "www.example.jp")
                                       SpreadHelper.aXss_SetTxt(FormLauncher.EntryWindow.MainSpread, 2, .HeaderAddress1, "東京都千代田区")
                                   End With
                                   ' SendMail, OpenWebsite and aZzc_Map are each followed by one
                                   ' answered message. Afterwards the log must hold the mailto
                                   ' link, the URL and the address after maps/place/.
                                   AppModule.SendMail()
                               End Sub),
            Ui.Answer(1, oMsg),
            Ui.On(Of MainForm)(Sub(f) AppModule.OpenWebsite()),
            Ui.Answer(1, oMsg),
            Ui.On(Of MainForm)(Sub(f)
                                   AppModule.aZzc_Map()
                                   ' BeginInvoke queues the close to run after this step's
                                   ' callback returns, and Answer(2) then answers the prompt it
                                   ' raises.
                                   f.BeginInvoke(New Action(AddressOf f.Close))      ' a changed record asks to save
                               End Sub),
            Ui.Answer(2))
        ' Opened is given maps/place/, which is text from the last of the three openings.
        Dim qLog = TestProgram.Opened("maps/place/")
        Assert.Contains("mailto:taro@example.jp", qLog)
        Assert.Contains("www.example.jp", qLog)
        Assert.Contains("maps/place/東京都千代田区", qLog)
    End Sub

    ' Job 36: quick find with an empty box, then with a text that no row holds.
    <Fact>
    Public Sub QuickFindTellsOfAnEmptyBoxAndOfNoMatch()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f) FormLauncher.ListWindow.QuickSearchButton.PerformClick()),
            Ui.Answer(1, oMsg),
            Ui.On(Of MainForm)(Sub(f)
                                   ' No list row holds this text, so the second click reports no
                                   ' match instead of an empty box.
                                   FormLauncher.ListWindow.TxtIpf1.Text = "存在しない文字"
                                   FormLauncher.ListWindow.QuickSearchButton.PerformClick()
                               End Sub),
            Ui.Answer(1, oMsg))
        ' Splitting on CR and LF and keeping element 0 compares only the first line of each
        ' message.
        Assert.Equal({"一発検索文字列がありません。", "一発検索文字列が見つかりません。"}, oMsg.Select(Function(q) q.Split(ChrW(13), ChrW(10))(0)))
    End Sub

    ' Jobs 38, 35: a barcode match and the advance notice are refused while their item is not set.
    <Fact>
    Public Sub BarcodeAndAdvanceNoticeWithoutTheirItemAreRefused()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f) FormLauncher.ListWindow.BarcodeMatchButton.PerformClick()),
            Ui.Answer(1, oMsg),
            Ui.On(Of MainForm)(Sub(f) f.SkdDRibbonButton.PerformClick()),
            Ui.Answer(1, oMsg))
        ' The messages arrive in click order: the barcode match first, then the advance notice.
        Assert.StartsWith("バーコード項目が設定されていません。", oMsg(0))
        Assert.StartsWith("事前お知らせ項目が設定されていません。", oMsg(1))
    End Sub

    ' Jobs 30, 31: find asks for a term, then tells that no cell holds it; find next searches the same term again,
    ' in the list and from the first column of the history grid.
    <Fact>
    Public Sub FindAndFindNextTellOfAnEmptyTermAndOfNoMatch()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        ' FindText(True) opens the search form with its term box, while FindText(False) repeats
        ' the last term without opening it.
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f) AppModule.FindText(True)),
            Ui.On(Of SearchForm)(Sub(f) f.BtnFnd1.PerformClick()),
            Ui.Answer(1, oMsg),
            Ui.On(Of SearchForm)(Sub(f)
                                     f.SearchCombo.Text = "存在しない文字"
                                     f.BtnFnd1.PerformClick()
                                 End Sub),
            Ui.Answer(1, oMsg),
            Ui.On(Of MainForm)(Sub(f) AppModule.FindText(False)),
            Ui.Answer(1, oMsg),
            Ui.On(Of MainForm)(Sub(f) f.AahARibbonButton.PerformClick()),
            Ui.On(Of MainForm)(Sub(f)
                                   ' In the history grid, from its first column.
                                   FormLauncher.HistoryWindow.XssAah1.ActiveSheet.SetActiveCell(0, 0)
                                   ' Starting from cell (0, 0) makes the repeated search cover the
                                   ' history grid from its first column.
                                   AppModule.FindText(False)
                               End Sub),
            Ui.Answer(1, oMsg))
        Assert.Equal({"検索する文字が入力されていません。", "検索文字列が見つかりません。", "検索文字列が見つかりません。", "検索文字列が見つかりません。"}, oMsg.Select(Function(q) q.Split(ChrW(13), ChrW(10))(0)))
        ' The term stays in FindCurrent after the search form has closed, and that is what
        ' FindText(False) reused.
        Assert.Equal("存在しない文字", AppModule.FindCurrent.FindKey1)
    End Sub

    ' Jobs 27, 26: the list export asks for a file name and writes the list's record; importing that
    ' file adds it again, the dialog showing the exported file's path, and a file of one column adds
    ' one more.
    <Fact>
    Public Sub ListExportThenImportAddsTheRecordAgain()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        Dim qFil = Path.Combine(Path.GetTempPath(), "g3-list.csv")
        Dim qOne = Path.Combine(Path.GetTempPath(), "g3-one.csv")
        Dim nRows As Integer = -1, qShown As String = ""
        ' The export file is deleted first, so whatever is imported later was written by this run.
        File.Delete(qFil)
        ' The last import uses a one-line, one-column file written in Shift_JIS.
        File.WriteAllText(qOne, "山田" & vbCrLf, Text.Encoding.GetEncoding("shift_jis"))
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f) f.DescribeButton.PerformClick()),
            Ui.Answer(1),
            Ui.On(Of DataIoForm)(Sub(f)
                                     ' An empty file name cell gives the first message, and the
                                     ' dialog stays open for the next step.
                                     SpreadHelper.aXss_SetTxt(f.SpreadView, 1, 1, "")
                                     f.BtnEnt1.PerformClick()
                                 End Sub),
            Ui.Answer(1, oMsg),
            Ui.On(Of DataIoForm)(Sub(f)
                                     SpreadHelper.aXss_SetTxt(f.SpreadView, 1, 1, qFil)
                                     f.BtnEnt1.PerformClick()
                                 End Sub),
            Ui.Answer(1, oMsg),
            Ui.On(Of MainForm)(Sub(f) f.DisBRibbonButton.PerformClick()),
            Ui.Answer(1),
            Ui.On(Of DataIoForm)(Sub(f)
                                     ' qShown records what the import dialog offers before the
                                     ' path is typed over it.
                                     qShown = SpreadHelper.qXss_GetTxt(f.SpreadView, 1, 1)
                                     SpreadHelper.aXss_SetTxt(f.SpreadView, 1, 1, qFil)
                                     f.BtnEnt1.PerformClick()
                                 End Sub),
            Ui.Answer(1, oMsg),
            Ui.On(Of MainForm)(Sub(f) f.DisBRibbonButton.PerformClick()),
            Ui.Answer(1),
            Ui.On(Of DataIoForm)(Sub(f)
                                     SpreadHelper.aXss_SetTxt(f.SpreadView, 1, 1, qOne)
                                     f.BtnEnt1.PerformClick()
                                 End Sub),
            Ui.Answer(1, oMsg),
            Ui.On(Of MainForm)(Sub(f) nRows = FormLauncher.ListWindow.ResultSpread.ActiveSheet.RowCount))
        Assert.Equal({"ファイル名が入力されていません。", "「一覧選択」エクスポートしました。", "「一覧選択」インポートしました。", "「一覧選択」インポートしました。"}, oMsg.Select(Function(q) q.Split(ChrW(13), ChrW(10))(0)))
        Assert.Equal(qFil, qShown)
        ' The one starting record, the one added back from the export and the one from the
        ' one-column file give 3.
        Assert.Equal(3, nRows)
    End Sub
End Class
