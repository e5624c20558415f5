Imports System.Windows.Forms
Imports CustomerFiles
Imports Ui = CustomerFiles.Tests.Ui

''' <summary>
''' Each test works one ribbon feature from the record screen. The helpers build file-dialog steps
''' and optional-message steps, make a test image, and read the list's key cell.
''' </summary>
Public Class G4Tests
    ''' <summary>Picks a file in the open file dialog (Mono's own dialog form) and presses its Open button.</summary>
    Private Shared Function PickFile(q As String) As Ui.Stp
        ' Match ignores the form it is given and searches all open forms, so oDia carries the
        ' dialog it found over to Act.
        Dim oDia As Form = Nothing
        Return New Ui.Stp With {
            .Name = "file dialog",
            .Match = Function(f)
                         ' LastOrDefault takes the most recently opened visible form with that
                         ' type name.
                         oDia = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(o) o.Visible AndAlso o.GetType().Name = "DialogForm")
                         Return oDia IsNot Nothing
                     End Function,
            .Act = Sub(f)
                       Dim oAll = All(oDia)
                       ' The editable drop-down combo is the file name box, and the path typed
                       ' there is opened by the button whose text contains Open.
                       oAll.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = q
                       oAll.OfType(Of Button).First(Function(b) b.Text.Contains("Open")).PerformClick()
                   End Sub}
    End Function

    ''' <summary>
    ''' Returns the control and all of its descendants, depth first, starting with the control
    ''' itself.
    ''' </summary>
    Private Shared Function All(c As Control) As List(Of Control)
        Dim o As New List(Of Control) From {c}
        For Each x As Control In c.Controls
            o.AddRange(All(x))
        Next
        Return o
    End Function

    ''' <summary>
    ''' Writes a 40 by 30 red PNG into the temp folder under the given name and returns its full
    ''' path.
    ''' </summary>
    Private Shared Function Png(q As String) As String
        Dim qPth = Path.Combine(Path.GetTempPath(), q)
        Using o As New Drawing.Bitmap(40, 30)
            Drawing.Graphics.FromImage(o).Clear(Drawing.Color.Red)
            o.Save(qPth, Drawing.Imaging.ImageFormat.Png)
        End Using
        Return qPth
    End Function

    Private Shared Function Idz() As String
        ' Reads row 0, column 84 of the list sheet, the text the image file name starts with.
        Return FormLauncher.ListWindow.ResultSpread.ActiveSheet.GetText(0, 84)
    End Function

    Private Shared Function AabMode() As Ui.Stp
        ' Switches the main form straight to mode aab, the same kind value the record screen
        ' reports.
        Return Ui.On(Of MainForm)(Sub(f) f.SetMode("aab"))
    End Function

    ' Jobs 54-56: the photo is set (resized copy img\<id>_00.png, shown in the side panel), shown
    ' through the opener, and cleared after the confirmation.
    <Fact>
    Public Sub PhotoIsSetShownAndCleared()
        TestProgram.Fresh()
        Dim qSrc = Png("g4photo.png")
        Dim qImg As String = "", bSet As Boolean, bShown As Boolean, bCleared As Boolean
        Dim oMsg As New List(Of String)
        TestProgram.StartEvr(True, AabMode(),
            Ui.On(Of MainForm)(Sub(f) f.ImsDRibbonButton.PerformClick()),
            PickFile(qSrc),
            Ui.On(Of MainForm)(Sub(f)
                                   qImg = Path.Combine(TestProgram.Folder, "img", Idz() & "_00.png")
                                   ' The photo counts as set when the copy exists under img and
                                   ' the side panel's first cell holds a value.
                                   bSet = File.Exists(qImg) AndAlso FormLauncher.EntryWindow.ActionSpread.ActiveSheet.GetValue(0, 0) IsNot Nothing
                                   f.ImdDRibbonButton.PerformClick()
                               End Sub),
            Ui.On(Of MainForm)(Sub(f)
                                   ' Clearing asks first: the next Answer(1) confirms it, and the
                                   ' last step then finds the copy gone.
                                   f.ImcDRibbonButton.PerformClick()
                               End Sub),
            Ui.Answer(1, oMsg),
            Ui.On(Of MainForm)(Sub(f) bCleared = Not File.Exists(qImg)))
        ' The opener log is read once the run has finished, so the show step is checked only after
        ' all steps are done.
        bShown = TestProgram.Opened("_00.png").Contains("_00.png")
        Assert.True(bSet, "set")
        Assert.True(bShown, "shown: " & TestProgram.Opened("_00.png"))
        Assert.True(bCleared, "cleared")
    End Sub

    ' Jobs 52, 53, 57-59: the free edition has no moves (FeatureFlags.Move) and keeps no image or
    ' PDF lists (o1Max.nImgS/nPdfS 0), so their buttons stay off while the memo's is on.
    <Fact>
    Public Sub FreeEditionLeavesImageAndPdfManagersOff()
        TestProgram.Fresh()
        ' Each flag starts at the value its assertion rejects.
        Dim bImg As Boolean = True, bPdf As Boolean = True, bObo As Boolean = False
        Dim bMvm As Boolean = True, bMvh As Boolean = True
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f)
                                   ' The move buttons are read on the list, before AabMode; the
                                   ' manager buttons are read after it.
                                   bMvm = f.MvmSRibbonButton.Enabled
                                   bMvh = f.MvhSRibbonButton.Enabled
                               End Sub),
            AabMode(),
            Ui.On(Of MainForm)(Sub(f)
                                   bImg = f.ImgMRibbonButton.Enabled
                                   bPdf = f.PdfMRibbonButton.Enabled
                                   bObo = f.OboMRibbonButton.Enabled
                               End Sub))
        Assert.False(bImg, "image manager")
        Assert.False(bPdf, "PDF manager")
        Assert.True(bObo, "memo")
        Assert.False(bMvm, "master move")
        Assert.False(bMvh, "item move")
    End Sub

    ' Job 60: with no barcode item set, the barcode window refuses and closes.
    <Fact>
    Public Sub BarcodeWithoutBarcodeItemIsRefused()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        TestProgram.StartEvr(True, AabMode(),
            Ui.On(Of MainForm)(Sub(f) f.BcdDRibbonButton.PerformClick()),
            Ui.Answer(1, oMsg),
            Ui.On(Of MainForm)(Sub(f) f.Focus()))
        Assert.StartsWith("バーコード項目が設定されていません。", oMsg(0))
    End Sub

    ''' <summary>Answers a message box with OK if one is up, else goes on (a completion message may be turned off).</summary>
    Private Shared Function AnswerIfAny(oText As List(Of String)) As Ui.Stp
        ' The step matches whichever comes first, a message dialog or the main window. On the main
        ' window it does nothing, so the run goes on either way.
        Return New Ui.Stp With {
            .Name = "message or main window",
            .Match = Function(f) TypeOf f Is MessageDialog OrElse TypeOf f Is MainForm,
            .Act = Sub(f)
                       If TypeOf f Is MessageDialog Then
                           ' The label's text is kept before BtnYes1 closes the dialog.
                           oText.Add(DirectCast(f, MessageDialog).LblMsg1.Text)
                           DirectCast(f, MessageDialog).BtnYes1.PerformClick()
                       End If
                   End Sub}
    End Function

    ' Jobs 49-51: a call before any master is refused; two values registered from the record grid
    ' are listed in the master editor, and the one picked there is written into the cell.
    <Fact>
    Public Sub MastersAreRegisteredEditedAndRecalled()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        Dim nRows As Integer = 0, qVal As String = ""
        ' The grid is fetched afresh on each call rather than held from before the run started.
        Dim oGrid = Function() FormLauncher.EntryWindow.MainSpread
        TestProgram.StartEvr(True, AabMode(),
            Ui.On(Of MainForm)(Sub(f) Press(oGrid(), 0, 3)),
            Ui.Answer(1, oMsg),
            Ui.On(Of MainForm)(Sub(f)
                                   ' Column 1 of row 0 gets a value, and the press on column 4
                                   ' registers it; the next step registers a second value the same
                                   ' way.
                                   oGrid().ActiveSheet.SetText(0, 1, "法人")
                                   Press(oGrid(), 0, 4)
                               End Sub),
            AnswerIfAny(oMsg),
            Ui.On(Of MainForm)(Sub(f)
                                   oGrid().ActiveSheet.SetText(0, 1, "個人")
                                   Press(oGrid(), 0, 4)
                               End Sub),
            AnswerIfAny(oMsg),
            Ui.On(Of MainForm)(Sub(f) Press(oGrid(), 0, 5)),
            Ui.On(Of MasterForm)(Sub(f)
                                     ' Counts the master rows whose column 1 is not empty, so the
                                     ' two registered values give 2.
                                     nRows = Enumerable.Range(0, f.MasterSpread.ActiveSheet.RowCount).Count(Function(r) f.MasterSpread.ActiveSheet.GetText(r, 1) <> "")
                                     f.BtnClo1.PerformClick()
                                 End Sub),
            Ui.On(Of MainForm)(Sub(f)
                                   oGrid().ActiveSheet.SetText(0, 1, "")
                                   ' With the cell cleared and a master now present, the same
                                   ' press that was refused at the start opens the master editor.
                                   Press(oGrid(), 0, 3)
                               End Sub),
            Ui.On(Of MasterForm)(Sub(f)
                                     f.MasterSpread.ActiveSheet.SetActiveCell(1, 1)
                                     ' Picking sheet row 1 and pressing Enter writes that value
                                     ' into the cell, and the assertion expects the first
                                     ' registered value there.
                                     f.BtnEnt1.PerformClick()
                                 End Sub),
            Ui.On(Of MainForm)(Sub(f)
                                   qVal = oGrid().ActiveSheet.GetText(0, 1)
                                   f.SaveButton.PerformClick()
                               End Sub),
            AnswerIfAny(oMsg))
        ' oMsg(0) is the first refusal, made before any master existed.
        Assert.Equal("マスター呼出する 顧客分類 のデータがありません。", oMsg(0))
        Assert.Equal(2, nRows)
        Assert.Equal("法人", qVal)
    End Sub

    ' Job 60: once 項目設定 names the customer code as the barcode item, the barcode window draws
    ' the record's code (no postal code given, so the postal barcode stays empty).
    <Fact>
    Public Sub BarcodeShowsTheRecordsCode()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        Dim nImg As Integer = -1, qCode As String = ""
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f) f.SetupHeaderButton.PerformClick()),
            Ui.On(Of ItemSettingsForm)(Sub(f)
                                           ' Sets the combo cell at column 1, row 3 of the
                                           ' settings grid to index 3, then saves the settings.
                                           SpreadHelper.aXss_SetCboIdx(f.XssGen1, 1, 3, 3)
                                           f.BtnSve1.PerformClick()
                                       End Sub),
            Ui.Answer(1, oMsg),
            Ui.On(Of ItemSettingsForm)(Sub(f) f.BtnClo1.PerformClick()),
            AabMode(),
            Ui.On(Of MainForm)(Sub(f)
                                   ' Zero-based row 1, column 1 of the record grid, whose text the
                                   ' barcode window then shows.
                                   FormLauncher.EntryWindow.MainSpread.ActiveSheet.SetText(1, 1, "12345670")
                                   f.SaveButton.PerformClick()
                               End Sub),
            AnswerIfAny(oMsg),
            Ui.On(Of MainForm)(Sub(f)
                                   f.BcdDRibbonButton.PerformClick()
                               End Sub),
            Ui.On(Of BarcodeForm)(Sub(f)
                                      qCode = f.BarcodeSpread.ActiveSheet.GetText(0, 0)
                                      ' Range(4, 7) covers sheet rows 4 to 10. At least 6 of those
                                      ' 7 must hold an image, which leaves room for the empty
                                      ' postal barcode.
                                      nImg = Enumerable.Range(4, 7).Count(Function(r) f.BarcodeSpread.ActiveSheet.GetValue(r, 0) IsNot Nothing)
                                      f.BtnClo1.PerformClick()
                                  End Sub),
            AnswerIfAny(oMsg))
        Assert.Equal("12345670", qCode)
        Assert.True(nImg >= 6, nImg & " barcodes drawn")
    End Sub

    ' Job 61: the memo typed in 覚書入力 is saved with the record and back at the next start.
    <Fact>
    Public Sub MemoIsSavedWithTheRecord()
        TestProgram.Fresh()
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f)
                                   f.SetMode("aab")
                                   f.OboMRibbonButton.PerformClick()
                               End Sub),
            Ui.On(Of ObjectForm)(Sub(f)
                                     f.MemoTextBox1.Text = "初回訪問"
                                     f.MemoTextBox2.Text = "見積送付済"
                                     ' Enter confirms both boxes, and the save in the next step
                                     ' stores them with the record.
                                     f.BtnEnt1.PerformClick()
                                 End Sub),
            Ui.On(Of MainForm)(Sub(f) f.SaveButton.PerformClick()))
        Dim q As String = ""
        ' The restart reads both memo boxes of the record screen, joined with a slash.
        TestProgram.Restart(AabMode(), Ui.On(Of MainForm)(Sub(f) q = FormLauncher.EntryWindow.TxtObo1.Text & "/" & FormLauncher.EntryWindow.TxtObo2.Text))
        Assert.Equal("初回訪問/見積送付済", q)
    End Sub

    ' Job 62: extension items typed in 拡張入力 are saved with the record.
    <Fact>
    Public Sub ExtensionItemsAreSavedWithTheRecord()
        TestProgram.Fresh()
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f)
                                   f.SetMode("aab")
                                   f.ExtMRibbonButton.PerformClick()
                               End Sub),
            Ui.On(Of ExportForm)(Sub(f)
                                     ' One is subtracted from z1ColXpdStr to get the zero-based
                                     ' column, and rows 0 and 1 hold the two items.
                                     f.ExpandGrid.ActiveSheet.SetText(0, AppSettings.z1ColXpdStr - 1, "紹介者A")
                                     f.ExpandGrid.ActiveSheet.SetText(1, AppSettings.z1ColXpdStr - 1, "紹介者B")
                                     f.BtnEnt1.PerformClick()
                                 End Sub),
            Ui.On(Of MainForm)(Sub(f) f.SaveButton.PerformClick()))
        Dim q As String = ""
        TestProgram.Restart(AabMode(), Ui.On(Of MainForm)(Sub(f) q = FormLauncher.EntryWindow.ExtTextBox.Text))
        ' The text box lists the items one per line, and StartsWith allows further lines after
        ' them.
        Assert.StartsWith("紹介者A" & vbCrLf & "紹介者B", q)
    End Sub

    ' Job 48: a replacement in 一覧変更 is saved into the list.
    <Fact>
    Public Sub BulkListReplaceIsSaved()
        TestProgram.Fresh()
        Dim oMsg As New List(Of String)
        Dim q As String = ""
        TestProgram.StartEvr(True,
            Ui.On(Of MainForm)(Sub(f) f.ChgFRibbonButton.PerformClick()),
            Ui.On(Of ChangeForm)(Sub(f)
                                     ' An empty find text is refused with the first message.
                                     f.FindTextBox.Text = ""
                                     f.BtnRpl1.PerformClick()
                                 End Sub),
            Ui.Answer(1, oMsg),
            Ui.On(Of ChangeForm)(Sub(f)
                                     ' Row 0, column 1 gets a text containing the find term, so
                                     ' exactly one row is replaced, as the second message reports.
                                     f.ChangeGrid.ActiveSheet.SetText(0, 1, "山田太郎")
                                     f.FindTextBox.Text = "山田"
                                     f.ReplaceTextBox.Text = "川田"
                                     f.BtnRpl1.PerformClick()
                                 End Sub),
            Ui.Answer(1, oMsg),
            Ui.On(Of ChangeForm)(Sub(f) f.BtnSve1.PerformClick()),
            Ui.On(Of MainForm)(Sub(f) q = FormLauncher.ListWindow.ResultSpread.ActiveSheet.GetText(0, 1)))
        Assert.Equal({"置換項目と検索文字を指定してください。", "1行 置換しました。"}, oMsg.ToArray())
        ' BtnSve1 wrote the change back, so the list's row 0, column 1 reads with 川田 in place of
        ' 山田.
        Assert.Equal("川田太郎", q)
    End Sub
End Class
