' Runs a form built on two FarPoint Spread grids: MainSpread holds the record's data, and
' ActionSpread's rows serve as command buttons. Load turns off the shared AppHelpers.b0Evt flag,
' takes the main sheet's data model, styles both grids, formats headers and hides action rows for
' features that are off, then turns the flag back on. Button clicks in either grid reach aAab_Btn
' with 1-based column and row numbers, which calls AppModule routines or opens other forms by key.
' Cell edits and data-model changes set AppSettings.Changed; model changes count only while b0Evt
' is True.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Public Class PersonInfoForm
    ''' <summary>
    ''' Declared WithEvents so oDataModel1_Changed is wired to it; it is set only in Load, so no
    ''' model event is handled before then.
    ''' </summary>
    Private WithEvents oDataModel1 As DefaultSheetDataModel

    Private Sub PersonInfoForm_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Same helper, grid, column count and width setting as the end of aAab_Prp, but with 2 in
        ' place of 1 as the second argument.
        Call SpreadHelper.aXss_ColWidFil(MainSpread, 2, 9, AccessRowExporter.Local.ClipBarcodeWidth)
    End Sub

    Private Sub PersonInfoForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Focus()
    End Sub

    Private Sub PersonInfoForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With the flag False, the styling and formatting below can change the data model without
        ' oDataModel1_Changed flagging the record as edited.
        AppHelpers.b0Evt = False

        ' CType throws InvalidCastException if the active sheet's data model is not a
        ' DefaultSheetDataModel.
        oDataModel1 = CType(MainSpread.ActiveSheet.Models.Data, DefaultSheetDataModel)

        Call aAab_Prp()
        Call AppModule.FormatHeaders(2, Nothing)   'ヘッダー書式設定
        Call aAab_Edi()

        ' Sets the starting active cell in each grid once setup is done, still with events
        ' suppressed.
        Call SpreadHelper.aXss_CelMve(MainSpread, 2, 1, True, False, False)
        Call SpreadHelper.aXss_CelMve(ActionSpread, 1, 2, False, False, False)
        AppHelpers.b0Evt = True
    End Sub

    Private Sub ClearButton_Click(sender As Object, e As EventArgs) Handles ClearButton.Click
        Me.TxtZ011.Text = ""
        Me.TxtZ012.Text = ""
    End Sub

    Private Sub MainSpread_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles MainSpread.ButtonClicked
        With e
            ' Spread indexes are 0-based; adding 1 gives the 1-based numbers aAab_Btn matches on,
            ' e.g. column index 4 becomes 5 and selects nCla 2.
            aAab_Btn("aab1", .Column + 1, .Row + 1)
        End With
    End Sub

    Private Sub MainSpread_Change(sender As Object, e As ChangeEventArgs) Handles MainSpread.Change
        AppSettings.Changed = True

        ' Passes the 1-based row; aAab_AgeYearS recalculates only when it is the age or year row.
        aAab_AgeYearS(e.Row + 1)
    End Sub

    Private Sub MainSpread_ColumnWidthChanged(sender As Object, e As ColumnWidthChangedEventArgs) Handles MainSpread.ColumnWidthChanged
        Call SpreadHelper.aXss_ColWidAdj(MainSpread)
    End Sub

    Private Sub MainSpread_EditModeOff(sender As Object, e As EventArgs) Handles MainSpread.EditModeOff
        ' The editing control exists per edit session, so the handler is removed here and added
        ' again in EditModeOn, keeping one subscription at a time.
        RemoveHandler MainSpread.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub MainSpread_EditModeOn(sender As Object, e As EventArgs) Handles MainSpread.EditModeOn
        AddHandler MainSpread.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub MainSpread_PrintPreviewShowing(sender As Object, e As PrintPreviewShowingEventArgs) Handles MainSpread.PrintPreviewShowing
        With e.PreviewDialog
            .Icon = Me.Icon
            .WindowState = FormWindowState.Maximized
        End With
    End Sub

    Private Sub MainSpread_SubEditorOpening(sender As Object, e As SubEditorOpeningEventArgs) Handles MainSpread.SubEditorOpening
        With MainSpread.ActiveSheet
            If TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is FarPoint.Win.Spread.CellType.TextCellType _
                    Or TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType Then
                'テキストボックスのﾀｲﾌﾟはF2キーを押されそれを引き継いでしまう。
                e.Cancel = True  'エディットモードにしないが、キーボード入力は有効である。
            End If
        End With
    End Sub

    Private Sub ActionSpread_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles ActionSpread.ButtonClicked
        With e
            aAab_Btn("aab2", .Column + 1, .Row + 1)
        End With
    End Sub

    Private Sub aAab_AgeYearS(nRow As Integer)
        Dim nCla As Integer = 0

        ' A group value of 0 falls back to 1, so Headers is always indexed with at least 1.
        nCla = AppHelpers.o0GrpA(AppModule.Account.nGrpNow).nCla
        If nCla = 0 Then nCla = 1

        Select Case nRow
            ' Header row numbers are compared against the 1-based row passed from
            ' MainSpread_Change.
            Case AccessRowExporter.Headers(nCla).nHedAge, AccessRowExporter.Headers(nCla).nHedYearS
                Call AppModule.aZzc_AgeYearS()
        End Select

    End Sub

    Private Sub aAab_Btn(ByVal qXss As String, ByVal nCol As Integer, ByVal nRow As Integer)
        Dim nCla As Integer = 0

        Select Case qXss
            Case "aab1"
                Select Case nCol
                    ' Columns 4, 5 and 6 map to nCla 1, 2 and 3; clicks in any other column do
                    ' nothing.
                    Case 4 To 6
                        Select Case nCol
                            Case 4 : nCla = 1
                            Case 5 : nCla = 2
                            Case 6 : nCla = 3
                            Case Else
                                Exit Sub
                        End Select

                        Call AppModule.HandleMasterAction(MainSpread, nCla, 2, nRow)
                End Select

            Case "aab2"
                ' Action rows are 1-based; rows with no case here (such as 1, 5, 6 and 14) do
                ' nothing when clicked.
                Select Case nRow
                    Case 2 : Call AppModule.aZzc_AabImgSet()  '画像設定
                    Case 3 : Call AppModule.aZzc_AabImgCls()  '画像消去
                    Case 4 : Call AppModule.aZzc_AabImgDsp()  '画像表示
                    Case 7 : Call AppModule.aZzc_ZipAdr(1, 1) '郵便番号①→住所
                    Case 8 : Call AppModule.aZzc_ZipAdr(1, 2) '住所①→郵便番号
                    Case 9 : Call AppModule.aZzc_ZipAdr(2, 1) '郵便番号②→住所
                    Case 10 : Call AppModule.aZzc_ZipAdr(2, 2)    '住所②→郵便番号
                    Case 11 : Call AppModule.SendMail()   'メール起動
                    Case 12 : Call FormLauncher.ShowFormByKey("mlx1") '独自メーラー
                    Case 13 : Call AppModule.OpenWebsite()   'ﾌﾞﾗｳｻﾞｰ起動
                    Case 15 : Call FormLauncher.ShowFormByKey("obo1")   '覚書入力
                    Case 16 : Call FormLauncher.ShowFormByKey("xpd1")   '拡張入力
                    Case 17 : Call FormLauncher.ShowFormByKey("img1")   '画像管理
                    Case 18 : Call FormLauncher.ShowFormByKey("pdf1")   'PDF管理
                    Case 19 : Call AppModule.aZzc_Map()   '地図表示
                    Case 20 : Call FormLauncher.ShowFormByKey("bcd1") 'バーコード表示
                End Select
        End Select

    End Sub

    Private Sub aAab_Edi()
        Dim nRow As Integer = 0

        ' Rows() is 0-based, so the loops take 1-based numbers minus 1, while later lines index
        ' directly: Rows(10) is row 11 (mail), Rows(16) is row 17 (image management), Rows(19) is
        ' row 20 (barcode), matching the cases in aAab_Btn.
        With ActionSpread.ActiveSheet

            If AppModule.FeatureFlags.bAgeYearS = False Then
                ' Rows 5 and 6 are shown only when the age/year feature is on.
                For nRow = 5 To 6
                    .Rows(nRow - 1).Visible = False
                Next
            End If

            If AppModule.FeatureFlags.bZipAdr = False Then
                ' Rows 7 to 10 are the four postal-code/address conversion commands.
                For nRow = 7 To 10
                    .Rows(nRow - 1).Visible = False
                Next
            End If

            If AppModule.FeatureFlags.Mail = False Then .Rows(10).Visible = False
            If AppModule.FeatureFlags.MailList = False Then .Rows(11).Visible = False
            If AppModule.FeatureFlags.Browse = False Then .Rows(12).Visible = False

            '画像管理はmaxテーブルの件数を見て非表示にする
            If AppModule.o1Max.nImgS = 0 Then
                .Rows(16).Visible = False
            End If

            'PDF管理はmaxテーブルの件数を見て非表示にする
            If AppModule.o1Max.nPdfS = 0 Then .Rows(17).Visible = False

            If AppModule.FeatureFlags.bMap = False Then .Rows(18).Visible = False

            If AppModule.FeatureFlags.Barcode = False Then .Rows(19).Visible = False

        End With
    End Sub

    Private Sub aAab_Prp()
        Dim nCol As Integer = 0
        Dim nRow As Integer = 0

        Call SpreadHelper.aXss_Ini(MainSpread, 1, True, True, True, False, True, False, False)
        Call SpreadHelper.aXss_Ini(ActionSpread, 1, True, True, True, False, False, False, False)

        Call AppModule.ClearSpreadColors(MainSpread, 1, 1)
        Call AppModule.ClearSpreadColors(ActionSpread, 1, 1)

        With MainSpread
            .Dock = DockStyle.Fill
            ' The second argument is the column number passed to the helper; the MainSpread calls
            ' here use columns 1, 3 and 9.
            Call SpreadHelper.aXss_Clr(MainSpread, 1, -1, Color.White, Color.FromArgb(0, 64, 0))
            Call SpreadHelper.aXss_Clr(MainSpread, 3, -1, Color.White, Color.Indigo)

            ' Column index 6 (the seventh column) gets three colour bands of 12 rows each: rows
            ' 0–11, 12–23 and 24–35.
            nCol = 6
            With .ActiveSheet.Cells(0, nCol, 11, nCol)
                .ForeColor = Color.White
                .BackColor = Color.FromArgb(80, 80, 0)
            End With
            With .ActiveSheet.Cells(12, nCol, 23, nCol)
                .ForeColor = Color.White
                .BackColor = Color.FromArgb(64, 0, 0)
            End With
            With .ActiveSheet.Cells(24, nCol, 35, nCol)
                .ForeColor = Color.White
                .BackColor = Color.FromArgb(0, 0, 64)
            End With

            Call SpreadHelper.aXss_Clr(MainSpread, 9, -1, Color.White, Color.Indigo)

            '月末の書式問題への対応
            For nRow = 1 To 12
                ' Applied once per row, rows 1 to 12, rather than in a single call.
                Call SpreadHelper.aXss_FmtDte(MainSpread, 8, nRow, True, False)
            Next

            Call SpreadHelper.aXss_RowAlternation(MainSpread, AppSettings.EditColor1, AppSettings.EditColor2)
        End With

        With ActionSpread
            .Dock = DockStyle.Fill
            ' Colours ActionSpread rows 1, 5, 6 and 14 apart from the others.
            Call SpreadHelper.aXss_Clr(ActionSpread, 1, 1, Color.Black, Color.Honeydew)
            Call SpreadHelper.aXss_Clr(ActionSpread, 1, 5, Color.Ivory, Color.Green)
            Call SpreadHelper.aXss_Clr(ActionSpread, 1, 6, Color.Ivory, Color.DarkGreen)
            Call SpreadHelper.aXss_Clr(ActionSpread, 1, 14, Color.Ivory, Color.OliveDrab)
        End With

        ' Same call as in PersonInfoForm_Disposed but with 1 as the second argument.
        Call SpreadHelper.aXss_ColWidFil(MainSpread, 1, 9, AccessRowExporter.Local.ClipBarcodeWidth)

        ' ClearPanel is resized to 480 and shown only when the customer index is "x10"; for any
        ' other value it keeps its designer settings.
        Select Case AppHelpers.o0Xsv.qCstIdx
            Case "x10"
                With ClearPanel
                    .Width = 480
                    .Visible = True
                End With
        End Select
    End Sub

    Private Sub oDataModel1_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetDataModelEventArgs) Handles oDataModel1.Changed
        ' b0Evt is False during Load, so only changes made after setup mark the record changed and
        ' call aXss_DelCpyPst.
        If AppHelpers.b0Evt = True Then
            AppSettings.Changed = True
            Call SpreadHelper.aXss_DelCpyPst(MainSpread)
        End If
    End Sub

End Class
