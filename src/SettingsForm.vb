' A settings window for default values, with a standard sheet and a mail sheet on two tabs plus a
' mail body text box, that loads them, tracks edits and saves them. Load formats the cells with
' aIni_Prp and hides rows by feature flag with aIni_Edi. Shown then copies Ini and Local into the
' cells with aIni_SetCon and sets b0Evt only at its end, so the data model and text box handlers
' ignore those loading writes. Edits set b2Chg, and bIni_Sve copies the cells back with
' aIni_SetDat, saves, and clears it. FormClosing checks b2Chg and can save first or cancel the
' close.
Option Strict On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports GrapeCity.Win.Spread.InputMan.CellType

Public Class SettingsForm

    '  [初期値設定]
    '        2023.06.01  rev.6.0     ＳＳＬ対応

    Private Const z2FrmTtl As String = "初期値設定"
    Private Const z2FrmMsg As String = "　新規書類で有効になる初期値等を設定できます。"

    Private Const z2FrmMinHei As Integer = 600                      'フォーム最小高さ
    Private Const z2FrmMinWid As Integer = 740                      'フォーム最小幅

    ''' <summary>
    ''' Set to True by the sheet Change handlers, by the data model Changed handlers and by the body
    ''' text box once b0Evt is True. FormClosing reads it, and a successful bIni_Sve clears it.
    ''' </summary>
    Private b2Chg As Boolean = False                                'データ変更フラグ

    ''' <summary>
    ''' Assigned in Load from each sheet's active data model. Because the fields are WithEvents,
    ''' assigning them hooks the Changed handlers at the bottom of the class.
    ''' </summary>
    Private WithEvents oDataModel1 As DefaultSheetDataModel
    Private WithEvents oDataModel2 As DefaultSheetDataModel

    ''' <summary>
    ''' Closing follows the result of n_UnloadCnf: -1 saves first and closes only if the save
    ''' returns True, 0 keeps the form open, and any other value closes without saving.
    ''' </summary>
    Private Sub SettingsForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        Me.Focus()

        '  [修正破棄確認]
        Select Case My.Forms.MessageDialog.n_UnloadCnf(b2Chg, "保存")

            Case -1
                ' A failed save cancels the close, so unsaved edits stay on screen and b2Chg stays
                ' set.
                If bIni_Sve() = False Then
                    e.Cancel = True
                    Return
                End If

            Case 0
                e.Cancel = True
                Return

        End Select

        ' Reached after a successful save or when closing without saving, so the flag is clear
        ' once the form has gone.
        b2Chg = False

    End Sub

    Private Sub SettingsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Cleared before any cell is touched, so the model Changed handlers and the text box
        ' handler do not count setup writes as edits. Shown sets it back to True at the end.
        b0Evt = False

        ' The models must be captured before aIni_Prp and aIni_SetCon write cells, so their
        ' Changed events reach the handlers already filtered by b0Evt.
        oDataModel1 = CType(StandardSheet.ActiveSheet.Models.Data, DefaultSheetDataModel)
        oDataModel2 = CType(MailSheet.ActiveSheet.Models.Data, DefaultSheetDataModel)

        '  [画面項目のアンカーを無効にする]
        a_FrmHid(Me, True)

        '  [初期値設定]
        aIni_Prp()
        ' Runs after aIni_Prp, because it hides rows that aIni_Prp has already formatted.
        aIni_Edi()

    End Sub

    ''' <summary>
    ''' Values are loaded here rather than in Load, after the anchors were disabled there. b0Evt
    ''' becomes True only after aIni_SetCon, so the loaded values do not mark the form as changed.
    ''' </summary>
    Private Sub SettingsForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        '  [設定読込み]
        aIni_SetCon()

        '  [画面項目のアンカーを有効にする]
        a_FrmCtr(Me, False)
        aXss_CelMve(StandardSheet, 1, 1, True, False, False)

        Me.Cursor = Cursors.Default

        b0Evt = True

    End Sub

    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) Handles BtnClo1.Click
        Me.Close()
    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click

        AppModule.ShowHelp(Me, "ini1")

    End Sub

    Private Sub BtnPay1_Click(sender As Object, e As EventArgs) Handles BtnPay1.Click

        ' The return value is kept in b0Dmy and not used.
        b0Dmy = AppModule.OpenSite(True, "https://www.vendor.example/qfrm/SslUsr.html")

    End Sub

    Private Sub BtnSve1_Click(sender As Object, e As EventArgs) Handles BtnSve1.Click

        ' The result is discarded. On failure b2Chg stays True, so a later close will still ask
        ' about it.
        b0Dmy = bIni_Sve()

    End Sub

    Private Sub TabIni1_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabIni1.Selecting

        ' With the mail option available, every tab can be selected.
        If FeatureFlags.MailList = True Then Return

        '  [メールオプションがない場合は選択不能]
        If e.TabPageIndex <> 1 Then Return
        ' Only tab index 1, the mail page, is blocked. aIni_Edi also relabels that tab when the
        ' option is off.
        e.Cancel = True

    End Sub

    Private Sub BodyTextBox_TextChanged(sender As Object, e As EventArgs) Handles BodyTextBox.TextChanged
        ' Guarded by b0Evt, so setting BodyTextBox.Text in aIni_SetCon does not mark the form as
        ' changed.
        If b0Evt = True Then b2Chg = True
    End Sub

    Private Sub MailSheet_Change(sender As Object, e As ChangeEventArgs) Handles MailSheet.Change
        ' Unlike the model and text box handlers, this one does not check b0Evt.
        b2Chg = True
    End Sub

    Private Sub MailSheet_EditModeOff(sender As Object, e As EventArgs) Handles MailSheet.EditModeOff
        ' Detaches the handler that EditModeOn attached to the same editing control, so each edit
        ' session has one KeyDown hookup.
        RemoveHandler MailSheet.EditingControl.KeyDown, AddressOf aXss_EdtKeyDwn
    End Sub

    Private Sub MailSheet_EditModeOn(sender As Object, e As EventArgs) Handles MailSheet.EditModeOn
        AddHandler MailSheet.EditingControl.KeyDown, AddressOf aXss_EdtKeyDwn
    End Sub

    Private Sub MailSheet_SubEditorOpening(sender As Object, e As SubEditorOpeningEventArgs) Handles MailSheet.SubEditorOpening

        '  [ボタン・チェックボックス・文字列]
        With MailSheet.ActiveSheet
            ' Both the spreadsheet text type and the input text box type are blocked. Any other
            ' cell type keeps its sub-editor.
            If TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is CellType.TextCellType Or
               TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is GcTextBoxCellType Then
                e.Cancel = True                                 'エディター起動不能
            End If
        End With

    End Sub

    Private Sub StandardSheet_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles StandardSheet.ButtonClicked

        ' The event's zero-based column and row become the 1-based numbers the sheet helpers use.
        ' A button in zero-based row 35 arrives as row 36.
        aIni_Btn(e.Column + 1, e.Row + 1)

    End Sub

    Private Sub StandardSheet_Change(sender As Object, e As ChangeEventArgs) Handles StandardSheet.Change
        b2Chg = True
    End Sub

    Private Sub StandardSheet_EditModeOff(sender As Object, e As EventArgs) Handles StandardSheet.EditModeOff
        RemoveHandler StandardSheet.EditingControl.KeyDown, AddressOf aXss_EdtKeyDwn
    End Sub

    Private Sub StandardSheet_EditModeOn(sender As Object, e As EventArgs) Handles StandardSheet.EditModeOn
        AddHandler StandardSheet.EditingControl.KeyDown, AddressOf aXss_EdtKeyDwn
    End Sub

    Private Sub StandardSheet_SubEditorOpening(sender As Object, e As SubEditorOpeningEventArgs) Handles StandardSheet.SubEditorOpening

        '  [ボタン・チェックボックス・文字列]
        With StandardSheet.ActiveSheet
            If TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is CellType.TextCellType Or
               TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is GcTextBoxCellType Then
                e.Cancel = True                                 'エディター起動不能
            End If
        End With

    End Sub

    ''' <summary>
    ''' Only row 36, the folder row, has a button action, and any column in that row leads to the
    ''' same folder dialog.
    ''' </summary>
    Private Sub aIni_Btn(nCol As Integer, nRow As Integer)

        Dim qRef As String = ""

        Select Case nRow
            Case 36
                q0Msg = "入出力フォルダーを指定してください。"
                ' The dialog starts from the current text in column 2 of row 36, the cell that
                ' aIni_SetCon and aIni_SetDat use for Local.FolderPath.
                qRef = q_FolRef(q0Msg, qXss_GetTxt(StandardSheet, 2, nRow), True)
                ' An empty or all-blank result, such as a cancelled dialog, leaves the cell
                ' unchanged.
                If qRef.TrimEnd = "" Then Return
                qRef = q_AddYen(qRef)
                ' Writing the cell raises a data model change, which sets b2Chg because b0Evt is
                ' True by then.
                aXss_SetTxt(StandardSheet, 2, nRow, qRef)

        End Select

    End Sub

    ''' <summary>
    ''' Row numbers here are 1-based, while .Rows takes zero-based indexes, hence nRow - 1. Hiding a
    ''' row leaves its value in place, so aIni_SetDat still reads and saves it.
    ''' </summary>
    Private Sub aIni_Edi()

        Dim nRow As Integer = 0

        With StandardSheet.ActiveSheet

            '  [入力チェック]
            For nRow = 7 To 8
                .Rows(nRow - 1).Visible = FeatureFlags.InputFile
            Next

            '  [バーコード]
            For nRow = 9 To 13
                .Rows(nRow - 1).Visible = FeatureFlags.Barcode
            Next

            '  [郵便番号]
            For nRow = 16 To 17
                .Rows(nRow - 1).Visible = FeatureFlags.bZipAdr
            Next

            '  [事前お知らせ]
            .Rows(19).Visible = FeatureFlags.Schedule

            '  [新聞形式]
            For nRow = 22 To 27
                .Rows(nRow - 1).Visible = FeatureFlags.Signature
            Next
            ' Index 37 is row 38, the check saved to Local.CopyTitleEnabled, which is hidden
            ' together with rows 22 to 27.
            .Rows(37).Visible = FeatureFlags.Signature

        End With

        '  [メールオプションなし]
        If FeatureFlags.MailList = False Then
            ' The tab stays in place but shows a dash, and TabIni1_Selecting refuses to open it.
            TabIni1.TabPages.Item(1).Text = "－"
        End If

    End Sub

    Private Sub aIni_Prp()

        Dim nRow As Integer = 0

        '  [フォーム・ステータスバー]
        AppModule.ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)

        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)

        '  [タブページ]
        TabIni1.Dock = DockStyle.Fill
        TabPageS.BackColor = Me.BackColor
        TabPageM.BackColor = Me.BackColor

        '  [スプレッド・シート]
        aXss_Ini(StandardSheet, 1, True, True, True, False, False, False, False)
        aXss_Ini(MailSheet, 1, True, True, True, False, False, False, False)
        AppModule.ClearSpreadColors(StandardSheet, 1, 1)
        AppModule.ClearSpreadColors(MailSheet, 1, 1)
        '↓アンカー設定を有効にするとバグります
        StandardSheet.Dock = DockStyle.Fill

        '  [標準データ]
        '        1段目
        aXss_FmtCbo(StandardSheet, 1, 1, True)                  '  1.顧客開始画面
        '        2段目
        aXss_FmtNum(StandardSheet, 1, 2, True, True, True, True, 0, True, 1, AppModule.o1Max.JumpAasLimit, True)
        aXss_FmtNum(StandardSheet, 1, 3, True, True, True, True, 0, True, 1, AppModule.o1Max.JumpPreviousLimit, True)
        ' The label in column 3 shows the same lower bound 1 and limit that were passed to
        ' aXss_FmtNum on the line above, so a change to one needs the same change to the other.
        aXss_SetTxt(StandardSheet, 3, 2, "（1～" & AppModule.o1Max.JumpAasLimit.ToString & "）")
        aXss_SetTxt(StandardSheet, 3, 3, "（1～" & AppModule.o1Max.JumpPreviousLimit.ToString & "）")
        aXss_FmtNum(StandardSheet, 1, 4, True, True, True, True, 0, True, 1, 12, True)
        ' Row 4 uses a fixed upper bound of 12 in both the format and the label, rather than a
        ' limit from o1Max.
        aXss_SetTxt(StandardSheet, 3, 4, "（1～" & CStr(12) & "）")
        '        入力チェック
        For nRow = 5 To 8
            aXss_FmtChk(StandardSheet, 1, nRow, True)           '  5.検索入力
        Next
        aXss_FmtCbo(StandardSheet, 1, 9, True)                  '  9.バーコード種類
        aXss_FmtNum(StandardSheet, 1, 10, True, True, True, True, 0, True, 1, 999, True)        '  10.バーコード読み取り桁数
        aXss_FmtChk(StandardSheet, 1, 11, True)                 '  11.チェックデジットを付加する
        aXss_FmtCbo(StandardSheet, 1, 12, True)                 '  12.バーコード照合編集
        For nRow = 13 To 19
            aXss_FmtChk(StandardSheet, 1, nRow, True)
        Next
        ' Unlike rows 2 to 4 and 10, this numeric cell allows 0 and has no range label.
        aXss_FmtNum(StandardSheet, 1, 20, True, True, True, True, 0, True, 0, 99, True)    '  20.事前お知らせ
        '        2022/08/21     追加
        aXss_FmtCbo(StandardSheet, 1, 21, True)                 '  21.拡大縮小率保持表示
        '        新聞形式
        For nRow = 22 To 27
            aXss_FmtTxt(StandardSheet, 1, nRow, True, 60, False, "", False)
            Select Case nRow
                ' Only rows 22 to 24, the three copy title lines, get the WhiteSmoke background.
                ' Rows 25 to 27 keep the sheet's default colours.
                Case 22 To 24
                    aXss_Clr(StandardSheet, 1, nRow, Color.Black, Color.WhiteSmoke)
            End Select
        Next
        '  [履歴入力]
        For nRow = 28 To 32
            aXss_FmtChk(StandardSheet, 1, nRow, True)
        Next
        '        追加操作
        aXss_FmtTxt(StandardSheet, 2, 36, False, 60, False, "", False)  '  36.入出力処理フォルダー 2022/02/20
        aXss_FmtTxt(StandardSheet, 1, 37, False, 60, False, "", False)  '  37.入出力ファイル名 2022/02/20
        '        2023/05/29
        For nRow = 38 To 40
            aXss_FmtChk(StandardSheet, 1, nRow, True)
        Next

        '  [メールオプション]
        With MailSheet

            '        1段目
            aXss_FmtTxt(MailSheet, 1, 1, False, 240, False, "", False)     '  1.メールアドレス
            aXss_FmtTxt(MailSheet, 1, 2, True, 240, False, "", False)      '  2.名前
            aXss_FmtTxt(MailSheet, 1, 3, True, 240, False, "", False)      '  3.件名

            '        2段目
            aXss_FmtChk(MailSheet, 1, 4, True)                             '  4.文字列を付加する
            For nRow = 5 To 8
                ' Row 8, the password cell, is the only mail row given True as the sixth argument
                ' to aXss_FmtTxt.
                If nRow = 8 Then
                    aXss_FmtTxt(MailSheet, 1, nRow, False, 60, True, "", False)
                Else
                    aXss_FmtTxt(MailSheet, 1, nRow, False, 60, False, "", False)
                End If
                ' Rows 5 to 8 share the LavenderBlush background, which sets the server, port,
                ' user and password cells apart from the rows above.
                aXss_Clr(MailSheet, 1, nRow, Color.Black, Color.LavenderBlush)
            Next
            aXss_FmtChk(MailSheet, 1, 9, True)                             '  9.差出人ＢＣＣ

        End With

        '  [最小値設定]
        Me.MinimumSize = New Size(z2FrmMinWid, z2FrmMinHei)

        '  [フォーム高さ]
        Me.Height = 890

    End Sub

    Private Sub aIni_SetCon()

        '  [設定]
        With StandardSheet
            ' Layout is suspended while each sheet is filled and resumed afterwards, once per
            ' sheet.
            .SuspendLayout()
            With Ini
                '        1段目
                aXss_SetCboIdx(StandardSheet, 1, 1, .StartComboIndex)            '  1.顧客開始画面
                '        2段目
                aXss_SetTxt(StandardSheet, 1, 2, .nJumpAas.ToString)  '  2.一覧選択ジャンプ移動量
                aXss_SetTxt(StandardSheet, 1, 3, .nJumpPrv.ToString)  '  3.プレビュージャンプ移動量
                aXss_SetTxt(StandardSheet, 1, 4, .nAasFixColS.ToString) '  4．一覧選択固定列数
                '        入力チェック
                aXss_SetChk(StandardSheet, 1, 5, .FindImeEnabled)         '  5.検索入力
                aXss_SetChk(StandardSheet, 1, 6, .FindFuzzyEnabled)       '  6.あいまい検索
                aXss_SetChk(StandardSheet, 1, 7, .ImportFuzzyEnabled)     '  7.一発検索
                aXss_SetChk(StandardSheet, 1, 8, .ImportGroupEnabled)     '  8.一発検索移動
                aXss_SetCboIdx(StandardSheet, 1, 9, .BarcodeComboIndex)   '  9.バーコード種類
                aXss_SetTxt(StandardSheet, 1, 10, .nBcfLen.ToString)  '  10.バーコード読み取り桁数
                aXss_SetChk(StandardSheet, 1, 11, .BarcodeCheckDigit)     '  11.バーコードチェックデジット
                ' Index 0 of BarcodeEditIndex shows as combo index 1. aIni_SetDat subtracts 1, so
                ' 1 is read back as 0 and the value survives the round trip.
                aXss_SetCboIdx(StandardSheet, 1, 12, .BarcodeEditIndex + 1)       '  12.バーコード照合編集
                aXss_SetChk(StandardSheet, 1, 13, .BarcodeGroupEnabled)   '  13.バーコード照合移動
                aXss_SetChk(StandardSheet, 1, 14, .HistoryEnabled)        '  14.履歴情報
                aXss_SetChk(StandardSheet, 1, 15, .UpdateEnabled)         '  15.更新日情報
                aXss_SetChk(StandardSheet, 1, 16, .bChkZipPrf)        '  16.郵便番号→住所
                aXss_SetChk(StandardSheet, 1, 17, .bChkZipWid)        '  17.住所→郵便番号
                aXss_SetChk(StandardSheet, 1, 18, .bChkMovTab)        '  18.基本入力および履歴入力画面でTabキーで次項目へジャンプ 2022/02/22
                aXss_SetChk(StandardSheet, 1, 19, .MoveEntryEnabled)  '  19.基本入力および履歴入力画面でEnterキーで次項目へジャンプ 2022/02/22
                aXss_SetTxt(StandardSheet, 1, 20, .nSkdDayS.ToString) '  20.事前お知らせ
                aXss_SetCboIdx(StandardSheet, 1, 21, .nCboImgMod)     '  21.拡大縮小率保持表示
                '        新聞形式
                aXss_SetTxt(StandardSheet, 1, 22, .CopyTitle1)          '  22.新聞１段目
                aXss_SetTxt(StandardSheet, 1, 23, .CopyTitle2)          '  23.新聞２段目
                aXss_SetTxt(StandardSheet, 1, 24, .CopyTitle3)          '  24.新聞３段目
                '        2022/06/27
                aXss_SetTxt(StandardSheet, 1, 25, .PersonTitle1)        '  25.新聞１段目
                aXss_SetTxt(StandardSheet, 1, 26, .PersonTitle2)        '  26.新聞２段目
                aXss_SetTxt(StandardSheet, 1, 27, .PersonTitle3)        '  27.新聞３段目
                '        履歴入力
                aXss_SetChk(StandardSheet, 1, 29, .DialogFinishEnabled)   '  29.保存及び登録時に完了表示する 2021/12/21
                aXss_SetChk(StandardSheet, 1, 30, .ConfirmDeleteEnabled)  '  30.削除前に確認表示する 2021/12/21
                aXss_SetChk(StandardSheet, 1, 31, .bChkDecZero)       '  31.ゼロ表示する　2021/12/21
                aXss_SetChk(StandardSheet, 1, 32, .bChkPdfDetail)     '  32.詳細設定ダイアログを表示する 2022/01/28
            End With
            ' Rows 36 to 40 come from Local rather than Ini, and aIni_SetDat writes them back to
            ' Local.
            With Local
                aXss_SetTxt(StandardSheet, 2, 36, .FolderPath)          '  36.入出力フォルダー
                aXss_SetTxt(StandardSheet, 1, 37, .FilePath)            '  37.入出力ファイル名
                aXss_SetChk(StandardSheet, 1, 38, .CopyTitleEnabled)    '  38.法人用名前を使用する
                aXss_SetChk(StandardSheet, 1, 39, .bChkPaper)           '  39.用紙設定制御 2023/05/29
                aXss_SetChk(StandardSheet, 1, 40, .bChkPassive)         '  40.クライアント側パッシブモード（通常は、チェックオン） 2023/05/29
            End With
            .ResumeLayout()
        End With
        With MailSheet
            .SuspendLayout()
            ' The mail address is written with aXss_SetClp, while the other mail text cells use
            ' aXss_SetTxt.
            aXss_SetClp(MailSheet, 1, 1, 1, 1, Ini.MailAddress, False, True)   '  1.メールアドレス
            aXss_SetTxt(MailSheet, 1, 2, Ini.MailName)               '  2.名前
            aXss_SetTxt(MailSheet, 1, 3, Ini.MailTitle)              '  3.件名
            aXss_SetChk(MailSheet, 1, 4, Ini.MailNameEnabled)        '  4.文字列を付加する
            aXss_SetTxt(MailSheet, 1, 5, Ini.MailSmtpServer)         '  5.SMTPサーバー
            ' The port is kept as text both here and in aIni_SetDat, so the sheet does not parse
            ' it as a number.
            aXss_SetTxt(MailSheet, 1, 6, Ini.qMlxPort)               '  6.ポート番号
            aXss_SetTxt(MailSheet, 1, 7, Ini.MailUser)               '  7.認証用ユーザー名
            aXss_SetTxt(MailSheet, 1, 8, Ini.MailPassword)           '  8.認証用パスワード
            aXss_SetChk(MailSheet, 1, 9, Ini.MailBccEnabled)         '  9.差出人ＢＣＣ
            ' This assignment raises TextChanged, but b0Evt is still False at this point in Shown.
            BodyTextBox.Text = Ini.MailBody                          '  10.メール本文
            .ResumeLayout()
        End With

    End Sub

    ''' <summary>
    ''' The mirror of aIni_SetCon: each row must be read from the same column it was written to. For
    ''' example, row 36 uses column 2, and row 12 is reversed by the -1.
    ''' </summary>
    Private Sub aIni_SetDat()

        With Ini
            '        1段目
            .StartComboIndex = nXss_GetCboIdx(StandardSheet, 1, 1)     '  1.顧客開始画面
            '        2段目
            .nJumpAas = nXss_GetNum(StandardSheet, 1, 2)          '  2.一覧選択ジャンプ移動量
            .nJumpPrv = nXss_GetNum(StandardSheet, 1, 3)          '  3.プレビュージャンプ移動量
            .nAasFixColS = nXss_GetNum(StandardSheet, 1, 4)       '  4.一覧選択固定列数
            '        入力チェック
            .FindImeEnabled = bXss_GetChk(StandardSheet, 1, 5)        '  5.検索入力
            .FindFuzzyEnabled = bXss_GetChk(StandardSheet, 1, 6)      '  6.あいまい検索
            .ImportFuzzyEnabled = bXss_GetChk(StandardSheet, 1, 7)    '  7.一発検索
            .ImportGroupEnabled = bXss_GetChk(StandardSheet, 1, 8)    '  8.一発検索移動
            .BarcodeComboIndex = nXss_GetCboIdx(StandardSheet, 1, 9)  '  9.バーコード種類
            .nBcfLen = nXss_GetNum(StandardSheet, 1, 10)          '  10.バーコード読み取り桁数
            .BarcodeCheckDigit = bXss_GetChk(StandardSheet, 1, 11)    '  11.バーコードチェックデジット
            ' Undoes the +1 applied in aIni_SetCon, so combo index 1 is stored as 0.
            .BarcodeEditIndex = nXss_GetCboIdx(StandardSheet, 1, 12) - 1       '  12.バーコード照合編集
            .BarcodeGroupEnabled = bXss_GetChk(StandardSheet, 1, 13)  '  13.バーコード照合移動
            .HistoryEnabled = bXss_GetChk(StandardSheet, 1, 14)       '  14.履歴情報
            .UpdateEnabled = bXss_GetChk(StandardSheet, 1, 15)        '  15.更新日情報
            .bChkZipPrf = bXss_GetChk(StandardSheet, 1, 16)       '  16.郵便番号→住所
            .bChkZipWid = bXss_GetChk(StandardSheet, 1, 17)       '  17.住所→郵便番号
            .bChkMovTab = bXss_GetChk(StandardSheet, 1, 18)       '  18.基本入力および履歴入力画面でTabキーで次項目へジャンプ 2022/02/22
            .MoveEntryEnabled = bXss_GetChk(StandardSheet, 1, 19) '  19.基本入力および履歴入力画面でEnterキーで次項目へジャンプ 2022/02/22
            .nSkdDayS = nXss_GetNum(StandardSheet, 1, 20)         '  20.事前お知らせ
            .nCboImgMod = nXss_GetCboIdx(StandardSheet, 1, 21)     '  21.拡大縮小率保持表示
            '        新聞形式
            .CopyTitle1 = qXss_GetTxt(StandardSheet, 1, 22)         '  22.新聞１段目
            .CopyTitle2 = qXss_GetTxt(StandardSheet, 1, 23)         '  23.新聞２段目
            .CopyTitle3 = qXss_GetTxt(StandardSheet, 1, 24)         '  24.新聞３段目
            '       2022/06/27 
            .PersonTitle1 = qXss_GetTxt(StandardSheet, 1, 25)       '  25.新聞個人用１段目
            .PersonTitle2 = qXss_GetTxt(StandardSheet, 1, 26)       '  26.新聞個人用２段目
            .PersonTitle3 = qXss_GetTxt(StandardSheet, 1, 27)       '  27.新聞個人用３段目
            '        履歴入力関連　　2021/12/21
            .DialogFinishEnabled = bXss_GetChk(StandardSheet, 1, 29)   '  29.保存及び登録時に完了表示する 2021/12/21
            .ConfirmDeleteEnabled = bXss_GetChk(StandardSheet, 1, 30)  '  30.削除前に確認表示する 2021/12/21
            .bChkDecZero = bXss_GetChk(StandardSheet, 1, 31)      '  31.ゼロ表示する 2021/12/21
            .bChkPdfDetail = bXss_GetChk(StandardSheet, 1, 32)    '  32.詳細設定ダイアログを表示する 2022/01/28
            '        メール
            .MailAddress = qXss_GetTxt(MailSheet, 1, 1)           '  1.メールアドレス
            .MailName = qXss_GetTxt(MailSheet, 1, 2)              '  2.名前
            .MailTitle = qXss_GetTxt(MailSheet, 1, 3)             '  3.件名
            .MailNameEnabled = bXss_GetChk(MailSheet, 1, 4)       '  4.文字列を付加する
            .MailSmtpServer = qXss_GetTxt(MailSheet, 1, 5)        '  5.SMTPサーバー
            .qMlxPort = qXss_GetTxt(MailSheet, 1, 6)              '  6.ポート番号
            .MailUser = qXss_GetTxt(MailSheet, 1, 7)              '  7.認証用ユーザー名
            .MailPassword = qXss_GetTxt(MailSheet, 1, 8)          '  8.認証用パスワード
            .MailBccEnabled = bXss_GetChk(MailSheet, 1, 9)        '  9.差出人ＢＣＣ
            ' The body comes from the text box, not from a sheet cell, although it is numbered as
            ' item 10.
            .MailBody = BodyTextBox.Text                          '  10.メール本文
        End With
        With Local
            '        追加操作
            .FolderPath = qXss_GetTxt(StandardSheet, 2, 36)          '  36.入出力フォルダー 2022/02/20
            .FilePath = qXss_GetTxt(StandardSheet, 1, 37)            '  37.入出力ファイル名 2022/02/20
            .CopyTitleEnabled = bXss_GetChk(StandardSheet, 1, 38)    '  38.法人用名前を使用する
            .bChkPaper = bXss_GetChk(StandardSheet, 1, 39)           '  39.用紙設定制御 2023/05/29
            .bChkPassive = bXss_GetChk(StandardSheet, 1, 40)         '  40.クライアント側パッシブモード（通常は、チェックオン） 2023/05/29
        End With
    End Sub

    ''' <summary>
    ''' Returns True only after the "ini" and "lcl" files are saved. On False, b2Chg stays set, so
    ''' FormClosing keeps the form open.
    ''' </summary>
    Private Function bIni_Sve() As Boolean

        Dim bIni As Boolean = False

        '  [設定]
        aIni_SetDat()

        '  [ファイル保存]
        If SaveData("ini", False, Nothing) = False Then Return bIni
        ' A failed "lcl" save also returns False and leaves b2Chg set.
        If SaveData("lcl", False, Nothing) = False Then Return bIni   '  2017/09/06

        '  [一覧選択固定列が画面表示中なら直ちに反映する]
        With FormLauncher.ListWindow
            ' Applies the fixed column count at once to the result list of
            ' FormLauncher.ListWindow.
            aZzc_AasFixCol(.ResultSpread)
        End With

        '  [修正フラグをクリア]
        b2Chg = False

        '  [保存しました表示]
        If Ini.DialogFinishEnabled = True Then
            q0Msg = "保存しました。"
            q0Ttl = "■ ファイル保存 ■"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
        End If

        ' Reached only after both saves have succeeded, after the list refresh and after b2Chg has
        ' been cleared.
        bIni = True
        Return bIni

    End Function

    ''' <summary>
    ''' Filtered by b0Evt so that the setup writes made during Load and Shown are ignored. After
    ''' that, each change marks the form as changed and calls aXss_DelCpyPst for the standard sheet.
    ''' </summary>
    Private Sub oDataModel1_Changed(sender As Object, e As SheetDataModelEventArgs) Handles oDataModel1.Changed
        If b0Evt = True Then
            b2Chg = True
            aXss_DelCpyPst(StandardSheet)
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the standard sheet handler, for the mail sheet's data model.
    ''' </summary>
    Private Sub oDataModel2_Changed(sender As Object, e As SheetDataModelEventArgs) Handles oDataModel2.Changed
        If b0Evt = True Then
            b2Chg = True
            aXss_DelCpyPst(MailSheet)
        End If
    End Sub

End Class
