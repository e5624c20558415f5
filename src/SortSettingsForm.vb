''' <summary>
''' 並べ替え (list): up to three sort keys with their order, kept in Local.SortField1-3 and
''' SortOrder1-3 for qZzf_SrtStr. The codes follow the list columns: 1 = creation order, 2 to 77
''' the list fields, 78 the update date, 79 none. Nothing reloads after the dialog, so it reloads
''' the list itself.
''' </summary>
Public Class SortSettingsForm

    Const z2FrmTtl = "並べ替え"
    Const z2FrmMsg = "　一覧の並べ替える項目と順序を 指定してください。"
    Const z2SrtUpd As Integer = 78                                  '更新日
    Const z2SrtNon As Integer = 79                                  '指定なし
    ''' <summary>
    ''' Code 78 is the update date, bound to list column index 80 (the caption there).
    ''' </summary>
    Const z2ColUpd As Integer = 80

    Private Sub SortSettingsForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        AppHelpers.a_FrmHid(Me, True)       '初期状態は非表示にする
        aSrt_Prp()               'プロパティ設定
    End Sub

    Private Sub SortSettingsForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        aSrt_SetCon()            'コントロール表示
        AppHelpers.a_FrmCtr(Me, False)
        Me.Cursor = Cursors.Default         'カーソルを戻す
    End Sub

    Private Sub BtnEnt1_Click(sender As Object, e As EventArgs) Handles BtnEnt1.Click
        aSrt_Ent()               '決定ボタンを押された時の動作
    End Sub

    Private Sub BtnEsc1_Click(sender As Object, e As EventArgs) Handles BtnEsc1.Click
        Me.Close()
    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        AppModule.ShowHelp(Me, "srt1")
    End Sub

    Private Sub SortGrid_EditModeOff(sender As Object, e As EventArgs) Handles SortGrid.EditModeOff
        RemoveHandler SortGrid.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub SortGrid_EditModeOn(sender As Object, e As EventArgs) Handles SortGrid.EditModeOn
        AddHandler SortGrid.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub aSrt_Ent()
        '============================================================================
        '   処理    :決定 ─ 並べ替え条件を保存して一覧を読み直す
        '============================================================================
        With AccessRowExporter.Local
            .SortField1 = nSrt_Get(1) : .SortOrder1 = SpreadHelper.nXss_GetCboIdx(SortGrid, 2, 1)
            .SortField2 = nSrt_Get(2) : .SortOrder2 = SpreadHelper.nXss_GetCboIdx(SortGrid, 2, 2)
            .SortField3 = nSrt_Get(3) : .SortOrder3 = SpreadHelper.nXss_GetCboIdx(SortGrid, 2, 3)
        End With

        If AppModule.LoadGroupFiles(FormLauncher.ListWindow.ResultSpread.ActiveSheet.ActiveRowIndex + 1, 0, 0) = False Then
            AppSettings.FlowState = "abt"
            FormLauncher.MainWindow.Close()
        End If

        Me.Close()
    End Sub

    Private Function nSrt_Get(ByVal nRow As Integer) As Integer
        ' The combo index is the sort code; an empty choice counts as "none".
        Dim nIdx As Integer = SpreadHelper.nXss_GetCboIdx(SortGrid, 1, nRow)
        If nIdx < 1 Then nIdx = z2SrtNon
        Return nIdx
    End Function

    Private Sub aSrt_Prp()
        '============================================================================
        '   機能    :プロパティ設定
        '============================================================================
        AppModule.ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        AppHelpers.a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)

        SpreadHelper.aXss_Ini(SortGrid, 1, True, False, True, False, False, False, False)
        AppModule.ClearSpreadColors(SortGrid, 1, 1)
    End Sub

    Private Sub aSrt_SetCon()
        '============================================================================
        '   機能    :コントロール表示（項目は一覧の見出し）
        '============================================================================
        Dim nCod As Integer = 0
        Dim aCboBuf(z2SrtNon + 1) As String

        With FormLauncher.ListWindow.ResultSpread.ActiveSheet.ColumnHeader
            aCboBuf(1) = AppSettings.z1SrtNew
            ' Code n (2 to 77) is list column n, whose header sits at index n - 1.
            For nCod = 2 To z2SrtUpd - 1
                aCboBuf(nCod) = .Cells(0, nCod - 1).Text
            Next
            aCboBuf(z2SrtUpd) = .Cells(0, z2ColUpd).Text
            aCboBuf(z2SrtNon) = AppSettings.SortNoneLabel
        End With

        SpreadHelper.aXss_FmtCboSet(SortGrid, 1, -1, 16, aCboBuf, z2SrtNon, True, True, False)

        With AccessRowExporter.Local
            SpreadHelper.aXss_SetCboIdx(SortGrid, 1, 1, .SortField1)
            SpreadHelper.aXss_SetCboIdx(SortGrid, 2, 1, .SortOrder1)
            SpreadHelper.aXss_SetCboIdx(SortGrid, 1, 2, .SortField2)
            SpreadHelper.aXss_SetCboIdx(SortGrid, 2, 2, .SortOrder2)
            SpreadHelper.aXss_SetCboIdx(SortGrid, 1, 3, .SortField3)
            SpreadHelper.aXss_SetCboIdx(SortGrid, 2, 3, .SortOrder3)
        End With
    End Sub
End Class
