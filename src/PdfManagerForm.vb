''' <summary>
''' Keeps up to o1Max.nPdfS PDFs for the record selected in FormLauncher.ListWindow.ResultSpread.
''' Each row maps to one PDF file, and the descriptions are kept in one TSV file for that record.
''' </summary>
Public Class PdfManagerForm

    '画面ヘッダー
    Const z2FrmTtl As String = "PDF管理"
    '画面メッセージ
    Const z2FrmMsg As String = "　PDFを複数管理できます。"

    'システムオブジェクト
    Private WithEvents oDataModel1 As FarPoint.Win.Spread.Model.DefaultSheetDataModel

#Region "Form Event"

    '***************************************************
    '　フォームイベント
    '***************************************************

    '----------------------------------------
    Private Sub PdfManagerForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        '----------------------------------------
        Me.Focus()

        ' 処理
        Call aPdf_SetDat()
    End Sub

    '----------------------------------------
    Private Sub PdfManagerForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '----------------------------------------
        AppHelpers.b0Evt = False

        ' CType throws InvalidCastException if the active sheet's data model is not a
        ' DefaultSheetDataModel. Assigning it to the WithEvents field is what connects
        ' oDataModel1_Changed to that model.
        Me.oDataModel1 = CType(Me.XssPdf1.ActiveSheet.Models.Data, FarPoint.Win.Spread.Model.DefaultSheetDataModel)

        ' Form
        Call AppHelpers.a_FrmHid(Me, True)

        ' 初期処理
        Call aPdf_Prp()

    End Sub

    '----------------------------------------
    Private Sub PdfManagerForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        '----------------------------------------

        ' データ設定
        Call aPdf_SetCon()

        ' Form
        Call AppHelpers.a_FrmCtr(Me, False)
        ' Shown fires after Load, so by this point aPdf_Prp has sized the sheet and aPdf_SetCon
        ' has just filled it. Moving the cell only now means it lands on a sheet that already
        ' holds the loaded descriptions and check marks.
        Call SpreadHelper.aXss_CelMve(Me.XssPdf1, 2, 1, True, False, False)

        ' カーソル
        Me.Cursor = Cursors.Default
        ' b0Evt was set to False at the start of Load and becomes True only here. The flag is
        ' therefore False for the whole of the Load and Shown setup.
        AppHelpers.b0Evt = True
    End Sub

#End Region

#Region "Control Event"

    '***************************************************
    '　コントロールイベント
    '***************************************************

    '----------------------------------------
    Private Sub BtnClo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClo1.Click
        '----------------------------------------
        Me.Close()
    End Sub

    '----------------------------------------
    Private Sub BtnHlp1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHlp1.Click
        '----------------------------------------
        Call AppModule.ShowHelp(Me, "pdf1")
    End Sub

    '----------------------------------------
    Private Sub XssPdf1_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles XssPdf1.ButtonClicked
        '----------------------------------------
        With e
            ' Spread reports 0-based Column and Row, and aPdf_Btn and the file-name helpers work
            ' 1-based. For example, a button in Column 2, Row 0 becomes aPdf_Btn(3, 1), which sets
            ' the PDF for row 1.
            Call aPdf_Btn(.Column + 1, .Row + 1)
        End With
    End Sub

    '----------------------------------------
    Private Sub XssPdf1_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles XssPdf1.ColumnWidthChanged
        '----------------------------------------
        Call SpreadHelper.aXss_ColWidAdj(Me.XssPdf1)
    End Sub

    '----------------------------------------
    Private Sub XssPdf1_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles XssPdf1.EditModeOff
        '----------------------------------------
        ' イベント解除
        RemoveHandler XssPdf1.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    '----------------------------------------
    Private Sub XssPdf1_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles XssPdf1.EditModeOn
        '----------------------------------------
        ' イベント追加
        AddHandler Me.XssPdf1.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    '----------------------------------------
    Private Sub XssPdf1_SubEditorOpening(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles XssPdf1.SubEditorOpening
        '----------------------------------------

        ' TAG
        With Me.XssPdf1.ActiveSheet
            ' The test uses the sheet's active cell rather than the cell carried in e. Both cell
            ' types are checked with Or, so both GetCellType calls always run.
            If (TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is FarPoint.Win.Spread.CellType.TextCellType Or
                TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType) Then
                ' Cancelling stops the sub-editor from opening on text cells. Cells of any other
                ' type open their sub-editor as usual.
                e.Cancel = True
            End If
        End With

    End Sub

#End Region

#Region "Procedure"

    '***************************************************
    'ローカルプロシージャ
    '***************************************************

    '----------------------------------------
    Private Sub aPdf_Btn(ByVal nCol As Integer, ByVal nRow As Integer)
        '----------------------------------------

        Select Case nCol

            ' Only columns 3, 4 and 5 carry actions. A click in any other column matches no Case
            ' and does nothing.
            Case 3
                ' PDF設定
                Call aPdf_PdfSet(nRow)

            ' Delete removes the PDF file for that row, then clears the row's check mark and
            ' description.
            Case 4
                ' PDF消去
                Call aPdf_PdfDel(nRow)

            ' Display opens the row's PDF only if the file exists.
            Case 5
                ' PDF表示
                Call aPdf_PdfDsp(nRow)

        End Select
    End Sub

    '----------------------------------------
    Private Sub aPdf_PdfDel(ByVal nRow As Integer)
        '----------------------------------------

        ' 局所宣言
        Dim n0Ern As Integer = 0
        Dim s0Ern As String = ""
        Dim sFilNme As String = ""

        ' メッセージボックス
        AppHelpers.q0Msg = nRow.ToString & "行目のPDFを消去します。" & vbCrLf & vbCrLf & "消去してよろしいですか？"
        ' The delete goes ahead only when the dialog returns 1. Any other result leaves both the
        ' file and the row unchanged.
        AppHelpers.q0Ttl = "■ PDF消去 ■"

        ' 否の時
        If Not MessageDialog.n_MsgBox(2, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True) = 1 Then Exit Sub

        ' ファイル名
        sFilNme = qPdf_FilNmePdf(nRow)

        ' 存在
        If AppHelpers.b_FilDel(sFilNme, n0Ern, s0Ern) Then
            ' チェック
            Call SpreadHelper.aXss_SetChk(Me.XssPdf1, 1, nRow, False)
            ' PDF説明
            Call SpreadHelper.aXss_SetTxt(Me.XssPdf1, 2, nRow, "")

        Else
            ' エラー
            AppHelpers.q0Msg = "ファイルエラーです。" & vbCrLf & vbCrLf &
                    "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf &
                    "エラー内容(" & n0Ern.ToString & ")： " & s0Ern
            ' This branch runs when b_FilDel returns False. The check mark and description stay as
            ' they were, and the n0Ern and s0Ern that b_FilDel filled in are shown to the user.
            AppHelpers.q0Ttl = "■ ファイルエラー ■"
            AppHelpers.n0Dmy = MessageDialog.n_MsgBox(4, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
        End If

    End Sub

    '----------------------------------------
    Private Sub aPdf_PdfDsp(ByVal nRow As Integer)
        '----------------------------------------

        ' 局所宣言
        Dim bDir As Boolean = False
        Dim sFilNme As String = ""
        ' ファイル名
        sFilNme = qPdf_FilNmePdf(nRow)
        Dim n0Ern As Integer = 0
        Dim s0Ern As String = ""

        ' 存在
        If AppHelpers.b_Dir1(sFilNme, bDir, n0Ern, s0Ern) Then
            ' The file is opened only when b_Dir1 succeeds and sets bDir to True. If b_Dir1 itself
            ' returns False, no message is shown at all.
            If bDir Then
                Try
                    ' A False result from b_UrlExe is turned into an exception carrying q0Dmy.
                    ' That way a failed launch and a thrown error both reach the same Catch and
                    ' the same message.
                    If Not MessageDialog.b_UrlExe(sFilNme, "", n0Dmy, q0Dmy) Then Throw New Exception(q0Dmy)
                Catch oEx As Exception
                    ' Inside a Visual Basic Catch block, the Err object is filled from the caught
                    ' exception. So .Description carries the exception message, which is q0Dmy
                    ' when b_UrlExe failed.
                    With Err()
                        ' エラー
                        AppHelpers.q0Msg = "PDF表示エラーです。" & vbCrLf & vbCrLf &
                                "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf &
                                "エラー内容(" & .Number.ToString & ")： " & .Description & vbCrLf & vbCrLf &
                                "エラー内容をご確認ください。"
                        AppHelpers.q0Ttl = "■ PDF表示エラー ■"
                        AppHelpers.n0Dmy = MessageDialog.n_MsgBox(4, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                    End With
                End Try
            Else
                ' なし
                AppHelpers.q0Msg = "PDFがありません。"
                ' This branch runs when b_Dir1 succeeded but reported through bDir that there is
                ' no file at the row's path.
                AppHelpers.q0Ttl = "■ PDF非存在 ■"
                AppHelpers.n0Dmy = MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
            End If
        End If

    End Sub

    '----------------------------------------
    Private Sub aPdf_PdfSet(ByVal nRow As Integer)
        '----------------------------------------

        ' 局所宣言
        Dim n0Ern As Integer = 0
        Dim s0Ern As String = ""
        Dim sFilNme As String = ""
        Dim sPdfPrn As String = ""
        Dim sPdfPth As String = ""

        ' ダイアログ選択
        Static qFolDio As String = AccessRowExporter.Local.FolderPath
        ' A Static local keeps its value between calls. It starts from
        ' AccessRowExporter.Local.FolderPath, and after that it follows the last folder a PDF was
        ' picked from.
        If Not AppHelpers.b_DiaFilOpn(31, qFolDio, sPdfPth, sPdfPth, False, "") Then Exit Sub

        ' ファイル名
        sFilNme = qPdf_FilNmePdf(nRow)

        ' エラー
        If Not AppHelpers.b_FilCpy(True, sPdfPth, sFilNme, n0Ern, s0Ern) Then
            ' If the copy fails, the method shows the error and exits before the check mark is
            ' set. A row is therefore checked only after its file has actually been copied into
            ' place.
            AppHelpers.q0Msg = "ファイルエラーです。" & vbCrLf & vbCrLf &
                    "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf &
                    "エラー内容(" & n0Ern.ToString & ")： " & s0Ern
            AppHelpers.q0Ttl = "■ ファイルエラー ■"
            AppHelpers.n0Dmy = MessageDialog.n_MsgBox(4, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
            ' Exiting here also leaves qFolDio unchanged, so the next dialog still opens at the
            ' previous folder.
            Exit Sub
        End If

        ' チェック
        Call SpreadHelper.aXss_SetChk(Me.XssPdf1, 1, nRow, True)

        ' フォルダ
        AppHelpers.b0Dmy = AppHelpers.b_FilDiv(sPdfPth, sPdfPrn, "", "", "", 0, "")
        ' sPdfPrn comes from b_FilDiv splitting the picked path, and its Boolean result goes to
        ' b0Dmy.
        qFolDio = sPdfPrn

    End Sub

    '----------------------------------------
    Private Sub aPdf_Prp()
        '----------------------------------------

        ' Form
        Call AppModule.ApplyFormStyle(Me, Me.StaLbl1, z2FrmTtl, z2FrmMsg)

        ' ToolTip
        Call AppHelpers.a_TolTip(Me.BtnHlp1, "表示しているウインドウのヘルプを表示します", 500, 5000)


        ' Spread
        Call SpreadHelper.aXss_Ini(Me.XssPdf1, 1, True, True, True, False, True, False, False)
        Call AppModule.ClearSpreadColors(Me.XssPdf1, 1, 1)

        With Me.XssPdf1
            .Dock = DockStyle.Fill
            ' nPdfS is the same limit that aPdf_SetCon and aPdf_SetDat loop over and read or
            ' write. Sheet row n (1-based) therefore always corresponds to PDF n and to line n of
            ' the TSV.
            .ActiveSheet.RowCount = AppModule.o1Max.nPdfS
            ' １
            With .ActiveSheet.Columns(0)
                ' Column index 0 is the first column of the sheet. It is shown gray and cannot
                ' take focus, so keyboard navigation skips it.
                .BackColor = Color.LightGray
                .CanFocus = False
            End With
            ' ２
            Call SpreadHelper.aXss_FmtTxt(Me.XssPdf1, 2, -1, True, 60, False, "", False)
            ' 行交互
            Call SpreadHelper.aXss_RowAlternation(Me.XssPdf1, AppSettings.EditColor1, AppSettings.EditColor2)
        End With

    End Sub

    '----------------------------------------
    Private Sub aPdf_SetCon()
        '----------------------------------------

        ' 局所宣言
        Dim bDir As Boolean = False
        Dim n0Ern As Integer = 0
        Dim s0Ern As String = ""
        ' sTsv receives the whole TSV text. It is pasted into column 2, rows 1 to nPdfS, which is
        ' the same range aPdf_SetDat copies back out on closing, so description n round-trips to
        ' row n.
        Dim sTsv As String = ""
        Dim sFilNme As String = ""

        ' ファイル名
        sFilNme = qPdf_FilNmeTsv()

        ' 存在
        If AppHelpers.b_FilDioI(sFilNme, sTsv, n0Ern, s0Ern) Then
            ' クリップボードへコピー
            Call SpreadHelper.aXss_SetClp(Me.XssPdf1, 2, 1, 2, AppModule.o1Max.nPdfS, sTsv, False, True)
        End If

        ' 存在チェック
        For ii As Integer = 1 To AppModule.o1Max.nPdfS
            ' Each row's PDF name is rebuilt from the row number and the selected record, so a
            ' file's presence alone decides that row's check mark.
            sFilNme = qPdf_FilNmePdf(ii)
            ' Rows whose PDF is missing, or whose b_Dir1 call fails, are left as they are. Nothing
            ' here clears a check mark.
            If AppHelpers.b_Dir1(sFilNme, bDir, n0Ern, s0Ern) Then
                ' 明細
                If bDir Then
                    ' チェック
                    Call SpreadHelper.aXss_SetChk(Me.XssPdf1, 1, ii, True)
                End If
            End If
        Next

    End Sub

    '----------------------------------------
    Private Sub aPdf_SetDat()
        '----------------------------------------

        ' 局所宣言
        Dim n0Ern As Integer = 0
        ' This runs from FormClosing without setting e.Cancel. The descriptions are written on
        ' every close, and if the write fails only the error is shown while the form still closes.
        Dim s0Ern As String = ""
        Dim sFilNme As String = ""

        ' ファイル名
        sFilNme = qPdf_FilNmeTsv()

        ' 書込み
        If Not AppHelpers.b_FilDioO(sFilNme, SpreadHelper.qXss_GetClp(Me.XssPdf1, 2, 1, 2, AppModule.o1Max.nPdfS, False), n0Ern, s0Ern) Then
            ' エラー
            AppHelpers.q0Msg = "ファイルエラーです。" & vbCrLf & vbCrLf &
                    "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf &
                    "エラー内容(" & n0Ern.ToString & ")： " & s0Ern
            AppHelpers.q0Ttl = "■ ファイルエラー ■"
            AppHelpers.n0Dmy = MessageDialog.n_MsgBox(4, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
        End If

    End Sub

    '----------------------------------------
    Private Function qPdf_FilNmePdf(ByVal nRow As Integer) As String
        '----------------------------------------

        ' 局所宣言
        Dim sCoSerial As String = ""
        ' The row number is offset by 100 before q_StrRit(…, 2, 0) is applied. For example, row 3
        ' becomes "103" first.
        Dim s0FilNme As String = ""

        ' シリアル
        Dim sSerial As String = AppHelpers.q_StrRit((nRow + 100).ToString, 2, 0)

        ' 会社シリアル
        With FormLauncher.ListWindow
            ' The record key is read from column 85 of whichever ResultSpread row is active at
            ' call time, with +1 to make the index 1-based. Every file name is looked up again on
            ' each call, so the names follow the list window's current selection.
            sCoSerial = SpreadHelper.qXss_Idz(.ResultSpread, 85, (.ResultSpread.ActiveSheet.ActiveRowIndex + 1))
        End With

        ' ファイル名
        s0FilNme = AppModule.Account.PdfFolder & sCoSerial & "_" & sSerial & ".pdf"

        ' The parts are joined directly, so PdfFolder must already end with a path separator. For
        ' example, key K and row 3 give PdfFolder & "K_" & the q_StrRit result & ".pdf".
        Return s0FilNme

    End Function

    '----------------------------------------
    Private Function qPdf_FilNmeTsv() As String
        '----------------------------------------

        ' 局所宣言
        Dim sCoSerial As String = ""
        Dim s0FilNme As String = ""

        ' 会社シリアル
        With FormLauncher.ListWindow
            ' This uses the same key lookup as qPdf_FilNmePdf, so the TSV and the PDFs for one
            ' record share a name prefix in one folder.
            sCoSerial = SpreadHelper.qXss_Idz(.ResultSpread, 85, (.ResultSpread.ActiveSheet.ActiveRowIndex + 1))
        End With

        ' ファイル名
        s0FilNme = AppModule.Account.PdfFolder & sCoSerial & "_p.tsv"

        ' Each record has exactly one TSV, named PdfFolder & key & "_p.tsv". It holds the
        ' descriptions for all of that record's rows.
        Return s0FilNme

    End Function

#End Region

#Region " データモデル "

    '----------------------------------------
    Private Sub oDataModel1_Changed(sender As Object, e As FarPoint.Win.Spread.Model.SheetDataModelEventArgs) Handles oDataModel1.Changed
        '----------------------------------------

    End Sub

#End Region

End Class
