Imports System.Windows.Forms
Imports CustomerFiles
Imports Ui = CustomerFiles.Tests.Ui

Public Class G7Tests
    ''' <summary>Starts on a fresh program, imports four customers A001-A004 (72 columns each) through the list import, then runs the steps (steps or arrays of them).</summary>
    Private Shared Sub Start(ParamArray oSteps() As Object)
        Dim qFil = Path.Combine(Path.GetTempPath(), "g7-list.txt")
        Dim qZip = {"100-0001", "530-0001", "100-0005", "460-0001"}
        File.WriteAllText(qFil, String.Join(vbCrLf, Enumerable.Range(1, 4).Select(Function(n) "法人" & vbTab & "A00" & n & vbTab & vbTab & qZip(n - 1) & StrDup(56, vbTab) & String.Concat(Enumerable.Repeat(vbTab & "False", 12)))) & vbCrLf,
                          Text.Encoding.GetEncoding("shift_jis"))
        Dim oAll As New List(Of Ui.Stp) From {
            Ui.On(Of MainForm)(Sub(f) f.DisBRibbonButton.PerformClick()),
            Ui.Answer(1),
            Ui.On(Of DataIoForm)(Sub(f)
                                     SpreadHelper.aXss_SetTxt(f.SpreadView, 1, 1, qFil)
                                     f.BtnEnt1.PerformClick()
                                 End Sub),
            Ui.Answer(1)}
        For Each o In oSteps
            If TypeOf o Is Ui.Stp Then oAll.Add(o) Else oAll.AddRange(DirectCast(o, Ui.Stp()))
        Next
        TestProgram.Fresh()
        TestProgram.StartEvr(True, oAll.ToArray())
    End Sub

    ''' <summary>Edits a cell (0-based) in its editor: a text typed, or a combo's item (0-based) chosen.</summary>
    Private Shared Sub Edit(oGrid As FarPoint.Win.Spread.FpSpread, nCol As Integer, o As Object)
        oGrid.ActiveSheet.SetActiveCell(0, nCol)
        oGrid.EditMode = True
        If TypeOf o Is Integer Then DirectCast(oGrid.EditingControl, ComboBox).SelectedIndex = o Else oGrid.EditingControl.Text = o
        oGrid.StopCellEditing()
    End Sub

    ''' <summary>In the condition table's row nRow (1-based): the field button, item nItem picked, the value button.</summary>
    Private Shared Function Field(nRow As Integer, nItem As Integer) As Ui.Stp()
        Return {Ui.On(Of SearchForm2)(Sub(f) Press(f.ResultSpread, nRow - 1, 2)),
                Ui.On(Of SelectionForm)(Sub(f)
                                            f.XssSel1.ActiveSheet.SetActiveCell(nItem - 1, 0)
                                            f.BtnEnt1.PerformClick()
                                        End Sub),
                Ui.On(Of SearchForm2)(Sub(f) Press(f.ResultSpread, nRow - 1, 4))}
    End Function

    ''' <summary>The text value dialog: the text typed, the condition (1 contains, 2 doesn't contain) chosen, OK.</summary>
    Private Shared Function Value(qText As String, nCon As Integer) As Ui.Stp
        Return Ui.On(Of SearchForm3)(Sub(f)
                                         Edit(f.XssStr1, 0, qText)
                                         Edit(f.XssStr1, 2, nCon)
                                         f.BtnEnt1.PerformClick()
                                     End Sub)
    End Function

    Private Shared Function Codes() As String
        Dim oSheet = FormLauncher.ListWindow.ResultSpread.ActiveSheet
        Return String.Join(",", Enumerable.Range(0, oSheet.RowCount).Select(Function(r) oSheet.GetText(r, 2)))
    End Function

    Private Shared Function First(oMsg As List(Of String)) As String()
        Return oMsg.Select(Function(q) q.Split(ChrW(13), ChrW(10))(0)).ToArray()
    End Function

    ' Job 32: the value button before a field and an empty text are refused; three rows ANDed leave
    ' only the customer whose postal code lacks "100-", whose code holds "4" and whose first check
    ' (imported "False") is off.
    <Fact>
    Public Sub ConditionSearchLeavesOnlyTheMatchingRows()
        Dim oMsg As New List(Of String)
        Dim qCodes = "", qLabel = ""
        Start(Ui.On(Of MainForm)(Sub(f) f.SearchButton.PerformClick()),
              Ui.On(Of SearchForm2)(Sub(f) Press(f.ResultSpread, 0, 4)),
              Ui.Answer(1, oMsg),
              Field(1, 4),
              Ui.On(Of SearchForm3)(Sub(f) f.BtnEnt1.PerformClick()),
              Ui.Answer(1, oMsg),
              Value("100-", 2),
              Field(2, 2),
              Value("4", 1),
              Field(3, 61),
              Ui.On(Of SearchForm3)(Sub(f)
                                        Press(f.CheckSpread, 0, 1)
                                        f.BtnEnt1.PerformClick()
                                    End Sub),
              Ui.On(Of SearchForm2)(Sub(f) f.BtnSch1.PerformClick()),
              Ui.On(Of MainForm)(Sub(f)
                                     qCodes = Codes()
                                     qLabel = FormLauncher.ListWindow.FilterStatusLabel.Text
                                 End Sub))
        Assert.Equal({"条件検索の項目が選択されていません。", "条件検索文字を入力してください。"}, First(oMsg))
        Assert.Equal("A004", qCodes)
        Assert.Equal("条件検索実行中", qLabel)
    End Sub

    ' Job 33: a recall before any pattern offers a retry; the table is registered to kob6sch01.ptn
    ' beside the program, and a recall refills a cleared row, so an OR search finds both rows' matches.
    <Fact>
    Public Sub ConditionPatternIsRegisteredAndRecalled()
        Dim qPtn = Path.Combine(TestProgram.Folder, "kob6sch01.ptn")
        File.Delete(qPtn)
        Dim oMsg As New List(Of String)
        Dim qCodes = ""
        Start(Ui.On(Of MainForm)(Sub(f) f.SearchButton.PerformClick()),
              Ui.On(Of SearchForm2)(Sub(f) f.BtnCll1.PerformClick()),
              Ui.Answer(1),
              Ui.Answer(2, oMsg),
              Field(1, 4), Value("100-", 2),
              Field(2, 2), Value("4", 1),
              Ui.On(Of SearchForm2)(Sub(f) f.BtnReg1.PerformClick()),
              Ui.Answer(1),
              Ui.Answer(1, oMsg),
              Ui.On(Of SearchForm2)(Sub(f) Press(f.ResultSpread, 0, 0)),
              Ui.Answer(1),
              Ui.On(Of SearchForm2)(Sub(f) f.BtnCll1.PerformClick()),
              Ui.Answer(1),
              Ui.On(Of SearchForm2)(Sub(f)
                                        f.OrRadio.Checked = True
                                        f.BtnSch1.PerformClick()
                                    End Sub),
              Ui.On(Of MainForm)(Sub(f) qCodes = Codes()))
        Assert.Equal({"エラーが発生しました。", "条件検索パターンを登録できました。"}, First(oMsg))
        Assert.True(File.Exists(qPtn))
        Assert.Equal(",A002,A004", qCodes)
    End Sub

    ' Job 34: clearing the filter asks first; "no" keeps the filtered list, "yes" brings every row back.
    ' A search that matches nothing clears the filter itself and tells so.
    <Fact>
    Public Sub ClearingTheFilterBringsAllRowsBack()
        Dim oSeen As New List(Of String)
        Dim oMsg As New List(Of String)
        Dim See = Sub() oSeen.Add(Codes() & " " & FormLauncher.ListWindow.FilterStatusLabel.Text)
        Start(Ui.On(Of MainForm)(Sub(f) f.SearchButton.PerformClick()),
              Field(1, 2), Value("A001", 1),
              Ui.On(Of SearchForm2)(Sub(f) f.BtnSch1.PerformClick()),
              Ui.On(Of MainForm)(Sub(f) FormLauncher.ListWindow.BtnFlt1.PerformClick()),
              Ui.Answer(2),
              Ui.On(Of MainForm)(Sub(f)
                                     See()
                                     FormLauncher.ListWindow.BtnFlt1.PerformClick()
                                 End Sub),
              Ui.Answer(1),
              Ui.On(Of MainForm)(Sub(f)
                                     See()
                                     f.SearchButton.PerformClick()
                                 End Sub),
              Field(1, 2), Value("ZZZ", 1),
              Ui.On(Of SearchForm2)(Sub(f) f.BtnSch1.PerformClick()),
              Ui.Answer(1, oMsg),
              Ui.On(Of MainForm)(Sub(f) See()))
        Assert.Equal({"A001 条件検索実行中", ",A001,A002,A003,A004 未実行", ",A001,A002,A003,A004 未実行"}, oSeen)
        Assert.StartsWith("現在のグループに （絞り込みによる）顧客ファイルがありませんので、絞り込みを解除します。", oMsg(0))
    End Sub

    ' Job 37: a cancelled pick keeps the quick-find item; the item picked (a date, after the text
    ' items) is the one the label names; the clear button empties the box.
    <Fact>
    Public Sub QuickFindItemIsChosenAndTheBoxCleared()
        Dim oSeen As New List(Of String)
        Dim w = Function() FormLauncher.ListWindow
        Start(Ui.On(Of MainForm)(Sub(f) w().QuickItemButton.PerformClick()),
              Ui.On(Of SelectionForm)(Sub(f) f.BtnEsc1.PerformClick()),
              Ui.On(Of MainForm)(Sub(f)
                                     oSeen.Add(w().QuickSearchLabel.Text)
                                     w().QuickItemButton.PerformClick()
                                 End Sub),
              Ui.On(Of SelectionForm)(Sub(f)
                                          oSeen.Add(f.XssSel1.ActiveSheet.GetText(36, 0))
                                          f.XssSel1.ActiveSheet.SetActiveCell(36, 0)
                                          f.BtnEnt1.PerformClick()
                                      End Sub),
              Ui.On(Of MainForm)(Sub(f)
                                     oSeen.Add(w().QuickSearchLabel.Text)
                                     w().TxtIpf1.Text = "A003"
                                     w().QuickClearButton.PerformClick()
                                     oSeen.Add(w().TxtIpf1.Text)
                                 End Sub))
        Assert.Equal({"電話番号", "誕生日", "誕生日", ""}, oSeen)
    End Sub
End Class
