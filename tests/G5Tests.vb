Imports System.Windows.Forms
Imports CustomerFiles
Imports Ui = CustomerFiles.Tests.Ui

''' <summary>
''' Tests for printing, the preview, history rows and print settings; each test resets the program
''' with TestProgram.Fresh and hands TestProgram.StartEvr a sequence of Ui.Stp steps. Each step acts
''' on the open form of a given type. Lambdas capture locals such as oMsg, oTexts, oSht or qRows, so
''' values seen inside the running program are asserted only after StartEvr returns. Earlier steps
''' may store a sheet in a local that later steps read. Names, SaveAs and Done build reusable steps.
''' </summary>
Public Class G5Tests
    ''' <summary>Puts two names into the list row that the default label format prints (text items 4 and 5).</summary>
    Private Shared Function Names() As Ui.Stp
        ' Both values written here are looked for later among the preview's text objects, so a
        ' label or preview that really reads this row will contain them.
        Return Ui.On(Of MainForm)(Sub(f)
                                      SpreadHelper.aXss_SetTxt(FormLauncher.ListWindow.ResultSpread, 5, 1, "山田太郎")
                                      SpreadHelper.aXss_SetTxt(FormLauncher.ListWindow.ResultSpread, 6, 1, "東京都港区")
                                  End Sub)
    End Function

    ''' <summary>Answers Mono's save dialog with a path (it is no window of the program, so the step waits on the one below it).</summary>
    Private Shared Function SaveAs(Of T As Form)(qPath As String) As Ui.Stp
        ' This is a function rather than a value, so each call searches the open forms again. A
        ' visible form with an AcceptButton whose type comes from the Windows Forms assembly is a
        ' library dialog, not one of the program's own forms.
        Dim oDia = Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.AcceptButton IsNot Nothing AndAlso x.GetType().Assembly Is GetType(Form).Assembly)
        ' Match needs both the expected program form and an open dialog, so the step waits until
        ' the dialog has appeared over form T.
        Return New Ui.Stp With {.Name = "save dialog", .Match = Function(f) TypeOf f Is T AndAlso oDia() IsNot Nothing,
            .Act = Sub(f)
                       Dim d = oDia()
                       Dim oAll As New List(Of Control)({d})
                       ' This is a breadth-first walk over the dialog's control tree: oAll grows
                       ' while it is read, and the loop stops once the index reaches its end. For
                       ' example, a dialog with two panels of three controls each grows from 1 to
                       ' 3 to 9 entries. Integer.MaxValue is only a bound.
                       For i = 0 To Integer.MaxValue
                           If i >= oAll.Count Then Exit For
                           oAll.AddRange(oAll(i).Controls.Cast(Of Control)())
                       Next
                       ' The path box is taken to be the first editable (DropDown style) combo in
                       ' breadth-first order. First throws if there is none, which fails the step.
                       oAll.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = qPath
                       ' Clicking the AcceptButton confirms the typed path in the same way that
                       ' Enter would.
                       DirectCast(d.AcceptButton, Button).PerformClick()
                   End Sub}
    End Function

    ' Jobs 73, 76: the default label format (印刷値設定's 書式1) prints the customer's items to the printer (cups-pdf queue).
    <Fact>
    Public Sub PrintLabelFormatSendsThePageToThePrinter()
        TestProgram.Fresh()
        ' cups-pdf writes into PDF\ of the user's home as the system knows it, not of $HOME.
        Dim qOut = Path.Combine(File.ReadAllLines("/etc/passwd").First(Function(l) l.StartsWith(Environment.UserName & ":")).Split(":"c)(5), "PDF")
        ' Files already in the folder are counted first, so that older output cannot pass the
        ' test; the count is 0 when the folder does not exist yet.
        Dim nBefore = If(Directory.Exists(qOut), Directory.GetFiles(qOut).Length, 0)
        TestProgram.StartEvr(True, Names(),
                             Ui.On(Of MainForm)(Sub(f) f.PrintButton.PerformClick()),
                             Ui.On(Of PrintAndRouteForm)(Sub(f) f.BtnPrn1.PerformClick()))
        ' Printing finishes outside the program's steps, so the folder is polled every 500 ms for
        ' up to 30 seconds. The loop stops early as soon as the file count changes.
        Dim oEnd = Now.AddSeconds(30)
        Do While Now < oEnd AndAlso If(Directory.Exists(qOut), Directory.GetFiles(qOut).Length, 0) = nBefore
            Threading.Thread.Sleep(500)
        Loop
        Assert.True(Directory.GetFiles(qOut).Length > nBefore, "no page reached the printer queue")
    End Sub

    ' Job 74: the preview shows the customer's label with its data, and writes it as a PDF.
    <Fact>
    Public Sub PreviewShowsTheLabelAndWritesPdf()
        TestProgram.Fresh()
        Dim qPdf = Path.Combine(Path.GetTempPath(), "g5preview.pdf")
        ' File.Delete does not throw for a missing file, and deleting first means File.Exists at
        ' the end proves this run wrote the PDF.
        File.Delete(qPdf)
        Dim oTexts As New List(Of String)
        TestProgram.StartEvr(True, Names(),
                             Ui.On(Of MainForm)(Sub(f) f.PrintPreviewButton.PerformClick()),
                             Ui.On(Of PrintAndRouteForm)(Sub(f) f.BtnPrv1.PerformClick()),
                             Ui.On(Of PrintPreviewForm)(Sub(f)
                                                            ' Texts are read from the first page's RenderText
                                                            ' objects before the PDF button is clicked, while
                                                            ' the preview document is known to be shown.
                                                            oTexts.AddRange(f.PreviewDocument.Pages(0).Objects.OfType(Of C1.C1Preview.RenderText)().Select(Function(o) o.Text))
                                                            f.BtnPdf1.PerformClick()
                                                        End Sub),
                             SaveAs(Of PrintPreviewForm)(qPdf),
                             Ui.On(Of PrintPreviewForm)(Sub(f) f.Close()))
        Assert.Contains("山田太郎", oTexts)
        Assert.Contains("東京都港区", oTexts)
        Assert.True(File.Exists(qPdf))
    End Sub
    ' Jobs 63-70: history entries keep their running total through copy, paste, move, delete, cut, insert and the jump to the first empty row.
    <Fact>
    Public Sub HistoryRowCommandsKeepTheRunningTotal()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        Dim oSht As FarPoint.Win.Spread.SheetView = Nothing
        Dim oCmd = Function(nRow As Integer, oBtn As Func(Of MainForm, C1.Win.C1Ribbon.RibbonButton)) Ui.On(Of MainForm)(
            Sub(f)
                ' nRow is 1-based, so oCmd(3, …) activates sheet row 2 in column 2 before the
                ' ribbon command runs on it.
                oSht.SetActiveCell(nRow - 1, 2)
                oBtn(f).PerformClick()
            End Sub)
        TestProgram.StartEvr(True, Ui.On(Of MainForm)(Sub(f) f.AahARibbonButton.PerformClick()),
                             Ui.On(Of MainForm)(Sub(f)
                                                    oSht = FormLauncher.HistoryWindow.XssAah1.ActiveSheet
                                                    oSht.SetText(0, 2, "初回来店") : oSht.SetValue(0, 6, 1000)
                                                    oSht.SetText(1, 2, "二回目") : oSht.SetValue(1, 6, 2500)
                                                End Sub),
                             oCmd(1, Function(f) f.CpyRRibbonButton), oCmd(3, Function(f) f.PstRRibbonButton),
                             oCmd(1, Function(f) f.UppRRibbonButton), Ui.Answer(1, oMsg),
                             oCmd(2, Function(f) f.DwnRRibbonButton), oCmd(3, Function(f) f.DelRRibbonButton), Ui.Answer(1, oMsg),
                             oCmd(1, Function(f) f.CutRRibbonButton), Ui.Answer(1, oMsg), oCmd(1, Function(f) f.InoR1RibbonButton),
                             oCmd(1, Function(f) f.RlsRRibbonButton),
                             Ui.On(Of MainForm)(Sub(f) oMsg.Add("row " & oSht.ActiveRowIndex & ": " & oSht.GetText(0, 2) & "/" & oSht.GetText(1, 2) & "/" & oSht.GetText(2, 2) & " = " & oSht.GetText(1, 7))),
                             Ui.On(Of MainForm)(Sub(f) f.SaveButton.PerformClick()))
        ' The first recorded answer follows the up-move on row 1, which cannot move higher, so its
        ' message is expected to contain that text.
        Assert.Contains("最上行", oMsg(0))
        ' After all the commands, the expected state is: row 2 active, rows 0 and 2 empty, the
        ' first entry on row 1, and its total of 1,000 in column 7.
        Assert.Equal("row 2: /初回来店/ = 1,000", oMsg.Last())
    End Sub
    ''' <summary>Answers a completion message where the setting shows one; does nothing on another window.</summary>
    Private Shared Function Done(oText As List(Of String)) As Ui.Stp
        ' Matching on Form lets the step take whatever window comes next. If a setting suppresses
        ' the message, the step returns without acting.
        Return Ui.On(Of Form)(Sub(f)
                                  Dim d = TryCast(f, MessageDialog)
                                  If d Is Nothing Then Return
                                  oText.Add(d.LblMsg1.Text)
                                  d.BtnYes1.PerformClick()
                              End Sub)
    End Function

    ' Jobs 28, 29: the history rows export to a file (none: refused) and import back after the last used row.
    <Fact>
    Public Sub HistoryExportsAndImportsBackAfterTheLastRow()
        TestProgram.Fresh()
        Dim qFil = Path.Combine(Path.GetTempPath(), "g5history.txt")
        File.Delete(qFil)
        Dim oMsg As New List(Of String)
        Dim oSht As FarPoint.Win.Spread.SheetView = Nothing
        ' oDio builds four steps: click the ribbon button, answer its prompt, put the file path
        ' into the dialog's grid and confirm, then take the completion message. Export and import
        ' share the same steps and the same file.
        Dim oDio = Function(oBtn As Func(Of MainForm, C1.Win.C1Ribbon.RibbonButton)) {
            Ui.On(Of MainForm)(Sub(f) oBtn(f).PerformClick()), Ui.Answer(1),
            Ui.On(Of DataIoForm)(Sub(d)
                                     SpreadHelper.aXss_SetTxt(d.SpreadView, 1, 1, qFil)
                                     d.BtnEnt1.PerformClick()
                                 End Sub), Done(oMsg)}
        Dim oSteps As New List(Of Ui.Stp) From {
            Ui.On(Of MainForm)(Sub(f) f.AahARibbonButton.PerformClick()),
            Ui.On(Of MainForm)(Sub(f) f.DehBRibbonButton.PerformClick()), Ui.Answer(1), Ui.Answer(1, oMsg),
            Ui.On(Of MainForm)(Sub(f)
                                   oSht = FormLauncher.HistoryWindow.XssAah1.ActiveSheet
                                   oSht.SetText(0, 2, "初回来店") : oSht.SetValue(0, 6, 1000)
                                   oSht.SetText(1, 2, "二回目") : oSht.SetValue(1, 6, 2500)
                               End Sub)}
        oSteps.AddRange(oDio(Function(f) f.DehBRibbonButton))
        oSteps.AddRange(oDio(Function(f) f.DihBRibbonButton))
        ' The import appends after the two typed rows, so rows 2 and 3 hold the copies. Row 3's
        ' total is 1000 + 2500 + 1000 + 2500 = 7,000.
        oSteps.Add(Ui.On(Of MainForm)(Sub(f) oMsg.Add(oSht.GetText(2, 2) & "/" & oSht.GetText(3, 2) & " = " & oSht.GetText(3, 7))))
        oSteps.Add(Ui.On(Of MainForm)(Sub(f) f.SaveButton.PerformClick()))
        TestProgram.StartEvr(True, oSteps.ToArray())
        Assert.Equal("エクスポートする「履歴入力」データがありません。", oMsg(0))
        Assert.Contains("二回目", File.ReadAllText(qFil, Text.Encoding.GetEncoding("shift_jis")))
        Assert.Equal("初回来店/二回目 = 7,000", oMsg.Last())
    End Sub
    ' Job 71: the history sort orders the entries by the chosen column.
    <Fact>
    Public Sub HistorySortOrdersTheEntries()
        TestProgram.Fresh()
        Dim oSht As FarPoint.Win.Spread.SheetView = Nothing
        Dim qRows As String = ""
        TestProgram.StartEvr(True, Ui.On(Of MainForm)(Sub(f) f.AahARibbonButton.PerformClick()),
                             Ui.On(Of MainForm)(Sub(f)
                                                    oSht = FormLauncher.HistoryWindow.XssAah1.ActiveSheet
                                                    oSht.SetText(0, 2, "二回目") : oSht.SetText(1, 2, "初回来店")
                                                    f.SortButton.PerformClick()
                                                End Sub),
                             Ui.On(Of HistorySortDialog)(Sub(d)
                                                             SpreadHelper.aXss_SetCboIdx(d.SortGrid, 1, 1, 3)
                                                             SpreadHelper.aXss_SetCboIdx(d.SortGrid, 2, 1, 2)
                                                             d.BtnEnt1.PerformClick()
                                                         End Sub),
                             Ui.On(Of MainForm)(Sub(f) qRows = oSht.GetText(0, 2) & "/" & oSht.GetText(1, 2)),
                             Ui.On(Of MainForm)(Sub(f) f.SaveButton.PerformClick()))
        Assert.Equal("初回来店/二回目", qRows)
    End Sub

    ' Job 76: print settings show the profile's row names, preview the format with the customer and save it.
    <Fact>
    Public Sub PrintSettingsPreviewAndSaveTheFormat()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        Dim oTexts As New List(Of String)
        TestProgram.StartEvr(True, Names(),
                             Ui.On(Of MainForm)(Sub(f) f.SetupPreferencesButton.PerformClick()),
                             Ui.On(Of PrintSettingsForm)(Sub(p)
                                                             oMsg.Add(p.FormatSpread.ActiveSheet.Rows(0).Label & "/" & p.FormatSpread.ActiveSheet.Rows(96).Label)
                                                         End Sub),
                             Ui.On(Of PrintSettingsForm)(Sub(p)
                                                             SpreadHelper.aXss_SetTxt(p.FormatSpread, 1, 2, "宛名ラベル")
                                                             p.PreviewButton.PerformClick()
                                                         End Sub),
                             Ui.On(Of PrintPreviewForm)(Sub(f)
                                                            oTexts.AddRange(f.PreviewDocument.Pages(0).Objects.OfType(Of C1.C1Preview.RenderText)().Select(Function(o) o.Text))
                                                            f.Close()
                                                        End Sub),
                             Ui.On(Of PrintSettingsForm)(Sub(p) p.BtnSve1.PerformClick()), Done(oMsg),
                             Ui.On(Of PrintSettingsForm)(Sub(p) p.BtnClo1.PerformClick()))
        Assert.Equal("共通フォント名/更新日", oMsg(0))
        Assert.Contains("山田太郎", oTexts)
        Assert.Equal("宛名ラベル", AppSettings.PresetNames(1))
    End Sub
End Class
