''' <summary>
''' Lets the user choose a column and a direction for sorting the history window's grid, then
''' applies that choice. At load the form is hidden and its grid and status bar are styled. When
''' shown, the combos are filled from the history grid's first eight column headers plus a "＜指定なし＞"
''' entry, and the stored choices are preselected. Confirming writes both combo indexes back to the
''' shared settings. Unless entry 9 was chosen, it then sorts the history grid and flags a
''' recalculation before closing.
''' </summary>
Public Class HistorySortDialog

    '****************************************************************************
    '*  [機能]  並べ替え
    '****************************************************************************
    Const z2FrmTtl = "「履歴入力」並べ替え"
    Const z2FrmMsg = "　「履歴入力」画面の並べ替える項目と順序を 指定してください。"

    Private Sub HistorySortDialog_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The form starts hidden; the combos are filled and the form is centred later, in the
        ' Shown handler.
        AppHelpers.a_FrmHid(Me, True)       '初期状態は非表示にする
        aSrt_Prp()               'プロパティ設定
    End Sub

    Private Sub HistorySortDialog_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        aSrt_SetCon()            'コントロール表示
        AppHelpers.a_FrmCtr(Me, False)       '画面を中央に配置※フォームに「最大化ボタン」「閉じるボタン」を表示する画面には必ず記述
        Me.Cursor = Cursors.Default         'カーソルを戻す
    End Sub

    Private Sub BtnEnt1_Click(sender As Object, e As EventArgs) Handles BtnEnt1.Click
        aSrt_Ent()               '確定ボタンを押された時の動作
    End Sub

    Private Sub BtnEsc1_Click(sender As Object, e As EventArgs) Handles BtnEsc1.Click
        ' Cancel closes without calling aSrt_SetDat, so the stored sort field and order keep their
        ' previous values.
        Me.Close()
    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        AppModule.ShowHelp(Me, "srt1")
    End Sub

#Region "Xss"
    Private Sub SortGrid_EditModeOff(sender As Object, e As EventArgs) Handles SortGrid.EditModeOff
        ' Detaches the key handler that EditModeOn attaches, so repeated edit sessions do not
        ' stack handlers on the editing control.
        RemoveHandler SortGrid.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn            'ファンクション
    End Sub

    Private Sub SortGrid_EditModeOn(sender As Object, e As EventArgs) Handles SortGrid.EditModeOn
        ' The function-key handler is attached only while a cell editor is active.
        AddHandler SortGrid.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn               'ファンクション
    End Sub
#End Region

    Private Sub aSrt_Ent()
        '============================================================================
        '   処理    :確定ボタンを押された時の動作
        '============================================================================

        aSrt_SetDat()

        With AccessRowExporter.Local

            ' Index 9 is the "＜指定なし＞" entry built in aSrt_SetCon, so no sort is done and no
            ' recalculation is flagged.
            If .SortFieldHeader = 9 Then       '「＜指定なし＞」選択時
            Else
                With FormLauncher.HistoryWindow
                    ' The third argument is True only when the order combo index is 1; for
                    ' example, index 2 passes False.
                    SpreadHelper.aXss_Srt(.XssAah1, AccessRowExporter.Local.SortFieldHeader, AccessRowExporter.Local.SortOrderHeader = 1)
                End With

                AppSettings.Changed = True            '再集計
            End If

        End With

        Me.Close()
    End Sub

    Private Sub aSrt_Prp()
        '============================================================================
        '   機能    :プロパティ設定
        '   返値    :なし
        '============================================================================

        AppModule.ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)                                'ステータスバー表示

        AppHelpers.a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)

        '-------------------------------------------------------------------
        'スプレッドの初期化
        '-------------------------------------------------------------------
        SpreadHelper.aXss_Ini(SortGrid, _
                      1, True, False, True, False, False, False, False _
                      )

        AppModule.ClearSpreadColors(SortGrid, 1, 1)
    End Sub

    Private Sub aSrt_SetCon()
        '============================================================================
        '   機能    :コントロール表示
        '   返値    :なし
        '============================================================================
        Dim nCol As Integer = 0
        Dim Buf As String = ""

        With FormLauncher.HistoryWindow.XssAah1.ActiveSheet

            Const nCboVal = 9
            ' The array has slots 0 to 10; only 1 to 9 are filled, matching the combo's 1-based
            ' indexes.
            Dim aCboBuf(nCboVal + 1) As String

            With .ColumnHeader
                ' Header column nCol-1 becomes combo entry nCol; for example, header column 0 is
                ' entry 1 and header column 7 is entry 8.
                For nCol = 1 To 8
                    Buf = .Cells(0, nCol - 1).Text
                    aCboBuf(nCol) = Buf
                Next

                aCboBuf(9) = "＜指定なし＞"
            End With

            'コンボ設定
            SpreadHelper.aXss_FmtCboSet(SortGrid, _
                                 1, -1, 9, aCboBuf, 9, True, True, False _
                                 )

            With AccessRowExporter.Local
                ' Row 1 holds the field combo and row 2 the order combo, both in column 1.
                SpreadHelper.aXss_SetCboIdx(SortGrid, 1, 1, .SortFieldHeader)
                SpreadHelper.aXss_SetCboIdx(SortGrid, 2, 1, .SortOrderHeader)
            End With

        End With
    End Sub

    Private Sub aSrt_SetDat()
        '============================================================================
        '   機能    :データセット
        '   返値    :なし
        '============================================================================
        With AccessRowExporter.Local
            ' The values are stored even when entry 9 is chosen, so the next opening preselects
            ' the same entries.
            .SortFieldHeader = SpreadHelper.nXss_GetCboIdx(SortGrid, 1, 1)
            .SortOrderHeader = SpreadHelper.nXss_GetCboIdx(SortGrid, 2, 1)
        End With
    End Sub
End Class
