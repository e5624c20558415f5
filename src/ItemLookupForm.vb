''' <summary>
''' A list form showing its results in the ResultSpread grid, with optional panels for quick find
''' and barcode matching. On Load, aAas_Prp sets up the grid and records column widths in mode 1.
''' Headers are then formatted, columns fixed, and aAas_Edi applies account-based limits. On Shown,
''' any filter is cleared and the quick-find header is set. Double-clicking a row or pressing Enter
''' in the grid both call MainWindow.SetMode(""). On disposal the column widths are written back
''' under the same key in mode 2.
''' </summary>
Public Class ItemLookupForm

    ''' <summary>
    ''' 85 matches the sheet's ColumnCount. Mode 2 here and mode 1 in aAas_Prp use the same key
    ''' Local.ClipGroupWidth, so change them together.
    ''' </summary>
    Private Sub ItemLookupForm_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        '列幅記録
        aXss_ColWidFil(ResultSpread, 2, 85, Local.ClipGroupWidth)
    End Sub

    ''' <summary>
    ''' aAas_Prp must run before aAas_Edi. Prp enables BtnGrp1 from the group limit, and Edi can
    ''' only switch it off afterwards, so swapping them would let Prp re-enable a button the account
    ''' kind should lock.
    ''' </summary>
    Private Sub ItemLookupForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'ポインタ設定
        aAas_Prp()

        '一覧表のヘッダ設定
        FormatHeaders(-1, Nothing)
        '列固定
        aZzc_AasFixCol(ResultSpread)

        '編集可不可
        aAas_Edi()

    End Sub

    Private Sub ItemLookupForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        '絞込み看板を戻す&コントロールの色戻す
        ClearFilter(False, "", False)
        '一発検索項目設定
        ConfigureQuickFindHeader(False)

        ' Focusing the grid here means the Enter key goes straight to ResultSpread_KeyDown and
        ' opens the selected row without a click first.
        ResultSpread.Focus()
    End Sub

    Private Sub BarcodeClearButton_Click(sender As Object, e As EventArgs) Handles BarcodeClearButton.Click
        'クリア
        With BarcodeBox
            .Text = ""
            .Focus()
        End With
    End Sub

    Private Sub BarcodeMatchButton_Click(sender As Object, e As EventArgs) Handles BarcodeMatchButton.Click
        '検索実行
        FindBarcode()
    End Sub

    Private Sub BtnFlt1_Click(sender As Object, e As EventArgs) Handles BtnFlt1.Click
        '絞込み解除
        ClearFilter(True, "絞り込みを解除します。", True)
    End Sub

    Private Sub BtnGrp1_Click(sender As Object, e As EventArgs) Handles BtnGrp1.Click
        'グループを変更
        Dim bFlg1 As Boolean = False

        ' Any kind other than "evr" or "sky" leaves bFlg1 False, so the window closes below. A
        ' "sky" account whose maintenance mail step returns False leaves the sub before the group
        ' label or FlowState is touched.
        Select Case Account.Kind
            Case "evr"
                'すぐにグループ選択へ
                bFlg1 = SelectGroupOnEvr()
            Case "sky"
                If (RunSkyMaintenanceMail() = False) Then
                    Exit Sub
                End If

                bFlg1 = SelectGroupFromSky()
        End Select

        'グループ名をセット
        MainWindow.GroupLabel.Text = o0GrpA(Account.nGrpNow).qGrp

        ' The label is already updated from o0GrpA(Account.nGrpNow) even when selection failed;
        ' only then is FlowState set to "abt" and the main window closed.
        If bFlg1 = False Then
            FlowState = "abt"
            MainWindow.Close()
        End If

    End Sub

    Private Sub QuickClearButton_Click(sender As Object, e As EventArgs) Handles QuickClearButton.Click
        'クリア
        With TxtIpf1
            .Text = ""
            .Focus()
        End With
    End Sub

    Private Sub QuickSearchButton_Click(sender As Object, e As EventArgs) Handles QuickSearchButton.Click
        '検索
        SearchQuickFind()
    End Sub

    Private Sub QuickItemButton_Click(sender As Object, e As EventArgs) Handles QuickItemButton.Click
        '一発検索項目変更
        ConfigureQuickFindHeader(True)
    End Sub

    Private Sub BarcodeBox_TextChanged(sender As Object, e As EventArgs) Handles BarcodeBox.TextChanged
        ' A search runs only when the length exactly equals Ini.nBcfLen. If it is 13, typing the
        ' 13th character searches, but a pasted 14-character code does not, and the match button
        ' is then the only way to search.
        If BarcodeBox.Text.Length = Ini.nBcfLen Then
            FindBarcode()
        End If
    End Sub

    Private Sub ResultSpread_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles ResultSpread.CellDoubleClick
        '詳細画面へ
        MainWindow.SetMode("")
    End Sub

    Private Sub ResultSpread_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles ResultSpread.ColumnWidthChanged
        '列幅調整
        aXss_ColWidAdj(ResultSpread)
    End Sub

    Private Sub ResultSpread_KeyDown(sender As Object, e As KeyEventArgs) Handles ResultSpread.KeyDown
        If e.KeyCode = Keys.Enter Then
            'エンターキーを押した場合
            MainWindow.SetMode("")
        End If
    End Sub

    Private Sub ResultSpread_PrintPreviewShowing(sender As Object, e As FarPoint.Win.Spread.PrintPreviewShowingEventArgs) Handles ResultSpread.PrintPreviewShowing
        '印刷プレビューのアイコン、最大化
        With e.PreviewDialog
            .Icon = Me.Icon
            .WindowState = FormWindowState.Maximized
        End With
    End Sub

    Private Sub ResultSpread_SelectionChanged(sender As Object, e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles ResultSpread.SelectionChanged
        '選択された行のナビを標示する
        aZzc_NavDsp()
    End Sub

    Private Sub aAas_Edi()
        '編集可不可

        'アカウントの種類ごとに
        Dim bFlg1 As Boolean = False

        ' For "evr", the button is locked when EvrKind is 0. For "sky", it is locked unless
        ' SkyKind is 1. Other kinds keep whatever aAas_Prp set.
        Select Case Account.Kind
            Case "evr"
                bFlg1 = (Account.EvrKind = 0)
            Case "sky"
                bFlg1 = Not (Account.SkyKind = 1)
        End Select

        If bFlg1 = True Then
            'グループ変更無効
            BtnGrp1.Enabled = False
        End If

        '一発検索の有無
        QuickSearchGroup.Visible = FeatureFlags.InputFile

        'バーコード照合の有無
        BarcodeGroup.Visible = FeatureFlags.Barcode

    End Sub

    Private Sub aAas_Prp()
        'ポインタ設定

        '開発用に、暫定的に最後列にインデックス番号を出す
        If b_Dev() = True Then
            '列幅
            ResultSpread.ActiveSheet.Columns(84).Width = 120
        End If

        'インスタンス名と列数
        aXss_Ini(ResultSpread, 3, True, True, True, False, True, False, True)

        ClearSpreadColors(ResultSpread, 1, 1)
        ResultSpread.Dock = System.Windows.Forms.DockStyle.Fill

        '行の色替え
        aXss_RowAlternation(ResultSpread, SelectColor1, SelectColor2)

        'グループボタン 複数グループのみ有効
        BtnGrp1.Enabled = (o1Max.GroupLimit > 1)

        '列幅記録フラグ1
        aXss_ColWidFil(ResultSpread, 1, 85, Local.ClipGroupWidth)

    End Sub

End Class
