Imports FarPoint.Win.Spread
''' <summary>
''' Runs the history-entry child window: an upper header grid and a lower history grid whose rows
''' hold a check, a date, text, a number and a running total. Load mutes change events through
''' AppHelpers.b0Evt, initialises both grids in aAah_Prp, applies the header layout and only then
''' turns events back on. After that, every edit in the history grid sets AppSettings.Changed, and
''' depending on the column it refreshes either the check count or the running total. Column widths
''' are read from AccessRowExporter.Local.ClipSummaryWidth during setup and passed back to it when
''' the form is disposed.
''' </summary>
Public Class DataEntryForm

    '****************************************************************************
    '*  [機能]  履歴入力（MDI子ウインドウ aah1）
    '*          上段 XssTop1：一覧の現在行（LoadHeaderSheet が設定）
    '*          下段 XssAah1：履歴（チェック・日付・文字1～4・数値・累計）
    '*  ※FormLauncher の型初期化で作られるので、コンストラクターでは何も設定しない
    '****************************************************************************

    Private Sub DataEntryForm_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        '列幅記録
        Call SpreadHelper.aXss_ColWidFil(XssAah1, 2, 8, AccessRowExporter.Local.ClipSummaryWidth)
    End Sub

    Private Sub DataEntryForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Change events are muted while the grids are formatted, so the setup writes don't mark the
        ' record as changed.
        AppHelpers.b0Evt = False

        ' aAah_Prp runs first so both grids are initialised and sized before FormatHeaders(3)
        ' works on them.
        Call aAah_Prp()
        Call AppModule.FormatHeaders(3, Nothing)   'ヘッダー書式設定

        ' Puts the active cell at column 1, row 1 while b0Evt is still False.
        Call SpreadHelper.aXss_CelMve(XssAah1, 1, 1, True, False, False)
        AppHelpers.b0Evt = True
    End Sub

    Private Sub XssAah1_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles XssAah1.ButtonClicked
        ' チェック列（1列目）
        If e.Column + 1 = AppSettings.z1ColAahChk Then
            ' A button click does not raise Change, so the changed flag and the check count are
            ' updated here as well.
            AppSettings.Changed = True
            Call AppModule.UpdateHeaderCheck(0)
        End If
    End Sub

    Private Sub XssAah1_Change(sender As Object, e As ChangeEventArgs) Handles XssAah1.Change
        AppSettings.Changed = True

        ' The active column is used rather than anything in e, converted to one-based in the same
        ' way as in ButtonClicked.
        Select Case XssAah1.ActiveSheet.ActiveColumnIndex + 1
            Case AppSettings.z1ColAahChk
                Call AppModule.UpdateHeaderCheck(0)     'チェック数
            Case AppSettings.z1ColAahNum
                ' Only a change in the number column triggers a recount; changes to the date or
                ' text columns just mark the record changed.
                Call AppModule.aZzc_AahSum()            '累計
        End Select
    End Sub

    Private Sub XssAah1_ColumnWidthChanged(sender As Object, e As ColumnWidthChangedEventArgs) Handles XssAah1.ColumnWidthChanged
        Call SpreadHelper.aXss_ColWidAdj(XssAah1)
    End Sub

    Private Sub XssAah1_EditModeOff(sender As Object, e As EventArgs) Handles XssAah1.EditModeOff
        ' Paired with the AddHandler in EditModeOn so each edit session attaches the key handler
        ' only once.
        RemoveHandler XssAah1.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub XssAah1_EditModeOn(sender As Object, e As EventArgs) Handles XssAah1.EditModeOn
        ' Each edit session gets a new editing control, so the key handler is attached here and
        ' removed in EditModeOff.
        AddHandler XssAah1.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub XssAah1_PrintPreviewShowing(sender As Object, e As PrintPreviewShowingEventArgs) Handles XssAah1.PrintPreviewShowing
        ' The print preview shows this form's icon and opens maximised.
        With e.PreviewDialog
            .Icon = Me.Icon
            .WindowState = FormWindowState.Maximized
        End With
    End Sub

    Private Sub XssAah1_SubEditorOpening(sender As Object, e As SubEditorOpeningEventArgs) Handles XssAah1.SubEditorOpening
        With XssAah1.ActiveSheet
            ' Both GetCellType calls are made because Or does not short-circuit; only plain and
            ' input-style text cells are cancelled.
            If TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is FarPoint.Win.Spread.CellType.TextCellType _
                    Or TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType Then
                'テキストボックスのﾀｲﾌﾟはF2キーを押されそれを引き継いでしまう。
                e.Cancel = True  'エディットモードにしないが、キーボード入力は有効である。
            End If
        End With
    End Sub

    ''' <summary>
    ''' プロパティ設定：両スプレッドの初期化、行数、日付列の書式、列幅
    ''' </summary>
    Private Sub aAah_Prp()
        Call SpreadHelper.aXss_Ini(XssTop1, 2, True, True, True, False, False, False, False)
        ' The two grids get different initialisation options: the second argument is 2 for the
        ' header grid and 1 here, and the sixth argument is True only for the history grid.
        Call SpreadHelper.aXss_Ini(XssAah1, 1, True, True, True, False, True, False, False)

        Call AppModule.ClearSpreadColors(XssTop1, 1, 1)
        Call AppModule.ClearSpreadColors(XssAah1, 1, 1)

        ' The header grid docks to the top and the history grid fills the remaining space, so only
        ' the history grid grows with the window.
        XssTop1.Dock = DockStyle.Top
        With XssAah1
            .Dock = DockStyle.Fill
            ' The row count only changes when it differs, so a record already pasted by
            ' LoadClipRecord stays.
            If .ActiveSheet.RowCount <> AppModule.o1Max.nAahRowS Then .ActiveSheet.RowCount = AppModule.o1Max.nAahRowS

            Call SpreadHelper.aXss_FmtChk(XssAah1, AppSettings.z1ColAahChk, -1, True)
            Call SpreadHelper.aXss_FmtDte(XssAah1, AppSettings.z1ColAahDte, -1, True, False)
            ' The running-total column is passed to aXss_CelLok; Change fills it through
            ' aZzc_AahSum whenever a number cell changes.
            Call SpreadHelper.aXss_CelLok(XssAah1, AppSettings.z1ColAahSum, -1, Nothing)
            Call SpreadHelper.aXss_RowAlternation(XssAah1, AppSettings.EditColor1, AppSettings.EditColor2)
        End With

        Call SpreadHelper.aXss_ColWidFil(XssAah1, 1, 8, AccessRowExporter.Local.ClipSummaryWidth)
    End Sub

End Class
