' Lets the user build a search filter in a spreadsheet grid and runs it. Each row picks a field
' and a condition through helper forms; visible columns hold display text, and hidden columns hold
' the field number, the two condition values and the condition code. Load styles the grid while
' events are off, and Shown restores the rows and the AND/OR choice saved earlier in SearchCurrent
' as clipboard-style column text. Running the search copies the grid back into SearchCurrent,
' builds a WHERE clause into SearchCurrent.Sql, calls ExecuteSearch and closes. The pattern
' buttons save or load the whole grid through ProcessDataFile, without the AND/OR setting.
Option Strict On
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Public Class SearchForm2
#Region "【定数】"
    '-------------------------------------------------------------
    '定数宣言
    '-------------------------------------------------------------
    Private Const z2FrmTtl As String = "条件検索"
    Private Const z2FrmMsg As String = "　条件検索する項目と その内容を指定し、条件検索実行してください。"

    '表の列番号
    Private Const z2ColCls As Integer = 1
    ''' <summary>
    ''' Column numbers are 1-based: 1 is the clear button, 3 the field-select button and 5 the
    ''' condition button. aSch_Btn and the clear calls use the same numbers as literals, so a change
    ''' here must be matched there.
    ''' </summary>
    Private Const z2ColHedN As Integer = 2
    Private Const z2ColHedS As Integer = 3
    Private Const z2ColConD As Integer = 4
    Private Const z2ColConS As Integer = 5
    Private Const z2ColHidHed As Integer = 6
    Private Const z2ColHidCon1 As Integer = 7
    Private Const z2ColHidCon2 As Integer = 8
    Private Const z2ColHidNbr As Integer = 9

#End Region

#Region "フォームコントロールイベント"

    Private Sub SearchForm2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '閉じる
        Me.Focus()
    End Sub
    ''' <summary>
    ''' b0Evt stays False until the Shown handler sets it back, so event-guarded code does not react
    ''' while the grid is being set up.
    ''' </summary>
    Private Sub SearchForm2_Load(sender As Object, e As EventArgs) Handles Me.Load
        'ロード時
        b0Evt = False                                           'イベント無効

        a_FrmHid(Me, True)                                      '隠し起動

        aSch_Prp()                                              '検索のプロパティ設定

    End Sub
    ''' <summary>
    ''' Must run after Load, because aSch_SetCon pastes into the grid that aSch_Prp has just
    ''' configured. It then activates column 3 of row 1, the first row's field-select button, and
    ''' only then re-enables events.
    ''' </summary>
    Private Sub SearchForm2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '表示時

        aSch_SetCon()                                           '検索条件をセット

        a_FrmCtr(Me, False)                                     '中央配置
        aXss_CelMve(ResultSpread, 3, 1, True, False, False)     '最初のセルをアクティブ


        Cursor = Cursors.Default                                'カーソル戻し
        b0Evt = True                                            'イベント有効

    End Sub

#End Region

#Region "呼出ボタン"

    ''' <summary>
    ''' Continues only when the dialog returns 1. Slot number is SelectedIndex + 1, which is 1 here,
    ''' since aSch_SetCon adds one item, selects it and hides the combo. The loaded text in qClp is
    ''' pasted over the whole sheet from cell 1,1, hidden columns included.
    ''' </summary>
    Private Sub BtnCll1_Click(sender As Object, e As EventArgs) Handles BtnCll1.Click
        '検索パターン呼出

        Dim qClp As String = ""

        q0Msg = "条件検索パターンを呼び出し、表の項目と内容をそれに変更します。" & vbCrLf & vbCrLf _
              & "（AND検索／OR検索は登録対象外ですので、適宜指定してください）" & vbCrLf & vbCrLf _
              & "よろしいですか？"
        q0Ttl = "■ 条件検索 ■"
        If My.Forms.MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then Exit Sub

        With ResultSpread.ActiveSheet
            '検索パターンを呼び出し
            If Not ProcessDataFile("shc", PatternCombo.SelectedIndex + 1, n0DmyA, 0, qClp) Then Exit Sub

            '説明表に貼り付け
            aXss_SetClp(ResultSpread, 1, 1, .ColumnCount, .RowCount, qClp, False, True)

        End With
    End Sub
    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) Handles BtnClo1.Click
        '閉じる
        Me.Close()
    End Sub
    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        'ヘルプ
        ShowHelp(Me, "sch1")
    End Sub
    ''' <summary>
    ''' Copies every column and row of the sheet, hidden ones included, as clipboard text and hands
    ''' it to ProcessDataFile under "shr". The completion message appears only when that call
    ''' returns True. The AND/OR radio state is not part of the copied text.
    ''' </summary>
    Private Sub BtnReg1_Click(sender As Object, e As EventArgs) Handles BtnReg1.Click
        '検索パターン登録

        q0Msg = "現在表示している項目と内容を、パターン登録します。" & vbCrLf & vbCrLf _
              & "（AND検索／OR検索は登録対象外です）" & vbCrLf & vbCrLf _
              & "登録してよろしいですか？"
        q0Ttl = "■ 条件検索 ■"
        If My.Forms.MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then Exit Sub

        With ResultSpread.ActiveSheet
            '検索パターンに登録
            If ProcessDataFile("shr", PatternCombo.SelectedIndex + 1, n0DmyA, 0, qXss_GetClp(ResultSpread, 1, 1, .ColumnCount, .RowCount, False)) Then
                '登録完了メッセージ
                q0Msg = "条件検索パターンを登録できました。" & vbCrLf & vbCrLf _
                & "（AND検索／OR検索は、登録しません）"
                q0Ttl = "■ 条件検索 ■"
                n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
            End If
        End With
    End Sub

#End Region

#Region "実行ボタン"
    ''' <summary>
    ''' aSch_SetDat must run first, because it writes SearchCurrent.Sql and the saved grid text that
    ''' ExecuteSearch and the next opening of this form rely on. The form closes after the search in
    ''' every case.
    ''' </summary>
    Private Sub BtnSch1_Click(sender As Object, e As EventArgs) Handles BtnSch1.Click
        '条件検索実行

        'SQL文を作る
        aSch_SetDat()

        '条件検索実行
        ExecuteSearch()

        Me.Close()

    End Sub

#End Region

#Region "条件表"
    ''' <summary>
    ''' e.Column and e.Row are 0-based; adding 1 gives the 1-based numbers used by aSch_Btn, e.g. a
    ''' button in the third column arrives as 2 and becomes 3.
    ''' </summary>
    Private Sub ResultSpread_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles ResultSpread.ButtonClicked
        'セルボタン押下

        aSch_Btn(e.Column + 1, e.Row + 1)

    End Sub
    ''' <summary>
    ''' Dispatches on the clicked column but always works on the sheet's active row (nAct), read as
    ''' 0-based and converted to 1-based.
    ''' </summary>
    Private Sub aSch_Btn(ByVal nCol As Integer, ByVal nRow As Integer)
        'ボタン押下

        Dim nHed As Integer = 0
        Dim nAct As Integer = ResultSpread.ActiveSheet.ActiveRowIndex + 1     'アクティブ行

        Select Case nCol

            ' Clears the field name (2), the condition text (4) and the hidden columns 6 to 9,
            ' leaving the button columns 1, 3 and 5 intact.
            Case 1
                'クリア
                q0Msg = "条件の" & nAct.ToString & "行目をクリアします。" & vbCrLf & vbCrLf _
                      & "クリアしてよろしいですか？"
                q0Ttl = "■ 条件クリア ■"
                If My.Forms.MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then Exit Sub

                aXss_Cls(ResultSpread, 2, nAct, 2, nAct, True)
                aXss_Cls(ResultSpread, 4, nAct, 4, nAct, True)
                aXss_Cls(ResultSpread, 6, nAct, 9, nAct, True)

            ' Passes the request to the selection form through the shared Selection object; Kind
            ' and Display tell that form what to show, and Selected preselects the row's current
            ' field.
            Case 3
                '項目選択
                '------------------------------------------------------------------------
                '選択
                '------------------------------------------------------------------------
                ResetSelectionState()
                With Selection
                    .Kind = "hedS"                                  'セット先
                    .Display = "項目選択"                           'タイトル

                    'デフォルトセット
                    .Selected = nXss_GetNum(ResultSpread, z2ColHidHed, nAct)
                    ' An empty row reads as field 0, so the list starts on field 1 instead.
                    If .Selected < 1 Then .Selected = 1

                End With
                '-----------------------------------------------------------------------------
                'ユーザからのアプローチ
                '-----------------------------------------------------------------------------
                '設定
                ShowFormByKey("sel1")                             '選択

                '-----------------------------------------------------------------------------
                '選択が正常に行われた場合、設定せよ
                '-----------------------------------------------------------------------------
                If Selection.Enabled Then
                    '項目名をセット
                    aXss_SetTxt(ResultSpread, 2, nAct, Selection.SelectedText)

                    ' The field number goes into hidden column 6, which aSch_SetDat later reads to
                    ' choose the SQL form.
                    aXss_SetTxt(ResultSpread, 6, nAct, Selection.Selected.ToString)

                    '条件をクリア
                    aXss_Cls(ResultSpread, 4, nAct, 4, nAct, True)
                    ' The old condition is cleared because it may not suit the newly chosen
                    ' field's type; the cursor then moves to the condition button.
                    aXss_Cls(ResultSpread, 7, nAct, 9, nAct, True)

                    '内容設定へ
                    aXss_CelMve(ResultSpread, 5, nAct, True, False, False)
                End If

            ' A field number of 0 in hidden column 6 means no field is chosen yet, so the user is
            ' sent back to column 3 instead of opening the condition form.
            Case 5
                '検索内容の指定

                nHed = nXss_GetNum(ResultSpread, z2ColHidHed, nAct)
                If nHed = 0 Then

                    q0Msg = "条件検索の項目が選択されていません。" & vbCrLf & vbCrLf _
                          & "まず、条件検索の項目を選択してください。"
                    q0Ttl = "■ 項目未選択 ■"
                    n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)

                    '項目選択に飛ばす
                    aXss_CelMve(ResultSpread, 3, nAct, True, False, False)

                Else

                    ' The row's current values travel to the "sch2" form through SearchCurrent's
                    ' temporary fields. bTmpEnt is reset first, so a cancelled form leaves the row
                    ' unchanged; only when that form sets it True are columns 7, 8, 9 and the
                    ' display text in 4 overwritten.
                    With SearchCurrent
                        '検索内容設定
                        .bTmpEnt = False
                        .nTmpHed = nHed
                        .qTmpCon1 = qXss_GetTxt(ResultSpread, 7, nAct)
                        .qTmpCon2 = qXss_GetTxt(ResultSpread, 8, nAct)
                        .nTmpNbr = nXss_GetNum(ResultSpread, 9, nAct)
                        .qTmpConDsp = ""
                        ShowFormByKey("sch2")
                        If .bTmpEnt Then
                            aXss_SetTxt(ResultSpread, 7, nAct, .qTmpCon1)
                            aXss_SetTxt(ResultSpread, 8, nAct, .qTmpCon2)
                            aXss_SetTxt(ResultSpread, 9, nAct, .nTmpNbr.ToString)
                            aXss_SetTxt(ResultSpread, 4, nAct, .qTmpConDsp)
                        End If
                    End With
                End If

        End Select

    End Sub
    ''' <summary>
    ''' Applies form colors and the help tooltip, then sets up the grid.
    ''' </summary>
    Private Sub aSch_Prp()
        'プロパティ設定

        Dim cKch As FarPoint.Win.Spread.CellType.TextCellType
        Dim nLop As Integer = 0

        '-----------------------------------------------------------------------------
        'フォーム制御
        '-----------------------------------------------------------------------------
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)                                '色などを設定
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)      'ヘルプボタンのツールチップ

        '------------------------------------------------------------------------------
        'XSSの設定
        '------------------------------------------------------------------------------
        aXss_Ini(ResultSpread, 1, True, True, True, False, False, False, False)
        ClearSpreadColors(ResultSpread, 1, 1)

        '列の編集モード設定
        cKch = New FarPoint.Win.Spread.CellType.TextCellType
        With ResultSpread
            .Dock = DockStyle.Fill                                  'ドッキング

            ' nLop takes the values 2 and 4, and Columns() is 0-based, so indexes 1 and 3 are the
            ' 1-based display columns 2 and 4. Making them non-focusable keeps typing out of them;
            ' their text comes only from the helper forms.
            For nLop = 2 To 4 Step 2

                '条件検索の項目、条件検索の内容---------------------------------------------
                '列設定
                With .ActiveSheet.Columns(nLop - 1)
                    .CellType = cKch
                    .CanFocus = False
                End With

            Next
            aXss_RowAlternation(ResultSpread, SelectColor1, SelectColor2)                '行の交互色

        End With

    End Sub

#End Region

#Region "検索の設定"
    ''' <summary>
    ''' Inverse of the saving part of aSch_SetDat: each saved string is pasted into the same column
    ''' over rows 1 to RowCount. The two methods must use the same columns and ranges.
    ''' </summary>
    Private Sub aSch_SetCon()
        '事前に入力されている検索条件を構成

        Dim nLop As Integer = 0
        Dim nRow As Integer = 0
        Dim nMax As Integer = 1

        '一致条件
        If SearchCurrent.bAnd = True Then
            RadAnd1.Checked = True
        Else
            OrRadio.Checked = True
        End If

        With ResultSpread
            ' Layout is suspended around the six column pastes and resumed after them.
            .SuspendLayout()

            '行数をセット　------------------------------------------------------
            nRow = .ActiveSheet.RowCount

            '項目 -----------------------------------------------------------------------
            With SearchCurrent
                '表示用　------------------------------------------------------------------
                aXss_SetClp(ResultSpread, z2ColHedN, 1, z2ColHedN, nRow, .ClipboardHeader, False, True)           'コピー値を設定
                aXss_SetClp(ResultSpread, z2ColConD, 1, z2ColConD, nRow, .ClipboardCondition, False, True)        'コピー値を設定

                '(隠し) --------------------------------------------------------------------
                aXss_SetClp(ResultSpread, z2ColHidHed, 1, z2ColHidHed, nRow, .ClipboardHiddenHeader, False, True)         'コピー値を設定
                aXss_SetClp(ResultSpread, z2ColHidCon1, 1, z2ColHidCon1, nRow, .ClipboardHiddenCondition1, False, True)   'コピー値を設定
                aXss_SetClp(ResultSpread, z2ColHidCon2, 1, z2ColHidCon2, nRow, .ClipboardHiddenCondition2, False, True)   'コピー値を設定
                aXss_SetClp(ResultSpread, z2ColHidNbr, 1, z2ColHidNbr, nRow, .ClipboardHiddenNumber, False, True)         'コピー値を設定
            End With
            .ResumeLayout()

        End With
        'パターン登録コンボ設定
        PatternGroup.BackColor = Me.BackColor                   '背景色の設定
        ' nMax is 1, so the combo gets the single item "パターン1", is set to it and hidden; the
        ' pattern buttons therefore always use slot 1.
        With PatternCombo                                       'コンボボックスの設定
            For nLop = 1 To nMax
                .Items.Add("パターン" & nLop.ToString)          'アイテムを追加
            Next

            .SelectedIndex = 0                              '最初のデータを表示する
            .Visible = False                                '非表示
        End With

    End Sub

    ''' <summary>
    ''' Saves the grid state, then builds one condition string per filled row into qCnd and joins
    ''' them into SearchCurrent.Sql.
    ''' </summary>
    Private Sub aSch_SetDat()
        'データセット

        Dim nCnt As Integer = 0
        Dim nRow As Integer = 0         '行番号
        Dim nMax As Integer = 0         '行数
        Dim nCon1 As Integer = 0        '条件番号
        Dim nDte1 As Integer = 0
        Dim nDte2 As Integer = 0
        Dim qCon1 As String = ""        '条件内容1
        Dim qCon2 As String = ""        '条件内容2

        Dim nCmo As Integer = 0         '項目番号
        Dim qCmo As String = ""
        Dim qCnd(0) As String           '条件群

        ' Searching is set and bAnd is taken from the radio button before the grid columns are
        ' copied out, mirroring what aSch_SetCon reads back.
        With SearchCurrent

            'しるしをつける
            .Searching = True

            'AND条件 ---------------------------------------------------------------------
            .bAnd = RadAnd1.Checked                                                     'AND検索か

            '一致項目-------------------------------------------------------------------
            'コピー値を取得
            'セット
            nMax = ResultSpread.ActiveSheet.RowCount

            '表示用　------------------------------------------------------------------
            .ClipboardHeader = qXss_GetClp(ResultSpread, z2ColHedN, 1, z2ColHedN, nMax, False)           'コピー値を設定
            .ClipboardCondition = qXss_GetClp(ResultSpread, z2ColConD, 1, z2ColConD, nMax, False)        'コピー値を設定

            '(隠し) --------------------------------------------------------------------
            .ClipboardHiddenHeader = qXss_GetClp(ResultSpread, z2ColHidHed, 1, z2ColHidHed, nMax, False)         'コピー値を設定
            .ClipboardHiddenCondition1 = qXss_GetClp(ResultSpread, z2ColHidCon1, 1, z2ColHidCon1, nMax, False)   'コピー値を設定
            .ClipboardHiddenCondition2 = qXss_GetClp(ResultSpread, z2ColHidCon2, 1, z2ColHidCon2, nMax, False)   'コピー値を設定
            .ClipboardHiddenNumber = qXss_GetClp(ResultSpread, z2ColHidNbr, 1, z2ColHidNbr, nMax, False)         'コピー値を設定

            '条件列格納
            ReDim qCnd(nMax + 1)                                                        '条件列群
            ' Rows with field number 0 are skipped through WB_NXT before nCnt is raised, so qCnd
            ' has no gaps for empty rows.
            For nRow = 1 To nMax
                '------------------------------------------------------------------------------------
                '項目番号取得
                '------------------------------------------------------------------------------------
                nCmo = nXss_GetNum(ResultSpread, z2ColHidHed, nRow)
                '未入力時は除外
                If nCmo = 0 Then GoTo WB_NXT

                '条件番号取得
                nCon1 = nXss_GetNum(ResultSpread, z2ColHidNbr, nRow)

                '項目
                qCmo = "[" & GetHeaderInfo(nCmo, "", False, 0, False) & "]"

                'カウント
                nCnt += 1

                '-----------------------------------------------------------------------
                'SQL発行
                '-----------------------------------------------------------------------
                Select Case nCmo
                    ' The field-number range picks the field type, and the condition code in
                    ' hidden column 9 picks the operator. For example, code 101 with "ab" gives
                    ' "[field] LIKE'%…%'", with the value first passed through q_SqlWld.
                    Case 1 To 36, 78 To 86
                        '文字列項目
                        '------------------------------------------------------------------------

                        Select Case nCon1
                            Case 101                '含む
                                qCon1 = qXss_GetTxt(ResultSpread, z2ColHidCon1, nRow)
                                qCnd(nCnt) = qCmo & " LIKE'%" & q_SqlWld(qCon1) & "%'"

                            Case 102                '含まない
                                qCon1 = qXss_GetTxt(ResultSpread, z2ColHidCon1, nRow)
                                qCnd(nCnt) = qCmo & " NOT LIKE'%" & q_SqlWld(qCon1) & "%'"

                            Case 103                '空白
                                qCnd(nCnt) = qCmo & "=''"

                            Case 104                '空白以外
                                qCnd(nCnt) = qCmo & "<>''"

                        End Select

                    ' Date values go through n_Dte and are compared as numbers; an empty date is
                    ' matched as 0. Codes 201 to 204 are tested before the catch-all case below.
                    Case 37 To 48, 75, 77
                        '日付項目
                        '------------------------------------------------------------------------

                        Select Case nCon1
                            Case 201                '期間（から）
                                nDte1 = n_Dte(qXss_GetTxt(ResultSpread, z2ColHidCon1, nRow))
                                nDte2 = n_Dte(qXss_GetTxt(ResultSpread, z2ColHidCon2, nRow))
                                qCnd(nCnt) = qCmo & " BETWEEN " & nDte1.ToString & " AND " & nDte2.ToString

                            Case 202                '該当外（から）
                                nDte1 = n_Dte(qXss_GetTxt(ResultSpread, z2ColHidCon1, nRow))
                                nDte2 = n_Dte(qXss_GetTxt(ResultSpread, z2ColHidCon2, nRow))
                                qCnd(nCnt) = qCmo & " NOT BETWEEN " & nDte1.ToString & " AND " & nDte2.ToString

                            Case 203                '空白
                                qCnd(nCnt) = qCmo & "=0"

                            Case 204                '空白以外
                                qCnd(nCnt) = qCmo & "<>0"

                            ' Any other nonzero code is a month filter: month = code − 210. The
                            ' field's last four digits are divided by 100, e.g. …0315 gives 3.15,
                            ' and for code 213 this is tested BETWEEN 3 AND 3.99. A code of 0
                            ' matches nothing and leaves the entry empty.
                            Case Is <> 0
                                '年月
                                nDte1 = nCon1 - 210
                                qCnd(nCnt) = "((" & qCmo & " MOD 10000) / 100) BETWEEN " & nDte1.ToString & " AND " & nDte1.ToString & ".99"

                        End Select

                    ' Commas are removed before Val, and output uses InvariantCulture so the
                    ' decimal point is always '.', e.g. "1,234.5" becomes 1234.5. Val yields 0 for
                    ' text that is not numeric.
                    Case 49 To 60, 73, 74, 76
                        '数値項目
                        '------------------------------------------------------------------------

                        Select Case nCon1
                            Case 301                '期間（から）
                                qCon1 = qXss_GetTxt(ResultSpread, z2ColHidCon1, nRow)
                                qCon2 = qXss_GetTxt(ResultSpread, z2ColHidCon2, nRow)
                                qCnd(nCnt) = qCmo & " BETWEEN " & Val(Replace(qCon1, ",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) _
                                           & " AND " & Val(Replace(qCon2, ",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture)

                            Case 302                '該当外（から）
                                qCon1 = qXss_GetTxt(ResultSpread, z2ColHidCon1, nRow)
                                qCon2 = qXss_GetTxt(ResultSpread, z2ColHidCon2, nRow)
                                qCnd(nCnt) = qCmo & " NOT BETWEEN " & Val(Replace(qCon1, ",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) _
                                           & " AND " & Val(Replace(qCon2, ",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture)

                            Case 303                '空白
                                qCnd(nCnt) = qCmo & "=0"

                            Case 304                '空白以外
                                qCnd(nCnt) = qCmo & "<>0"

                        End Select

                    ' Check fields compare against the literals True and False.
                    Case 61 To 72
                        'チェック
                        '------------------------------------------------------------------------

                        Select Case nCon1
                            Case 401
                                'チェック済み
                                qCnd(nCnt) = qCmo & "=True"

                            Case 402
                                'チェックされていない
                                qCnd(nCnt) = qCmo & "=False"

                        End Select

                End Select
WB_NXT:
            Next

            ' An empty Sql means no filter. When no row is filled, nCnt stays 0.
            If nCnt = 0 Then
                'SQL文なし
                .Sql = ""
            Else
                'SQL文作成

                'クリア
                .Sql = ""

                For nRow = 1 To nCnt
                    ' An entry stays empty when the field number falls in no range or the code
                    ' matches no case, because nCnt was already raised; such entries are skipped
                    ' here. The first kept entry starts the clause with " WHERE ", and later ones
                    ' are joined with AND or OR without parentheses, e.g. " WHERE a OR b".
                    If qCnd(nRow) <> "" Then
                        'SQL追加
                        Select Case .Sql
                            Case ""                             '最初の１つめ
                                .Sql = " WHERE " & qCnd(nRow)

                            Case Else                           '２つ目以降
                                If .bAnd = True Then
                                    'AND
                                    .Sql &= " AND "
                                Else
                                    'OR
                                    .Sql &= " OR "
                                End If
                                .Sql &= qCnd(nRow)

                        End Select


                    End If
                Next

            End If

        End With

    End Sub

#End Region

End Class
