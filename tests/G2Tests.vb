Imports CustomerFiles
Imports Ui = CustomerFiles.Tests.Ui

''' <summary>
''' Each test drives the running program through a list of UI steps, copies what the screens show
''' into local variables inside those steps, and asserts on them only after the run has returned.
''' </summary>
Public Class G2Tests
    ''' <summary>
    ''' Column comes before row here, the reverse of the spread's own Cells(row, column) indexing
    ''' used elsewhere in this class.
    ''' </summary>
    Private Shared Function Cell(o As FarPoint.Win.Spread.FpSpread, nCol As Integer, nRow As Integer) As String
        Return SpreadHelper.qXss_GetTxt(o, nCol, nRow)
    End Function

    ' Jobs 11-15, 17, 18: new records on the list, moving between them, the record screen edited and
    ' saved (age/years follow the dates), the history screen; a restart shows the saved record.
    <Fact>
    Public Sub NewRecordsAreEditedSavedAndReadBack()
        ' The counts asserted below, such as three records and ten history rows, assume the
        ' starting state that TestProgram.Fresh leaves.
        TestProgram.Fresh()
        Dim oNav As New List(Of String)
        ' Each result starts at a value its assertion rejects, so a step that never runs fails the
        ' test instead of passing silently.
        Dim qAge As String = "", qDte As String = "", qSum As String = "", bHis As Boolean = False, bRec As Boolean = False
        ' Two new records join the one already listed, so the navigation label reads n/3 after
        ' every move.
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f) f.NewButton.PerformClick()),
            Ui.On(Of MainForm)(Sub(f) f.NewButton.PerformClick()),
            Ui.On(Of MainForm)(Sub(f)
                                   ' The expected labels trace the clicks: 1D goes to 1/3, 4D
                                   ' steps forward and stays at 3/3 on its third press, 3D then 2D
                                   ' step back to 1/3, and both 5D and 6D land on 3/3.
                                   For Each b In {f.ViewMode1DButton, f.ViewMode4DButton, f.ViewMode4DButton, f.ViewMode4DButton,
                                                  f.ViewMode3DButton, f.ViewMode2DButton, f.ViewMode5DButton, f.ViewMode1DButton, f.ViewMode6DButton}
                                       ' The label is read straight after each click, so each
                                       ' entry is the position that click produced.
                                       b.PerformClick() : oNav.Add(f.LblNav1.Text)
                                   Next
                                   ' Opens the record screen on the current record, 3/3 after the
                                   ' 6D click, and the next step checks that screen.
                                   f.AabARibbonButton.PerformClick()
                               End Sub),
            Ui.On(Of MainForm)(Sub(f)
                                   ' Job 16: the custom build's clear boxes stay hidden in the free edition.
                                   bRec = FormLauncher.EntryWindow.Visible AndAlso Not FormLauncher.EntryWindow.ClearPanel.Visible
                                   Dim o = FormLauncher.EntryWindow.MainSpread
                                   ' The restart below reads these three cells back, and the
                                   ' number comes back formatted as 1,234.
                                   Type(o, 2, 1, "山田 太郎") : Type(o, 8, 1, "2000/01/01") : Type(o, 8, 13, "1234")
                                   ' Cells takes a zero-based row and then a column, so this is
                                   ' the box the restart reads as column 8, row 25 through
                                   ' bXss_GetChk; setting Value ticks it without typing.
                                   o.ActiveSheet.Cells(24, 7).Value = True
                                   ' The age is read before saving, so it comes from the typed
                                   ' birth date alone; because the birthday is the first of the
                                   ' year, the expected age is the current year minus 2000 on any
                                   ' day.
                                   qAge = Cell(FormLauncher.EntryWindow.ActionSpread, 1, 5)
                                   f.SaveButton.PerformClick()
                                   ' This is read after the save, and the assertion only needs the
                                   ' current year somewhere in this cell.
                                   qDte = Cell(FormLauncher.EntryWindow.ActionSpread, 1, 14)
                                   f.SelectAllButton.PerformClick()
                                   ' Opens the history screen from the list, whose selected row
                                   ' becomes the header checked in the next step.
                                   f.AahARibbonButton.PerformClick()
                               End Sub),
            Ui.On(Of MainForm)(Sub(f)
                                   ' The history screen: the list row as its header, above the trial's 10 history rows.
                                   With FormLauncher.HistoryWindow
                                       bHis = .Visible AndAlso .XssAah1.ActiveSheet.RowCount = 10 AndAlso Cell(.XssTop1, 1, 1) = "山田 太郎"
                                       ' Two amounts go in column 7, rows 1 and 2, and column 8 of
                                       ' row 2 then carries their running total: 500 + 250 = 750.
                                       Type(.XssAah1, 7, 1, "500") : Type(.XssAah1, 7, 2, "250") : qSum = Cell(.XssAah1, 8, 2)
                                   End With
                                   f.SelectAllButton.PerformClick()
                               End Sub), Ui.Answer(1))
        Assert.Equal({"1/3", "2/3", "3/3", "3/3", "2/3", "1/3", "3/3", "1/3", "3/3"}, oNav.ToArray())
        Assert.True(bRec) : Assert.True(bHis)
        Assert.Equal("年齢： " & (Now.Year - 2000) & "歳", qAge)
        Assert.Contains(Now.ToString("yyyy"), qDte)
        Assert.Equal("750", qSum)
        ' A stored image and PDF clip, as a conversion leaves them, outlast the next save.
        Clip("UPDATE TblAax SET [qClpImg]='a.png', [qClpPdf]='b.pdf'")
        Dim qTxt As String = "", qNum As String = "", qHis As String = ""
        ' Unlike Fresh, the restart keeps the data saved in the first run.
        TestProgram.Restart(
            Ui.On(Of MainForm)(Sub(f)
                                   ' The edited record was the last of three, so 6D returns to it
                                   ' before the record screen opens.
                                   f.ViewMode6DButton.PerformClick()
                                   f.AabARibbonButton.PerformClick()
                               End Sub),
            Ui.On(Of MainForm)(Sub(f)
                                   qTxt = Cell(FormLauncher.EntryWindow.MainSpread, 2, 1)
                                   ' The number, the date and the check box are joined with spaces
                                   ' so that one assertion covers all three.
                                   qNum = Cell(FormLauncher.EntryWindow.MainSpread, 8, 13) & " " & SpreadHelper.qXss_GetDte(FormLauncher.EntryWindow.MainSpread, 8, 1) &
                                          " " & SpreadHelper.bXss_GetChk(FormLauncher.EntryWindow.MainSpread, 8, 25)
                                   f.AahARibbonButton.PerformClick()
                                   ' The history total comes back as 750 only if both typed rows
                                   ' were saved.
                                   qHis = Cell(FormLauncher.HistoryWindow.XssAah1, 8, 2)
                                   ' This is the save that the clip columns must survive.
                                   f.SaveButton.PerformClick()
                               End Sub))
        Assert.Equal("山田 太郎", qTxt)
        Assert.Equal("1,234 2000/01/01 True", qNum)
        Assert.Equal("750", qHis)
        ' || is SQLite's string concatenation, and the row is found by the name typed earlier.
        Assert.Equal("a.png b.pdf", Clip("SELECT [qClpImg] || ' ' || [qClpPdf] FROM TblAax WHERE [qStr01]='山田 太郎'"))
    End Sub
    ''' <summary>
    ''' Runs one SQL statement against the program's data file through Mono's SQLite provider and
    ''' returns the first column of the first row as text; the file is opened as SQLite even though
    ''' its name ends in .mdb.
    ''' </summary>
    Private Shared Function Clip(qSql As String) As String
        ' The connection and the command are both disposed when the block ends, even if the
        ' statement throws.
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & TestProgram.Dat("kob6x001.mdb")), o As New Mono.Data.Sqlite.SqliteCommand(qSql, c)
            c.Open()
            Return CStr(o.ExecuteScalar())
        End Using
    End Function
    ' Jobs 20-25 and 18's limit in the free edition's one group of 10: one file and several copied,
    ' moved, deleted; a cancelled copy changes nothing; copies and a new file past 10 are refused.
    <Fact>
    Public Sub CustomerFilesAreCopiedMovedDeletedWithinTheTrialLimits()
        TestProgram.Fresh()
        ' oMsg gathers the text of every answered message, and oRows gathers the list's row count
        ' seen at the start of each Main step.
        Dim oMsg As New List(Of String), oRows As New List(Of Integer)
        ' Main reads the row count before it runs its action, so each entry is the count left by
        ' the steps before it.
        Dim Main = Function(a As Action(Of MainForm)) Ui.On(Of MainForm)(Sub(f)
                                                                              oRows.Add(FormLauncher.ListWindow.ResultSpread.ActiveSheet.RowCount)
                                                                              a(f)
                                                                          End Sub)
        ' Flex picks the filter item by its text, which opens the multi-file picker. With Nothing
        ' it ticks every row through the all button; otherwise it ticks the given 1-based row
        ' numbers in column 0 as zero-based rows n - 1.
        Dim Flex = Function(q As String, nRows() As Integer) As Ui.Stp()
                       Return {Main(Sub(f) f.FilterComboBox.SelectedIndex = f.FilterComboBox.Items.ToList().FindIndex(Function(o) o.Text = q)),
                               Ui.On(Of FlexForm)(Sub(f)
                                                      If nRows Is Nothing Then f.BtnAll1.PerformClick()
                                                      ' If(nRows, empty) makes the loop run zero times
                                                      ' when the all button was used.
                                                      For Each n In If(nRows, New Integer() {})
                                                          f.FlexGrid.ActiveSheet.Cells(n - 1, 0).Value = True
                                                      Next
                                                      f.BtnEnt1.PerformClick()
                                                  End Sub)}
                   End Function
        Dim oSteps As New List(Of Ui.Stp)
        ' Every copy below comes from the first record, whose name holds an apostrophe.
        oSteps.AddRange({Ui.On(Of MainForm)(Sub(f)
                                                f.AabARibbonButton.PerformClick()
                                                TestProgram.Type(FormLauncher.EntryWindow.MainSpread, 2, 1, "O'Brien")
                                                f.SaveButton.PerformClick()
                                                f.SelectAllButton.PerformClick()
                                            End Sub),
                         Ui.On(Of MainForm)(Sub(f) f.FileCopyButton.PerformClick()), Ui.Answer(2, oMsg),
                         Main(Sub(f) f.FileCopyButton.PerformClick()), Ui.Answer(1, oMsg), Ui.Answer(1, oMsg)})
        oSteps.AddRange(Flex("複数ファイルコピー", Nothing)) : oSteps.AddRange({Ui.Answer(1, oMsg), Ui.Answer(1, oMsg)})
        oSteps.AddRange(Flex("複数ファイルコピー", Nothing)) : oSteps.AddRange({Ui.Answer(1, oMsg), Ui.Answer(1, oMsg)})
        ' Copying three ticked rows onto eight would make eleven, above the limit of ten, so this
        ' copy is refused with a single answer.
        oSteps.AddRange(Flex("複数ファイルコピー", {1, 2, 3})) : oSteps.Add(Ui.Answer(1, oMsg))
        ' Starting from 8, one copy reaches 9 and another reaches 10. The next copy and the new
        ' record are then refused, and a single delete brings the list back to 9.
        oSteps.AddRange({Main(Sub(f) f.FileCopyButton.PerformClick()), Ui.Answer(1, oMsg), Ui.Answer(1, oMsg),
                         Ui.On(Of MainForm)(Sub(f) f.FileCopyButton.PerformClick()), Ui.Answer(1, oMsg), Ui.Answer(1, oMsg),
                         Main(Sub(f) f.FileCopyButton.PerformClick()), Ui.Answer(1, oMsg),
                         Ui.On(Of MainForm)(Sub(f) f.NewButton.PerformClick()), Ui.Answer(1, oMsg),
                         Main(Sub(f) f.FileDeleteButton.PerformClick()), Ui.Answer(1, oMsg)})
        ' Two ticked deletes take the list from 9 to 7.
        oSteps.AddRange(Flex("複数ファイル削除", {1, 2})) : oSteps.AddRange({Ui.Answer(1, oMsg), Ui.Answer(1, oMsg)})
        ' Moves leave the count at 7; only their completion messages are counted, twice.
        oSteps.AddRange({Main(Sub(f) f.FileMoveButton.PerformClick()), Ui.Answer(1, oMsg), Ui.Answer(1, oMsg)})
        oSteps.AddRange(Flex("複数ファイル移動", {1, 2})) : oSteps.AddRange({Ui.Answer(1, oMsg), Ui.Answer(1, oMsg)})
        Dim qNames As String = ""
        ' Column 2 of rows 1 to 7 holds the name, and every remaining record descends from the
        ' apostrophe record, so all seven must show it.
        oSteps.Add(Main(Sub(f) qNames = String.Join(",", Enumerable.Range(1, 7).Select(Function(n) Cell(FormLauncher.ListWindow.ResultSpread, 2, n)))))
        TestProgram.StartEvr(True, oSteps.ToArray())
        ' There is one entry per Main step, in order: 1 before the first copy; 2, 4 and 8 after
        ' the whole-list copies; 8 after the refused three-row copy; 8 then 10 around the single
        ' copies; 10 after the refused copy and new record; 9 after one delete; 7 after two more;
        ' and 7 through both moves.
        Assert.Equal({1, 2, 4, 8, 8, 10, 10, 9, 7, 7, 7}, oRows.ToArray())
        Assert.Equal(String.Join(",", Enumerable.Repeat("O'Brien", 7)), qNames)
        Assert.Contains(oMsg, Function(q) q.StartsWith("顧客ファイルを 選択分（3行）コピーすると、最大1グループ保存数（10）をこえる"))
        Assert.Contains(oMsg, Function(q) q.StartsWith("顧客ファイルをコピーすると、最大1グループ保存数（10）をこえる"))
        Assert.Contains(oMsg, Function(q) q.Contains("これ以上新規作成できません"))
        Assert.Equal(2, oMsg.FindAll(Function(q) q = "顧客ファイルを 移動しました。").Count)
    End Sub
    ' Job 19 in the free edition (one group): the ribbon's and the list's group buttons are off and
    ' F2 is ignored, so no picker opens and the list stays.
    <Fact>
    Public Sub GroupChangeIsRefusedInTheFreeEdition()
        TestProgram.Fresh()
        ' bOn starts True so the assertion fails if the check never runs, and OrElse means either
        ' enabled button fails it.
        Dim bOn As Boolean = True, nRows As Integer = 0
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f)
                                   f.NewButton.PerformClick()
                                   bOn = f.GroupButton.Enabled OrElse FormLauncher.ListWindow.BtnGrp1.Enabled
                                   f.GroupButton.PerformClick()
                                   ' Calls the form's non-public OnKeyUp through reflection with
                                   ' an F2 event, reaching the key handler without needing
                                   ' keyboard focus.
                                   f.GetType().GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.F2)})
                               End Sub),
            Ui.On(Of MainForm)(Sub(f) nRows = FormLauncher.ListWindow.ResultSpread.ActiveSheet.RowCount))
        Assert.False(bOn)
        ' The count is one starting record plus the new one, so the list is unchanged after the
        ' refused group button and F2.
        Assert.Equal(2, nRows)
    End Sub
    ' Jobs 11, 14's check: leaving an edited record asks to save; cancel stays, yes saves, no drops.
    <Fact>
    Public Sub LeavingAnEditedRecordAsksToSave()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String), oKind As New List(Of String), oTxt As New List(Of String)
        ' Rec stores AppSettings.AaaKind before each action and hands the action the record grid,
        ' so oKind shows which screen each step began on.
        Dim Rec = Function(a As Action(Of MainForm, FarPoint.Win.Spread.FpSpread)) Ui.On(Of MainForm)(Sub(f)
                                                                                                          oKind.Add(AppSettings.AaaKind)
                                                                                                          a(f, FormLauncher.EntryWindow.MainSpread)
                                                                                                      End Sub)
        TestProgram.StartEvr(True,
            Rec(Sub(f, o)
                    f.NewButton.PerformClick() : f.ViewMode1DButton.PerformClick() : f.AabARibbonButton.PerformClick()
                End Sub),
            Rec(Sub(f, o)
                    ' Leaving for the list with an edit pending raises the save prompt. Answer(0)
                    ' cancels it, so the next step still starts on the record screen.
                    Type(o, 2, 1, "Kept") : f.SelectAllButton.PerformClick()
                End Sub), Ui.Answer(0, oMsg),
            Rec(Sub(f, o) f.ViewMode4DButton.PerformClick()), Ui.Answer(1, oMsg),
            Rec(Sub(f, o)
                    ' The previous step's Answer(1) saved the name and let 4D move on to the next
                    ' record. This edit is made there and then dropped by Answer(2).
                    Type(o, 2, 1, "Dropped") : f.SelectAllButton.PerformClick()
                End Sub), Ui.Answer(2, oMsg),
            Rec(Sub(f, o)
                    ' Back on the first record the saved name reads back, and the next record is
                    ' empty because its edit was dropped.
                    f.ViewMode1DButton.PerformClick() : f.AabARibbonButton.PerformClick() : oTxt.Add(Cell(o, 2, 1))
                    f.ViewMode4DButton.PerformClick() : oTxt.Add(Cell(o, 2, 1))
                End Sub))
        ' The kind is aas on the list at the start and the end, and aab on the record screen for
        ' the three steps between: after the cancel, after the save and move, and before leaving
        ' with the drop.
        Assert.Equal({"aas", "aab", "aab", "aab", "aas"}, oKind.ToArray())
        ' Each of the three attempts to leave raised the same prompt.
        Assert.Equal(3, oMsg.FindAll(Function(q) q.StartsWith("現在編集した 顧客のデータが保存されていません。")).Count)
        Assert.Equal({"Kept", ""}, oTxt.ToArray())
    End Sub
End Class
