' Turns ribbon clicks, side-button clicks and key releases on the main window into calls on
' AppModule, FormLauncher or this form's own routines. AppSettings.AaaKind and AppModule.Account
' decide which shortcuts take effect. Buttons and keys change the processing mode through SetMode,
' which refuses while the result list has no rows and otherwise passes a mode code to
' RefreshModeView. Start-up takes two steps: Load hides the form and arranges child forms, then
' Shown shows the entry and history windows, selects mode "aas", restores the window geometry,
' loads group files and either starts the ribbon timer or closes. Closing is gated by
' ConfirmSaveChanges, and the message boxes share AppHelpers.q0Msg and q0Ttl as text buffers.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Works out a mode code and hands it to RefreshModeView. An empty qKnd means the New path,
	''' which picks the mode from the start-up setting; any other value is passed on unchanged and
	''' unchecked. It is called through FormLauncher.MainWindow by every mode button and by F11 and
	''' F12, so each of them gets the empty-list check below.
	''' </summary>
	Public Sub SetMode(ByVal qKnd As String)
        '　　　機能：Aaa1の「処理する行モード」を変更する
        '　　引数："aas" "aab" "aah" そのものか "" :「開始処理（新規／既存）」に合わせて変更
        Dim uTD_Cpn As String = ""
        
        ' The guard uses the list window's result grid, not this form's controls. With zero rows
        ' it shows a notice and leaves before RefreshModeView, so the current mode stays as it was
        ' for every qKnd, including "aas".
        With FormLauncher.ListWindow.ResultSpread
            
            If .ActiveSheet.RowCount = 0 Then
                
                '　行数がないので表示を変更させない
                AppHelpers.q0Msg = "処理する行がありません。" & vbCrLf & vbCrLf & _
                              "行を新規作成するか、条件検索実行中の場合は " & _
                              "それを解除してください。"
                AppHelpers.q0Ttl = "■ 行非存在 ■"
                ' The dialog's return value goes into the shared n0Dmy field and is not read here,
                ' so the method exits whatever the user presses.
                AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)
                
                Exit Sub
                
            End If
            
        End With
        
        ' Example: SetMode("") with StartComboIndex = 2 gives "aah". With StartComboIndex = 1, or
        ' any other value, it gives "aab". SetMode("aas") passes "aas" straight through.
        Select Case qKnd
            
            Case ""
                '　新規ボタンから呼ばれた場合
                If AccessRowExporter.Ini.StartComboIndex = 2 Then
                    '　起動時の状態が(2:既存)なのであれば
                    uTD_Cpn = "aah"
                Else
                    '　起動時の状態が(1:新規)なのであれば
                    uTD_Cpn = "aab"
                End If
                
            Case Else
                '　選択画面(aas1)から呼ばれた場合
                uTD_Cpn = qKnd
                
        End Select
        
        Call RefreshModeView(uTD_Cpn)
	End Sub
	
	''' <summary>
	''' ConfirmSaveChanges runs first. If it returns False the close is cancelled and aAaa_SetDat
	''' does not run. Otherwise aAaa_SetDat runs while the form is still open. The Close calls in
	''' Shown and in the group button also come through here.
	''' </summary>
	Private Sub aaa1_FormClosing( _
		ByVal sender As Object, _
		ByVal e As FormClosingEventArgs _
		) Handles Me.FormClosing
		'　　　起動：x,ESC
		'　　　機能：終了処理
		'　　　備考：xのみ入る（ESCだと変な動作をするので）
		If AppModule.ConfirmSaveChanges = False Then
			' Cancelling keeps the main window and its child forms open, so the user stays on the
			' unsaved data.
			e.Cancel = True
		Else
			Call aAaa_SetDat()
		End If
	End Sub
	
	''' <summary>
	''' Runs on key release, not key press. The modifier flags are read from the same event, so each
	''' combination is decided by the modifiers still held when the key comes up.
	''' </summary>
	Private Sub aaa1_KeyUp( _
		ByVal sender As Object, _
		ByVal e As KeyEventArgs _
		) Handles Me.KeyUp
		'　　　起動：key
		'　　　機能：各キーに対応したイベントを呼び出す
		
        Dim wAlt As Boolean = False     'Alt
        Dim wCnt As Boolean = False     'Ctrl
        
        Dim wSft As Boolean = False 'Shift
        ' wDat is True for "evr" accounts when EvrKind = 0 and for "sky" accounts when SkyKind <>
        ' 1. For any other Kind it stays False. Only F2 reads it.
        Dim wDat As Boolean = False     '　参照入力かどうかの判断
        Dim wEdi As String = ""     '　入出力分類
        
        With AppModule.Account
            Select Case .Kind
                Case "evr"
                    ' Example: an "evr" account with EvrKind = 1 gives wDat = False, so F2 may
                    ' open the group handling.
                    wDat = (.EvrKind = 0)
                    wEdi = .EvrEdition
                Case "sky"
                    wDat = (.SkyKind <> 1)
                    wEdi = .SkyEdition
            End Select
        End With
		
		With e
			wSft = .Shift
			wCnt = .Control
			wAlt = .Alt
			' Keys not listed here fall through with no action, so letter keys other than F, N, P
			' and S are left to the focused control.
			Select Case .KeyCode
				Case Keys.F11 ' 導入
					' F11 goes through PerformClick on BtnAas1, so it gets the same
					' ConfirmSaveChanges check as clicking that button.
					BtnAas1.PerformClick()
				Case Keys.F12 ' 　個人情報
					' Shift+F12 clicks AuxButtonOne (mode "aah") and plain F12 clicks AuxButtonTwo
					' (mode "aab"). Both reach SetMode, so both are refused while the list is
					' empty.
					If wSft = True Then
						AuxButtonOne.PerformClick()
					Else
						AuxButtonTwo.PerformClick()
					End If
				Case Keys.F
					' Only Ctrl+F searches, with the same True flag as the find-next path. A plain
					' F is ignored here. F3 below passes False for find-all.
					If wCnt = True Then ' Ctrl+F　次を検索
						Call RunSearch(True)
					End If
				Case Keys.F1 ' Help
                    ' Needs an active MDI child, because that child's Name is passed to ShowHelp
                    ' as the help context. The Help ribbon button makes the same call.
                    Call AppModule.ShowHelp(FormLauncher.MainWindow, _
                                      FormLauncher.MainWindow.ActiveMdiChild.Name)
				Case Keys.F2 ' グループ／一覧選択
                    ' F2 opens group handling only when wDat is False. For other account settings
                    ' the key does nothing.
                    If wDat = False Then
                        Call HandleGroupChanged()
                    End If
				Case Keys.F3 ' すべてを検索
					Call RunSearch(False)
				Case Keys.F4 ' インポートフィールド検索マスタ編集
					' F4 acts only in list mode "aas" and F5 only outside it, so one key never
					' does both.
					If AppSettings.AaaKind = "aas" Then  ' aas1 なら
						
						Call AppModule.SearchQuickFind()
					End If
				Case Keys.F5 ' マスタ編集
					If AppSettings.AaaKind <> "aas" Then  ' aas1 以外なら
						Call RunMasterFunction(1)
					End If
				Case Keys.F6 ' 　住所入力
					' Ctrl is tested before Shift, so Ctrl+Shift+F6 acts like Ctrl+F6. Both
					' address shortcuts need the bZipAdr flag and mode "aab". A plain F6 opens the
					' "sch1" form, and only in "aas".
					If wCnt Then
						
						If AppModule.FeatureFlags.bZipAdr Then
							If AppSettings.AaaKind = "aab" Then  ' aab1 なら
								' Arguments (1, 1) match the first hiragana ribbon button.
								' Shift+F6 uses (1, 2), which matches the kana button.
								Call AppModule.aZzc_ZipAdr(1, 1)
							End If
						End If
					ElseIf wSft Then
						
						If AppModule.FeatureFlags.bZipAdr Then
							If AppSettings.AaaKind = "aab" Then  ' aab1 なら
								Call AppModule.aZzc_ZipAdr(1, 2)
							End If
						End If
					Else
						If AppSettings.AaaKind = "aas" Then  ' aas1 なら
							Call FormLauncher.ShowFormByKey("sch1")
						End If
					End If
				Case Keys.N
					If wCnt Then
						Call CreateNew()
					End If
				Case Keys.P ' Ctrl+P:印刷  Ctrl+Shift+P:印刷ﾌﾟﾚﾋﾞｭｰ
					' Ctrl+Shift must be tested first, because Ctrl alone would also match.
					' Example: Ctrl+Shift+P gives RunPrint(12), the preview code the preview
					' button uses. Ctrl+P gives 11, the print button's code.
					If wCnt And wSft Then
						Call RunPrint(12)
					ElseIf wCnt Then
						Call RunPrint(11)
					End If
				Case Keys.S
					If wCnt Then
						' Ctrl+S runs the same SaveData as the save ribbon button.
						Call SaveData()
					End If
			End Select
		End With
	End Sub
	
	''' <summary>
	''' Runs before the form is first shown. Hiding it here lets the navigation view reset and the
	''' child forms be arranged before Shown makes anything visible.
	''' </summary>
	Private Sub aaa1_Load( _
		ByVal sender As Object, _
		ByVal e As EventArgs _
		) Handles MyBase.Load
		'　　　起動：開始
		'　　　機能：画面横幅をaah1に合わせる
		Call AppHelpers.a_FrmHid(Me, True)
		
		Call ResetNavigationView()
		Call ArrangeChildForms()
	End Sub
	
	Private Sub aaa1_Shown( _
		ByVal sender As Object, _
		ByVal e As EventArgs _
		) Handles Me.Shown
		'　　　起動：開始
		'　　　機能：フォームの大きさ設定／LoadファイルのaaaSetExDatプロシージャ
		Dim uFlg As Boolean = True
		
		' The entry and history windows are made visible before RefreshModeView, so the mode
		' refresh works on windows that are already showing.
		FormLauncher.EntryWindow.Visible = True 'この 2 つ $001
		FormLauncher.HistoryWindow.Visible = True
		
		' Calls RefreshModeView directly rather than SetMode, so start-up goes into "aas" even
		' though the result list has no rows yet.
		Call RefreshModeView("aas")
		
		' nMdiWin = 1 gives a normal window and any other value a maximized one. The saved left,
		' top, width and height from Account are then applied in both cases.
		Select Case AppModule.Account.nMdiWin
			Case 1
				Me.WindowState = System.Windows.Forms.FormWindowState.Normal
			Case Else
				Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		End Select
		With Me
			.Left = AppModule.Account.MdiLeft
			.Top = AppModule.Account.nMdiTop
			.Width = AppModule.Account.MdiWidth
			.Height = AppModule.Account.MdiHeight
		End With
		
		' The group label is set only when EvrKind = 1 or SkyKind = 1. It shows the qGrp of the
		' o0GrpA entry at index nGrpNow. Otherwise it keeps its existing text.
		With AppModule.Account
			Select Case .Kind
				Case "evr"
					If .EvrKind = 1 Then
						GroupLabel.Text = _
						AppHelpers.o0GrpA(.nGrpNow).qGrp
					End If
				Case "sky"
					If .SkyKind = 1 Then
						GroupLabel.Text = _
						AppHelpers.o0GrpA(.nGrpNow).qGrp
					End If
			End Select
		End With
		
		' The result grid is cleared before LoadGroupFiles, so the list starts empty for the group
		' held in nGrpNow.
		FormLauncher.ListWindow.ResultSpread.ActiveSheet.RowCount = 0 'この 2 つは何故かここでない $001
		uFlg = AppModule.LoadGroupFiles(-1, 0, AppModule.Account.nGrpNow)
		' On success the second ribbon tab (index 1) is selected and RibbonTimer starts at 3000
		' ms, so it first ticks about three seconds later. On failure FlowState becomes "abt"
		' before Close, which then runs the FormClosing check.
		Select Case uFlg
			Case True
				Me.MainRibbon.SelectedTabIndex = 1 'この 2 つは何故かここでない $001
				With Me.RibbonTimer
					.Interval = 3000
					.Enabled = True
				End With
			Case Else
				AppSettings.FlowState = "abt"
				Me.Close()
		End Select
		
		' Reached on both branches, so the cursor is reset even after a Close on the failure path.
		Me.Cursor = Cursors.Default
		
	End Sub
	
	''' <summary>
	''' Each tick calls UpdateRibbonHint. This handler does not stop the timer itself, so ticks keep
	''' coming every 3000 ms while it stays enabled.
	''' </summary>
	Private Sub TmrRbn1_Tick( _
		ByVal sender As System.Object, _
		ByVal e As System.EventArgs _
		) Handles RibbonTimer.Tick
		'　　　起動：処理時間
		'　　　機能：表示タブをフォーカスから遠ざける
		Call UpdateRibbonHint()
	End Sub
    
    '　　****************************************************************************************


#Region "～Ribbon Method～"

    '========== MENU  "ファイル"==========

    Private Sub RxbAasA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllButton.Click
        '検索一覧
        If AppModule.ConfirmSaveChanges = True Then
            ' List mode is entered only after ConfirmSaveChanges returns True. The "aab" and "aah"
            ' buttons below switch without that prompt.
            Call FormLauncher.MainWindow.SetMode("aas")
        End If
    End Sub

    ''' <summary>
    ''' Calls SetMode on the MainWindow instance held by FormLauncher, like the side buttons and the
    ''' F12 keys.
    ''' </summary>
    Private Sub RxbAabA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AabARibbonButton.Click
        '個人情報(新規)
        Call FormLauncher.MainWindow.SetMode("aab")
    End Sub

    Private Sub RxbAahA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AahARibbonButton.Click
        '個人情報(既存)
        Call FormLauncher.MainWindow.SetMode("aah")
    End Sub

    '_____
    Private Sub RxbSveB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        '保存・更新
        Call SaveData()
    End Sub

    Private Sub RxbPrnB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        '印刷
        Call RunPrint(11)
    End Sub

    Private Sub RxbPrvB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewButton.Click
        '印刷プレビュー
        Call RunPrint(12)
    End Sub

    ''' <summary>
    ''' An "evr" account selects its group directly. A "sky" account first runs
    ''' RunSkyMaintenanceMail and stops with nothing changed if that returns False. For any other
    ''' Kind, bFlg stays False.
    ''' </summary>
    Private Sub RxbGrpB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupButton.Click
        'グループ選択
        Dim bFlg As Boolean = False
        With AppModule.Account
            Select Case .Kind
                Case "evr"
                    bFlg = AppModule.SelectGroupOnEvr()
                Case "sky"
                    If AppModule.RunSkyMaintenanceMail = False Then
                        Exit Sub
                    End If
                    bFlg = AppModule.SelectGroupFromSky()
            End Select
        End With
        ' A failed or skipped group selection closes the main window. FlowState "abt" is set first
        ' so it is already in place when the closing path runs.
        If bFlg = False Then
            AppSettings.FlowState = "abt"
            Call FormLauncher.MainWindow.Close()
        End If
    End Sub
    '_____
    Private Sub RxbNewB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton.Click
        '新規入力
        Call CreateNew()
    End Sub

    Private Sub RxbFcpB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileCopyButton.Click
        'ファイルコピー
        Call AppModule.CopyCustomerFile()
    End Sub

    Private Sub RxbFmvB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileMoveButton.Click
        'ファイル移動
        Call AppModule.MoveCustomerFile()
    End Sub

    Private Sub RxbFdlB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileDeleteButton.Click
        'ファイル削除
        Call AppModule.aZzc_FilDel()
    End Sub
    '_____
    '========== MENU  表示 ==========

    Private Sub RxcFlxB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterComboBox.TextChanged
        '表示(列表示)
        Call RunMultiFileAction(FilterComboBox.Text)
    End Sub
    '_____
    '========== MENU  入出力 ==========

    Private Sub RxbDisB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisBRibbonButton.Click
        '入力(「一覧選択」インポート)
        AppHelpers.q0Msg = "「一覧選択」インポートは、文字36列分／日付12列分／数値12列分／チェック12列分のデータの合計72列分を（順序を変更することなく）インポートします。" & vbCrLf & vbCrLf & "なお 最大1グループ保存数を超える場合は、最大数までインポートします。"
        ' The notice is shown before transfer code 11 (list import). Its result is stored in n0Dmy
        ' and not read, so the import runs whatever is pressed. Codes 12, 21 and 22 follow the
        ' same pattern for list export, history import and history export.
        AppHelpers.q0Ttl = "■ 「一覧選択」インポート ■"
        AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
        Call AppModule.RunTransfer(11)
    End Sub

    Private Sub RxbDesB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescribeButton.Click
        '出力(「一覧選択」エクスポート)
        AppHelpers.q0Msg = "「一覧選択」エクスポートは、文字36列分／日付12列分／数値12列分／チェック12列分のデータの合計72列分（及び、指定があれば 履歴情報や更新日）を（順序を変更することなく）エクスポートします。"
        AppHelpers.q0Ttl = "■ 「一覧選択」エクスポート ■"
        AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
        ' Transfer code 12 is the list export described in the notice above.
        Call AppModule.RunTransfer(12)
    End Sub
    '_____


    Private Sub RxbDihB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DihBRibbonButton.Click
        '入力(「履歴入力」インポート)
        AppHelpers.q0Msg = _
        "「履歴入力」インポートは、チェック／日付／文字4列分／数値のデータの合計7列分を（順序を変更することなく）インポートします。" & vbCrLf & vbCrLf & _
        "なお 最大履歴行数を超える場合は、最大数までインポートします。"
        AppHelpers.q0Ttl = "■ 「履歴入力」インポート ■"
        AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
        ' Transfer code 21 is history import. Its notice describes 7 columns, while the history
        ' export notice below describes 8 because it adds the running total.
        Call AppModule.RunTransfer(21)
    End Sub

    Private Sub RxbDehB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DehBRibbonButton.Click
        '出力(「履歴入力」エクスポート)
        AppHelpers.q0Msg = _
        "「履歴入力」エクスポートは、チェック／日付／文字4列分／数値／累積数値のデータの合計8列分を（順序を変更することなく）エクスポートします。"
        AppHelpers.q0Ttl = "■ 「履歴入力」エクスポート ■"
        AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
        Call AppModule.RunTransfer(22)
    End Sub

    ''' <summary>
    ''' The True flag matches the find-next comment and the Ctrl+F key. The next button passes False
    ''' for find-all, like F3.
    ''' </summary>
    Private Sub RxbFndB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindButton.Click
        '次を検索
        Call AppModule.FindText(True)
    End Sub

    Private Sub RxbFneB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindNextButton.Click
        'すべてを検索
        Call AppModule.FindText(False)
    End Sub

    Private Sub RxbSchF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        '検索(条件検索)
        Call FormLauncher.ShowFormByKey("sch1")
    End Sub

    Private Sub RxbChgF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChgFRibbonButton.Click
        '置換検索
        Call FormLauncher.ShowFormByKey("chg1")
    End Sub
    '_____
    Private Sub RxbZz1F_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZipButton.Click
        '住所ヨミ入力(ひらがな)
        Me.MainRibbon.Focus()

        ' Focus goes to the ribbon first, then to the entry window's grid, so the address routine
        ' runs with that grid focused. Unlike the F6 shortcuts, these four buttons do not check
        ' bZipAdr or mode "aab".
        FormLauncher.EntryWindow.MainSpread.Focus()
        Call AppModule.aZzc_ZipAdr(1, 1)
    End Sub

    Private Sub RxbZa1F_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnzipButton.Click
        '住所ヨミ入力(カナ)
        Me.MainRibbon.Focus()

        FormLauncher.EntryWindow.MainSpread.Focus()
        ' The first argument (1 or 2) matches the two button pairs. The second follows the button
        ' comments: 1 for hiragana, 2 for kana.
        Call AppModule.aZzc_ZipAdr(1, 2)
    End Sub

    Private Sub RxbZz2F_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zz2FRibbonButton.Click
        '住所ヨミ入力(ひらがな)
        Me.MainRibbon.Focus()

        FormLauncher.EntryWindow.MainSpread.Focus()
        Call AppModule.aZzc_ZipAdr(2, 1)
    End Sub

    Private Sub RxbZa2F_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Za2FRibbonButton.Click
        '住所ヨミ入力(カナ)
        Me.MainRibbon.Focus()

        FormLauncher.EntryWindow.MainSpread.Focus()
        Call AppModule.aZzc_ZipAdr(2, 2)
    End Sub
    '_____
    Private Sub RxbMalF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MailButton.Click
        'メール送信
        Call AppModule.SendMail()
    End Sub

    Private Sub RxbMlxF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MailListButton.Click
        'メール開封
        Call FormLauncher.ShowFormByKey("mlx1")
    End Sub

    Private Sub RxbBrwF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        'ブラウザ起動
        Call AppModule.OpenWebsite()
    End Sub

    Private Sub RxbMlyF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MlyFRibbonButton.Click
        '葉書詳細入力
        Call FormLauncher.ShowFormByKey("mly1")
    End Sub
    '_____
    '========== MENU  マスタ編集 ==========

    Private Sub RxbMscM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MassMailSendButton.Click
        'マスタ編集(Scroll型)
        Call RunMasterFunction(1)
    End Sub

    Private Sub RxbMsrM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MassMailSearchButton.Click
        'マスタ編集(Report型)
        Call RunMasterFunction(2)
    End Sub

    Private Sub RxbMseM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MassMailSelectButton.Click
        'マスタ編集(Entry型)
        Call RunMasterFunction(3)
    End Sub

    Private Sub RxbOboM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OboMRibbonButton.Click
        '覚書(社内メモ)
        Call FormLauncher.ShowFormByKey("obo1")
    End Sub

    Private Sub RxbExtM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtMRibbonButton.Click
        '拡張子関連付け
        Call FormLauncher.ShowFormByKey("xpd1")
    End Sub
    '_____
    '========== MENU  表示管理 ==========

    Private Sub RxbImgM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgMRibbonButton.Click
        '画像入力
        Call FormLauncher.ShowFormByKey("img1")
    End Sub

    Private Sub RxbPdfM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PdfMRibbonButton.Click
        'PDF入力
        Call FormLauncher.ShowFormByKey("pdf1")
    End Sub
    '_____
    '========== MENU  データ処理 ==========

    Private Sub RxbFolA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderAddButton.Click
        'フォルダーを開く
        Call AppModule.OpenFolder(Me, 1)
    End Sub

    Private Sub RxbFolD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FolderDeleteButton.Click
        'フォルダー作成＆開く
        Call AppModule.OpenFolder(Me, 2)
    End Sub
    '_____

    Private Sub RxbSrtD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortButton.Click
        '並び替え
        Select Case AppSettings.AaaKind
            Case "aah"
                Call FormLauncher.ShowFormByKey("srth")
            Case Else
                Call FormLauncher.ShowFormByKey("srts")
        End Select
    End Sub

    Private Sub RxbGrpD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupDataButton.Click
        'グループ情報移動
        Call FormLauncher.ShowFormByKey("grj1")
    End Sub

    Private Sub RxbSkdD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkdDRibbonButton.Click
        '全今日移動
        Call RunAdvanceNotice()
    End Sub
    '_____
    Private Sub RxbImsD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImsDRibbonButton.Click
        '画像印刷設定
        Call AppModule.aZzc_AabImgSet()
    End Sub

    Private Sub RxbImcD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImcDRibbonButton.Click
        '画像印刷解除
        Call AppModule.aZzc_AabImgCls()
    End Sub

    Private Sub RxbImdD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImdDRibbonButton.Click
        '画像表示／登録
        Call AppModule.aZzc_AabImgDsp()
    End Sub

    Private Sub RxbMapD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RxbMapD.Click
        '地図表示
        Call AppModule.aZzc_Map()
    End Sub
    '_____
    Private Sub RxbBcdD_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BcdDRibbonButton.Click
        '資料バーコード印刷
        Call FormLauncher.ShowFormByKey("bcd1")
    End Sub
    '_____
    '========== MENU  移動 ==========

    Private Sub RxbMv1D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMode1DButton.Click
        '先頭へ　⇒　一覧画面で実行
        Call AppModule.aZzc_NavMov(11)
    End Sub

    Private Sub RxbMv2D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMode2DButton.Click
        '前へ　　⇒　一覧画面で実行
        Call AppModule.aZzc_NavMov(12)
    End Sub

    Private Sub RxbMv3D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMode3DButton.Click
        '次へ　　⇒　一覧画面で実行
        Call AppModule.aZzc_NavMov(13)
    End Sub

    Private Sub RxbMv4D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMode4DButton.Click
        '最後へ　⇒　一覧画面で実行
        Call AppModule.aZzc_NavMov(21)
    End Sub

    Private Sub RxbMv5D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMode5DButton.Click
        '戻る
        Call AppModule.aZzc_NavMov(22)
    End Sub

    Private Sub RxbMv6D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMode6DButton.Click
        '進む
        Call AppModule.aZzc_NavMov(23)
    End Sub
    '_____
    '========== MENU  行 ==========

    Private Sub RxbInoR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InoR1RibbonButton.Click
        '行挿入
        Call RunEditCommand("ins")
    End Sub

    Private Sub RxbCutR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutRRibbonButton.Click
        '行切り取り
        Call RunEditCommand("cut")
    End Sub

    Private Sub RxbCpyR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CpyRRibbonButton.Click
        '行コピー
        Call RunEditCommand("cpy")
    End Sub

    Private Sub RxbUppR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UppRRibbonButton.Click
        '上行貼り付け
        Call RunEditCommand("upp")
    End Sub

    Private Sub RxbDwnR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DwnRRibbonButton.Click
        '下行貼り付け
        Call RunEditCommand("dwn")
    End Sub

    Private Sub RxbPstR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PstRRibbonButton.Click
        '貼り付け
        Call RunEditCommand("pst")
    End Sub

    Private Sub RxbDelR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelRRibbonButton.Click
        '行削除
        Call RunEditCommand("del")
    End Sub

    Private Sub RxbRlsR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RlsRRibbonButton.Click
        '行解放
        Call AppModule.aZzc_AahRowLN()
    End Sub
    '_____
    '========== MENU  システム ==========

    Private Sub RxbIniS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupInitializeButton.Click
        '初期設定
        Call FormLauncher.ShowFormByKey("ini1")
    End Sub

    Private Sub RxbPrsS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupPreferencesButton.Click
        '印刷設定
        Call FormLauncher.ShowFormByKey("prs1")
    End Sub

    Private Sub RxbHedS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupHeaderButton.Click
        '印刷帳票マスタ編集
        Call FormLauncher.ShowFormByKey("hed1")
    End Sub
    '_____
    Private Sub RxbMvhS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MvhSRibbonButton.Click
        '保存場所の移動(複写／解除)
        Call RunMoveSelection("mvh")
    End Sub

    Private Sub RxbMvmS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MvmSRibbonButton.Click
        '保存場所の移動(移動／解除)
        Call RunMoveSelection("mvm")
    End Sub

    Private Sub RxbTlnS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlnSRibbonButton.Click
        'タイトル名設定
        Call AppModule.ConvertPhoneNumbers()
    End Sub
    '_____
    Private Sub RxbLclS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupLocalizeButton.Click
        'Localファイル消去
        Call AppModule.ClearLocalData()
    End Sub

    Private Sub RxbFstS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstRibbonButton.Click
        '起動ファイル再構築
        Call AppModule.RestoreInitialSelection()
    End Sub
    '_____
    '========== MENU  ヘルプ ==========

    Private Sub RxbHlpH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        'ヘルプ
        Call AppModule.ShowHelp(FormLauncher.MainWindow, _
                          FormLauncher.MainWindow.ActiveMdiChild.Name)
    End Sub

    Private Sub RxbShtH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpShortcutButton.Click
        'ショートカットキー一覧
        Call FormLauncher.ShowFormByKey("sht1")
    End Sub

    Private Sub RxbWslH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpWebsiteButton.Click
        'サイトを開く
        AppHelpers.b0Dmy = AppModule.OpenSite(True, "https://www.vendor.example/")
    End Sub

    Private Sub RxbUpdH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpUpdateButton.Click
        'アップデータを開く
        AppHelpers.b0Dmy = AppModule.OpenSite(True, "https://www.vendor.example/app/KobUpd.html")
    End Sub

    Private Sub RxbQueH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpQueryButton.Click
        '問い合わせ投稿
        AppHelpers.b0Dmy = AppModule.OpenSite(True, "https://www.vendor.example/qfrm/SslUsr.html")
    End Sub

    Private Sub RxbVerH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpVersionButton.Click
        'バージョン情報
        Call FormLauncher.ShowFormByKey("ver1")
    End Sub

    Private Sub RxbPrdH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpProductButton.Click
        '利用者登録
        Call FormLauncher.ShowFormByKey("apn1")
    End Sub
#End Region


    Private Sub BtnAab1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuxButtonTwo.Click
        ' AuxButtonTwo is the F12 target for mode "aab". AuxButtonOne below is the Shift+F12
        ' target for mode "aah".
        Call FormLauncher.MainWindow.SetMode("aab")
    End Sub

    Private Sub BtnAah1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuxButtonOne.Click
        Call FormLauncher.MainWindow.SetMode("aah")
    End Sub

    Private Sub BtnAas1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAas1.Click
        ' This button is the F11 target. It keeps the same ConfirmSaveChanges check as the list
        ' ribbon button, so the key and both buttons behave the same.
        If AppModule.ConfirmSaveChanges = True Then
            Call FormLauncher.MainWindow.SetMode("aas")
        End If
    End Sub

    Private Sub BtnNav1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNav1.Click
        ' The side navigation buttons send the same move codes as the ribbon move buttons, so both
        ' sets go through the same aZzc_NavMov path.
        Call AppModule.aZzc_NavMov(11)
    End Sub

    Private Sub BtnNav2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNav2.Click
        Call AppModule.aZzc_NavMov(12)
    End Sub

    Private Sub BtnNav3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNav3.Click
        Call AppModule.aZzc_NavMov(13)
    End Sub

    Private Sub BtnNav4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNav4.Click
        Call AppModule.aZzc_NavMov(21)
    End Sub

    Private Sub BtnNav5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNav5.Click
        Call AppModule.aZzc_NavMov(22)
    End Sub

    Private Sub BtnNav6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNav6.Click
        Call AppModule.aZzc_NavMov(23)
    End Sub
End Class
