Imports System.Windows.Forms
Imports CustomerFiles
Imports Ui = CustomerFiles.Tests.Ui

''' <summary>
''' The tests drive the program's windows with lists of steps. Printed output is checked by reading
''' back, through pdftotext, the PDFs that cups-pdf writes. The PDF folder is the sixth field (index
''' 5, the home directory) of the user's /etc/passwd entry, so First throws if there is no entry for
''' the user.
''' </summary>
Public Class G10Tests
    ''' <summary>Where cups-pdf writes: PDF\ in the user's home as the system knows it, not $HOME.</summary>
    Private Shared ReadOnly qPdfDir As String = Path.Combine(File.ReadAllLines("/etc/passwd").First(Function(l) l.StartsWith(Environment.UserName & ":")).Split(":"c)(5), "PDF")

    ''' <summary>The text of a page printed after oSince that holds qWant (waits up to 30 s), else "".</summary>
    Private Shared Function Printed(oSince As DateTime, qWant As String) As String
        ' The deadline is fixed once. It is only checked after a whole pass over the files and a
        ' half-second pause, so a slow pdftotext can push the return a little past 30 s.
        Dim oEnd = Now.AddSeconds(30)
        Do
            ' Only PDFs written at or after oSince count. A missing folder gives an empty list
            ' rather than an exception, so the wait goes on until the folder appears or time runs
            ' out.
            For Each q In If(Directory.Exists(qPdfDir), Directory.GetFiles(qPdfDir, "*.pdf"), {}).Where(Function(x) File.GetLastWriteTime(x) >= oSince)
                ' -layout keeps the columns in place, so a label and its value come out on one
                ' line with spaces between; "-" sends the text to standard output.
                Dim oPs As New ProcessStartInfo("pdftotext", "-layout """ & q & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
                Using p = Process.Start(oPs)
                    ' The whole output is read before WaitForExit, so the child cannot stall on a
                    ' full pipe while being waited for.
                    Dim qTxt = p.StandardOutput.ReadToEnd()
                    p.WaitForExit()
                    ' The first PDF that holds qWant wins. Pages printed in one test are told
                    ' apart by their text, such as the record's code or the first history entry.
                    If qTxt.Contains(qWant) Then Return qTxt
                End Using
            Next
            Threading.Thread.Sleep(500)
        Loop While Now < oEnd
        ' An empty result means no matching page appeared in time, so the caller's Contains or
        ' Matches assert fails.
        Return ""
    End Function

    ''' <summary>Presses the print button of the sheet preview (Mono's own dialog, no window of the program) and closes it.</summary>
    Private Shared Function PrintFromPreview() As Ui.Stp
        ' The preview dialog is looked up among the open forms on every call, because each preview
        ' opens a new dialog.
        Dim oDlg = Function() Application.OpenForms.OfType(Of PrintPreviewDialog)().FirstOrDefault(Function(d) d.Visible)
        ' Match holds the step back until a visible preview exists on top of the main form.
        Return New Ui.Stp With {.Name = "sheet preview", .Match = Function(f) TypeOf f Is MainForm AndAlso oDlg() IsNot Nothing,
            .Act = Sub(f)
                       Dim d = oDlg()
                       ' The first ToolBar of the dialog holds the preview's buttons, and button 0
                       ' is used as print.
                       Dim oBar = d.Controls.OfType(Of ToolBar)().First()
                       ' OnButtonClick is not public, so reflection raises it with the arguments a
                       ' real click would give, and printing starts without a mouse.
                       GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(oBar, {New ToolBarButtonClickEventArgs(oBar.Buttons(0))})
                       ' Closing the dialog returns control to the main form for the next steps.
                       d.Close()
                   End Sub}
    End Function

    ' Job 74: the sheet previews of the record and history screens show their data and print it
    ' (cups-pdf); on the list screen a range past the rows is refused first.
    <Fact>
    Public Sub SheetPreviewsOfRecordAndHistoryPrintTheirData()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        ' One second is taken off so that a PDF stamped within the same second still passes the >=
        ' test in Printed.
        Dim oSince = Now.AddSeconds(-1)
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f) f.PrintPreviewButton.PerformClick()),
            Ui.On(Of PrintAndRouteForm)(Sub(p)
                                            ' Row 5 is asked for while the list holds one row. The
                                            ' first assert expects the refusal that names 1 to 1
                                            ' as the only range.
                                            p.ToTextBox.Text = "5"
                                            p.BtnXss1.PerformClick()
                                        End Sub),
            Ui.Answer(1, oMsg),
            Ui.On(Of PrintAndRouteForm)(Sub(p) p.BtnClo1.PerformClick()),
            Ui.On(Of MainForm)(Sub(f)
                                   f.SetMode("aab")
                                   ' Cell (1,1) gets the code that Printed waits for; cell (7,1)
                                   ' gets a name expected on the same page.
                                   FormLauncher.EntryWindow.MainSpread.ActiveSheet.SetText(1, 1, "C-0815")
                                   FormLauncher.EntryWindow.MainSpread.ActiveSheet.SetText(7, 1, "山田花子")
                                   f.PrintPreviewButton.PerformClick()
                               End Sub),
            Ui.On(Of PrintAndRouteForm)(Sub(p) p.BtnXss1.PerformClick()),
            PrintFromPreview(),
            Ui.On(Of MainForm)(Sub(f) f.AahARibbonButton.PerformClick()),
            Ui.On(Of MainForm)(Sub(f)
                                   Dim oSht = FormLauncher.HistoryWindow.XssAah1.ActiveSheet
                                   ' Two history rows get amounts 1000 and 2500. The last assert
                                   ' expects 2500 as 2,500, after the second row's text and some
                                   ' spaces, as -layout lays it out.
                                   oSht.SetText(0, 2, "初回来店") : oSht.SetValue(0, 6, 1000)
                                   oSht.SetText(1, 2, "二回目") : oSht.SetValue(1, 6, 2500)
                                   f.PrintPreviewButton.PerformClick()
                               End Sub),
            Ui.On(Of PrintAndRouteForm)(Sub(p) p.BtnXss1.PerformClick()),
            PrintFromPreview(),
            Ui.On(Of MainForm)(Sub(f) f.SaveButton.PerformClick()))
        Assert.Equal("印刷範囲は、1 ～ 1 行の間で指定してください。", oMsg(0))
        Assert.Contains("山田花子", Printed(oSince, "C-0815"))
        Assert.Matches("二回目 +2,500", Printed(oSince, "初回来店"))
    End Sub

    ' Job 76: the free edition offers no copy, paste, export or import of a print format; a reset
    ' (declined once) puts the format's defaults back.
    <Fact>
    Public Sub PrintSettingsResetTheFormat()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        Dim qName As String = ""
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f) f.SetupPreferencesButton.PerformClick()),
            Ui.On(Of PrintSettingsForm)(Sub(p)
                                            ' The four Enabled flags are joined into one string,
                                            ' so one assert checks that copy, paste, export and
                                            ' import are all off.
                                            oMsg.Add(String.Join(",", {p.CopyButton, p.BtnPst1, p.BtnDioO, p.BtnDioI}.Select(Function(b) b.Enabled)))
                                            ' The format name is changed first so that the reset's
                                            ' effect can be seen. The first reset is declined; the
                                            ' second is confirmed, and only its last message, the
                                            ' completion notice, is recorded.
                                            SpreadHelper.aXss_SetTxt(p.FormatSpread, 1, 2, "宛名ラベル")
                                            p.BtnRst1.PerformClick()
                                        End Sub), Ui.Answer(2, oMsg),
            Ui.On(Of PrintSettingsForm)(Sub(p) p.BtnRst1.PerformClick()), Ui.Answer(1), Ui.Answer(1, oMsg),
            Ui.On(Of PrintSettingsForm)(Sub(p)
                                            ' This is read after the confirmed reset, so it should
                                            ' hold the default name, not the one typed above.
                                            qName = SpreadHelper.qXss_GetTxt(p.FormatSpread, 1, 2)
                                            p.BtnClo1.PerformClick()
                                        End Sub), Ui.Answer(2))
        Assert.Equal("False,False,False,False", oMsg(0))
        Assert.Contains("リセットしてよろしいですか？", oMsg(1))
        Assert.Equal("現在表示の設定値を、既定の設定値にリセットしました。", oMsg(2))
        Assert.Equal("＜印刷書式－1＞", qName)
    End Sub

    ' Job 60: the barcode window prints its sheet once the confirmation is answered yes (no: nothing).
    <Fact>
    Public Sub BarcodeSheetIsPrinted()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        Dim oSince = Now.AddSeconds(-1)
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f) f.SetupHeaderButton.PerformClick()),
            Ui.On(Of ItemSettingsForm)(Sub(f)
                                           SpreadHelper.aXss_SetCboIdx(f.XssGen1, 1, 3, 3)
                                           f.BtnSve1.PerformClick()
                                       End Sub),
            Ui.Answer(1),
            Ui.On(Of ItemSettingsForm)(Sub(f) f.BtnClo1.PerformClick()),
            Ui.On(Of MainForm)(Sub(f)
                                   f.SetMode("aab")
                                   FormLauncher.EntryWindow.MainSpread.ActiveSheet.SetText(1, 1, "49123456")
                                   f.BcdDRibbonButton.PerformClick()
                               End Sub),
            Ui.On(Of BarcodeForm)(Sub(f) f.BtnPrn1.PerformClick()), Ui.Answer(2, oMsg),
            Ui.On(Of BarcodeForm)(Sub(f) f.BtnPrn1.PerformClick()), Ui.Answer(1, oMsg),
            Ui.On(Of BarcodeForm)(Sub(f) f.BtnClo1.PerformClick()),
            Ui.On(Of MainForm)(Sub(f) f.SaveButton.PerformClick()))
        Assert.Contains("印刷してよろしいですか？", oMsg(0))
        ' There are two recorded answers, one for each press of print. Only the second, answered
        ' yes, should produce the page searched for below.
        Assert.Equal(2, oMsg.Count)
        Assert.Contains("49123456", Printed(oSince, "49123456"))
    End Sub
End Class
