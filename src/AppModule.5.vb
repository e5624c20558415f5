' Runs the user actions behind the list, entry and history grids. These are a wrapping quick-find
' search, choosing the quick-find column, clearing the local temp folder, starting the mailer or a
' map page from entry values, master-data call, edit and register, uploading leftover .mdb files,
' row navigation, loading profile names, and printing, PDF export and previews. Dialogs are driven
' through shared state: Selection is reset and filled, ShowFormByKey("sel1") runs, and Enabled and
' Selected are then read back. HandleMasterAction fills Master before CallMaster, EditMaster or
' aZzc_MasReg use it. The current class comes from AppHelpers.o0GrpA(Account.nGrpNow).nCla, with 0
' treated as 1, and indexes Headers. aZzc_Msg(True) is always paired with a later aZzc_Msg(False).
Option Strict Off
Option Explicit On

Partial Module AppModule
	'================================================================================
	'　変数定義
	'================================================================================

	'================================================================================
	' 一発検索の表項目選択
	'================================================================================
    Public Sub SearchQuickFind()

        ' e turns True only when a match is found; ak is the fixed True it is compared with after
        ' the loop.
        Dim ak As Boolean = True
        Dim e As Boolean = False
        Dim o As Int32 = 0
        Dim s As Int32 = 0
        Dim t As Int32 = 0
        Dim u As Int32 = 0


        ' The fuzzy flag written by ConfigureQuickFindHeader is passed to n_Instr with the search
        ' text, so it changes what counts as a hit.
        Dim v As Boolean = Ini.ImportFuzzyEnabled
        Dim w As Int32 = Local.ImportHeaderIndex

        ' Trailing spaces are trimmed, so a search text made only of spaces is rejected as empty.
        Dim x As String = ListWindow.TxtIpf1.Text.TrimEnd

        If x = "" Then
            AppHelpers.q0Msg = "一発検索文字列がありません。"
            AppHelpers.q0Ttl = "■ 一発検索 ■"
            AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)
            Exit Sub

        End If


        ' 1 + w - 1 is just w, the stored quick-find header index used as the column to search.
        o = 1 + w - 1 			'表項目行数

        With ListWindow.ResultSpread.ActiveSheet
            u = .RowCount			'現在の行数
            ' t is the one-based active row; the search starts on the row after it.
            t = .ActiveRowIndex + 1			'現在の行
            s = t			'スタートの行

            ' Rows are scanned from t + 1 up to the last row, then wrap to row 1 and stop once
            ' back on t, so the active row is checked last. Example: with 5 rows and row 3 active,
            ' the order is 4, 5, 1, 2, 3. With one row, s wraps straight to 1, which is also t.
            Do
                s = s + 1

                If s > u Then
                    s = 1
                End If

                ' GetValue takes zero-based indexes, hence s - 1. aXss_SelFoc is handed o + 1 and
                ' s to select and focus the matching cell. Any positive n_Instr result counts as a
                ' hit.
                If 0 < AppHelpers.n_Instr(.GetValue(s - 1, o), x, v, 1) Then
                    SpreadHelper.aXss_SelFoc(ListWindow.ResultSpread, o + 1, s)
                    e = True
                    Exit Do
                End If

                'スタートの行まで戻ったら終了
                If s = t Then
                    Exit Do
                End If
            Loop

        End With

        ' A hit may also switch the main window to mode "aab" when grouping is enabled; a miss
        ' shows a message pointing at the fuzzy-search setting.
        If e = ak Then
            '自動並替え
            If Ini.ImportGroupEnabled Then
                MainWindow.SetMode("aab")

            End If

        Else
            AppHelpers.q0Msg = "一発検索文字列が見つかりません。" & vbNewLine & vbNewLine & _
                               "もしおかしいと感じる場合は、「初期値設定」の一発検索あいまい検索をご確認ください。"
            AppHelpers.q0Ttl = "■ 一発検索不合致 ■"
            AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)

        End If

	End Sub

	'================================================================================
	' 一発検索の表項目選択　ヘッダーデータ
	'================================================================================
	Public Sub ConfigureQuickFindHeader(bSel As Boolean)

        Dim ab As Boolean = True
        Dim e As Boolean = False
		Dim o As Int32 = 0
		Dim s As String = ""

        ' Class index of the current group. 0 falls back to 1 so Headers(o) is always read at
        ' index 1 or higher; the same rule is repeated in the methods below.
        o = AppHelpers.o0GrpA(Account.nGrpNow).nCla
		If o = 0 Then
			o = 1
		End If

        ' With bSel False the dialog is skipped, and only the label, IME mode and fuzzy flag are
        ' refreshed from the stored ImportHeaderIndex.
        If bSel = True Then
            ' Selection is reset first so values left from an earlier selection dialog do not
            ' carry over.
            Call ResetSelectionState()

            With Selection
                .Kind = "ipf"
                .Display = "一発検索項目"
                .Selected = Local.ImportHeaderIndex
                .SelectionCount = 60	'RoWSの最大桁数

                ' Three header names from the current class, joined by newlines, are handed to the
                ' dialog through Clipboard.
                .Clipboard = Headers(o).qClpStrNme & vbNewLine & _
                             Headers(o).ClipDateName & vbNewLine & _
                             Headers(o).ClipAmountName

            End With

            Call ShowFormByKey("sel1")

            With Selection

                ' Enabled False after the dialog means it was cancelled. The method leaves before
                ' the index, label, IME mode or fuzzy flag change.
                If Not .Enabled Then Exit Sub

                Local.ImportHeaderIndex = .Selected

            End With

        End If

		With ListWindow

			'一発検索の 検索
			AppHelpers.q0Dmy = GetHeaderInfo(Local.ImportHeaderIndex, s, e, 0, False)		'ヘッダー情報取得

			' s and e hold what GetHeaderInfo produced for the chosen index: the label text and
			' the flag that drives IME mode.
			.QuickSearchLabel.Text = s

			' The same flag e sets the IME mode here and is stored in Ini.ImportFuzzyEnabled at
			' the end, which SearchQuickFind reads.
			If e = ab Then
				.TxtIpf1.ImeMode = Windows.Forms.ImeMode.[On]
			Else
				.TxtIpf1.ImeMode = Windows.Forms.ImeMode.[Off]
			End If

		End With

		'終了
		Ini.ImportFuzzyEnabled = e

	End Sub

	'================================================================================
	' ローカルクリア
	'================================================================================
	Public Sub ClearLocalData()

		'処理前
		AppHelpers.q0Msg = "ローカル（手元のPC）にあります、暫定データをクリアします。" & vbNewLine & vbNewLine & _
		                   "クリアしてよろしいですか？"
		AppHelpers.q0Ttl = "■ ローカルクリア ■"

		' Only a return of 1 from the confirm dialog goes ahead; any other result leaves before
		' the folder is touched.
		If My.Forms.MessageDialog.n_MsgBox(2, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True) <> 1 Then Exit Sub

		'ファイル削除
		AppHelpers.a_FolDelMak(Account.qFolTmp)

		' The folder has already been cleared at this point; the setting only controls whether a
		' completion message follows.
		If Ini.DialogFinishEnabled = False Then Exit Sub

		'処理後
		AppHelpers.q0Msg = "ローカルの暫定データを クリアしました。"
		AppHelpers.q0Ttl = "■ ローカルクリア ■"
		AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)

	End Sub

	'================================================================================
	' メーラー起動
	'================================================================================
	Public Sub SendMail()

		Dim o As Int32 = 0
		Dim qMal As String = ""

        o = AppHelpers.o0GrpA(Account.nGrpNow).nCla
		If o = 0 Then
			o = 1
		End If

        ' Reads column 2, the value column, on the row configured as HeaderMail for the current
        ' class.
        qMal = SpreadHelper.qXss_GetTxt(EntryWindow.MainSpread, 2, Headers(o).HeaderMail)

        ' An empty address still lets the user start the mailer with a blank recipient after
        ' confirming. That prompt passes False as its last argument, while the other prompts pass
        ' True.
        If qMal = "" Then
			AppHelpers.q0Msg = "メールアドレスが入力されていません。" & vbNewLine & vbNewLine & _
			                   "宛先空欄で、メールアプリ（メーラー）を起動しますか？"
			AppHelpers.q0Ttl = "■ メーラー起動 ■"

			'メッセージ
			If My.Forms.MessageDialog.n_MsgBox(2, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, False) <> 1 Then Exit Sub

        Else
			AppHelpers.q0Msg = "「" & qMal & "」を宛先にして、メールアプリ（メーラー）を起動します。" & vbNewLine & vbNewLine & _
			                   "よろしいですか？"
			AppHelpers.q0Ttl = "■ メーラー起動 ■"

			'メッセージ
			If My.Forms.MessageDialog.n_MsgBox(2, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True) <> 1 Then Exit Sub

		End If

        'メーラー起動
        Call My.Forms.MessageDialog.a_MailExe(qMal, "", "", "", "", "")

	End Sub

	'================================================================================
	' マップシステム
	'================================================================================
	Public Sub aZzc_Map()

		Dim o As Int32 = 0
		Dim nTmpRes As Int32 = 0
		Dim qTmpTxt As String = ""
		Dim qTmpAdr As String = "" 		'住所

		Dim s As String = ""
		' Slots 1 to 3 hold the entry-grid rows of the three address parts for the current class.
		Dim t(4) As Int32


		o = AppHelpers.o0GrpA(Account.nGrpNow).nCla
        If o = 0 Then o = 1
        With Headers(o)
            t(1) = .HeaderAddress1
            t(2) = .HeaderAddress2
            t(3) = .HeaderAddress3
        End With


        With EntryWindow

			' A row number of 0 or less means that address part is not configured and is skipped.
			' Parts are joined with spaces, so "A", "B" and "C" become "A B C".
			If t(1) > 0 Then
                s &= SpreadHelper.qXss_GetTxt(.MainSpread, 2, t(1)) & " "
			End If

			If t(2) > 0 Then
                s &= SpreadHelper.qXss_GetTxt(.MainSpread, 2, t(2)) & " "
			End If

			If t(3) > 0 Then
                s &= SpreadHelper.qXss_GetTxt(.MainSpread, 2, t(3))
			End If

		End With


        ' Nothing opens when every configured part is empty or only spaces.
        If s.TrimEnd = "" Then Exit Sub

        ' The joined address is appended to the Google Maps place URL as it stands.
        qTmpAdr = "https://www.google.co.jp/maps/place/" & s
        ' On failure, b_UrlExe supplies a code and text, and both appear in the error message.
        If My.Forms.MessageDialog.b_UrlExe(qTmpAdr, "", nTmpRes, qTmpTxt) = False Then
            AppHelpers.q0Msg = "ブラウザー起動中にエラーがありました。" & vbNewLine & vbNewLine & _
                               "エラー内容(" & nTmpRes & ")： " & qTmpTxt & vbNewLine & vbNewLine & _
                               "住所内容等をご確認ください。"
            AppHelpers.q0Ttl = "■ ブラウザー起動エラー ■"
            AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)

        Else

        End If

    End Sub

    '関数外部呼出処理

    '================================================================================
    ' マスターデータ 登録・編集・呼出
    '================================================================================
    Public Sub HandleMasterAction(ByRef oXss As FarPoint.Win.Spread.FpSpread, nPrc As Int32, nCol As Int32, nRow As Int32)

        Dim o As Int32 = 0
        Dim s As String = ""

        ' nPrc selects the action: 2 registers, 3 edits, and any other value calls up a master
        ' entry.
        o = AppHelpers.o0GrpA(Account.nGrpNow).nCla
        If o = 0 Then
            o = 1
        End If

        ' Master is reset so Kind, ImeEnabled and the other fields start clean; a spread name not
        ' listed below leaves them reset.
        Call ResetMasterState()

        With Master
            .Price = nPrc

            ' Kind codes: MainSpread and XssStr1 share 1000 + row, XssAah1 uses 2000 + (column - 2),
            ' so columns 3 to 6 give 2001 to 2004, and XssXpd1 uses 3000 + row.
            Select Case oXss.Name
                Case "MainSpread"
                    .Kind = 1000 + nRow
                    .KindText = SpreadHelper.qXss_GetTxt(oXss, 1, nRow)	'表項目
                    ' The IME mode of the value cell (zero-based row nRow - 1, column 1) decides
                    ' whether input in the master dialog uses IME.
                    .ImeEnabled = (oXss.ActiveSheet.Cells(nRow - 1, 1).ImeMode = Windows.Forms.ImeMode.[On])

                    ' Only registration needs the current cell value, which becomes the data part
                    ' of the new master record.
                    If nPrc = 2 Then
                        s = SpreadHelper.qXss_GetTxt(oXss, 2, nRow)	'値項目
                    End If
                Case "XssAah1"
                    .Kind = 2000 + (nCol - 2)
                    .KindText = SpreadHelper.qXss_GetHedNme(oXss, 1, nCol)	'表項目
                    ' Columns 3 to 6 each have their own IME flag in the header; any other column
                    ' keeps the reset value.
                    Select Case nCol
                        Case 3
                            .ImeEnabled = Headers(o).bImeAahStr1
                        Case 4
                            .ImeEnabled = Headers(o).bImeAahStr2
                        Case 5
                            .ImeEnabled = Headers(o).bImeAahStr3
                        Case 6
                            .ImeEnabled = Headers(o).bImeAahStr4
                    End Select
                    If nPrc = 2 Then
                        s = SpreadHelper.qXss_GetTxt(oXss, nCol, nRow)	'値項目
                    End If
                Case "XssXpd1"
                    .Kind = 3000 + nRow
                    .KindText = SpreadHelper.qXss_GetTxt(oXss, 1, nRow)	'表項目
                    .ImeEnabled = Headers(o).bImeXpdStr

                    If nPrc = 2 Then
                        s = SpreadHelper.qXss_GetTxt(oXss, nCol, nRow)	'値項目
                    End If
                Case "XssStr1"
                    .Kind = 1000 + nRow
                    .KindText = SpreadHelper.qXss_GetHedNme(oXss, 2, 1)	'表項目
                    ' For XssStr1 the row is forced to 1, so a value taken from the call dialog is
                    ' written back into row 1. No value is read here, so registering from this
                    ' grid stops in aZzc_MasReg on the empty value check.
                    nRow = 1

            End Select

            'クラス呼出
            If o1Max.ClaimLimit > 1 Then 	'クラスが1つの場合は、無条件でクラス1
                ' The class dialog appears only when more than one class is allowed; otherwise
                ' class 1 is used without asking.
                Call ResetSelectionState()

                With Selection
                    Select Case nPrc
                        Case 1
                            .Kind = "claS"
                        Case Else
                            .Kind = "claE"
                    End Select

                    .Display = "クラス"
                    ' The dialog defaults to the current group's class; any value outside 1 to
                    ' ClaimLimit, including 0, is replaced by 1.
                    .Selected = AppHelpers.o0GrpA(Account.nGrpNow).nCla

                    Select Case .Selected
                        Case 1 To o1Max.ClaimLimit
                        Case Else
                            .Selected = 1
                    End Select

                End With

                Call ShowFormByKey("sel1")

                With Selection
                    ' Cancelling the class dialog ends the action before any master data is loaded
                    ' or saved.
                    If Not .Enabled Then Exit Sub

                    Master.[Class] = .Selected

                End With

            Else
                .[Class] = 1

            End If

            'マスターデータ 登録・編集・呼出
            Select Case nPrc

                Case 2
                    ' A record is built as class, tab, value; class 2 and value "abc" give "2" &
                    ' vbTab & "abc".
                    s = .[Class].ToString & vbTab & s

                    Call aZzc_MasReg(s)

                Case 3
                    Call EditMaster()

                Case Else
                    Call CallMaster()

                    ' After the call dialog, the chosen text is written into the originating cell
                    ' only when Master.EntryEnabled is set.
                    If .EntryEnabled Then
                        SpreadHelper.aXss_SetTxt(oXss, nCol, nRow, .Selection)
                    End If
            End Select

        End With

    End Sub

    ''' <summary>
    ''' Shows the wait status, loads master data for "mas", and opens the "mas1" form only when rows
    ''' exist. Every exit goes through S0 so the status and cursor are always restored.
    ''' </summary>
    Private Sub CallMaster()

        'しばらくお待ちください・・・
        Call aZzc_Msg(True)

        With Master

            If AccessRowExporter.LoadData("mas") = False Then GoTo S0

            'マスターデータカウント
            If .nRowS = 0 Then
                AppHelpers.q0Msg = "マスター呼出する " & .KindText & " のデータがありません。"
                AppHelpers.q0Ttl = "■ マスター呼出 ■"
                AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)
                ' An empty master set ends with a message and never opens the call form.
                GoTo S0
            End If

            'しばらくお待ちください・・・
            Call aZzc_Msg(False)

            Call ShowFormByKey("mas1")	'マスター呼出処理

        End With

S0:
        'しばらくお待ちください・・・
        Call aZzc_Msg(False)

    End Sub

    ''' <summary>
    ''' Works like CallMaster but has no empty-data check, so the "mas1" form opens even when no
    ''' master rows exist.
    ''' </summary>
    Private Sub EditMaster()

        'しばらくお待ちください・・・
        Call aZzc_Msg(True)

        With Master

            If AccessRowExporter.LoadData("mas") = False Then GoTo S0

            'しばらくお待ちください・・・
            Call aZzc_Msg(False)

            Call ShowFormByKey("mas1")	'マスター呼出処理

        End With

S0:
        'しばらくお待ちください・・・
        Call aZzc_Msg(False)

    End Sub

    ''' <summary>
    ''' Adds one record to the loaded master text and saves it. qReg is expected to be class, tab,
    ''' value, as built by HandleMasterAction.
    ''' </summary>
    Private Sub aZzc_MasReg(qReg As String)

        ' Only the text after the first tab is tested, so a record whose value is blank or only
        ' spaces is never saved. This jump happens before the wait status is shown, and S0 just
        ' clears the status.
        If qReg.Substring(qReg.IndexOf(vbTab) + 1).TrimEnd = "" Then GoTo S0

        Dim s As New System.Text.StringBuilder

        With Master

            'しばらくお待ちください・・・
            Call aZzc_Msg(True)

            If AccessRowExporter.LoadData("mas") = False Then GoTo S0

            '登録数　チェック
            If Master.nRowS >= o1Max.MasterLimit Then
                AppHelpers.q0Msg = "既存のマスター登録数（" & Format(Master.nRowS, "###,###,##0") & "）が、最大マスター登録数（" & Format(o1Max.MasterLimit, "###,###,##0") & "）に達していますので、これ以上マスター登録できません。"
                AppHelpers.q0Ttl = "■ マスター登録 ■"
                AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                GoTo S0
            End If

            ' The new record goes in front of the existing Clip text, so the newest entry comes
            ' first. With one row "1\tx" and a new "2\ty", Clip becomes "2\ty", a newline, then
            ' "1\tx". With no rows, no newline is added.
            If .nRowS >= 1 Then
                qReg += vbNewLine
            End If

            ' The count is raised before saving so the saved data and nRowS agree.
            .nRowS += 1

            With s
                .Append(qReg)
                .Append(Master.Clip)

                Master.Clip = .ToString

            End With

            ' If saving fails, the method jumps to S0 and no completion message appears.
            If AccessRowExporter.SaveData("mas", False, Nothing) = False Then GoTo S0

            If Ini.DialogFinishEnabled Then
                AppHelpers.q0Msg = "マスター登録いたしました。"
                AppHelpers.q0Ttl = "■ マスター登録 ■"
                AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)
            End If

        End With

S0:
        'しばらくお待ちください・・・
        Call aZzc_Msg(False)

    End Sub

    '================================================================================
    ' スカイ前のファイルがある場合、アップロード
    '================================================================================
    Public Sub UploadExistingMdb()

        Dim e As Boolean = False
        Dim o As Int32 = 0
        Dim s As Int32 = 0
        Dim t As Int32 = 0
        Dim u As Int32 = 0
        Dim v As String = ""
        Dim w As String = ""
        Dim x As String = ""
        Dim y As String = ""
        Dim z As String = ""
        ' Pattern for every .mdb file in the skeleton folder.
        Dim aa As String = Account.SkeletonFolder & "*.mdb"

        Dim ab(0) As String
        Dim ac(0) As String

        ' x is the full path of database file 0; it is excluded from the upload list by exact
        ' string match.
        x = Account.SkeletonFolder & GetDatabaseFileName(0)
        'ローカルにあるファイル取得（スカイ前）
        If AppHelpers.b_Dir3(aa, t, ab, s, v) = False Then Exit Sub

        ' b_Dir3 fills ab from index 1 with t names; no files or a failed listing ends the method
        ' without a message.
        If t = 0 Then Exit Sub

        ' ac keeps the files to upload at indexes 1 to o, and x is left out.
        ReDim ac(t + 1)
        For u = 1 To t
            Select Case ab(u)
                Case x
                Case Else
                    o += 1
                    ac(o) = ab(u)
            End Select
        Next u

        ' Nothing to upload when x was the only match, so the user is not asked.
        If o = 0 Then Exit Sub

        AppHelpers.q0Msg = "ローカル環境に、スカイ処理前のファイルが存在します。" & vbNewLine & vbNewLine & _
                           "ファイルを、アップロードしますか？" & vbNewLine & vbNewLine & _
                           "（通常は［はい］を選択し、更新日警告があった場合に " & _
                           "適宜処理するのが良いでしょう）"
        AppHelpers.q0Ttl = "■ ファイルアップロード ■"

        '処理続行の確認
        If My.Forms.MessageDialog.n_MsgBox(2, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True) <> 1 Then Exit Sub

        For u = 1 To o
            With ac(u)
                ' b_FilDiv splits each path into parts: w is passed to the upload, and the remote
                ' name is q_AddYen(z), then y, then ".mdx". A split failure marks an error without
                ' stopping the loop.
                If AppHelpers.b_FilDiv(ac(u), z, w, y, "", s, v) Then
                    ' Server folder, login and password all come from the server entry chosen by
                    ' Account.SkyNumber. Each failed upload sets e, and the loop continues with
                    ' the remaining files.
                    If SkyManager.UploadFile(True, Account.SkyNumber, SkyManager.ServerInfos(Account.SkyNumber).qFtpDat & Account.SkyAppName & "/", SkyManager.ServerInfos(Account.SkyNumber).FtpLogin, SkyManager.ServerInfos(Account.SkyNumber).FtpPassword, w, Account.SkeletonFolder, ac(u), 2, AppHelpers.q_AddYen(z) & y & ".mdx", s, v) = False Then
                        e = True
                    End If
                Else
                    e = True
                End If
            End With
        Next u


        ' One summary message covers any number of failed files.
        If e Then
            AppHelpers.q0Msg = "ファイルのアップロード過程で、エラーが発生した可能性があります。"
            AppHelpers.q0Ttl = "■ ファイルアップロード ■"
            AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
        End If

    End Sub


    '================================================================================
    ' しばらくお待ちください・・・
    '================================================================================
    Public Sub aZzc_Msg(bMsg As Boolean, Optional qMsg As String = "　しばらくお待ちください・・・")

        ' True shows the text and a wait cursor, and calls Refresh so the label paints before the
        ' caller starts blocking work. False clears the label and restores the default cursor
        ' without a refresh.
        With MainWindow

            Select Case bMsg
                Case True
                    .StatusLabel.Text = qMsg
                    .Cursor = Cursors.WaitCursor
                    .Refresh()
                Case Else
                    .StatusLabel.Text = ""
                    .Cursor = Cursors.Default

            End Select

        End With

    End Sub

    '================================================================================
    ' ナビゲーション
    '================================================================================
    Public Sub aZzc_NavDsp()

        Dim s As Int32 = 0
        Dim t As Int32 = 0

        With ListWindow.ResultSpread.ActiveSheet
            ' Shows the one-based current row over the row count with thousands separators; active
            ' index 1234 of 5000 rows gives "1,235/5,000".
            s = .ActiveRowIndex + 1			'現在の行
            t = .RowCount
        End With

        MainWindow.LblNav1.Text = Format(s, "###,###,##0") & "/" & Format(t, "###,###,##0")

    End Sub

    Public Sub aZzc_NavMov(nKnd As Int32)

        Dim o As Int32 = 0
        Dim s As Int32 = 0
        Dim t As Int32 = 0
        Dim u As Int32 = 0

        With ListWindow.ResultSpread.ActiveSheet
            ' The current column is kept so the same column stays focused after the move.
            t = .ActiveColumnIndex + 1 		  	'現在の列を記録
            u = .ActiveRowIndex + 1		  	'現在の行を記録
            s = .RowCount
        End With

        ' 11 to 13 move back and 21 to 23 move forward; jumps use Ini.nJumpAas. An unknown code
        ' leaves o at 0, which is clamped to row 1.
        Select Case nKnd
            Case 11		'先頭行へ
                o = 1

            Case 12		'ジャンプ戻
                o = u - Ini.nJumpAas

            Case 13		'１つ戻
                o = u - 1

            Case 21		'１つ進
                o = u + 1

            Case 22		'ジャンプ進
                o = u + Ini.nJumpAas

            Case 23		'最終行へ
                o = s

        End Select

        ' The target is clamped to the grid. With row 3 active, a jump of 10 and 8 rows, 13
        ' becomes 8.
        Select Case o
            Case Is < 1
                o = 1
            Case Is > s
                o = s
        End Select

        ' Nothing happens when the clamped target is the current row, such as pressing back on row
        ' 1.
        If o = u Then Exit Sub

        'メインフォームへフォーカスを移す->スプレッドでKeyイベントを発生させなくする
        MainWindow.Focus()

        ' ConfirmSaveChanges must return True before the row changes; otherwise the selection
        ' stays where it was.
        If ConfirmSaveChanges() Then			'更新確認

            'フォーカス設定
            SpreadHelper.aXss_SelFoc(ListWindow.ResultSpread, t, o)

            Call aZzc_NavDsp()		'ナビゲーション表示

            ' In "aas" mode only the list moves; in other modes the header sheet is reloaded for
            ' the new row, and the method stops if that fails.
            Select Case AppSettings.AaaKind

                Case "aas"
                Case Else
                    If LoadHeaderSheet(True) = False Then Exit Sub

            End Select

        End If

    End Sub

    '================================================================================
    ' プロフィール名 設定
    '================================================================================
    Public Sub LoadProfileNames()

        Dim o As Int32 = 0
        Dim t As Int32 = 0
        Dim u As Int32 = 0
        Dim v As String = ""
        Dim y(0) As String
        Dim z(0) As String

        With CurrentPrs
            ' u picks PresetClip01 to PresetClip20 in turn up to ProfileLimit.
            For u = 1 To o1Max.ProfileLimit
                Select Case u
                    Case 1
                        v = .PresetClip01
                    Case 2
                        v = .PresetClip02
                    Case 3
                        v = .PresetClip03
                    Case 4
                        v = .PresetClip04
                    Case 5
                        v = .PresetClip05
                    Case 6
                        v = .PresetClip06
                    Case 7
                        v = .PresetClip07
                    Case 8
                        v = .PresetClip08
                    Case 9
                        v = .PresetClip09
                    Case 10
                        v = .PresetClip10
                    Case 11
                        v = .PresetClip11
                    Case 12
                        v = .PresetClip12
                    Case 13
                        v = .PresetClip13
                    Case 14
                        v = .PresetClip14
                    Case 15
                        v = .PresetClip15
                    Case 16
                        v = .PresetClip16
                    Case 17
                        v = .PresetClip17
                    Case 18
                        v = .PresetClip18
                    Case 19
                        v = .PresetClip19
                    Case 20
                        v = .PresetClip20
                End Select

                ' a_ClpAryRow splits the preset into rows in z with count o. A name is taken only
                ' when at least two rows exist: the first column of row 2 becomes PresetNames(u).
                ' Otherwise the previous name stays.
                AppHelpers.a_ClpAryRow(v, o, z)					' 行数をカウント
                If o >= 2 Then
                    AppHelpers.a_ClpAryCol(z(2), t, y)					' 列数をカウント
                    If t >= 1 Then
                        AppSettings.PresetNames(u) = y(1)
                    End If
                End If
            Next u

        End With

    End Sub

    '================================================================================
    ' プリンターへ、又はPDF作成
    '================================================================================
    Public Sub aZzc_PrnPdf(ByRef oXpv As C1.Win.C1Preview.C1PrintPreviewControl, ByRef oXpd As C1.C1Preview.C1PrintDocument, nKnd As Int32)

        Dim e As Boolean = False
        Dim o As Boolean = False
        Dim s As Int32 = 0
        Dim t As String = ""
        Dim u As String = ""

        ' nKnd 1 prints, 2 writes a PDF, and any other value does nothing.
        Select Case nKnd
            Case 1   ' プリント

                Try
                    ' When a printer change is configured, ChangePrinter(1) must succeed first; on
                    ' failure, Exit Try skips printing without a message. o records whether the
                    ' printer has to be switched back.
                    If Local.PrintChanged Then   ' 初期プリンターチェンジ確認
                        o = ChangePrinter(1)
                        If o = False Then Exit Try
                    End If

                    Dim oPs As New System.Drawing.Printing.PrinterSettings
                    ' The preview pane's settings replace the new instance, so printing uses the
                    ' printer chosen in the preview.
                    oPs = oXpv.PreviewPane.PrinterSettings
                    Dim ePk As System.Drawing.Printing.PaperKind         ' 初期印刷設定を取得
                    ePk = oXpd.PageLayout.PageSettings.PaperKind             ' 初期印刷設定を取得
                    With oPs
                        ' The paper size whose kind matches the document's page settings is
                        ' chosen; if none match, the default is kept, and if several match, the
                        ' last one wins.
                        For Each oPz As System.Drawing.Printing.PaperSize In .PaperSizes
                            If oPz.Kind = ePk Then .DefaultPageSettings.PaperSize = oPz
                        Next oPz
                        .DefaultPageSettings.Landscape = oXpd.PageLayout.PageSettings.Landscape
                        .DefaultPageSettings.Color = Not Local.bPrnMono 		'モノクロ印刷解除によるカラーにする
                    End With

                    ' The copy count comes from CurrentRange.CopyStart.
                    oPs.Copies = CurrentRange.CopyStart
                    oXpd.Print(oPs, True)
                    If Local.PrintChanged Then
                        If o Then
                            o = ChangePrinter(2)  ' 初期プリンター戻し
                        End If
                    End If
                Catch oExc As Exception
                    ' On an exception the printer is switched back only when the earlier switch
                    ' succeeded, then the error text is shown.
                    If Local.PrintChanged AndAlso o Then
                        o = ChangePrinter(2)  ' 初期プリンター戻し
                    End If
                    AppHelpers.q0Msg = "印刷中にエラーがありました。" & vbNewLine & vbNewLine & _
                                       "エラー内容： " & oExc.Message & vbNewLine & vbNewLine & _
                                       "プリンター設定等をご確認ください。"
                    AppHelpers.q0Ttl = "■ 印刷エラー ■"
                    AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                End Try

            Case 2   ' ＰＤＦ作成
                e = Ini.bChkPdfDetail
                ' Save dialog under Local.FolderPath with a default file name; cancelling leaves
                ' before any PDF is written, and the chosen path comes back in u.
                If AppHelpers.b_DiaFilSve(31, Local.FolderPath, "顧客.pdf", u, "") = False Then Exit Sub
                ' Retries until bXpv_Pdf1 returns True. On failure, b_ErrRetry shows code s and
                ' text t, and False from it ends without the completion message.
                Do				' PDF作成
                    If PdfExporter.bXpv_Pdf1(oXpd, e, u, s, t) Then Exit Do
                    If My.Forms.MessageDialog.b_ErrRetry(s, "ファイルエラー", t) = False Then
                        Exit Sub
                    End If
                Loop
                If Ini.DialogFinishEnabled Then
                    AppHelpers.q0Msg = "処理を終了いたしました。"
                    AppHelpers.q0Ttl = "■ PDF出力 ■"
                    AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)
                End If
        End Select
    End Sub

    '================================================================================
	'   プレビュー
	'================================================================================
	Public Sub PreviewAabSheet()
		' Previews the whole entry sheet: 10-unit margins on every side, landscape, colour unless
		' preview mono is set, and smart print from settings. With Preview True, PrintSheet opens
		' the preview rather than printing directly.
		Dim o As New FarPoint.Win.Spread.PrintInfo			' PrintInfoオブジェクトを作成

		With o									' 印刷設定
			.Preview = True										' プレビューを表示
			With .Margin											' 不足した左上値
				.Left = 10
				.Top = 10
				.Right = 10
				.Bottom = 10
			End With
			.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape				' 印刷の向き
			.ShowColor = Not Local.bPrvMono							' 白黒印刷統一
			.UseSmartPrint = Local.PreviewSmooth							' スマート印刷
            .PrintType = FarPoint.Win.Spread.PrintType.All      		               ' 印刷の種類

		End With

		With EntryWindow.MainSpread					' プレビュー表示処理
			.ActiveSheet.PrintInfo = o
			.PrintSheet(.ActiveSheet)
		End With

	End Sub

	Public Sub PreviewAahSheet()
		' Same preview settings as PreviewAabSheet, applied to the history grid's active sheet.
		Dim o As New FarPoint.Win.Spread.PrintInfo			' PrintInfoオブジェクトを作成

		With o									' 印刷設定
			.Preview = True										' プレビューを表示
			With .Margin											' 不足した左上値
				.Left = 10
				.Top = 10
				.Right = 10
				.Bottom = 10
			End With
			.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape				' 印刷の向き
			.ShowColor = Not Local.bPrvMono							' 白黒印刷統一
			.UseSmartPrint = Local.PreviewSmooth							' スマート印刷
            .PrintType = FarPoint.Win.Spread.PrintType.All      			           ' 印刷の種類

		End With

		With HistoryWindow.XssAah1					' プレビュー表示処理
			.ActiveSheet.PrintInfo = o
			.PrintSheet(.ActiveSheet)
		End With

	End Sub

	''' <summary>
	''' Previews only part of the list. CurrentRange.StartPage and nEnd are turned into zero-based
	''' rows and clamped to the sheet; StartPage 1, nEnd 50 and 30 rows give rows 0 to 29.
	''' </summary>
	Public Sub PreviewAasSheetRange()

		Dim nKenNum As Int32 = 0
		Dim oPvi As New FarPoint.Win.Spread.PrintInfo			' PrintInfoオブジェクトを作成

		nKenNum = ListWindow.ResultSpread.ActiveSheet.RowCount

		With oPvi									' 印刷設定
			.Preview = True										' プレビューを表示
			With .Margin											' 不足した左上値
				.Left = 10
				.Top = 10
				.Right = 10
				.Bottom = 10
			End With
			.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape				' 印刷の向き
			.ShowColor = Not Local.bPrvMono							' 白黒印刷統一
			.UseSmartPrint = Local.PreviewSmooth							' スマート印刷
			.PrintType = FarPoint.Win.Spread.PrintType.CellRange							' 印刷の種類
			.RowStart = CurrentRange.StartPage - 1								' 印刷開始行
			If .RowStart < 0 Then
				.RowStart = 0
			End If
			.RowEnd = CurrentRange.nEnd - 1								' 印刷終了行
			If .RowEnd > nKenNum - 1 Then
				.RowEnd = nKenNum - 1
			End If

		End With

		With ListWindow.ResultSpread  					' プレビュー表示処理
			.ActiveSheet.PrintInfo = oPvi
			.PrintSheet(.ActiveSheet)
		End With

	End Sub

End Module
