''' <summary>
''' Shows the master list held in AccessRowExporter.Master in MasterSpread and lets the user sort
''' it, filter it, edit its rows, tidy it, import it, export it and save it, using FilterSpread as
''' the control panel. Load styles both spreads and lays out the buttons for the mode in
''' Master.Price, while Shown fills MasterSpread from Master.Clip and Master.nRowS. Each
''' FilterSpread button click goes through aMas_Btn, which dispatches on the button caption. In mode
''' 3 the user edits and saves, and closing asks about unsaved work. In the other modes, picking a
''' row writes its column-2 text to Master.Selection. b2Chg records unsaved edits, b2Flt records
''' that a filter has run, and q2Clp with n2ClpS holds the rows as they were just before the last
''' filter, for "抽出クリア".
''' </summary>
Public Class MasterForm

    Private Const z2FrmTtl As String = "マスター"           '固定タイトル
    ''' <summary>
    ''' Also restored into StatusLabel after save, tidy, import and export have shown their progress
    ''' text.
    ''' </summary>
    Private Const z2FrmMsg As String = "　マスター処理してください。"
    '
    Private Const z2FrmMinHei As Integer = 800              'フォーム最小高さ
    ''' <summary>
    ''' MinimumSize takes width first, so the form can never be smaller than 700 wide by 800 high.
    ''' </summary>
    Private Const z2FrmMinWid As Integer = 700              'フォーム最小幅
    '
    Private Const z2ColCla As Integer = 1                   'クラスコラム
    ''' <summary>
    ''' 1-based column whose text becomes Master.Selection and where the cursor is placed after load
    ''' and after a full delete.
    ''' </summary>
    Private Const z2ColDat As Integer = 2                   'マスターでーた状態列
    '
    Private b2Chg As Boolean = False                        '変更（True：された）
    ''' <summary>
    ''' Set to True by nMas_FltExe and never reset in this form, so after any filter aMas_SetDat
    ''' skips the learning reorder and its save.
    ''' </summary>
    Private b2Flt As Boolean = False                        '抽出実行された
    ''' <summary>
    ''' WithEvents is what binds oDataModel1_Changed; the model is assigned in Load before any data
    ''' is written so that handler sees every later change.
    ''' </summary>
    Private WithEvents oDataModel1 As FarPoint.Win.Spread.Model.DefaultSheetDataModel   'データモデル
    '
    Private n2ClpS As Integer = 0                           '抽出実行直前のコピー行数
    ''' <summary>
    ''' Text of all rows captured just before each filter; an empty string means no filter has run
    ''' yet, and "抽出クリア" refuses to act on it.
    ''' </summary>
    Private q2Clp As String = ""                            '抽出実行直前のマスターデータ

#Region " フォーム関連プロシージャー ------------------------------------------"

    '  閉じる時
    '
    Private Sub MasterForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Moving focus ends any open cell edit, so its Change event can set b2Chg before the flag
        ' is checked.
        Me.Focus()                  'エディット確定のため
        '
        Select Case AccessRowExporter.Master.Price
            Case 3                  '登録処理モード
                ' Only mode 3 asks: -1 saves quietly before closing, 0 cancels the close and
                ' leaves the form open, and any other result closes without saving.
                Select Case My.Forms.MessageDialog.n_UnloadCnf(b2Chg, "保存")
                    Case -1
                        aMas_Sve(False)     '後処理的保存
                    Case 0
                        e.Cancel = True
                        Exit Sub
                    Case Else
                End Select
        End Select
        '
        SpreadHelper.aXss_ColWidFil(MasterSpread, 2, MasterSpread.ActiveSheet.ColumnCount, AccessRowExporter.Local.ClipMasterWidth) '列幅コピー
        ' Cleared so a later close of this same form instance starts with no pending change.
        b2Chg = False
    End Sub

    '  読み込み時処理
    '
    Private Sub MasterForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' While this is False, oDataModel1_Changed ignores changes, so styling and filling the
        ' sheet in Load and Shown do not count as user edits; Shown sets it back to True as its
        ' last step.
        AppHelpers.b0Evt = False         'イベントしません
        oDataModel1 = MasterSpread.ActiveSheet.Models.Data    'データモデル設定
        ' Setup runs with the form hidden; the data itself is filled in Shown, after styling is
        ' done.
        AppHelpers.a_FrmHid(Me, True)          'フォーム非表示で設定
        aMas_Prp()                  '画面初期設定
    End Sub

    '  表示された後
    '
    Private Sub MasterForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Fills MasterSpread and the field lists; it depends on the styles and the row count base
        ' that aMas_Prp set during Load.
        aMas_SetCon()               '初期設定
        AppHelpers.a_FrmMag(Me, AppSettings.FormMagnification, 0)    'フォーム表示倍率

        ' In mode 1 the cursor starts on the first row for picking; in every other mode it starts
        ' on the last row, which in mode 3 is the empty row aMas_SetCon appended for new entries.
        Select Case AccessRowExporter.Master.Price
            Case 1                  '抽出モード
                SpreadHelper.aXss_CelMve(MasterSpread, z2ColDat, 1, True, True, False)
            Case Else
                SpreadHelper.aXss_CelMve(MasterSpread, z2ColDat, MasterSpread.ActiveSheet.RowCount, True, False, True)
        End Select
        '
        Me.Cursor = System.Windows.Forms.Cursors.Default
        AppHelpers.b0Evt = True         'イベントします
    End Sub

#End Region
#Region " ボタンイベントコントロール ------------------------------------------"

    '  閉じる
    '
    Private Sub BtnClo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClo1.Click
        Me.Close()
    End Sub

    '  決定
    '
    Private Sub BtnEnt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnt1.Click
        ' BtnEnt1 is only made visible outside mode 3, so the close that follows does not prompt
        ' to save; the selection is stored before the form goes away.
        aMas_SetDat()
        Me.Close()
    End Sub

    '  割愛終了
    '
    Private Sub BtnEsc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc1.Click
        ' Closes without aMas_SetDat, so Master.EntryEnabled and Selection are left as they were.
        Me.Close()
    End Sub

    '  ヘルプ
    '
    Private Sub HelpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        AppModule.ShowHelp(Me, "mas1")
    End Sub

    '  保存
    '
    Private Sub BtnSve1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSve1.Click
        aMas_Sve(True)
    End Sub

#End Region
#Region " スプレッドイベントコントロール --------------------------------------"

    '  ボタンクリック
    '
    Private Sub FilterSpread_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FilterSpread.ButtonClicked
        With e
            ' Event indices are 0-based while aMas_Btn and the SpreadHelper calls in this form
            ' take 1-based column and row, hence the +1 on both.
            aMas_Btn(.Column + 1, .Row + 1)
        End With
    End Sub

    '  [FilterSpread]スプレッドのセル編集終了モードになる前の処理
    '
    Private Sub FilterSpread_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterSpread.EditModeOff
        ' Pairs with the AddHandler in EditModeOn; removing it when each edit ends keeps exactly
        ' one key handler per edit session, since adding a handler again would attach a duplicate.
        RemoveHandler FilterSpread.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn    'キー処理削除
    End Sub

    '  [FilterSpread]スプレッドのセル編集開始モードになった時の処理
    '
    Private Sub FilterSpread_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterSpread.EditModeOn
        AddHandler FilterSpread.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn       'キー処理追加
    End Sub

    '  [FilterSpread]スプレッドのセルエディタを開く時
    '
    Private Sub FilterSpread_SubEditorOpening(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles FilterSpread.SubEditorOpening
        With FilterSpread.ActiveSheet
            ' For plain text cells the sub-editor is cancelled, so only other cell types, such as
            ' the combo and check cells set up in aMas_Prp, open one.
            If (TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is FarPoint.Win.Spread.CellType.TextCellType) Or (TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType) Then
                e.Cancel = True
            End If
        End With
    End Sub

    '  セルダブルクリック
    '
    Private Sub MasterSpread_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles MasterSpread.CellDoubleClick
        ' Double-click picks a row only in extraction mode 1; in other modes it does nothing here.
        If AccessRowExporter.Master.Price = 1 Then         '抽出モード
            aMas_SetDat()       '画面データセット
            Me.Close()          '画面を閉じる
        End If
    End Sub

    ' セル変更された時 ------------------------------------------------------------
    '
    Private Sub MasterSpread_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles MasterSpread.Change
        b2Chg = True
    End Sub

    '  スプレッド列幅変更イベント
    '
    Private Sub MasterSpread_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles MasterSpread.ColumnWidthChanged
        ' Runs on every user column resize, not only at setup.
        SpreadHelper.aXss_ColWidAdj(MasterSpread)         'スプレッドの列幅を調整する
    End Sub

    '  [MasterSpread]スプレッドのセル編集終了モードになる前の処理
    '
    Private Sub MasterSpread_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles MasterSpread.EditModeOff
        RemoveHandler MasterSpread.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn    'キー処理削除
    End Sub

    '  [MasterSpread]スプレッドのセル編集開始モードになった時の処理
    '
    Private Sub MasterSpread_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles MasterSpread.EditModeOn
        AddHandler MasterSpread.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn       'キー処理追加
    End Sub

    '  [MasterSpread]スプレッドのセルエディタを開く時
    '
    Private Sub MasterSpread_SubEditorOpening(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles MasterSpread.SubEditorOpening
        With MasterSpread.ActiveSheet
            ' Same rule as the FilterSpread handler: no sub-editor for text cells in the master
            ' grid.
            If (TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is FarPoint.Win.Spread.CellType.TextCellType) Or (TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType) Then
                e.Cancel = True
            End If
        End With
    End Sub

#End Region
#Region " マスター共用サブルーチン --------------------------------------------"

    '  スプレッドボタン処理
    '
    Private Sub aMas_Btn(ByVal nCol As Integer, ByVal nRow As Integer)
        Dim qCap As String = ""                            'ボタンタイトル
        '
        qCap = SpreadHelper.qXss_BtnCap(FilterSpread, nCol, nRow)
        '
        Select Case qCap
            Case "昇順"
                aMas_Srt(1)                         'マスターを並び替える
            Case "降順"
                aMas_Srt(2)                         'マスターを並び替える

            Case "抽出実行"
                aMas_FltExe()                       '抽出実行
            Case "抽出クリア"
                aMas_FltCls()                       '抽出クリア

            Case "整理", "インポート", "エクスポート"
                aMas_Utl(qCap)                      'ユーティリティー区分
            Case "行挿入", "行削除", "行追加", "上移動", "下移動", "全行削除"
                aMas_Row(qCap)                      '行編集区分
        End Select
    End Sub


    '  抽出クリア処理
    '
    Private Sub aMas_FltCls()
        ' q2Clp is only written by aMas_FltExe, so an empty value means no filter has run since
        ' this form opened.
        If q2Clp = "" Then
            AppHelpers.q0Msg = "抽出クリアは、抽出実行時のマスターデータを保持します。" & vbCrLf & vbCrLf &
                "抽出実行がまだ実行されていませんので、そのデータがありません。"
            AppHelpers.q0Ttl = "■ 抽出クリア ■"
            AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
        Else
            AppHelpers.q0Msg = "現在表示のマスターデータをクリアし、抽出実行直前のマスターデータを再表示します。" & vbCrLf & vbCrLf &
                "実行してよろしいですか？"
            AppHelpers.q0Ttl = "■ 抽出クリア ■"
            ' Any dialog result other than 1 leaves the filtered rows in place.
            If My.Forms.MessageDialog.n_MsgBox(2, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True) <> 1 Then Exit Sub

            With MasterSpread
                .SuspendLayout()
                With .ActiveSheet
                    ' Dropping to zero rows first discards every filtered row, so no stale cells
                    ' survive beyond the restored count.
                    .RowCount = 0
                    .RowCount = n2ClpS
                    ' The snapshot is kept after restoring, so the same rows can be restored
                    ' again; it is only replaced by the next filter.
                    SpreadHelper.aXss_SetClp(MasterSpread, 1, 1, .ColumnCount, n2ClpS, q2Clp, False, True)
                End With
                .ResumeLayout()
            End With
        End If
    End Sub

    '  マスター抽出処理
    '
    Private Sub aMas_FltExe()
        Dim bFzy As Boolean = False                         'あいまい
        Dim nRowS As Integer = 0                            '実行行数
        Dim nClm As Integer = 0
        Dim nFld As Integer = 0
        Dim qClp As String = ""
        Dim qFld As String = ""
        Dim qFlt As String = ""
        '
        qFld = SpreadHelper.qXss_GetTxt(FilterSpread, 1, 2)         '抽出フィールド
        qFlt = SpreadHelper.qXss_GetTxt(FilterSpread, 3, 2)         '抽出データ
        bFzy = SpreadHelper.bXss_GetChk(FilterSpread, 7, 2)         'あいまい
        Try
            ' A filter text that is empty or only trailing spaces does nothing; if the text is
            ' Nothing, TrimEnd throws and the Catch exits the same way.
            If qFlt.TrimEnd = "" Then Exit Sub          '抽出データがない場合
        Catch ex As Exception
            Exit Sub
        End Try

        ' Returns the 1-based column whose header equals the chosen field name, or 0 when none
        ' does.
        nFld = nMas_Fld(MasterSpread, qFld)              'フィールドの項目番号を取得する
        If nFld = 0 Then Exit Sub                   'フィールドがない場合

        With MasterSpread
            .SuspendLayout()
            With .ActiveSheet
                nClm = .ColumnCount
                ' The snapshot is retaken on every filter, so it holds whatever is on screen now:
                ' with 100 rows filtered to 10 and then to 3, clearing brings back the 10, not the
                ' 100.
                n2ClpS = .RowCount                  '抽出実行した時の行数

                q2Clp = SpreadHelper.qXss_GetClp(MasterSpread, 1, 1, nClm, n2ClpS, False)  '抽出実行した時の全体データ
                ' qClp receives the matching rows' text, one per line, and the return value is how
                ' many matched.
                nRowS = nMas_FltExe(MasterSpread, nFld, qFlt, bFzy, qClp) '抽出実行する
                ' With no match the sheet keeps its rows, but the snapshot has already been
                ' replaced and b2Flt is already set.
                If nRowS = 0 Then           '一つも抽出されない場合
                    AppHelpers.q0Msg = "抽出データがありません。"
                    AppHelpers.q0Ttl = "■ 抽出データなし ■"
                    AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                Else                    '一つ以上抽出された場合
                    ' Rows are cleared and resized to exactly the match count before the matched
                    ' text is pasted from row 1.
                    .RowCount = 0           '一旦クリアして
                    .RowCount = nRowS
                    SpreadHelper.aXss_SetClp(MasterSpread, 1, 1, nClm, nRowS, qClp, False, True) 'セット
                End If
            End With
            .ResumeLayout()
        End With
    End Sub

    '  プロパティー設定
    '
    Private Sub aMas_Prp()
        Dim n As Integer = 0
        '
        AppModule.ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)        'フォームスタイル設定
        '
        AppHelpers.a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)
        '
        With PnlMid1
            ' The middle panel is made 30 pixels shorter at every load.
            .Height = .Height - 30
        End With
        '
        SpreadHelper.aXss_Ini(FilterSpread, 1, True, True, True, False, True, False, False)             'スプレッドの初期設定（単一行）
        AppModule.ClearSpreadColors(FilterSpread, 1, 1)            'スプレッドのクリア
        ' Filter text cell at row 2, column 3; check boxes at row 2, column 7 for fuzzy, at row 3,
        ' column 1 for learning and at row 5, column 3 for delete confirmation; the later reads
        ' use these same cells.
        SpreadHelper.aXss_FmtTxt(FilterSpread, 3, 2, True, 60, False, "", False)    'テキスト書式（入力設定）
        SpreadHelper.aXss_FmtChk(FilterSpread, 7, 2, True)    'チェック書式
        SpreadHelper.aXss_FmtChk(FilterSpread, 1, 3, True)    'チェック書式
        SpreadHelper.aXss_FmtChk(FilterSpread, 3, 5, True)    'チェック書式
        '
        Select Case AccessRowExporter.Master.Price
            ' Registration mode: Save and Close take the screen places of Enter and Escape, which
            ' stay hidden here.
            Case 3
                '
                With BtnSve1
                    .Left = BtnEnt1.Left
                    .Visible = True
                End With
                '
                With BtnClo1
                    .Left = BtnEsc1.Left
                    .Visible = True
                End With

                ' Pressing Escape triggers BtnClo1, so it passes through the save prompt in
                ' FormClosing.
                Me.CancelButton = BtnClo1   'デフォルトボタン
                '
                With FilterSpread.ActiveSheet
                    ' Indexes are 0-based, so this hides the extraction row (row 2) and the
                    ' learning row (row 3), leaving sorting and the editing buttons.
                    .Rows(1).Visible = False
                    .Rows(2).Visible = False
                End With
                '
                n = 1

                SpreadHelper.aXss_RowAlternation(MasterSpread, AppSettings.EditColor1, AppSettings.EditColor2)
            Case Else
                '
                BtnEnt1.Visible = True
                BtnEsc1.Visible = True
                '
                AcceptButton = BtnEnt1      'デフォルトボタン
                CancelButton = BtnEsc1
                '
                FilterSpread.ActiveSheet.RowCount = 3
                n = 3
                '
                SpreadHelper.aXss_RowAlternation(MasterSpread, Nothing, Nothing)
                '
                If AppModule.o1Max.ClaimLimit > 1 Then         'クラスの場合
                    If AccessRowExporter.Master.[Class] > AppModule.o1Max.ClaimLimit Then       'クラスはマスター数より大きいのか
                        FilterSpread.ActiveSheet.Rows(2).Visible = False     'マスター学習行を非表示にする
                    End If
                End If
        End Select
        '
        SpreadHelper.aXss_Ini(MasterSpread, n, True, True, True, False, True, False, True)                      'スプレッドの初期設定（単一行）
        AppModule.ClearSpreadColors(MasterSpread, 1, 1)                        'スプレッドのクリア
        SpreadHelper.aXss_ColWidFil(MasterSpread, 1, MasterSpread.ActiveSheet.ColumnCount, AccessRowExporter.Local.ClipMasterWidth) '列幅セット
        ' Column 1 is a label holding the class text written by the row routines, column 2 takes
        ' IME input as Master.ImeEnabled allows, and column 3 is ordinary text.
        SpreadHelper.aXss_FmtLbl(MasterSpread, 1, -1, True, False, Nothing)                      'ラベル書式
        SpreadHelper.aXss_FmtTxt(MasterSpread, 2, -1, AccessRowExporter.Master.ImeEnabled, 60, False, "", False)       'テキスト書式（IME記述）
        SpreadHelper.aXss_FmtTxt(MasterSpread, 3, -1, True, 60, False, "", False)     'テキスト書式（入力設定）

        MinimumSize = New Size(z2FrmMinWid, z2FrmMinHei)
    End Sub

    '  マスター行処理
    '
    Private Sub aMas_Row(ByVal qKnd As String)
        Select Case qKnd
            Case "行挿入"
                aMas_RowIns()           '行挿入
            Case "行削除"
                aMas_RowDelOne()        '行削除
            Case "行追加"
                aMas_RowAdd()           '行追加
            Case "上移動"
                aMas_RowMve(-1)         '上下移動-1
            Case "下移動"
                aMas_RowMve(1)          '上下移動1
            Case "全行削除"
                aMas_RowDelAll()        '全行削除
        End Select
        '
        b2Chg = True        '変更した
    End Sub

    '  １行追加
    '
    Private Sub aMas_RowAdd()
        Dim bLim As Boolean = False                         '件数制限
        Dim nClm As Integer = 0
        Dim nRow As Integer = 0
        Dim nRowCur As Integer = 0
        '
        With MasterSpread
            .SuspendLayout()
            ' The count is taken before the add, so the new row is at nRowCur + 1, and that is
            ' where the class text is written.
            nRowCur = .ActiveSheet.RowCount
            Select Case nRowCur
                ' Adding is allowed only while the row count is below MasterLimit; at the limit a
                ' message is shown after ResumeLayout.
                Case Is < AppModule.o1Max.MasterLimit
                    SpreadHelper.aXss_CelNow(MasterSpread, nClm, nRow)                  '現在行取得
                    SpreadHelper.aXss_RowEdt(MasterSpread, "add", 0, 1, Nothing)   '行編集（追加）
                    SpreadHelper.aXss_SetTxt(MasterSpread, 1, nRowCur + 1, AccessRowExporter.Master.[Class].ToString)               'クラス設定
                    ' The cursor goes back to the cell that was current before the add, not to the
                    ' new row.
                    SpreadHelper.aXss_CelMve(MasterSpread, nClm, nRow, True, False, False)
                Case Else
                    bLim = True
            End Select
            .ResumeLayout()
        End With
        '
        If bLim Then
            ' The format inserts group separators, so a limit of 1000 shows as "1,000".
            AppHelpers.q0Msg = "すでに最大マスター登録数（" + Format(AppModule.o1Max.MasterLimit, "###,###,##0") + "）に達していますので、行追加できません。"
            AppHelpers.q0Ttl = "■ 行編集 ■"
            AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
        End If
    End Sub

    '  全行削除
    '
    Private Sub aMas_RowDelAll()
        Dim b As Boolean = False
        '
        b = SpreadHelper.bXss_GetChk(FilterSpread, 3, 5)            '削除確認すべきか
        If b Then
            AppHelpers.q0Msg = "マスター全行（表示している全部のデータ）を削除します。" & vbCrLf & vbCrLf &
                "マスター全行を削除してよろしいですか？"
            AppHelpers.q0Ttl = "■ 行編集 ■"
            If My.Forms.MessageDialog.n_MsgBox(2, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True) <> 1 Then Exit Sub
        End If
        '
        With MasterSpread
            .SuspendLayout()
            With .ActiveSheet
                ' Clearing to zero and then setting one row leaves one empty row carrying the
                ' class, so the sheet is never left without rows.
                .RowCount = 0
                .RowCount = 1
            End With
            SpreadHelper.aXss_SetTxt(MasterSpread, 1, 1, AccessRowExporter.Master.[Class].ToString)               'クラス設定
            SpreadHelper.aXss_CelMve(MasterSpread, z2ColDat, 1, True, False, False)
            .ResumeLayout()
        End With
    End Sub

    '  １行削除
    '
    Private Sub aMas_RowDelOne()
        Dim bDel As Boolean = False             '削除確認
        Dim nClm As Integer = 0
        Dim nRow As Integer = 0
        '
        bDel = SpreadHelper.bXss_GetChk(FilterSpread, 3, 5)            '削除確認すべきか
        If bDel Then
            AppHelpers.q0Msg = "現在のマスター行を削除します。" & vbCrLf & vbCrLf &
                "マスター行を削除してよろしいですか？"
            AppHelpers.q0Ttl = "■ 行編集 ■"
            If My.Forms.MessageDialog.n_MsgBox(2, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True) <> 1 Then Exit Sub
        End If
        '
        With MasterSpread
            .SuspendLayout()
            SpreadHelper.aXss_CelNow(MasterSpread, nClm, nRow)                  '現在行取得
            ' Deletes the row holding the cursor, 1-based nRow from aXss_CelNow.
            SpreadHelper.aXss_RowEdt(MasterSpread, "del", nRow, 1, Nothing)             '行編集（削除）
            ' Deleting the only row recreates one row with the class, the same state a full delete
            ' leaves.
            If .ActiveSheet.RowCount = 0 Then                   '全行削除した場合
                .ActiveSheet.RowCount = 1                       '設定
                SpreadHelper.aXss_SetTxt(MasterSpread, 1, 1, AccessRowExporter.Master.[Class].ToString)      'クラス設定
            End If
            SpreadHelper.aXss_CelMve(MasterSpread, nClm, nRow, True, False, False)
            .ResumeLayout()
        End With
    End Sub

    '  １行挿入
    '
    Private Sub aMas_RowIns()
        Dim bLim As Boolean = False                         '件数制限
        Dim nClm As Integer = 0
        Dim nRow As Integer = 0
        '
        With MasterSpread
            .SuspendLayout()
            Select Case .ActiveSheet.RowCount
                ' Like adding, inserting is refused once the row count reaches MasterLimit.
                Case Is < AppModule.o1Max.MasterLimit
                    SpreadHelper.aXss_CelNow(MasterSpread, nClm, nRow)                      '現在行取得
                    SpreadHelper.aXss_RowEdt(MasterSpread, "ins", nRow, 1, Nothing)           '行編集（挿入）
                    ' The class goes into nRow, the position passed to the insert, and the cursor
                    ' stays at that row and column.
                    SpreadHelper.aXss_SetTxt(MasterSpread, 1, nRow, AccessRowExporter.Master.[Class].ToString)               'クラス設定
                    SpreadHelper.aXss_CelMve(MasterSpread, nClm, nRow, True, False, False)
                Case Else
                    bLim = True
            End Select
            .ResumeLayout()
        End With
        '
        If bLim Then
            AppHelpers.q0Msg = "すでに最大マスター登録数（" + Format(AppModule.o1Max.MasterLimit, "###,###,##0") + "）に達していますので、行挿入できません。"
            AppHelpers.q0Ttl = "■ 行編集 ■"
            AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
        End If
    End Sub

    '  上下行移動
    '
    Private Sub aMas_RowMve(ByVal nKnd As Integer)
        Dim bLim As Boolean = False         '件数制限
        Dim nClm As Integer = 0
        Dim nClmS As Integer = 0
        Dim nRowM As Integer = 0
        Dim nRowC As Integer = 0
        Dim qMve As String = ""
        Dim qBak As String = ""
        '
        With MasterSpread
            .SuspendLayout()
            '
            SpreadHelper.aXss_CelNow(MasterSpread, nClm, nRowC)     '現在行取得
            ' nKnd is -1 for up and 1 for down, so from row 5 going up the target is row 4.
            nRowM = nRowC + nKnd                        '移動先行
            With .ActiveSheet
                nClmS = .ColumnCount
                ' Moving up from row 1 gives 0, and moving down from the last row gives RowCount +
                ' 1; both are refused and reported after layout resumes.
                If nRowM < 1 Or nRowM > .RowCount Then
                    bLim = True
                Else
                    ' Both rows are read as text before either is written, so the swap loses
                    ' nothing; every column moves, the class column included.
                    qBak = SpreadHelper.qXss_GetClp(MasterSpread, 1, nRowC, nClmS, nRowC, False)   '現在行を退避する
                    qMve = SpreadHelper.qXss_GetClp(MasterSpread, 1, nRowM, nClmS, nRowM, False)   '入れ替え先行
                    SpreadHelper.aXss_SetClp(MasterSpread, 1, nRowC, nClmS, nRowC, qMve, False, True)     '現在行を上書きする
                    SpreadHelper.aXss_SetClp(MasterSpread, 1, nRowM, nClmS, nRowM, qBak, False, True)     '入れ替え先行を入れ替える
                    ' The cursor follows the moved row so repeated clicks keep moving the same
                    ' entry.
                    SpreadHelper.aXss_CelMve(MasterSpread, nClm, nRowM, True, False, False)     '移動
                End If
            End With
            .ResumeLayout()
        End With
        '
        If bLim Then
            ' -1 names the top row in the message; any other value names the bottom row.
            Select Case nKnd
                Case -1
                    AppHelpers.q0Msg = "最上行"
                Case Else
                    AppHelpers.q0Msg = "最下行"
            End Select
            AppHelpers.q0Msg = "現在行が" + AppHelpers.q0Msg + "ですので、行移動できません。"
            AppHelpers.q0Ttl = "■ 行編集 ■"
            AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
        End If
    End Sub

    '  初期設定
    '
    Private Sub aMas_SetCon()
        Dim n As Integer = 0
        Dim nClm As Integer = 0
        Dim qFld(0) As String
        '
        With MasterSpread
            .Dock = DockStyle.Fill
            '
            With .ActiveSheet
                nClm = .ColumnCount
                '
                .ColumnHeader.Cells(0, 1).Text = AccessRowExporter.Master.KindText       '（ヘッダーキャプション）マスター名に変更
                .RowCount = AccessRowExporter.Master.nRowS                              '総行数設定
                ' The saved master text fills all nRowS rows starting at row 1, column 1.
                SpreadHelper.aXss_SetClp(MasterSpread, 1, 1, nClm, AccessRowExporter.Master.nRowS, AccessRowExporter.Master.Clip, False, True)    'クリップボードデータ設定（スプレッド）
                '
                ReDim qFld(nClm + 1)                             'フィールド数
                For n = 1 To nClm                           'フィールド数分設定
                    qFld(n) = .ColumnHeader.Cells(0, n - 1).Text       'アクティブ列のフィールド名
                Next
            End With
            '
            Select Case AccessRowExporter.Master.Price
                ' In mode 3 an empty row with the class is added for new entries, and Master.nRowS
                ' itself is raised; for 10 saved rows the sheet shows 11, and aMas_Sve's trim
                ' drops row 11 again if it is still blank.
                Case 3                      '登録処理
                    If AccessRowExporter.Master.nRowS < AppModule.o1Max.MasterLimit Then                       '最大行数の場合は追加しない
                        AccessRowExporter.Master.nRowS += 1
                        .ActiveSheet.RowCount = AccessRowExporter.Master.nRowS            '行数増加
                        SpreadHelper.aXss_SetTxt(MasterSpread, 1, AccessRowExporter.Master.nRowS, AccessRowExporter.Master.[Class].ToString)      'クラス設定
                    End If
            End Select
        End With
        '
        'フィールドの選択
        SpreadHelper.aXss_FmtCboSet(FilterSpread, 1, 1, nClm, qFld, nClm, False, True, False)
        SpreadHelper.aXss_FmtCboSet(FilterSpread, 1, 2, nClm, qFld, nClm, False, True, False)

        ' Both combos start on the column-2 header, the renamed data column.
        SpreadHelper.aXss_SetCboStr(FilterSpread, 1, 1, qFld(2))
        SpreadHelper.aXss_SetCboStr(FilterSpread, 1, 2, qFld(2))
        '
        With AccessRowExporter.Local                      'マスター設定
            ' Check boxes are restored from AccessRowExporter.Local, the same fields aMas_SetDat
            ' writes back.
            SpreadHelper.aXss_SetChk(FilterSpread, 7, 2, .MasterFuzzy)      'あいまい
            SpreadHelper.aXss_SetChk(FilterSpread, 1, 3, .MasterLearn)      'マスター学習
            SpreadHelper.aXss_SetChk(FilterSpread, 3, 5, .bMasDel)      '削除確認
        End With
    End Sub

    '  画面データセット
    '
    Private Sub aMas_SetDat()
        Dim n As Integer = 0
        Dim qKsx As String = ""
        Dim qFld As String = ""
        Dim bSrt As Boolean
        '
        bSrt = SpreadHelper.bXss_GetChk(FilterSpread, 1, 3)         'マスター学習するか
        '
        With MasterSpread
            .SuspendLayout()
            n = .ActiveSheet.ActiveRowIndex + 1         'アクティブ行
            ' The column-2 text is read before any reordering, so Selection always holds the row
            ' the user picked.
            qFld = SpreadHelper.qXss_GetTxt(MasterSpread, z2ColDat, n) 'マスター文字列
            If bSrt Then
                ' Learning only happens when no filter has run, because the sheet would otherwise
                ' hold only a subset and the save below would replace the full master with it.
                If b2Flt = False Then
                    With .ActiveSheet
                        ' The picked row is copied as text, removed at its 0-based index, and
                        ' pasted into a new first row; picking row 7 moves it to row 1 and rows 1
                        ' to 6 become 2 to 7.
                        qKsx = SpreadHelper.qXss_GetClp(MasterSpread, 1, n, .ColumnCount, n, False)
                        .RemoveRows(n - 1, 1)
                        .AddRows(0, 1)
                        SpreadHelper.aXss_SetClp(MasterSpread, 1, 1, .ColumnCount, 1, qKsx, False, True)
                    End With
                    ' Saved without a message so the new order persists; this runs in any mode,
                    ' not only mode 3.
                    aMas_Sve(False)
                End If
            End If
            .ResumeLayout()
        End With
        '
        With AccessRowExporter.Master
            ' Callers read EntryEnabled and Selection after the form closes to learn that a row
            ' was chosen and what it was.
            .EntryEnabled = True
            .Selection = qFld
        End With
        '
        With AccessRowExporter.Local                      'マスター設定の保存
            ' The three check box states are stored on every selection, so the next opening
            ' restores them through aMas_SetCon.
            .MasterFuzzy = SpreadHelper.bXss_GetChk(FilterSpread, 7, 2)     'あいまい
            .MasterLearn = SpreadHelper.bXss_GetChk(FilterSpread, 1, 3)     'マスター学習
            .bMasDel = SpreadHelper.bXss_GetChk(FilterSpread, 3, 5)     '削除確認
        End With
    End Sub

    '  マスターを並び替える
    '
    Private Sub aMas_Srt(ByVal nOdr As Integer)
        Dim bOdr As Boolean = False                         '昇順（True)
        Dim nFld As Integer = 0                             '選択された列の項目番号
        Dim qFld As String = ""
        '
        qFld = SpreadHelper.qXss_GetTxt(FilterSpread, 1, 1)         'ソートするフィールド名
        ' 2 means descending; any other value, including 1, sorts ascending.
        Select Case nOdr
            Case 2                          '降順の場合
                bOdr = False                    '降順
            Case Else                       '昇順
                bOdr = True                     '昇順
        End Select
        '
        nFld = nMas_Fld(MasterSpread, qFld)  '列の項目番号を取得する
        ' No header matching the sort field name means no sort.
        If nFld = 0 Then Exit Sub
        ' SortRows takes a 0-based column, hence nFld - 1.
        MasterSpread.ActiveSheet.SortRows(nFld - 1, bOdr, False)                '並び替える
        '
        If AccessRowExporter.Master.Price = 3 Then b2Chg = True    '登録処理モードの時は変更した
    End Sub

    '  保存処理()
    '
    Private Sub aMas_Sve(ByVal bMsg As Boolean)
        Dim nClm As Integer = 0
        Dim nRow As Integer = 0
        '
        StatusLabel.Text = "　保存（マスター学習）中です・・・"                                     'ステイタスメッセージ
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Refresh draws the status text and wait cursor before the save work starts.
        Me.Refresh()

        With AccessRowExporter.Master
            With MasterSpread.ActiveSheet
                nClm = .ColumnCount
                nRow = .RowCount        'マスター行数
            End With
            ' Only mode 3 trims trailing rows whose columns 2 onward are all empty; other modes
            ' save every row on the sheet.
            If .Price = 3 Then nRow = nMas_RowS(nRow) 'マスター総行数取得（有効行数）
            .nRowS = nRow
            ' Zero used rows store an empty clip instead of reading a range with no rows.
            If nRow = 0 Then
                .Clip = ""
            Else
                .Clip = SpreadHelper.qXss_GetClp(MasterSpread, 1, 1, nClm, nRow, False) 'クリップボードデータ取得
            End If
        End With
        '
        If AccessRowExporter.SaveData("mas", False, Nothing) Then
            b2Chg = False
            If bMsg Then
                ' The confirmation needs both the caller's bMsg and the DialogFinishEnabled
                ' setting; learning saves and the save on close pass False.
                If AccessRowExporter.Ini.DialogFinishEnabled Then
                    AppHelpers.q0Msg = "マスター保存いたしました。"
                    AppHelpers.q0Ttl = "■ マスター保存 ■"
                    AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)
                End If
            End If
        End If
        '
        StatusLabel.Text = z2FrmMsg
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    '  ユーティリティー区分
    '
    Private Sub aMas_Utl(ByVal qKnd As String)
        Select Case qKnd
            Case "整理"
                aMas_UtlArg()       '整理
            Case "インポート"
                aMas_UtlImp()       'インポート
            Case "エクスポート"
                aMas_UtlExp()       'エクスポート
        End Select
    End Sub

    '  整理
    '
    Private Sub aMas_UtlArg()
        Dim nSam As Integer = 0
        Dim nSbk As Integer = 0
        Dim nClm As Integer = 0
        Dim nRow As Integer = 0
        Dim nCnt As Integer = 0

        Dim qMae As String = ""
        Dim qAto As String = ""
        Dim qChk As String = ""
        Dim bDel(0) As Boolean
        '
        AppHelpers.q0Msg = "現在の表示順で、連続する同一データを一つに整理し、空白データを削除します。" & vbCrLf & vbCrLf &
            "整理を実行してよろしいですか？"
        AppHelpers.q0Ttl = "■ 整理 ■"
        If My.Forms.MessageDialog.n_MsgBox(2, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True) <> 1 Then Exit Sub
        '
        StatusLabel.Text = "　現在、整理処理中です・・・"
        StaStr1.Refresh()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        '
        With MasterSpread
            .SuspendLayout()
            With .ActiveSheet
                nClm = .ColumnCount
                nCnt = .RowCount

                ' bDel is indexed by 1-based row, with room up to nCnt + 1.
                ReDim bDel(nCnt + 1)                                    '削除用ワークフラッグを再定義

                ' A fresh row is added at the end, read as text and deleted at once; its text is
                ' what an untouched row reads as, and rows reading the same count as blank.
                SpreadHelper.aXss_RowEdt(MasterSpread, "add", 0, 1, Nothing)   '行編集（追加）
                qChk = SpreadHelper.qXss_GetClp(MasterSpread, 1, nCnt + 1, nClm, nCnt + 1, False)  '最終行比較用
                SpreadHelper.aXss_RowEdt(MasterSpread, "del", nCnt + 1, 1, Nothing)        '行編集（削除）

                ' qMae is only updated by kept rows, so rows A, A, blank, A, B mark row 2 and row
                ' 4 as duplicates and row 3 as blank: two duplicates and one blank.
                For nRow = 1 To nCnt
                    qAto = SpreadHelper.qXss_GetClp(MasterSpread, 1, nRow, nClm, nRow, False)
                    Select Case qAto
                        Case qChk       '空白か
                            nSbk += 1
                            bDel(nRow) = True
                        Case qMae       '一つ上と同じか
                            nSam += 1
                            bDel(nRow) = True
                        Case Else
                            qMae = qAto
                    End Select
                Next
                '
                For nRow = nCnt To 1 Step -1                    '削除する行を削除する
                    If bDel(nRow) Then
                        SpreadHelper.aXss_RowEdt(MasterSpread, "del", nRow, 1, Nothing)        '行編集（削除）
                    End If
                Next
                '
                If .RowCount = 0 Then .RowCount = 1     '一行も無い場合
            End With
            .ResumeLayout()
        End With
        '
        StatusLabel.Text = z2FrmMsg
        Me.Cursor = System.Windows.Forms.Cursors.Default
        '
        AppHelpers.q0Msg = "整理処理を完了しました。" & vbCrLf & vbCrLf &
            "●同一データ数： " + nSam.ToString & vbCrLf &
            "●空白データ数： " + nSbk.ToString
        AppHelpers.q0Ttl = "■ 整理 ■"
        AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
        '
        b2Chg = True        '変更したとみなす
    End Sub


    Private Sub aMas_UtlExp()
        Dim nRow As Integer = 0
        Dim qImp As String = ""
        Dim qHdr As String = ""
        Dim qArg As String = ""
        Dim qLis As String = ""
        '
        AppModule.ResetDioState()                       '入出力スプレッドデータ用
        '
        nRow = nMas_RowS(MasterSpread.ActiveSheet.RowCount)
        '
        With AppModule.DialogTexts
            ' Kind 62 is what this form passes to the dialog for export, 61 for import; the dialog
            ' reports through DialogTexts.Enabled and the row range.
            .Kind = 62
            .nRowEnd = nRow
        End With
        '
        FormLauncher.ShowFormByKey("dio1")                    '入出力フォーム起動
        '
        If AppModule.DialogTexts.Enabled = False Then GoTo aMas_UtlExp_Exit
        '
        StatusLabel.Text = "　エクスポート処理中です・・・"                                          'ステイタスメッセージ
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Refresh()
        '
        AppModule.aZzc_GetMrk(1, 1, qLis, qArg)
        With MasterSpread.ActiveSheet
            ' The exported rows run from DialogTexts.nRowStt to nRowEnd as they stand after the
            ' dialog closes.
            qImp = SpreadHelper.qXss_GetClp(MasterSpread, 1, AppModule.DialogTexts.nRowStt, .ColumnCount, AppModule.DialogTexts.nRowEnd, False) 'マスター文字列
            If qHdr <> "" Then qImp = qHdr + vbCrLf + qImp
        End With
        '
aMas_UtlExp_Retry:
        Try
            ' The file at Local.FilePath is overwritten, not appended, and written as Shift_JIS.
            Using oWri As New IO.StreamWriter(AccessRowExporter.Local.FilePath, False, System.Text.Encoding.GetEncoding("shift_jis"))
                oWri.Write(qImp)
            End Using
        Catch ex As Exception
            ' A declined retry leaves through the exit label; an accepted one jumps back and tries
            ' the write again, as many times as the user accepts.
            If My.Forms.MessageDialog.b_ErrRetry(Err.Number, "ファイルエラー", Err.Description) = False Then GoTo aMas_UtlExp_Exit
            GoTo aMas_UtlExp_Retry
        End Try
        '
        If AccessRowExporter.Ini.DialogFinishEnabled Then
            AppHelpers.q0Msg = "エクスポート処理を完了しました。"
            AppHelpers.q0Ttl = "■ エクスポート ■"
            AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)
        End If
        '
aMas_UtlExp_Exit:
        StatusLabel.Text = z2FrmMsg
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub


    Private Sub aMas_UtlImp()
        Dim nRowI As Integer = 0
        Dim nRowS As Integer = 0
        Dim qImp As String = ""
        '
        AppModule.ResetDioState()                       '入出力スプレッドデータ用
        '
        nRowS = nMas_RowS(MasterSpread.ActiveSheet.RowCount)
        With AppModule.DialogTexts
            ' Import mode for the shared dialog, which also sets Local.FilePath and Enabled.
            .Kind = 61
            .nRowEnd = nRowS
        End With
        FormLauncher.ShowFormByKey("dio1")                    '入出力フォーム起動
        '
        If AppModule.DialogTexts.Enabled = False Then GoTo aMas_UtlImp_Exit
        '
        StatusLabel.Text = "　インポート処理中です・・・"                                     'ステイタスメッセージ
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Refresh()
        '
aMas_UtlImp_Retry:
        Try
            ' The whole file is read at once as Shift_JIS; a failure offers the same retry loop as
            ' export.
            Using oRdr As New IO.StreamReader(AccessRowExporter.Local.FilePath, System.Text.Encoding.GetEncoding("shift_jis"))
                qImp = oRdr.ReadToEnd()
            End Using
        Catch ex As Exception
            If My.Forms.MessageDialog.b_ErrRetry(Err.Number, "ファイルエラー", Err.Description) = False Then GoTo aMas_UtlImp_Exit
            GoTo aMas_UtlImp_Retry
        End Try
        ' The line count of the file decides how many rows are added before pasting.
        nRowI = AppHelpers.n_TxtRowS(qImp)                   '取り込み行数
        '
        With MasterSpread
            .SuspendLayout()
            With .ActiveSheet
                ' nRowS is reused here for the sheet's full row count, so imported rows go after
                ' every existing row, not after the last row with data.
                nRowS = .RowCount                       '既存行数
                .RowCount += nRowI                      'データ設定前の行数追加
                SpreadHelper.aXss_SetClp(MasterSpread, 1, nRowS + 1, .ColumnCount, nRowS + nRowI, qImp, False, True)
                ' The limit is applied after pasting: with a limit of 1000, 990 rows and 20
                ' imported lines, the sheet holds 1010 rows and is cut to 1000, dropping the last
                ' 10 imported lines.
                If .RowCount > AppModule.o1Max.MasterLimit Then .RowCount = AppModule.o1Max.MasterLimit
            End With
            .ResumeLayout()
        End With
        ' Any import that gets past the read counts as a change, even if the file was empty.
        b2Chg = True        '変更したとみなす
        '
        If AccessRowExporter.Ini.DialogFinishEnabled Then
            AppHelpers.q0Msg = "インポート処理を完了しました。"
            AppHelpers.q0Ttl = "■ インポート ■"
            AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)
        End If
aMas_UtlImp_Exit:
        StatusLabel.Text = z2FrmMsg
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    '  フィールドの項目番号を取得する
    '
    Private Function nMas_Fld(ByRef oXss As FarPoint.Win.Spread.FpSpread, ByVal qFld As String) As Integer
        Dim n As Integer = 0
        Dim nFld As Integer = 0
        '
        With oXss.ActiveSheet           'フィールドの項目番号を取得する
            For n = 1 To .ColumnCount
                If .ColumnHeader.Cells(0, n - 1).Text = qFld Then
                    nFld = n
                    Exit For
                End If
            Next
        End With
        '
        Return nFld
    End Function

    '  マスター抽出実行処理
    '
    Private Function nMas_FltExe(ByRef oXss As FarPoint.Win.Spread.FpSpread, ByVal nFld As Integer, ByVal qFlt As String, ByVal bFzy As Boolean, ByRef qRetClp As String) As Integer
        Dim n As Integer = 0
        Dim nClm As Integer = 0
        Dim nRetRow As Integer = 0
        ' Despite its name, nRow is the 0-based column index of the field being filtered.
        Dim nRow As Integer = nFld - 1
        Dim qFld As String
        Dim oSbr As New System.Text.StringBuilder       '可変長Stringクラス
        '
        b2Flt = True

        ' 0-based row 2 is the learning row, hidden once a filter has run since learning no longer
        ' applies.
        FilterSpread.ActiveSheet.Rows(2).Visible = False

        With oXss.ActiveSheet
            nClm = .ColumnCount
            For n = 1 To .RowCount
                qFld = .GetValue(n - 1, nRow)
                ' Any nonzero result from n_Instr counts as a match; bFzy is passed through as the
                ' fuzzy flag.
                If AppHelpers.n_Instr(qFld, qFlt, bFzy, 1) <> 0 Then
                    nRetRow += 1                            '該当行ありCounter加算
                    ' Each matching row's text is followed by vbCrLf, so the result has one line
                    ' per match, ready for aXss_SetClp.
                    oSbr.Append(SpreadHelper.qXss_GetClp(oXss, 1, n, nClm, n, False) + vbCrLf)   '一行データを追加
                End If
            Next
        End With
        '
        qRetClp = oSbr.ToString
        '
        Return nRetRow
    End Function

    '  マスター総行数（有効行数）
    '
    Private Function nMas_RowS(ByVal nRowS As Integer) As Integer
        Dim i As Integer = 0
        Dim nClm As Integer = 0
        Dim nRow As Integer = 0
        Dim n As Integer = 0
        '
        Me.Focus()                              'エディットモード確定のため

        With MasterSpread.ActiveSheet                '総行数を取り出す
            nClm = .ColumnCount
            ' Rows are scanned from nRowS upward, and the first row with any value in columns 2
            ' onward gives the count; with 12 rows and data last in row 9 the result is 9. Column
            ' 1, the class, is ignored.
            For n = nRowS To 1 Step -1
                For i = 2 To nClm
                    Try
                        If .GetValue(n - 1, i - 1) <> "" Then
                            nRow = n
                            Exit For
                        End If
                    Catch ex As Exception
                    End Try
                Next
                If nRow > 0 Then Exit For
            Next
        End With
        '
        If nRow < 1 Then nRow = 0
        Return nRow
    End Function

    '  データ変更された時
    '
    Private Sub oDataModel1_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetDataModelEventArgs) Handles oDataModel1.Changed
        ' Ignored until Shown sets b0Evt back to True, so loading the sheet is not counted as a
        ' change.
        If AppHelpers.b0Evt = True Then
            b2Chg = True
            SpreadHelper.aXss_DelCpyPst(MasterSpread)      'スプレッドのコピーや貼り付け等をデリートキーから制御する
        End If
    End Sub

#End Region

End Class
