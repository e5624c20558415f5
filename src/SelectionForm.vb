''' <summary>
''' Shows a one-column picker list, fills it according to Selection.Kind, and writes the chosen row
''' back into Selection before closing. Load applies the title, prompt, list styling and a
''' screen-based height, and locks input. Shown then fills the rows, moves the cursor to the
''' previous Selection.Selected row, and releases input. That order matters because filling the rows
''' may halve the height set at Load. Double-click and the enter button share one path that records
''' the row. The cancel button closes without touching Selection.
''' </summary>
Public Class SelectionForm
    '**********************************************************************************
    '　処理概要：選択フォーム
    '**********************************************************************************
    '
    '-- 定数 ------------------------------------------------------------------

    Private Const z2FrmTtl As String = "選択"      'フォームタイトル
    Private Const z2FrmMinHei As Integer = 400 'フォーム高さ
    Private Const z2FrmMinWid As Integer = 500 'フォーム幅

    '**********************************************************************************

#Region " 選択処理 "
    '
    Private Sub SelectionForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        a_FrmHid(Me, True)       '処理中入力禁止：開始

        aSel_Prp()              'フォーム属性設定

    End Sub

#End Region ' 選択処理

    '**********************************************************************************

#Region " 選択処理（呼出後） "
    '
    Private Sub SelectionForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        aSel_SetCon()       '選択値設定処理

        a_FrmCtr(Me, False)     '処理中入力禁止：解除
        Me.Cursor = Cursors.Default

    End Sub

#End Region ' 選択処理（呼出後）

    '**********************************************************************************

#Region " 選択一覧のマウスダブルクリックで決定 "
    '
    Private Sub XssSel1_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles XssSel1.CellDoubleClick
        aSel_Ent()
    End Sub

#End Region ' 選択一覧のマウスダブルクリックで決定

    '**********************************************************************************

#Region "選択一覧の表示桁数可変"
    ''' <summary>
    ''' Re-runs aXss_ColWidAdj on the list whenever the user drags a column edge.
    ''' </summary>
    Private Sub XssSel1_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles XssSel1.ColumnWidthChanged
        aXss_ColWidAdj(XssSel1)
    End Sub

#End Region


    '**********************************************************************************

#Region " ボタン処理 "
    '
    Private Sub BtnEnt1_Click(sender As Object, e As EventArgs) Handles BtnEnt1.Click
        aSel_Ent()
    End Sub

    ''' <summary>
    ''' Leaves Selection.Enabled, Selected and SelectedText untouched, unlike aSel_Ent.
    ''' </summary>
    Private Sub BtnEsc1_Click(sender As Object, e As EventArgs) Handles BtnEsc1.Click
        Me.Close()
    End Sub

#End Region ' ボタン処理

    '**********************************************************************************

#Region " 選択値をセットして自画面を閉じる "
    '
    Private Sub aSel_Ent()

        With Selection
            .Enabled = True                                    '入力決定：セット
            ' ActiveRowIndex is zero-based, so the stored value is one-based. The first row gives
            ' 1, which matches the row numbering that aSel_SetCon passes to aXss_CelMve.
            .Selected = XssSel1.ActiveSheet.ActiveRowIndex + 1  '選択行インデックス
            ' Reads column 1 of the row just stored, so it must follow the Selected assignment.
            .SelectedText = qXss_GetTxt(XssSel1, 1, .Selected)          '選択名称
        End With
        Me.Close()

    End Sub

#End Region ' 選択値をセットして自画面を閉じる

    '**********************************************************************************

#Region " フォーム属性設定 "
    '
    Private Sub aSel_Prp()

        Dim nScrHei As Integer = 0      '画面の高さ
        Dim nFrmWid As Integer = 0      'フォーム幅

        ApplyFormStyle(Me, StaLbl1, z2FrmTtl, "　" & Selection.Display & "を選択してください。")     'フォーム属性設定

        '--- 選択一覧の外観スタイル（基本）
        aXss_Ini(XssSel1, 3, True, True, True, False, True, False, False)

        ClearSpreadColors(XssSel1, 1, 1)                    '選択一覧クリア
        XssSel1.Dock = DockStyle.Fill           '選択一覧：ドッキング
        aXss_SetHedCol(XssSel1, 1, Selection.Display)    '見出し列設定
        aXss_RowAlternation(XssSel1, Nothing, Nothing)            '行背景色の交互

        '--- 画面の高さを返す
        a_ScreenSiz(1, nFrmWid, nScrHei)

        '--- フォームの最小サイズ
        Me.MinimumSize = New Size(z2FrmMinWid, z2FrmMinHei)

        '--- 初期表示サイズ
        Me.Height = (nScrHei * FormMagnification)


    End Sub

#End Region ' フォーム属性設定

    '**********************************************************************************

#Region " 選択値の設定 "
    '
    Private Sub aSel_SetCon()

        Dim bDbl As Boolean = False     '２列表示フラグ
        Dim nRow As Integer = 0         '行数
        Dim qClp As String = ""         '貼付文字列

        ' Any Kind not listed leaves nRow at 0 and qClp empty, which produces an empty list.
        Select Case Selection.Kind
            Case "claS", "claE"                '行（クラス）
                qClp = qSel_Cla(nRow)
                bDbl = True
            ' For hedH, tln, ipf and zip, the caller supplies both the line text and the row count
            ' through Selection. This form does not count the lines itself.
            Case "hedH"                '各項目見出し列
                With Selection
                    nRow = .SelectionCount
                    qClp = .Clipboard
                End With
            Case "hedS"                '各項目見出し列
                qClp = qSel_HedSch(nRow)
            Case "tln"                 'タイムライン
                With Selection
                    nRow = .SelectionCount
                    qClp = .Clipboard
                End With
            Case "ipf"                 '内容コピー元
                With Selection
                    nRow = .SelectionCount
                    qClp = .Clipboard
                End With
            Case "zip"                 '成果物ファイル
                With Selection
                    nRow = .SelectionCount
                    qClp = .Clipboard
                End With
                ' Only short file lists trigger the half-height layout. For example, 12 rows sets
                ' bDbl, while 20 rows does not.
                If nRow < 20 Then bDbl = True
        End Select

        '選択一覧セット
        With XssSel1.ActiveSheet
            ' The sheet is sized before the paste, so all nRow lines have rows to land in.
            .RowCount = nRow                                                '行数指定
            aXss_SetClp(XssSel1, 1, 1, 1, nRow, qClp, False, True)                       '表にクリップボードを貼る
            ' Reuses the earlier Selection.Selected, so the previous choice starts highlighted.
            aXss_CelMve(XssSel1, 1, Selection.Selected, True, True, False)            'セル移動・選択
            Select Case Selection.Kind
                Case "hedH"                 '各項目見出し
                    .RowHeader.Columns(0).Visible = False
            End Select
        End With

        If bDbl Then
            ' Halves the height already set in aSel_Prp, so this must run after Load. For example,
            ' 800 becomes 400.
            Me.Height = Me.Height / 2       '行２列表示
        End If

    End Sub

#End Region ' 選択値の設定

    '**********************************************************************************

#Region " クラス選択値のセット "
    '
    Private Function qSel_Cla(ByRef nRetRowS As Integer) As String

        Dim i As Integer = 0        'インデックス
        Dim qRet As String = ""     '返却データ

        '--- クラス指定
        For i = 1 To o1Max.ClaimLimit
            qRet &= q0ClaA(i) & vbCrLf          'クラス名称
        Next

        Select Case Selection.Kind
            Case "claS"
                qRet &= "＜全クラス＞" & vbCrLf      'なし（全クラス）
                ' claS adds the all-classes row, so a ClaimLimit of 5 yields 6 rows while claE
                ' yields 5.
                nRetRowS = (o1Max.ClaimLimit + 1)
            Case "claE"
                nRetRowS = o1Max.ClaimLimit
        End Select

        Return qRet

    End Function

#End Region ' クラス選択値のセット

    '**********************************************************************************

#Region " 各項目見出し名称設定 "
    '
    Private Function qSel_HedSch(ByRef nRetRowS As Integer) As String

        Dim nRowAdd As Integer = 0      '追加行数
        Dim nCla As Integer = 0         '係数
        Dim qRet As String = ""         '戻り値

        '--- クラス（係数）
        nCla = o0GrpA(Account.nGrpNow).nCla
        ' A group with class 0 falls back to Headers(1), so the Headers lookup never uses index 0.
        If nCla = 0 Then nCla = 1

        nRowAdd = 7

        With Headers(nCla)

            qRet = .qClpStrNme & vbCrLf &
                   .ClipDateName & vbCrLf &
                   .ClipAmountName & vbCrLf &
                   .ClipFlagName & vbCrLf &
                   "履歴行数" & vbCrLf &
                   "履歴チェック数" & vbCrLf &
                   "履歴最後日付" & vbCrLf &
                   "履歴累計数値" & vbCrLf &
                   "更新日" & vbCrLf &
                   "覚書入力" & vbCrLf &
                   "覚書予備"

            '一括変更項目
            If FeatureFlags.SearchMagnify Then
                qRet &= vbCrLf &
                        "拡張文字一括" & vbCrLf &
                        "拡張日付一括" & vbCrLf &
                        "履歴日付一括" & vbCrLf &
                        "履歴文字1一括" & vbCrLf &
                        "履歴文字2一括" & vbCrLf &
                        "履歴文字3一括" & vbCrLf &
                        "履歴文字4一括"
                ' With the flag on, the text grows from 11 to 18 lines and the extra count doubles
                ' to 14.
                nRowAdd = 14
            End If

        End With

        ' The reported rows are 79 without FeatureFlags.SearchMagnify and 86 with it.
        nRetRowS = (72 + nRowAdd)

        Return qRet

    End Function

#End Region ' 各項目見出し名称設定

    '**********************************************************************************

End Class
