''' <summary>
''' Lets the user pick one group from a list grid and passes the choice back through the shared
''' Selection record. Load hides and styles the form. Shown fills one row per group slot from
''' o0GrpA, puts the cursor on the group that Selection.Selected already names, and then centres the
''' form. The Enter button and a double click both go through aSel_Ent, which fills Selection and
''' closes. Cancel closes without touching Selection.
''' </summary>
Public Class SelectGroupForm
    '************************************************************************************************
    '*  処理概要   :  グループ選択フォームクラス（クラス列なし：クラス数１以下の版）              *
    '************************************************************************************************
    Private Const z2FrmTtl = "グループ選択"                                           'フォームタイトル
    Private Const z2FrmMsg = "　グループを選択してください。"                         'フォームメッセージ
    Private Const z2FrmMinHei As Integer = 600                                     'フォーム最小高さ
    Private Const z2FrmMinWid As Integer = 400                                     'フォーム最小幅

    '========================================================================================================================
    '   フォーム処理
    '========================================================================================================================

    Private Sub selg_Load(sender As Object, e As EventArgs) Handles Me.Load
        'フォームを非表示にする
        Call a_FrmHid(Me, True)

        'プロパティを設定する
        Call aSel_Prp()
    End Sub

    ''' <summary>
    ''' The grid is filled here rather than in Load, so the rows are written after the style and
    ''' sizing from aSel_Prp are in place.
    ''' </summary>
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

    Private Sub BtnEnt1_Click(sender As Object, e As EventArgs) Handles BtnEnt1.Click
        '決定処理を行う
        Call aSel_Ent()
    End Sub

    Private Sub BtnEsc1_Click(sender As Object, e As EventArgs) Handles BtnEsc1.Click
        ' Cancel leaves Selection.Enabled False, which the callers read as "no group chosen".
        Me.Close()
    End Sub

    ''' <summary>
    ''' A double click on a row does the same as the Enter button, so both ways hand back the same
    ''' values.
    ''' </summary>
    Private Sub GroupGrid_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles GroupGrid.CellDoubleClick
        '決定処理を行う
        Call aSel_Ent()
    End Sub

    ''' <summary>
    ''' aXss_ColWidAdj widens the last visible column into any space left on the right, so dragging
    ''' a column narrower leaves no blank strip.
    ''' </summary>
    Private Sub GroupGrid_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles GroupGrid.ColumnWidthChanged
        '列幅を揃える
        Call aXss_ColWidAdj(GroupGrid)
    End Sub

    '========================================================================================================================
    '   サブルーチン
    '========================================================================================================================

    '------------------------------------------------------------------------------------------------------------------------
    '   【機能】       決定処理（GroupSelectForm と同じ戻し方）
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub aSel_Ent()
        ' Enabled, Selected and SelectedText are set together here; a caller reading Selection
        ' after the form closes gets all three.
        With Selection
            .Enabled = True
            ' Grid row 0 is group 1.
            .Selected = GroupGrid.ActiveSheet.ActiveRowIndex + 1
            ' o0GrpA is indexed from 1 to o1Max.GroupLimit, the same range aSel_SetCon shows. For
            ' example, the third row (ActiveRowIndex 2) gives Selected 3 and the text
            ' o0GrpA(3).qGrp.
            .SelectedText = o0GrpA(.Selected).qGrp
        End With

        'フォームを閉じる
        Me.Close()
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '   【機能】       プロパティを設定する
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub aSel_Prp()
        ' wHei only receives the output of a_ScreenSiz below.
        Dim wHei As Integer = 0             '高さ

        'フォーム
        Call ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)

        'スプレッド
        Call aXss_Ini(GroupGrid, 3, True, True, True, False, True, False, False)
        Call ClearSpreadColors(GroupGrid, 1, 1)
        ' Docking fills the form, so resizing the form resizes the list with it.
        GroupGrid.Dock = DockStyle.Fill
        ' Passing Nothing for both colours gives the default alternation of white and a light
        ' grey.
        Call aXss_RowAlternation(GroupGrid, Nothing, Nothing)

        Call a_ScreenSiz(1, 0, wHei)

        'フォームの最小サイズ
        Me.MinimumSize = New Size(z2FrmMinWid, z2FrmMinHei)
        ' 780 is above the 600 minimum height set on the line before, so the form opens taller
        ' than its minimum.
        Me.Height = 780
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '   【機能】       グループ一覧を表示する
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub aSel_SetCon()
        Dim wIdx As Integer = 0             'インデックス

        With GroupGrid
            ' Layout is suspended while every row is written. ResumeLayout sits after the Try, so
            ' it runs whether or not the filling throws.
            .SuspendLayout()
            Try
                With .ActiveSheet
                    ' The row count is the group limit, not the number of named groups, so every
                    ' slot gets a row even when its name is blank.
                    .RowCount = o1Max.GroupLimit
                    For wIdx = 1 To o1Max.GroupLimit
                        ' SetValue takes 0-based indexes, so group wIdx lands in row wIdx - 1 of
                        ' the first column. This is the offset that aSel_Ent undoes with + 1.
                        .SetValue(wIdx - 1, 0, o0GrpA(wIdx).qGrp)
                    Next
                End With

                '現在位置を移動させる
                Call aXss_CelMve(GroupGrid, 1, Selection.Selected, True, True, False)

            Catch ex As Exception

            End Try
            ' If Selection.Selected is 0 or beyond the limit, aXss_CelMve clamps it into
            ' 1..RowCount, so the cursor lands on the first or the last row.
            .ResumeLayout()
        End With
    End Sub

End Class
