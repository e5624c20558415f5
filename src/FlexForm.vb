''' <summary>
''' 「複数ファイル」: ticks several rows of the list for CopyCustomerFiles, MoveCustomerFiles and
''' aZzc_FlxDel. The caller sets PendingAction.Kind ("cpy", "mve", "del") before it opens the form;
''' the ticked list rows go back through PendingAction as 1-based row numbers in ascending order.
''' </summary>
Public Class FlexForm
    '------------------------------------------------------------------------------
    '   定数定義
    '------------------------------------------------------------------------------
    Private Const z2FrmMinHei As Integer = 400                      'フォーム最小高さ
    ''' <summary>
    ''' Both minimums are applied in aFlx_Prp before the height is set, so the form never opens
    ''' smaller than 600 by 400.
    ''' </summary>
    Private Const z2FrmMinWid As Integer = 600                      'フォーム最小幅
    ''' <summary>
    ''' The grid keeps the list's column numbers: column 1 is the tick, 2 to 85 are the list's.
    ''' </summary>
    Private Const z2ColChk As Integer = 1                           '選択列
    ''' <summary>
    ''' Used as the last 1-based column of the copied range and, minus one, as the last 0-based
    ''' column of the header loop.
    ''' </summary>
    Private Const z2ColS As Integer = 85                            '列数（一覧と同じ）

    '==============================================================================
    '   初期処理
    '==============================================================================
    Private Sub FlexForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        a_FrmHid(Me, True)
        ' Load sets only titles, grid style and size; the rows are copied later in Shown.
        aFlx_Prp()
    End Sub

    Private Sub FlexForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The rows are filled before a_FrmCtr runs, so the form is centred with its content
        ' already in place.
        aFlx_SetCon()                                                   'コントロール設定
        a_FrmCtr(Me, False)                                             '画面中央表示
        Me.Cursor = Cursors.Default
    End Sub

    '==============================================================================
    '   ボタン処理
    '==============================================================================
    Private Sub BtnEnt1_Click(sender As Object, e As EventArgs) Handles BtnEnt1.Click
        aFlx_Ent()
    End Sub

    Private Sub BtnEsc1_Click(sender As Object, e As EventArgs) Handles BtnEsc1.Click
        ' PendingAction.Enabled stays False, so the caller does nothing.
        Me.Close()
    End Sub

    Private Sub BtnAll1_Click(sender As Object, e As EventArgs) Handles BtnAll1.Click
        aFlx_ChkAll(True)
    End Sub

    Private Sub BtnClr1_Click(sender As Object, e As EventArgs) Handles BtnClr1.Click
        aFlx_ChkAll(False)
    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        AppModule.ShowHelp(Me, "flx1")
    End Sub

    Private Sub FlexGrid_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FlexGrid.ColumnWidthChanged
        aXss_ColWidAdj(FlexGrid)
    End Sub

    '==============================================================================
    '   サブルーチン
    '==============================================================================
    '------------------------------------------------------------------------------
    '   決定：チェック行を PendingAction に返す
    '------------------------------------------------------------------------------
    Private Sub aFlx_Ent()
        Dim nRow As Integer = 0
        Dim nCnt As Integer = 0

        With PendingAction
            ' ReDim to RowCount gives indices 0 to RowCount; slot 0 stays unused and results start
            ' at 1. With 5 rows and ticks on rows 2 and 4, SelectionArray(1) = 2, (2) = 4, and
            ' SelectionCount = 2.
            ReDim .SelectionArray(FlexGrid.ActiveSheet.RowCount)
            ' Rows are walked top-down, so the array is in ascending order as the delete step
            ' (which removes from the last index down) expects.
            For nRow = 1 To FlexGrid.ActiveSheet.RowCount
                ' The tick is read by 1-based column and row, matching the row numbers stored
                ' below.
                If bXss_GetChk(FlexGrid, z2ColChk, nRow) Then
                    nCnt += 1
                    .SelectionArray(nCnt) = nRow
                End If
            Next
            .SelectionCount = nCnt
            ' Set even when nothing is ticked, so the caller then gets Enabled True with
            ' SelectionCount 0.
            .Enabled = True
        End With

        Me.Close()
    End Sub

    '------------------------------------------------------------------------------
    '   全選択／全解除
    '------------------------------------------------------------------------------
    Private Sub aFlx_ChkAll(ByVal bChk As Boolean)
        Dim nRow As Integer = 0

        ' Layout is suspended so ticking every row does not redraw the grid once per row.
        FlexGrid.SuspendLayout()
        For nRow = 1 To FlexGrid.ActiveSheet.RowCount
            aXss_SetChk(FlexGrid, z2ColChk, nRow, bChk)
        Next
        FlexGrid.ResumeLayout()
    End Sub

    '------------------------------------------------------------------------------
    '   プロパティセット
    '------------------------------------------------------------------------------
    Private Sub aFlx_Prp()
        Dim qTtl As String = ""
        Dim nHei As Integer = 0

        ' Any other Kind leaves the title as "".
        Select Case PendingAction.Kind
            Case "cpy" : qTtl = "複数ファイルコピー"
            Case "mve" : qTtl = "複数ファイル移動"
            Case "del" : qTtl = "複数ファイル削除"
        End Select
        ApplyFormStyle(Me, StatusLabel, qTtl, "　対象の顧客ファイルにチェックを付けて、決定してください。")
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)

        aXss_Ini(FlexGrid, 1, True, True, True, False, True, False, False)
        ClearSpreadColors(FlexGrid, 1, 1)
        aXss_RowAlternation(FlexGrid, Nothing, Nothing)

        ' The height comes back in nHei and is scaled by FormMagnification. Because MinimumSize is
        ' assigned first, a result below 400 is raised to 400.
        a_ScreenSiz(1, 0, nHei)
        Me.MinimumSize = New Size(z2FrmMinWid, z2FrmMinHei)
        Me.Height = nHei * FormMagnification
    End Sub

    '------------------------------------------------------------------------------
    '   一覧の行を写す
    '------------------------------------------------------------------------------
    Private Sub aFlx_SetCon()
        Dim nCol As Integer = 0
        Dim nRowS As Integer = 0
        Dim qClp As String = ""
        Dim oAas As FarPoint.Win.Spread.SheetView = ListWindow.ResultSpread.ActiveSheet

        nRowS = oAas.RowCount
        FlexGrid.SuspendLayout()
        With FlexGrid.ActiveSheet
            ' The row counts match, so row n here is row n of the list, which is what makes the
            ' row numbers returned by aFlx_Ent valid for the list.
            .RowCount = nRowS
            ' Header texts, widths and visibility follow the list, column for column.
            For nCol = z2ColChk To z2ColS - 1
                .ColumnHeader.Cells(0, nCol).Text = oAas.ColumnHeader.Cells(0, nCol).Text
                .Columns(nCol).Width = oAas.Columns(nCol).Width
                .Columns(nCol).Visible = oAas.Columns(nCol).Visible
                .Columns(nCol).Locked = True
            Next
        End With
        ' An empty list skips the copy and the cell move, leaving an empty grid.
        If nRowS > 0 Then
            ' The range starts at column 2, so the tick column is never overwritten by list data.
            qClp = qXss_GetClp(ListWindow.ResultSpread, 2, 1, z2ColS, nRowS, False)
            aXss_SetClp(FlexGrid, 2, 1, z2ColS, nRowS, qClp, False, True)
            ' ActiveRowIndex is 0-based, so a list row index of 4 puts the cursor on the tick cell
            ' of row 5.
            aXss_CelMve(FlexGrid, z2ColChk, oAas.ActiveRowIndex + 1, True, False, False)
        End If
        FlexGrid.ResumeLayout()
    End Sub
End Class
