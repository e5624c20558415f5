''' <summary>
''' A modal-style picker that lists groups in a spread grid and records the chosen one in the shared
''' Selection object. Load hides the form and applies title, message, grid setup and sizes through
''' aSel_Prp; Shown then fills the grid with aSel_SetCon, centres the form and restores the cursor,
''' so filling happens only after setup. The confirm button and a grid double-click both go through
''' aSel_Ent, which writes the active row into Selection and closes. Grid row r always maps to
''' element r+1 of o0GrpA, and Selection.Selected keeps that 1-based index.
''' </summary>
Public Class GroupSelectForm
    '************************************************************************************************
    '*  処理概要   :  グループ選択フォームクラス                                                   *
    '************************************************************************************************
    Private Const z2FrmTtl = "グループ選択"                                           'フォームタイトル
    ''' <summary>
    ''' Passed with the title and StatusLabel to ApplyFormStyle during Load.
    ''' </summary>
    Private Const z2FrmMsg = "　グループを選択してください。"                         'フォームメッセージ
    ''' <summary>
    ''' Used only for MinimumSize, together with the width below, in pixels.
    ''' </summary>
    Private Const z2FrmMinHei As Integer = 600                                     'フォーム最小高さ
    Private Const z2FrmMinWid As Integer = 500                                     'フォーム最小幅

    '========================================================================================================================
    '   フォーム処理
    '========================================================================================================================

    '------------------------------------------------------------------------------------------------------------------------
    '   【イベント】   グループ選択画面  ロード
    '   【機能説明】   なし
    '   【備考】       なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub selg_Load(sender As Object, e As EventArgs) Handles Me.Load
        'フォームを非表示にする
        Call a_FrmHid(Me, True)

        'プロパティを設定する
        Call aSel_Prp()
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '   【イベント】   グループ選択画面  シェイプ
    '   【機能説明】   なし
    '   【備考】       なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub selg_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'コントロールのプロパティを設定する
        Call aSel_SetCon()

        'フォームの位置を中央に配置する
        Call a_FrmCtr(Me, False)

        'マウスポインタを通常にする
        Cursor = Cursors.Default
    End Sub

    '========================================================================================================================
    '   コントロール処理
    '========================================================================================================================

    '------------------------------------------------------------------------------------------------------------------------
    '   【イベント】   決定ボタン  クリック
    '   【機能説明】   なし
    '   【備考】       なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub BtnEnt1_Click(sender As Object, e As EventArgs) Handles BtnEnt1.Click

        ' Same path as a grid double-click, so both ways of confirming store the selection
        ' identically.
        Call aSel_Ent()
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '   【イベント】   取消ボタン  クリック
    '   【機能説明】   なし
    '   【備考】       なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub BtnEsc1_Click(sender As Object, e As EventArgs) Handles BtnEsc1.Click

        ' Closes without touching Selection, so its Enabled, Selected and SelectedText keep
        ' whatever values they held before the form opened.
        Me.Close()
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '   【イベント】   グループ一覧  ダブルクリック
    '   【機能説明】   なし
    '   【備考】       なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub XssSelG_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles GroupGrid.CellDoubleClick

        '決定処理を行う
        Call aSel_Ent()
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '   【イベント】   グループ一覧  列幅変更(ドラッグ)
    '   【機能説明】   なし
    '   【備考】       なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub XssSelG_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles GroupGrid.ColumnWidthChanged

        '列幅を揃える
        Call aXss_ColWidAdj(GroupGrid)
    End Sub

    '========================================================================================================================
    '   サブルーチン
    '========================================================================================================================

    '------------------------------------------------------------------------------------------------------------------------
    '   【機能】       決定処理
    '   【戻り値】     なし
    '   【機能説明】   なし
    '   【備考】       なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub aSel_Ent()

        ' Selection outlives this form; the caller reads these three values after Close.
        With Selection
            ' Set only on the confirm path, never on cancel.
            .Enabled = True
            ' ActiveRowIndex is zero-based while o0GrpA is filled from index 1. For example, the
            ' first grid row gives 0 + 1 = 1, which is the element aSel_SetCon wrote into row 0.
            .Selected = GroupGrid.ActiveSheet.ActiveRowIndex + 1
            ' Reads qGrp from the same element shown in column 1, so SelectedText matches the text
            ' the user saw.
            .SelectedText = o0GrpA(.Selected).qGrp
        End With

        'フォームを閉じる
        Me.Close()
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '   【機能】       プロパティを設定する
    '   【戻り値】     なし
    '   【機能説明】   なし
    '   【備考】       なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub aSel_Prp()

        Dim wHei As Integer = 0             '高さ
        Dim wWid As Integer = 0             '幅

        'フォーム
        Call ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)

        'スプレッド
        Call aXss_Ini(GroupGrid, 3, True, True, True, False, True, False, False)
        Call ClearSpreadColors(GroupGrid, 1, 1)
        ' Fill docking makes the grid track form resizing, bounded below by MinimumSize.
        GroupGrid.Dock = DockStyle.Fill
        Call aXss_RowAlternation(GroupGrid, Nothing, Nothing)

        Call a_ScreenSiz(1, wWid, wHei)

        'フォームの最小サイズを定義する(このプロパティの初期値は内容次第なのでフォームの具体的なサイズを設定する)
        Me.MinimumSize = New Size(z2FrmMinWid, z2FrmMinHei)

        ' Set after MinimumSize. Because 780 is above the 600 minimum, the height is kept as
        ' given.
        Me.Height = 780
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '   【機能】       コントロールのプロパティを設定する
    '   【戻り値】     なし
    '   【機能説明】   なし
    '   【備考】       なし
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub aSel_SetCon()

        Dim wIdx As Integer = 0             'インデックス

        'グループ一覧
        With GroupGrid
            ' Paired with ResumeLayout after the Try block, so layout resumes even when filling
            ' throws and the Catch absorbs the error.
            .SuspendLayout()
            Try
                With .ActiveSheet
                    ' One row per element from 1 to GroupLimit. When GroupLimit is 0, the loop
                    ' below does not run and the grid stays empty.
                    .RowCount = o1Max.GroupLimit

                    ' Row wIdx - 1 holds element wIdx. This offset is the reverse of the +1 in
                    ' aSel_Ent.
                    For wIdx = 1 To o1Max.GroupLimit
                        ' Column 0 shows the q0ClaA entry indexed by the element's nCla value.
                        .SetValue(wIdx - 1, 0, q0ClaA(o0GrpA(wIdx).nCla))
                        ' Column 1 holds the same qGrp text that aSel_Ent copies into
                        ' SelectedText.
                        .SetValue(wIdx - 1, 1, o0GrpA(wIdx).qGrp)
                    Next
                End With

                '現在位置を移動させる
                Call aXss_CelMve(GroupGrid, 1, Selection.Selected, True, True, False)

            Catch ex As Exception

            End Try
            ' Reached after the Try block whether filling succeeded or not, because the Catch does
            ' not rethrow.
            .ResumeLayout()
        End With
    End Sub

End Class
