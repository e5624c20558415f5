' Handles grid events for this settings form and holds the helpers that back up, restore and copy
' per-class header definitions, open a selection list for a header cell, hide rows by feature
' flags, and set up every grid when the form starts. Header data moves from
' AccessRowExporter.Headers into _headerDefinitions in CopyHeadersToBackup and back in
' RestoreHeadersFromBackup, and CopyClassContent edits only that backup array. CopyClassContent
' and SelectHeader share AppModule.Selection: they reset it, fill it, show the "sel1" form, then
' read Enabled and Selected back. In-cell editing changes set _hasChanges, and editor key handling
' is attached when edit mode starts and detached when it ends.
Partial Public Class ItemSettingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shadows hides the Boolean HelpButton property inherited from Form, so inside this class the
    ''' name means this button; InitializeControls gives it a tooltip.
    ''' </summary>
    Friend Shadows WithEvents HelpButton As System.Windows.Forms.Button

    Private Sub XssGen1_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles XssGen1.EditModeOn
        AddHandler XssGen1.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    ''' <summary>
    ''' Any button click in ExpandSpread counts as an unsaved change.
    ''' </summary>
    Private Sub XssXpd1_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles ExpandSpread.ButtonClicked
        _hasChanges = True
    End Sub

    Private Sub XssXpd1_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles ExpandSpread.Change
        ' ActiveColumnIndex is zero-based, so adding 1 gives the same column numbers that the
        ' SpreadHelper calls use. Columns 1, 3 and 5 are the ones InitializeControls formats with
        ' aXss_FmtChk, and edits there leave _hasChanges as it was.
        Select Case ExpandSpread.ActiveSheet.ActiveColumnIndex + 1
            Case 1, 3, 5
            Case Else
                _hasChanges = True
        End Select
    End Sub

    Private Sub XssXpd1_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles ExpandSpread.ColumnWidthChanged
        SpreadHelper.aXss_ColWidAdj(ExpandSpread)
    End Sub

    Private Sub XssXpd1_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExpandSpread.EditModeOff
        ' Removing the handler when editing ends pairs with the AddHandler in EditModeOn. Without
        ' it, each later edit could attach another copy, and one key press would run
        ' aXss_EdtKeyDwn several times.
        RemoveHandler ExpandSpread.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub XssXpd1_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExpandSpread.EditModeOn
        AddHandler ExpandSpread.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub XssXpd1_SubEditorOpening(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles ExpandSpread.SubEditorOpening
        With ExpandSpread.ActiveSheet
            ' Cancels the sub-editor when the active cell is either text cell type, so only the
            ' other cell types open one.
            If TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is FarPoint.Win.Spread.CellType.TextCellType Or TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType Then e.Cancel = True
        End With
    End Sub

    ''' <summary>
    ''' Unlike ExpandSpread, every change in this grid marks the form as changed, whatever the
    ''' column.
    ''' </summary>
    Private Sub XssXpd2_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles ExpandSpreadTwo.Change
        _hasChanges = True
    End Sub

    Private Sub XssXpd2_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles ExpandSpreadTwo.ColumnWidthChanged
        SpreadHelper.aXss_ColWidAdj(ExpandSpreadTwo)
    End Sub

    Private Sub XssXpd2_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExpandSpreadTwo.EditModeOff
        RemoveHandler ExpandSpreadTwo.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub XssXpd2_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExpandSpreadTwo.EditModeOn
        AddHandler ExpandSpreadTwo.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub XssXpd2_SubEditorOpening(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles ExpandSpreadTwo.SubEditorOpening
        With ExpandSpreadTwo.ActiveSheet
            If TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is FarPoint.Win.Spread.CellType.TextCellType Or TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType Then e.Cancel = True
        End With
    End Sub

    Private Sub CopyHeadersToBackup()
        '**************************
        ' 見出し配列退避
        '**************************
        Dim nM As Integer = 0
        Dim nS As Integer = 0

        ' Makes room for slots 0 to 100. Loops here start at 1, so slot 0 is never used, and class
        ' numbers index the array directly.
        ReDim _headerDefinitions(100)
        nM = AppModule.o1Max.ClaimLimit
        ' A ClaimLimit of 0 is treated as 1, so slot 1 is always copied. With ClaimLimit 3, slots
        ' 1, 2 and 3 are copied.
        If nM = 0 Then nM = 1

        For nS = 1 To nM
            _headerDefinitions(nS) = AccessRowExporter.Headers(nS)
        Next

    End Sub

    Private Sub RestoreHeadersFromBackup()
        '**************************
        ' 見出し配列復元
        '**************************
        Dim nM As Integer = 0
        Dim nS As Integer = 0

        ' Reads _headerDefinitions, so CopyHeadersToBackup must run first or the array will not
        ' exist yet. It uses the same 0-to-1 rule, so the same slots go back.
        nM = AppModule.o1Max.ClaimLimit
        If nM = 0 Then nM = 1

        For nS = 1 To nM
            AccessRowExporter.Headers(nS) = _headerDefinitions(nS)
        Next

    End Sub

    Private Sub CopyClassContent()
        '**************************
        ' クラスコピー
        '**************************
        Dim nSel As Integer = 0
        Dim nMax As Integer = 0

        '入力確認
        nMax = AppModule.o1Max.ClaimLimit
        If nMax = 0 Then nMax = 1
        ' Turns the active zero-based row into a 1-based class number that matches the
        ' _headerDefinitions slots.
        nSel = ClassSpread.ActiveSheet.ActiveRowIndex + 1

        '選択リストどりまとめ
        AppModule.ResetSelectionState()
        With AppModule.Selection
            .Kind = "claE"
            .Display = "コピー先クラス"
            ' The current class is preselected in the list. Picking it unchanged ends up in the
            ' "same class" warning below.
            .Selected = nSel
            .SelectionCount = nMax
            ' The list entries are taken from ClassSpread from (1,1) to (1,nMax), one per class.
            .Clipboard = SpreadHelper.qXss_GetClp(ClassSpread, 1, 1, 1, nMax, False)
        End With
        FormLauncher.ShowFormByKey("sel1")

        '検査[確認]
        With AppModule.Selection

            ' The result is read straight after ShowFormByKey returns, so this depends on the
            ' selection form having set Selection by then. Enabled = False means the list was left
            ' without a choice.
            If .Enabled = False Then Exit Sub

            Select Case .Selected 'コピー先クラス

                Case nSel
                    AppHelpers.q0Msg = "同一クラスです。" & vbCrLf & _
                            vbCrLf & _
                            "違うクラスを選択してください。"
                    AppHelpers.q0Ttl = "■ クラスコピー ■"
                    AppHelpers.n0Dmy = MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)

                Case Else
                    AppHelpers.q0Msg = "クラス" & nSel.ToString() & "「" & SpreadHelper.qXss_GetTxt(ClassSpread, 1, nSel) & "」の内容を、" & _
                            "クラス" & .Selected.ToString() & "「" & .SelectedText & "」にコピー反映します。" & vbCrLf & _
                            vbCrLf & _
                            "内容が上書きされますが、よろしいですか？"
                    AppHelpers.q0Ttl = "■ クラスコピー ■"
                    ' Continues only when the confirmation dialog returns 1. Any other result
                    ' leaves both classes as they were.
                    If MessageDialog.n_MsgBox(2, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True) <> 1 Then Exit Sub
                    ' Writes only the backup array, not AccessRowExporter.Headers. The copy
                    ' reaches the live headers only when RestoreHeadersFromBackup copies the array
                    ' back.
                    _headerDefinitions(.Selected) = _headerDefinitions(nSel)
                    AppHelpers.q0Msg = "コピー反映されました。"
                    AppHelpers.q0Ttl = "■ クラスコピー ■"
                    AppHelpers.n0Dmy = MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)

            End Select

        End With

    End Sub

    ''' <summary>
    ''' Row indices here are zero-based, so rows 0, 2 and 18 are rows 1, 3 and 19 in the 1-based
    ''' numbering that InitializeControls uses for XssGen1.
    ''' </summary>
    Private Sub ApplyRowVisibility()
        '******************************
        ' 「機能選択」に合わせた編集
        '******************************

        With XssGen1.ActiveSheet

            '拡張・表示
            .Rows.Item(0).Visible = AppModule.FeatureFlags.bNot '通知
            .Rows.Item(2).Visible = AppModule.FeatureFlags.Barcode 'バーコード
            .Rows.Item(18).Visible = AppModule.FeatureFlags.Schedule '数式項目

        End With

    End Sub

    Private Sub SelectHeader(ByVal nRow As Integer)
        '****************************
        ' 見出し名セル選択初期化
        '
        '   引数    : 対象行[今回]
        '****************************
        Dim nRowEnd As Integer = 0
        Dim qC11A As String = ""

        ' The list always begins with the ＜指定なし＞ entry, so the item count is one more than the
        ' entries taken from FirstSpread.
        qC11A = "＜指定なし＞" & vbCrLf

        Select Case nRow

            ' Rows 1 and 2 list column 4 (36 entries) and column 9 (24 entries): 1 + 36 + 24 = 61.
            Case 1, 2
                nRowEnd = 61
                qC11A = qC11A & _
                        SpreadHelper.qXss_GetClp(FirstSpread, 4, 1, 4, 36, False) & vbCrLf & _
                        SpreadHelper.qXss_GetClp(FirstSpread, 9, 1, 9, 24, False)

            ' Rows 19 to 21 list only the first 12 entries of column 9: 1 + 12 = 13.
            Case 19 To 21
                nRowEnd = 13
                qC11A = qC11A & _
                        SpreadHelper.qXss_GetClp(FirstSpread, 9, 1, 9, 12, False)

            ' Every other row lists the 36 entries of column 4: 1 + 36 = 37.
            Case Else
                nRowEnd = 37
                qC11A = qC11A & _
                        SpreadHelper.qXss_GetClp(FirstSpread, 4, 1, 4, 36, False)

        End Select

        '選択リストどりまとめ
        AppModule.ResetSelectionState()
        With AppModule.Selection
            .Kind = "hedH"
            .Display = "項目"
            ' Starts the list on the combo index the cell already holds, so opening and closing
            ' the list without a choice keeps the current value.
            .Selected = SpreadHelper.nXss_GetCboIdx(XssGen1, 1, nRow)
            .SelectionCount = nRowEnd
            .Clipboard = qC11A
        End With
        FormLauncher.ShowFormByKey("sel1")

        '検査[確認]
        With AppModule.Selection

            If .Enabled = False Then Exit Sub

            '見出し名:指定
            SpreadHelper.aXss_SetCboIdx(XssGen1, 1, nRow, .Selected)

        End With

    End Sub

    Private Sub InitializeControls()

        Dim nC As Integer = 0
        Dim nR As Integer = 0

        '外観
        AppModule.ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        AppHelpers.a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)
        With TabHed1
            .Dock = DockStyle.Fill
            ' With more than one class, the first tab is shown and saving is disabled. Otherwise
            ' the first tab's text is set to "－", the second tab is shown, and saving is enabled.
            Select Case AppModule.o1Max.ClaimLimit
                Case Is > 1
                    '複数クラス
                    n2TabIdx = 1
                    ' n2TabIdx is 1-based and SelectedIndex is zero-based, so subtracting 1 maps 1
                    ' to the first tab and 2 to the second.
                    .SelectedIndex = n2TabIdx - 1
                    BtnSve1.Enabled = False   '[保存]制限
                Case Else
                    '一クラスまで
                    .TabPages.Item(0).Text = "－"
                    n2TabIdx = 2
                    .SelectedIndex = n2TabIdx - 1
                    BtnSve1.Enabled = True    '[保存]制限
            End Select
        End With

        'Spread 初期化
        SpreadHelper.aXss_Ini(ClassSpread, 3, True, True, True, False, True, False, True)
        SpreadHelper.aXss_Ini(FirstSpread, 1, True, True, True, False, True, False, False)
        SpreadHelper.aXss_Ini(AahSheet, 1, True, True, True, False, True, False, False)
        SpreadHelper.aXss_Ini(ExpandSpread, 1, True, True, True, False, True, False, False)
        SpreadHelper.aXss_Ini(ExpandSpreadTwo, 1, True, True, True, False, True, False, False)
        SpreadHelper.aXss_Ini(XssGen1, 1, True, True, True, False, True, False, False)


        '消去
        AppModule.ClearSpreadColors(ClassSpread, 1, 1)
        AppModule.ClearSpreadColors(FirstSpread, 1, 1)
        AppModule.ClearSpreadColors(AahSheet, 1, 1)
        AppModule.ClearSpreadColors(ExpandSpread, 1, 1)
        AppModule.ClearSpreadColors(ExpandSpreadTwo, 1, 1)
        AppModule.ClearSpreadColors(XssGen1, 1, 1)

        'クラス
        With ClassSpread
            ' One row per class. This uses ClaimLimit as it stands, without the 0-to-1 rule the
            ' backup methods apply.
            .ActiveSheet.RowCount = AppModule.o1Max.ClaimLimit
            .Dock = DockStyle.Fill
            SpreadHelper.aXss_RowAlternation(ClassSpread, AppSettings.SelectColor1, AppSettings.SelectColor2)
            SpreadHelper.aXss_SelFoc(ClassSpread, 1, 1)
        End With

        '補助1
        With FirstSpread
            .Dock = DockStyle.Fill
            SpreadHelper.aXss_Clr(FirstSpread, 1, -1, Color.White, Color.FromArgb(0, 64, 0))
            SpreadHelper.aXss_Clr(FirstSpread, 2, -1, Color.White, Color.FromArgb(0, 64, 0))
            ' Column 2 is numbered 1 to 36, matching the 36 rows that SelectHeader reads from
            ' column 4.
            For nR = 1 To 36
                SpreadHelper.aXss_SetTxt(FirstSpread, 2, nR, nR.ToString)
            Next
            SpreadHelper.aXss_FmtChk(FirstSpread, 3, -1, True)
            SpreadHelper.aXss_FmtTxt(FirstSpread, 4, -1, True, 60, False, "", False)
            SpreadHelper.aXss_FmtChk(FirstSpread, 5, -1, True)
            For nC = 6 To 7
                ' Cells takes zero-based indices, so nC - 1 colors 1-based columns 6 and 7, and
                ' rows 0 to 11 are the first band of twelve.
                With .ActiveSheet.Cells(0, nC - 1, 11, nC - 1)
                    .ForeColor = Color.White
                    .BackColor = Color.FromArgb(80, 80, 0)
                End With
            Next
            For nR = 1 To 12
                ' Numbering restarts in every band. Rows 1 to 12, 13 to 24 and 25 to 36 each show
                ' 1 to 12, so row 13 shows (13 - 12) = 1.
                SpreadHelper.aXss_SetTxt(FirstSpread, 7, nR, nR.ToString)
            Next
            For nC = 6 To 7
                ' The second band covers zero-based rows 12 to 23, which are 1-based rows 13 to
                ' 24, and gets its own background color.
                With .ActiveSheet.Cells(12, nC - 1, 23, nC - 1)
                    .ForeColor = Color.White
                    .BackColor = Color.FromArgb(64, 0, 0)
                End With
            Next
            For nR = 13 To 24
                SpreadHelper.aXss_SetTxt(FirstSpread, 7, nR, (nR - 12).ToString)
            Next
            For nC = 6 To 7
                ' The third band covers zero-based rows 24 to 35, which are 1-based rows 25 to 36.
                With .ActiveSheet.Cells(24, nC - 1, 35, nC - 1)
                    .ForeColor = Color.White
                    .BackColor = Color.FromArgb(0, 0, 64)
                End With
            Next
            For nR = 25 To 36
                SpreadHelper.aXss_SetTxt(FirstSpread, 7, nR, (nR - 24).ToString)
            Next
            SpreadHelper.aXss_FmtChk(FirstSpread, 8, -1, True)
            ' Column 9 is the one SelectHeader reads 24 or 12 entries from.
            SpreadHelper.aXss_FmtTxt(FirstSpread, 9, -1, True, 60, False, "", False)
            SpreadHelper.aXss_FmtCbo(FirstSpread, 10, -1, True)
            SpreadHelper.aXss_FmtChk(FirstSpread, 11, -1, True)
            SpreadHelper.aXss_FmtLbl(FirstSpread, 10, 1, True, False, Nothing)
            SpreadHelper.aXss_FmtLbl(FirstSpread, 10, 25, True, False, Nothing)
            SpreadHelper.aXss_Clr(FirstSpread, 12, -1, Color.White, Color.FromArgb(64, 96, 64))
            SpreadHelper.aXss_FmtChk(FirstSpread, 13, -1, True)
            SpreadHelper.aXss_FmtTxt(FirstSpread, 14, -1, True, 60, False, "", False)
            SpreadHelper.aXss_FmtLbl(FirstSpread, 12, 6, True, False, Nothing)
            SpreadHelper.aXss_RowAlternation(FirstSpread, AppSettings.EditColor1, AppSettings.EditColor2)
        End With

        '補助2
        With AahSheet
            .Dock = DockStyle.Fill
            SpreadHelper.aXss_FmtChk(AahSheet, 1, -1, True)
            SpreadHelper.aXss_FmtTxt(AahSheet, 2, -1, True, 60, False, "", False)
            SpreadHelper.aXss_FmtChk(AahSheet, 3, -1, True)
            SpreadHelper.aXss_FmtCbo(AahSheet, 4, -1, True)
            SpreadHelper.aXss_FmtChk(AahSheet, 5, -1, True)
            SpreadHelper.aXss_FmtLbl(AahSheet, 3, 1, True, False, Nothing)
            SpreadHelper.aXss_FmtLbl(AahSheet, 3, 7, True, False, Nothing)
            SpreadHelper.aXss_FmtLbl(AahSheet, 4, 1, True, False, Nothing)
            SpreadHelper.aXss_RowAlternation(AahSheet, AppSettings.EditColor1, AppSettings.EditColor2)
        End With

        '拡張1
        With ExpandSpread
            .Dock = DockStyle.Fill

            SpreadHelper.aXss_FmtChk(ExpandSpread, 1, -1, True)
            SpreadHelper.aXss_FmtTxt(ExpandSpread, 2, -1, True, 60, False, "", False)
            SpreadHelper.aXss_FmtChk(ExpandSpread, 3, -1, True)
            SpreadHelper.aXss_FmtCbo(ExpandSpread, 4, -1, True)
            SpreadHelper.aXss_FmtChk(ExpandSpread, 5, -1, True)
            SpreadHelper.aXss_FmtLbl(ExpandSpread, 2, 1, True, False, Nothing)
            SpreadHelper.aXss_FmtLbl(ExpandSpread, 3, 3, True, False, Nothing)
            SpreadHelper.aXss_FmtLbl(ExpandSpread, 4, 1, True, False, Nothing)
            SpreadHelper.aXss_FmtLbl(ExpandSpread, 4, 5, True, False, Nothing)
            SpreadHelper.aXss_RowAlternation(ExpandSpread, AppSettings.EditColor1, AppSettings.EditColor2)
        End With

        '拡張2
        With ExpandSpreadTwo
            .Dock = DockStyle.Fill
            ' ExpandSpreadTwo gets its row count from ExpandLimit, while ClassSpread gets it from
            ' ClaimLimit.
            .ActiveSheet.RowCount = AppModule.o1Max.ExpandLimit
            SpreadHelper.aXss_FmtTxt(ExpandSpreadTwo, 1, -1, True, 60, False, "", False)
            SpreadHelper.aXss_RowAlternation(ExpandSpreadTwo, AppSettings.EditColor1, AppSettings.EditColor2)
        End With

        '機能選択
        With XssGen1
            .Dock = DockStyle.Fill
            SpreadHelper.aXss_FmtCbo(XssGen1, 1, -1, True)
            SpreadHelper.aXss_FmtLbl(XssGen1, 3, 1, True, False, Nothing)
            SpreadHelper.aXss_FmtLbl(XssGen1, 3, 3, True, False, Nothing)
            ' Rows 1, 3 and 19 get label formatting in column 3. ApplyRowVisibility shows or hides
            ' these same three rows.
            SpreadHelper.aXss_FmtLbl(XssGen1, 3, 19, True, False, Nothing)
        End With

        'フォーム最小サイズ
        Me.MinimumSize = New Size(z2FrmMinWid, z2FrmMinHei)


    End Sub

End Class
