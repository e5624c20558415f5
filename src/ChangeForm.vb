''' <summary>
''' 「一覧変更」: the list rows in an editable grid with a change mark in column 86. Edits and
''' replacements mark their row; [保存] writes the marked rows through SaveData("chg") and reloads
''' the list, since the caller reads nothing back.
''' </summary>
Public Class ChangeForm
    '------------------------------------------------------------------------------
    '   定数定義
    '------------------------------------------------------------------------------
    Private Const z2FrmTtl As String = "一覧変更"
    Private Const z2FrmMsg As String = "　一覧の内容を変更（置換）して、保存してください。"
    Private Const z2FrmMinHei As Integer = 400                      'フォーム最小高さ
    Private Const z2FrmMinWid As Integer = 960                      'フォーム最小幅
    ''' <summary>
    ''' Columns 2 to 85 are the list's (qZzf_SetSqlChg reads them by the list's layout); column 86
    ''' is the change mark SaveChangedRows looks for.
    ''' </summary>
    Private Const z2ColIdz As Integer = 85                          'ID列
    ''' <summary>
    ''' This is 1-based, like every column number the spread helpers take; the sheet and its events
    ''' count from 0, so this mark sits at sheet column 85.
    ''' </summary>
    Private Const z2ColChg As Integer = 86                          '変更列

    ''' <summary>
    ''' Set by any grid edit or by a replacement that changed rows, and cleared after a successful
    ''' save or when the form closes; it drives the unsaved-changes prompt in FormClosing.
    ''' </summary>
    Private b2Chg As Boolean = False                                'データ変更フラグ
    ''' <summary>
    ''' Holds 1-based grid columns in the same order as the FieldComboBox items, so the selected
    ''' index maps straight to a column.
    ''' </summary>
    Private n2ColA As New List(Of Integer)                          '置換項目の列

    '==============================================================================
    '   初期処理／終了処理
    '==============================================================================
    Private Sub ChangeForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        a_FrmHid(Me, True)
        aChg_Prp()
    End Sub

    Private Sub ChangeForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        aChg_SetCon()
        a_FrmCtr(Me, False)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ChangeForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Focus()
        ' A result of 0 keeps the form open; any result other than -1 or 0 closes it without
        ' saving.
        Select Case My.Forms.MessageDialog.n_UnloadCnf(b2Chg, "保存")
            ' -1 saves first; a failed save keeps the form open so the edits are not lost.
            Case -1
                If bChg_Sve() = False Then
                    e.Cancel = True
                    Return
                End If
            Case 0
                e.Cancel = True
                Return
        End Select
        b2Chg = False
    End Sub

    '==============================================================================
    '   ボタン処理
    '==============================================================================
    Private Sub BtnSve1_Click(sender As Object, e As EventArgs) Handles BtnSve1.Click
        ' The form closes only when the save succeeded; FormClosing then runs with the change flag
        ' already cleared.
        If bChg_Sve() Then Me.Close()
    End Sub

    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) Handles BtnClo1.Click
        Me.Close()
    End Sub

    Private Sub BtnRpl1_Click(sender As Object, e As EventArgs) Handles BtnRpl1.Click
        aChg_Rpl()
    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        AppModule.ShowHelp(Me, "chg1")
    End Sub

    '==============================================================================
    '   スプレッド
    '==============================================================================
    Private Sub ChangeGrid_Change(sender As Object, e As FarPoint.Win.Spread.ChangeEventArgs) Handles ChangeGrid.Change
        ' An edited row is marked for saving; the mark column itself is left to the user.
        If e.Column + 1 <> z2ColChg Then
            ' Sheet rows and columns count from 0 and the helpers from 1, hence the +1 here and in
            ' the test above; an edit in sheet column 85 is mark column 86 and is not re-marked.
            aXss_SetChk(ChangeGrid, z2ColChg, e.Row + 1, True)
        End If
        ' The flag is raised even when only the mark column changed, so unticking a row still
        ' counts as unsaved.
        b2Chg = True
    End Sub

    Private Sub ChangeGrid_EditModeOn(sender As Object, e As EventArgs) Handles ChangeGrid.EditModeOn
        ' The handler is attached on each entry into edit mode and removed on exit, so repeated
        ' edits do not stack it on the editing control.
        AddHandler ChangeGrid.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub ChangeGrid_EditModeOff(sender As Object, e As EventArgs) Handles ChangeGrid.EditModeOff
        RemoveHandler ChangeGrid.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    '==============================================================================
    '   サブルーチン
    '==============================================================================
    '------------------------------------------------------------------------------
    '   置換：選んだ項目の検索文字を置換文字に置き換え、行に変更マークを付ける
    '------------------------------------------------------------------------------
    Private Sub aChg_Rpl()
        Dim nCol As Integer = 0
        Dim nRow As Integer = 0
        Dim nCnt As Integer = 0
        Dim qVal As String = ""

        ' An empty search text is refused, as is a missing field choice; the latter happens when
        ' no text or date column is visible.
        If FindTextBox.Text = "" OrElse FieldComboBox.SelectedIndex < 0 Then
            q0Msg = "置換項目と検索文字を指定してください。"
            q0Ttl = "■ 一覧変更 ■"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
            Exit Sub
        End If

        nCol = n2ColA(FieldComboBox.SelectedIndex)
        ChangeGrid.SuspendLayout()
        For nRow = 1 To ChangeGrid.ActiveSheet.RowCount
            qVal = qXss_GetTxt(ChangeGrid, nCol, nRow)
            ' Every occurrence in the cell is replaced, but nCnt counts rows: a cell holding the
            ' search text twice adds 1.
            If InStr(qVal, FindTextBox.Text) > 0 Then
                aXss_SetTxt(ChangeGrid, nCol, nRow, Replace(qVal, FindTextBox.Text, ReplaceTextBox.Text))
                aXss_SetChk(ChangeGrid, z2ColChg, nRow, True)
                nCnt += 1
            End If
        Next
        ChangeGrid.ResumeLayout()
        If nCnt > 0 Then b2Chg = True

        ' For example, 1234 rows shows as 1,234, and zero shows as 0 because of the final 0
        ' placeholder.
        q0Msg = Format(nCnt, "###,###,##0") & "行 置換しました。"
        q0Ttl = "■ 一覧変更 ■"
        n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
    End Sub

    '------------------------------------------------------------------------------
    '   保存：変更行を保存して一覧を読み直す
    '------------------------------------------------------------------------------
    Private Function bChg_Sve() As Boolean
        Dim nRow As Integer = 0

        ' A failed save leaves the change marks and the flag as they are, so the user can retry.
        If AccessRowExporter.SaveData("chg", False, ChangeGrid) = False Then Return False

        ' Marks are cleared only after SaveData succeeds, so the next save writes only the rows
        ' changed from now on.
        For nRow = 1 To ChangeGrid.ActiveSheet.RowCount
            aXss_SetChk(ChangeGrid, z2ColChg, nRow, False)
        Next
        b2Chg = False

        ' The list is reloaded at its current row (0-based index + 1). If reloading fails, the
        ' flow is set to abt and the main window is closed, yet the save still returns True.
        If LoadGroupFiles(ListWindow.ResultSpread.ActiveSheet.ActiveRowIndex + 1, 0, 0) = False Then
            FlowState = "abt"
            MainWindow.Close()
        End If

        If Ini.DialogFinishEnabled Then
            q0Msg = "一覧の変更を保存しました。"
            q0Ttl = "■ 一覧変更 ■"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
        End If
        Return True
    End Function

    '------------------------------------------------------------------------------
    '   プロパティセット
    '------------------------------------------------------------------------------
    Private Sub aChg_Prp()
        Dim nHei As Integer = 0

        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)

        aXss_Ini(ChangeGrid, 1, True, True, True, False, True, False, False)
        ClearSpreadColors(ChangeGrid, 1, 1)
        aXss_RowAlternation(ChangeGrid, AppSettings.EditColor1, AppSettings.EditColor2)

        ' a_ScreenSiz supplies a base height through nHei, which is scaled by FormMagnification;
        ' the minimum size still bounds the result.
        a_ScreenSiz(1, 0, nHei)
        Me.MinimumSize = New Size(z2FrmMinWid, z2FrmMinHei)
        Me.Height = nHei * FormMagnification
    End Sub

    '------------------------------------------------------------------------------
    '   一覧の行と見出しを写す
    '------------------------------------------------------------------------------
    Private Sub aChg_SetCon()
        Dim nCla As Integer = 0
        Dim nCol As Integer = 0
        Dim nRow As Integer = 0
        Dim nIdx As Integer = 0
        Dim bFixCol() As Boolean = New Boolean(0) {}
        Dim nColWid() As Integer = New Integer(0) {}
        Dim oAas As FarPoint.Win.Spread.SheetView = ListWindow.ResultSpread.ActiveSheet

        ' A class number of 0 is treated as 1 for the header lookup below.
        nCla = o0GrpA(Account.nGrpNow).nCla
        If nCla = 0 Then nCla = 1

        ' b0Evt is cleared while the grid is filled and set again once formatting ends.
        b0Evt = False
        ChangeGrid.SuspendLayout()
        With ChangeGrid.ActiveSheet
            ' The grid gets the list's row count; column 0 is hidden and not copied.
            .RowCount = oAas.RowCount
            .Columns(0).Visible = False
            ' Values are copied as they are (text, numbers, flags), so the UPDATE gets the same
            ' types the list was loaded with.
            For nCol = 1 To z2ColIdz - 1
                .ColumnHeader.Cells(0, nCol).Text = oAas.ColumnHeader.Cells(0, nCol).Text
                .Columns(nCol).Width = oAas.Columns(nCol).Width
                .Columns(nCol).Visible = oAas.Columns(nCol).Visible
                ' Only the text, date, number and check fields (list columns 2 to 73) are saved.
                .Columns(nCol).Locked = (nCol > 72)
                For nRow = 0 To oAas.RowCount - 1
                    .SetValue(nRow, nCol, oAas.GetValue(nRow, nCol))
                Next
            Next
        End With

        ' The same number and check formats the list uses.
        AppModule.GetHeaderArrays(3, 45, nCla, b0DmyA, q0DmyA, b0DmyA, nColWid, bFixCol)
        ' Columns 50 to 61 take their width and fixed flag from entries 1 to 12: column 61 uses
        ' entry 12 (61 - 50 + 1).
        For nCol = 50 To 61
            nIdx = nCol - 50 + 1
            aXss_FmtNum(ChangeGrid, nCol, -1, bFixCol(nIdx), True, True, True, nColWid(nIdx), False, 0, 0, False)
        Next
        For nCol = 62 To 73
            aXss_FmtChk(ChangeGrid, nCol, -1, True)
        Next
        ChangeGrid.ResumeLayout()
        b0Evt = True

        ' Replacement works on the shown text and date fields.
        For nCol = 2 To 49
            ' Columns(nCol - 1) is the 0-based sheet index of 1-based column nCol, so a hidden
            ' list column never appears as a replace choice.
            If ChangeGrid.ActiveSheet.Columns(nCol - 1).Visible Then
                n2ColA.Add(nCol)
                FieldComboBox.Items.Add(ChangeGrid.ActiveSheet.ColumnHeader.Cells(0, nCol - 1).Text)
            End If
        Next
        ' With no visible text or date column, the combo stays unselected, and aChg_Rpl reports
        ' that instead of replacing.
        If FieldComboBox.Items.Count > 0 Then FieldComboBox.SelectedIndex = 0

        If oAas.RowCount > 0 Then
            ' The cursor starts in column 2 of the row active in the list, converted to 1-based;
            ' an empty list gets no move.
            aXss_CelMve(ChangeGrid, 2, oAas.ActiveRowIndex + 1, True, False, False)
        End If
    End Sub
End Class
