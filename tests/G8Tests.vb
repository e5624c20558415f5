Imports CustomerFiles
Imports Ui = CustomerFiles.Tests.Ui

''' <summary>
''' UI tests of the postal-code dictionary and of list sorting. Each test starts from
''' TestProgram.Fresh and drives the program through Ui steps that run in the listed order, each
''' waiting for its form to be on top. The tests assert afterwards on values the steps copied into
''' locals.
''' </summary>
Public Class G8Tests
    ''' <summary>
    ''' Read on each use, so it reaches the entry window that Fresh or Restart last created.
    ''' </summary>
    Private Shared ReadOnly Property Rec As FarPoint.Win.Spread.FpSpread
        Get
            Return FormLauncher.EntryWindow.MainSpread
        End Get
    End Property

    ' The record screen's text cell of item n (column 2, row n), as a user types it.
    Private Shared Sub Type(n As Integer, q As String)
        ' TestProgram.Type takes a 1-based column and row and subtracts one for the active cell,
        ' so n is the item's 1-based row.
        TestProgram.Type(Rec, 2, n, q)
    End Sub

    Private Shared Function Cell(n As Integer) As String
        Return SpreadHelper.qXss_GetTxt(Rec, 2, n)
    End Function

    ''' <summary>
    ''' Header indices of header set 1; each Hed member is the row number passed to Type and Cell.
    ''' </summary>
    Private Shared ReadOnly Property Hed As AccessRowExporter.HedStr
        Get
            Return AccessRowExporter.Headers(1)
        End Get
    End Property

    ' Job 39: one hit is written to the address, several open the picker; the second, new record
    ' shows none of the first record's saved text.
    <Fact>
    Public Sub PostalCodeFillsTheAddress()
        TestProgram.Fresh()
        ' Ui.Answer appends the text of each answered message box here, in the order the boxes
        ' appear, so oMsg(0) is the first confirm.
        Dim oMsg As New List(Of String)
        Dim qAdr1 = "", qNew = "", qAdr2 = ""
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f)
                                   f.NewButton.PerformClick()
                                   f.ViewMode1DButton.PerformClick()
                                   f.AabARibbonButton.PerformClick()
                               End Sub),
            Ui.On(Of MainForm)(Sub(f)
                                   ' The confirm after this click is recorded in oMsg; no picker
                                   ' step follows, so a single dictionary hit must be written
                                   ' straight to the address cell.
                                   Type(Hed.HeaderZip1, "1000005")
                                   f.ZipButton.PerformClick()
                               End Sub), Ui.Answer(1, oMsg),
            Ui.On(Of MainForm)(Sub(f)
                                   qAdr1 = Cell(Hed.HeaderAddressZip1)
                                   f.SaveButton.PerformClick()
                                   f.SelectAllButton.PerformClick()
                                   f.ViewMode4DButton.PerformClick()
                                   f.AabARibbonButton.PerformClick()
                                   ' Read before typing on the new record; an empty concatenation
                                   ' means neither cell carries the first record's saved text.
                                   qNew = Cell(Hed.HeaderZip1) & Cell(Hed.HeaderAddressZip1)
                                   Type(Hed.HeaderZip1, "1600")
                                   ' After the confirm, the next step waits for a SelectionForm,
                                   ' so this code must match several entries.
                                   f.ZipButton.PerformClick()
                               End Sub), Ui.Answer(1, oMsg),
            Ui.On(Of SelectionForm)(Sub(d)
                                        ' Row 1, column 0 is the picker's second row (0-based),
                                        ' whose address qAdr2 expects.
                                        d.XssSel1.ActiveSheet.SetActiveCell(1, 0)
                                        d.BtnEnt1.PerformClick()
                                    End Sub),
            Ui.On(Of MainForm)(Sub(f)
                                   qAdr2 = Cell(Hed.HeaderAddressZip1)
                                   f.SaveButton.PerformClick()
                               End Sub))
        ' Only the first line of the first confirm is compared; text after the carriage return is
        ' ignored.
        Assert.Equal("郵便番号（1000005）より 住所を変換します。", oMsg(0).Split(CChar(vbCr))(0))
        Assert.Equal("東京都千代田区丸の内", qAdr1)
        Assert.Equal("", qNew)
        Assert.Equal("東京都新宿区西新宿", qAdr2)
    End Sub

    ' Job 40: an address that begins with a dictionary entry gives its postal code.
    <Fact>
    Public Sub AddressFillsThePostalCode()
        TestProgram.Fresh()
        Dim qZip = ""
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f) f.AabARibbonButton.PerformClick()),
            Ui.On(Of MainForm)(Sub(f)
                                   Type(Hed.HeaderAddressZip1, "東京都中央区銀座4-1")
                                   ' Answer(1) accepts the confirm without keeping its text, since
                                   ' only the filled code is checked.
                                   f.UnzipButton.PerformClick()
                               End Sub), Ui.Answer(1),
            Ui.On(Of MainForm)(Sub(f)
                                   qZip = Cell(Hed.HeaderZip1)
                                   f.SaveButton.PerformClick()
                               End Sub))
        Assert.Equal("104-0061", qZip)
    End Sub

    ' Jobs 39/40's checks: empty cells, codes and addresses not in the dictionary, a "no" to the
    ' confirm, slot 2 with no items set, and no dictionary beside the program.
    <Fact>
    Public Sub ConversionMistakesAreToldAndChangeNothing()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        Dim qAdr = ""
        ' The dictionary file beside the program; the last step renames it so that the zip button
        ' reports a missing dictionary.
        Dim qDic = Path.Combine(TestProgram.Folder, "zip31.mde")
        Try
            TestProgram.StartEvr(True,
                Ui.On(Of MainForm)(Sub(f) f.AabARibbonButton.PerformClick()),
                Ui.On(Of MainForm)(Sub(f) f.ZipButton.PerformClick()), Ui.Answer(1, oMsg),
                Ui.On(Of MainForm)(Sub(f) f.UnzipButton.PerformClick()), Ui.Answer(1, oMsg),
                Ui.On(Of MainForm)(Sub(f)
                                       Type(Hed.HeaderZip1, "9999999")
                                       ' The first Answer(1) accepts the confirm unrecorded and
                                       ' the second records the not-found message, so oMsg holds
                                       ' only failure texts.
                                       f.ZipButton.PerformClick()
                                   End Sub), Ui.Answer(1), Ui.Answer(1, oMsg),
                Ui.On(Of MainForm)(Sub(f)
                                       Type(Hed.HeaderAddressZip1, "ニューヨーク")
                                       f.UnzipButton.PerformClick()
                                   End Sub), Ui.Answer(1), Ui.Answer(1, oMsg),
                Ui.On(Of MainForm)(Sub(f)
                                       Type(Hed.HeaderZip1, "1000005")
                                       ' Answer(2) refuses the confirm, so the address cell keeps
                                       ' the text typed before, which qAdr captures.
                                       f.ZipButton.PerformClick()
                                   End Sub), Ui.Answer(2),
                Ui.On(Of MainForm)(Sub(f)
                                       qAdr = Cell(Hed.HeaderAddressZip1)
                                       ' Slot 2 has no postal-code or address item set, so the zip
                                       ' step after the switch still runs with slot 1's
                                       ' dictionary, but this click's message is recorded.
                                       f.Zz2FRibbonButton.PerformClick()
                                   End Sub), Ui.Answer(1, oMsg),
                Ui.On(Of MainForm)(Sub(f)
                                       File.Move(qDic, qDic & ".bak")
                                       f.ZipButton.PerformClick()
                                   End Sub), Ui.Answer(1, oMsg),
                Ui.On(Of MainForm)(Sub(f) f.SaveButton.PerformClick()))
        Finally
            ' Runs even when a step fails, so later tests find the dictionary; the check avoids a
            ' Move when the rename never happened.
            If File.Exists(qDic & ".bak") Then File.Move(qDic & ".bak", qDic)
        End Try
        ' Six first lines in the order recorded: empty code, empty address, unknown code, unknown
        ' address, slot 2, and no dictionary.
        Assert.Equal({"郵便番号データがありません。", "住所データがありません。",
                      "郵便番号に合う 住所が見つかりませんでした。", "住所に合う 郵便番号が見つかりませんでした。",
                      "郵便番号と住所の項目が設定されていません。",
                      "郵便番号辞書ファイルがないか、エラーのため 同機能を利用できません。"},
                     oMsg.Select(Function(q) q.Split(CChar(vbCr))(0)).ToArray())
        Assert.Equal("ニューヨーク", qAdr)
    End Sub

    ' Job 72: the list comes back sorted by the chosen item and order, and stays so after a restart.
    <Fact>
    Public Sub ListIsSortedAndStaysSortedAfterRestart()
        TestProgram.Fresh()
        Dim nCol = 0
        ' The lambda reads nCol when called, so it uses the value set in the first step; it joins
        ' rows 1 to 3 of the list's result grid.
        Dim Names = Function() String.Join(",", Enumerable.Range(1, 3).Select(
                        Function(n) SpreadHelper.qXss_GetTxt(FormLauncher.ListWindow.ResultSpread, nCol, n)))
        Dim qSrt = "", qAgain = ""
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f)
                                   nCol = 1 + Hed.HeaderName1
                                   f.NewButton.PerformClick() : f.NewButton.PerformClick()
                                   f.ViewMode1DButton.PerformClick()
                                   ' Each pass fills a new record on the entry screen, saves it
                                   ' and returns to the list, leaving three records.
                                   For Each q In {"Kato", "Abe", "Sato"}
                                       f.AabARibbonButton.PerformClick()
                                       Type(Hed.HeaderName1, q)
                                       f.SaveButton.PerformClick()
                                       f.SelectAllButton.PerformClick()
                                       f.ViewMode4DButton.PerformClick()
                                   Next
                                   f.SortButton.PerformClick()
                               End Sub),
            Ui.On(Of SortSettingsForm)(Sub(d)
                                           ' The sort key combo gets index nCol and the order
                                           ' combo index 2; the expected Sato,Kato,Abe is the
                                           ' names in reverse alphabetical order.
                                           SpreadHelper.aXss_SetCboIdx(d.SortGrid, 1, 1, nCol)
                                           SpreadHelper.aXss_SetCboIdx(d.SortGrid, 2, 1, 2)
                                           d.BtnEnt1.PerformClick()
                                       End Sub),
            Ui.On(Of MainForm)(Sub(f) qSrt = Names()))
        ' Restart skips Fresh, so dat and the .lcl settings remain and qAgain shows the stored
        ' sort.
        TestProgram.Restart(Ui.On(Of MainForm)(Sub(f) qAgain = Names()))
        Assert.Equal("Sato,Kato,Abe", qSrt)
        Assert.Equal(qSrt, qAgain)
    End Sub
End Class
