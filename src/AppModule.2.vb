' Handlers for the customer list, entry and history screens. They show age and membership years,
' search barcodes in the list, open a URL in a browser and apply the configured colours. They also
' run import and export through the dio1 dialog, set up the data folder on first run, copy, move
' and delete a customer file, and clear the list filter. Most handlers take the current group from
' Account.nGrpNow and o0GrpA, use class 1 when that group's class is 0, and read column positions
' from AccessRowExporter.Headers. Messages are built in the shared q0Msg and q0Ttl fields and
' shown through MessageDialog.n_MsgBox; a return of 1 from a type-2 dialog is treated as consent
' and anything else cancels. For a "sky" account, the copy and move handlers download the target
' group, register its use, run the file operation, upload it, and release the registration in
' their exit block.
Option Strict Off
Option Explicit On

Partial Module AppModule
#Region "変数宣言"

#End Region

#Region "年齢・年数表示"

    ''' <summary>
    ''' Fills two labels in the entry window's ActionSpread: the age from the birth-date column and
    ''' the years since the join-date column. Each shows "－" when its column is not configured, its
    ''' cell is blank or holds the no-date marker, or its text cannot be read as a date.
    ''' </summary>
    Public Sub aZzc_AgeYearS()

        '***************************
        '*  処理：年齢・年数表示    *
        '***************************

        Dim p0Cla As Integer = 0                 'クラス
        Dim p0Dte As Long = 0                    '日付
        Dim p0Bth As String = ""                 '生年月日
        Dim p0Age As String = ""                 '年齢
        Dim p0YearS As String = ""               '入会年月日
        Dim p0Nen As String = ""                 '年数
        Dim p0Msg As String = ""                 'メッセージ文字列

        '*************************************
        '*  汎用定数・変数値をセット
        '*************************************

        p0Cla = o0GrpA(Account.nGrpNow).nCla
        ' A group whose class is 0 falls back to class 1, so the Headers lookups below always get
        ' a usable index. The other handlers in this module repeat the same fallback.
        If p0Cla = 0 Then p0Cla = 1

        With FormLauncher.EntryWindow

            '*************************************
            '*  年齢を求める
            '*************************************

            If AccessRowExporter.Headers(p0Cla).nHedAge > 0 Then
                ' The cell is read only when the header defines a birth-date column (index above
                ' 0). Otherwise p0Bth stays "" and the age label shows "－".
                p0Bth = SpreadHelper.qXss_GetDte(.MainSpread, 8, AccessRowExporter.Headers(p0Cla).nHedAge)
            End If
            If AccessRowExporter.Headers(p0Cla).nHedYearS > 0 Then
                ' The join date follows the same rule: an index of 0 leaves p0YearS empty, so the
                ' years label shows "－".
                p0YearS = SpreadHelper.qXss_GetDte(.MainSpread, 8, AccessRowExporter.Headers(p0Cla).nHedYearS)
            End If
            ' The dash is set first so that it survives every path where no number is computed,
            ' including a CDate failure swallowed by the empty Catch below.
            p0Age = "－"
            ' The trimmed text is compared both with "" and with SpreadHelper.z0DteNon, so either
            ' value skips the calculation and the dash stays.
            Select Case q_Trim(3, p0Bth)
                Case "", SpreadHelper.z0DteNon
                    '空白の場合は、年齢表示しない。
                Case Else
                    '年齢を求める
                    Try
                        ' DateDiff with DateInterval.Year counts calendar-year boundaries, not
                        ' completed years. A birth date late in December therefore shows 1 as soon
                        ' as January of the next year begins. Text that CDate cannot parse throws
                        ' and lands in the Catch.
                        p0Dte = DateDiff(DateInterval.Year, CDate(p0Bth), Now)
                        p0Age = p0Dte.ToString
                    Catch ex As Exception

                    End Try
            End Select

            '*************************************
            '*  年数を求める
            '*************************************

            p0Nen = "－"
            Select Case q_Trim(3, p0YearS)
                Case "", SpreadHelper.z0DteNon
                    '空白の場合は、年数表示しない。
                Case Else
                    '年数を求める
                    Try
                        ' The join date uses the same year-boundary count. A join date later than
                        ' now gives a negative number, which is shown as it is.
                        p0Dte = DateDiff(DateInterval.Year, CDate(p0YearS), Now)
                        p0Nen = p0Dte.ToString
                    Catch ex As Exception

                    End Try
            End Select

            '*************************************
            '*  ラベル表示
            '*************************************

            p0Msg = "年齢： " & p0Age & "歳"
            ' Both label cells in ActionSpread are rewritten on every call, so calling this again
            ' after the spread's date cells change refreshes the labels.
            Call SpreadHelper.aXss_SetTxt(.ActionSpread, 1, 5, p0Msg)
            p0Msg = "年数： " & p0Nen & "年"
            Call SpreadHelper.aXss_SetTxt(.ActionSpread, 1, 6, p0Msg)
        End With

    End Sub

#End Region

#Region "バーコード照合"

    ''' <summary>
    ''' Takes the code typed into the list window's BarcodeBox and edits it according to the
    ''' BarcodeEditIndex setting. It then searches the barcode column of ResultSpread, starting just
    ''' after the active row and wrapping round, and focuses the first matching cell. A match can
    ''' also switch the main window to entry mode.
    ''' </summary>
    Public Sub FindBarcode()

        '*****************************
        '*  処理：バーコード検索実行  *
        '*****************************

        Dim bRet As Boolean = True               '戻り値
        Dim bFnd As Boolean = False              'Find状況

        Dim p0Cla As Integer = 0                 'データグループクラス
        Dim p0Col As Integer = 0                 'コロム
        Dim p0ClmBcd As Integer = 0              'バーコード項目
        Dim p0RowNow As Integer = 0              '現在行
        Dim p0StrRow As Integer = 0              'スタート行
        Dim p0RowEnd As Integer = 0              '最終行

        Dim p0Bcd As String = ""                 'バーコード

        '****************************
        '*  バーコード数字確定
        '****************************

        p0Bcd = FormLauncher.ListWindow.BarcodeBox.Text.TrimEnd

        p0Cla = o0GrpA(Account.nGrpNow).nCla
        If p0Cla = 0 Then p0Cla = 1
        ' HeaderBarcode 0 means this class has no barcode column configured, so the search cannot
        ' run and only the setup hint is shown.
        p0ClmBcd = AccessRowExporter.Headers(p0Cla).HeaderBarcode
        If p0ClmBcd = 0 Then

            q0Msg = "バーコード項目が設定されていません。" & vbCrLf & vbCrLf _
                  & "「項目設定」で、バーコード項目を設定してください。"
            q0Ttl = "■ バーコード項目 ■"
            n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)

            '****************************************
            '*  バーコード項目が設定されている場合
            '****************************************

        Else
            ' The emptiness test uses the text after TrimEnd, so a box holding nothing but
            ' trailing spaces counts as empty.
            If p0Bcd = "" Then
                '************************************
                '*  バーコード照合データがない場合
                '************************************

                q0Msg = "バーコード照合データがありません。"
                q0Ttl = "■ バーコード照合 ■"
                n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
            Else
                ' Any setting other than 1, 2 or 3 searches the code unchanged. The length guards
                ' in each case keep q_StrMid from being asked for a length of zero or less.
                Select Case AccessRowExporter.Ini.BarcodeEditIndex

                    Case 1
                        ' ★ 最初の１文字をカットする。
                        If p0Bcd.Length > 1 Then
                            ' Setting 1 is 「最後の１文字削除」 in 初期値設定. q_StrMid counts from 1,
                            ' so this keeps all but the last character: "A1234" becomes "A123". A
                            ' code of one character is searched unchanged.
                            p0Bcd = q_StrMid(p0Bcd, 1, p0Bcd.Length - 1, 0)
                        End If
                    Case 2
                        ' ★ 最初の２文字をカットする。
                        If p0Bcd.Length > 2 Then
                            ' Setting 2 is 「最初の１文字と最後の１文字削除」: "A123Z" becomes "123",
                            ' while "AB" stays "AB".
                            p0Bcd = q_StrMid(p0Bcd, 2, p0Bcd.Length - 2, 0)
                        End If
                    Case 3
                        ' ★ 最初と最後の１文字をカットする。
                        If p0Bcd.Length > 3 Then
                            ' Setting 3 is 「最初の１文字と最後の２文字削除」: "A123YZ" becomes "123".
                            p0Bcd = q_StrMid(p0Bcd, 2, p0Bcd.Length - 3, 0)
                        End If
                End Select

                '************************************
                '*  バーコード照合カット後整形
                '************************************

                FormLauncher.ListWindow.BarcodeBox.Text = p0Bcd

                '**********************************************
                '*  バーコード番号検索ロジック
                '*  ・現在行の次の行からFindして、最終行に
                '*  　到達した場合、最初から現在行までをFindする。
                '**********************************************

                p0Col = 1 + p0ClmBcd - 1

                ' The edited code has already been written back to BarcodeBox, so the user sees
                ' what is searched, and a repeated search edits that shorter text again. p0Col
                ' equals p0ClmBcd and is used as a zero-based column in GetValue, while
                ' aXss_SelFoc below receives p0Col + 1.
                With FormLauncher.ListWindow.ResultSpread.ActiveSheet

                    p0RowEnd = .RowCount
                    ' p0StrRow is the active row in one-based form. The loop increments before
                    ' testing, so the first row examined is the one after the active row.
                    p0StrRow = .ActiveRowIndex + 1
                    p0RowNow = p0StrRow
                    Do
                        p0RowNow = p0RowNow + 1
                        ' Past the last row the search wraps to row 1. Example: with RowCount 5
                        ' and ActiveRowIndex 2, the start row is 3 and rows 4, 5, 1, 2, 3 are
                        ' tested in that order, so the active row itself is tested last.
                        If p0RowNow > p0RowEnd Then
                            p0RowNow = 1
                        End If
                        ' GetValue takes zero-based indices, hence p0RowNow - 1. With Option
                        ' Strict Off, the cell's Object value is compared with the string at run
                        ' time.
                        If .GetValue(p0RowNow - 1, p0Col) = p0Bcd Then
                            With FormLauncher.ListWindow
                                ' On a match the found cell is selected and focused using
                                ' one-based column and row, and the loop ends at the first hit.
                                Call SpreadHelper.aXss_SelFoc(.ResultSpread, p0Col + 1, p0RowNow)
                            End With
                            bFnd = True
                            Exit Do
                        End If
                        ' Leaving after the start row has been tested again means each row is
                        ' examined at most once, even when nothing matches.
                        If p0RowNow = p0StrRow Then
                            Exit Do
                        End If
                    Loop

                End With
                ' bRet is initialised to True and never changed, so Case bRet is the found branch
                ' and Case Else is the not-found branch.
                Select Case bFnd
                    Case bRet
                        ' ★ 発見できた場合
                        If AccessRowExporter.Ini.BarcodeGroupEnabled Then
                            ' The switch to the "aab" mode happens only when BarcodeGroupEnabled
                            ' is set; otherwise a match just moves the selection in the list.
                            Call FormLauncher.MainWindow.SetMode("aab")          '顧客入力表示
                        End If
                    Case Else
                        ' ★ 発見できなかった場合

                        q0Msg = "合致するバーコードが見つかりません。"
                        q0Ttl = "■ バーコード照合不合致 ■"
                        n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
                End Select

            End If
        End If

    End Sub

#End Region

#Region "ブラウザー起動"

    Public Sub OpenWebsite()

        '*******************************
        '*  処理：ブラウザー起動実行    *
        '*******************************

        Dim p0Cla As Integer = 0                 'クラス
        Dim p0Err As Integer = 0                 'エラー
        Dim p0Msg As String = ""                 'エラーメッセージ
        Dim p0Url As String = ""                 'URL

        p0Cla = o0GrpA(Account.nGrpNow).nCla
        If p0Cla = 0 Then p0Cla = 1

        '**********************
        '*  URL取得
        '**********************

        With FormLauncher.EntryWindow
            ' The row or column index for the URL comes from nHedUrl in the current class's
            ' Headers entry.
            p0Url = SpreadHelper.qXss_GetTxt(.MainSpread, 2, AccessRowExporter.Headers(p0Cla).nHedUrl)
        End With

        '**********************
        '*  起動チェック
        '**********************

        Select Case p0Url
            ' Only an exactly empty string stops here. The text is not trimmed, so a value of
            ' spaces goes on to the confirmation prompt.
            Case ""
                q0Msg = "URL（Webサイトアドレス）が入力されていません。"
                q0Ttl = "■ ブラウザー起動 ■"
                n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
                Exit Sub
        End Select

        '**********************
        '*　起動問い合わせ
        '**********************

        q0Msg = "URL： " & p0Url & vbCrLf _
              & "　を表示するため、ブラウザーを起動します。" & vbCrLf _
              & vbCrLf _
              & "よろしいですか？"
        q0Ttl = "■ ブラウザー起動 ■"
        ' Any reply other than 1 from the confirmation dialog leaves without starting the browser.
        If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
            Exit Sub
        End If

        '*********************************
        '*  ブラウザー起動
        '*********************************
        '  ＊http で始まらない場合は、http:// を付ける。

        Select Case q_StrLft(p0Url, 4, 0).ToLower
            Case "http"
            Case Else
                p0Url = "http://" & p0Url
        End Select
        ' A False return from b_UrlExe leads to the error dialog, which shows the values of p0Err
        ' and p0Msg after the call together with a prompt to check the URL. A True return does
        ' nothing further.
        If Not MessageDialog.b_UrlExe(p0Url, "", p0Err, p0Msg) Then

            '************************************
            '*  ブラウザー起動 エラーの場合
            '************************************

            q0Msg = "ブラウザー起動中にエラーがありました。" & vbCrLf & vbCrLf _
                  & "エラー内容(" & p0Err.ToString & ")： " & p0Msg & vbCrLf _
                  & vbCrLf _
                  & "URL入力内容をご確認ください。"
            q0Ttl = "■ ブラウザー起動エラー ■"
            n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
        Else

            '******************************
            '*  ブラウザー起動 正常の場合
            '******************************

        End If

    End Sub

#End Region

#Region "背景色・文字色チェンジ"

    ''' <summary>
    ''' Hands back the configured background and foreground colours through the two ByRef
    ''' parameters; aZzc_ClrBakPaint is the caller in this module.
    ''' </summary>
    Public Sub GetColors(ByRef oRetBak As Color, ByRef oRetFor As Color)

        '***************************************
        '*  処理：背景色・文字色セット実行     *
        '***************************************

        oRetBak = AppSettings.BackColor
        oRetFor = AppSettings.ForeColor

    End Sub

#End Region

#Region "背景色・文字色ペイント"

    ''' <summary>
    ''' Paints the main, list, entry and history windows with the colours from GetColors. Form
    ''' backgrounds and the spreads' gray areas take the background colour. Only the main window's
    ''' GroupLabel and LblNav1 also take the foreground colour.
    ''' </summary>
    Public Sub aZzc_ClrBakPaint()

        '*****************************************
        '*  処理：背景色・文字色ペイント実行     *
        '*****************************************

        Dim p0Clr1 As Color = Nothing            '背景色
        Dim p0Clr2 As Color = Nothing            '文字色

        '*****************************************
        '*  背景色・文字色変更
        '*****************************************

        GetColors(p0Clr1, p0Clr2)

        '***********************************
        '*  aaa1：基本表示画面  *
        '***********************************

        With FormLauncher.MainWindow
            .BackColor = p0Clr1
            .PnlMid1.BackColor = p0Clr1
            .LeftPanel.BackColor = p0Clr1
            With .GroupLabel
                .BackColor = p0Clr1
                .ForeColor = p0Clr2
            End With
            With .LblNav1
                .BackColor = p0Clr1
                .ForeColor = p0Clr2
            End With
        End With

        '*************************************
        '*  aas1：一覧選択  *
        '*************************************

        With FormLauncher.ListWindow
            .BackColor = p0Clr1
            ' Setting the active sheet's GrayAreaBackColor keeps the spread's empty area in the
            ' same colour as the form behind it.
            .ResultSpread.ActiveSheet.GrayAreaBackColor = p0Clr1
        End With

        '***************************************
        '*  aab1：顧客入力  *
        '***************************************

        With FormLauncher.EntryWindow
            .BackColor = p0Clr1
            .MainSpread.ActiveSheet.GrayAreaBackColor = p0Clr1
            .ActionSpread.ActiveSheet.GrayAreaBackColor = p0Clr1
        End With

        '**************************************
        '*  aah1：履歴入力  *
        '**************************************

        With FormLauncher.HistoryWindow
            .BackColor = p0Clr1
            .XssAah1.ActiveSheet.GrayAreaBackColor = p0Clr1
        End With

    End Sub

#End Region


#Region "汎用・インポート，エクスポート実行"

    ''' <summary>
    ''' nKnd selects the transfer: 11 and 12 are the list import and export, and 21 and 22 are the
    ''' history import and export, matching the p0Mdl texts below. The row end is worked out first.
    ''' DialogTexts is then reset and loaded, and the dio1 dialog is shown. Only when the dialog
    ''' leaves Enabled set does the transfer run, under a status text and wait cursor.
    ''' </summary>
    Public Sub RunTransfer(ByVal nKnd As Integer)

        '***************************************************
        '*  処理：汎用・インポート，エクスポート実行
        '*  引数：nKnd ... 種別。
        '***************************************************

        Dim p0RowEnd As Integer = 0              '終行
        Dim p0Mdl As String = ""                 '呼出モジュール
        Dim p0TokKeyJyg As String = ""
        Dim p0TokKeyPsn As String = ""

        '*********************
        '*  終行セット
        '*********************

        Select Case nKnd
            ' A list export covers every row of ResultSpread. Imports leave p0RowEnd at 0.
            Case 12
                '***************************
                '*  「一覧選択」エクスポート
                '***************************

                p0RowEnd = FormLauncher.ListWindow.ResultSpread.ActiveSheet.RowCount
            Case 22
                '***************************
                '*  「履歴入力」エクスポート
                '***************************

                p0RowEnd = nZzc_AahExiRowS()
                ' A history export with no rows stops before the dialog opens. The jump still
                ' passes through aExit, which clears the status label and cursor.
                If p0RowEnd = 0 Then
                    '**************************
                    '*  エクスポートするデータがない場合
                    '**************************

                    q0Msg = "エクスポートする「履歴入力」データがありません。"
                    q0Ttl = "■ 「履歴入力」エクスポート ■"
                    n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
                    GoTo aExit
                End If
        End Select

        '*********************
        '*  汎用定数・変数の初期化
        '*********************

        ResetDioState()

        '*********************
        '*  インポート，エクスポート開始設定
        '*  ・dio1で、"Enabled"を確認してから実行する。
        '*********************

        With DialogTexts
            ' Kind and nRowEnd are assigned after ResetDioState so the reset cannot clear them.
            ' The result of dio1 is read back afterwards from DialogTexts.Enabled.
            .Kind = nKnd
            .nRowEnd = p0RowEnd
        End With
        Call FormLauncher.ShowFormByKey("dio1")
        If DialogTexts.Enabled Then

            '************************
            '*  インポート，エクスポート実行
            '************************

            With FormLauncher.MainWindow

                '********************
                '*  プレ処理
                '********************

                Select Case nKnd
                    Case 11, 21
                        '**************
                        '*  インポート
                        '**************

                        .StatusLabel.Text = "　インポート処理中です・・・"
                    Case Else
                        '**************
                        '*  エクスポート
                        '**************

                        .StatusLabel.Text = "　エクスポート処理中です・・・"
                End Select
                ' The wait cursor and Refresh make the status text visible before the transfer,
                ' which runs inside this same call.
                .Cursor = Cursors.WaitCursor
                .Refresh()
            End With

            '****************************
            '*  インポート，エクスポート実行
            '****************************

            With AccessRowExporter.Local
                ' aZzc_GetMrk fills the two key strings from the Local mark field and data
                ' indices. Every import and export function below receives them in the order
                ' p0TokKeyPsn, then p0TokKeyJyg.
                aZzc_GetMrk(.MarkFieldIndex, .MarkDataIndex, p0TokKeyPsn, p0TokKeyJyg)
            End With
            Select Case nKnd
                Case 11
                    '******************
                    '*  「一覧選択」インポート
                    '******************

                    p0Mdl = "「一覧選択」インポート"
                    ' A False return from any transfer skips the completion message and goes
                    ' straight to the cleanup at aExit.
                    If Not ImportAasData(p0TokKeyPsn, p0TokKeyJyg) Then
                        GoTo aExit
                    End If
                Case 12
                    '******************
                    '*  「一覧選択」エクスポート
                    '******************

                    p0Mdl = "「一覧選択」エクスポート"
                    If Not bZzc_DioAasExp(p0TokKeyPsn, p0TokKeyJyg) Then
                        GoTo aExit
                    End If
                Case 21
                    '*****************
                    '*  「履歴入力」インポート
                    '*****************

                    p0Mdl = "「履歴入力」インポート"
                    If Not ImportAahData(p0TokKeyPsn, p0TokKeyJyg) Then
                        GoTo aExit
                    End If
                Case 22
                    '*****************
                    '*  「履歴入力」エクスポート
                    '*****************

                    p0Mdl = "「履歴入力」エクスポート"
                    If Not bZzc_DioAahExp(p0TokKeyPsn, p0TokKeyJyg) Then
                        GoTo aExit
                    End If
            End Select

            ' The completion notice appears only when DialogFinishEnabled is set. p0Mdl supplies
            ' both its text and its title.
            If AccessRowExporter.Ini.DialogFinishEnabled Then
                q0Msg = p0Mdl & "しました。"
                q0Ttl = "■ " & p0Mdl & " ■"
                n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
            End If

        Else

            '************************
            '*  インポート，エクスポート中止
            '************************

        End If
' Every path ends here (success, failure, cancel in dio1, or no history data), so the status label
' and cursor are always reset.
aExit:

        '*******************
        '*  インポート，エクスポート終了
        '*******************

        With FormLauncher.MainWindow
            .StatusLabel.Text = ""                'ステータス表示クリア
            .Cursor = Cursors.Default             'カーソル戻し
        End With

    End Sub

#End Region
#Region "初期ファイルコピー"

    ''' <summary>
    ''' On first run, creates the dat folder under the application path and fills it with a copy of
    ''' the tpl folder. When dat already exists as a folder, nothing is created or copied, so
    ''' existing data is not overwritten.
    ''' </summary>
    Public Sub InitializeTemplateFolder()

        '****************************
        '*  処理：初期ファイルコピー実行
        '****************************

        Dim p0Fol As String = ""                 '対象フォルダ
        Dim p0Fst As String = ""                 '初期フォルダ

        '*****************************
        '*  対象フォルダ確認
        '*****************************

        p0Fol = q_AppPth(True) & "dat\"

        '**************************************************************
        '*  対象フォルダが存在している場合は、終了する。
        '**************************************************************

        Select Case q_FolFil(p0Fol)
            ' The string "fol" from q_FolFil is the only result that ends the method early. Any
            ' other result goes on to create the folder and copy the template.
            Case "fol"
                Exit Sub
        End Select

        '****************************
        '*  対象フォルダ作成・初期ファイルコピー
        '****************************

        b0Dmy = b_FolMak(p0Fol, 0, "")
        ' The results of folder creation and copying both go to b0Dmy, so neither failure is
        ' reported to the user.
        p0Fst = q_AppPth(True) & "tpl\"
        b0Dmy = b_FolCpy(False, p0Fst, p0Fol, 0, "")

    End Sub

#End Region
#Region "顧客ファイルコピー"

    ''' <summary>
    ''' Copies the customer file at the list's active row into a group. With a group limit of 1 the
    ''' group is the current one; otherwise the user picks it. The target group's capacity is
    ''' checked and the user confirms before anything is written. For a "sky" account and a
    ''' different target group, the target is downloaded, its use is registered, the copy runs, the
    ''' target is uploaded, and the registration is released at aExit.
    ''' </summary>
    Public Sub CopyCustomerFile()

        '*********************************
        '*  処理：顧客ファイルコピー      *
        '*********************************
        '  ＊クラウド対応

        Dim b_Skd_Mst As Boolean = False                'クラウド使用設定状況
        Dim bAcoRowPls As Boolean = False               '戻り値，対象・選択顧客追加登録
        Dim p0Err As Integer = 0                        'エラー番号
        Dim p0Kak As Integer = 0                        '対象グループ
        Dim p0FilRow As Integer = 0                     '対象行
        Dim p0Sel As String = ""                        '選択グループ文字
        Dim p0Sky As String = ""                        'メッセージ前置き
        Dim p0Msg As String = ""                        '追加メッセージ
        Dim p0ErrTxt As String = ""                     'エラー内容

        Dim p0FilIdn_T(2) As Integer                    'ターゲット番号配列
        Dim p0FilStr_T(2) As String                     '現在顧客文字列配列

        '****************************
        '*  現在顧客選択初期化
        '****************************

        With FormLauncher.ListWindow
            ' ActiveRowIndex is zero-based, so p0FilRow is the one-based row shown in the prompts
            ' and stored as the target number. Only element 1 of each three-element array is
            ' filled, matching the count 1 passed to ProcessFileOperation.
            p0FilRow = .ResultSpread.ActiveSheet.ActiveRowIndex + 1
            p0FilStr_T(1) = SpreadHelper.qXss_Idz(.ResultSpread, 0, p0FilRow)
            p0FilIdn_T(1) = p0FilRow
        End With
        ' With GroupLimit 1 there is no group to choose, so the copy stays in the current group
        ' after a capacity check and a confirmation.
        Select Case o1Max.GroupLimit
            Case 1
                '********************
                '*  最大グループ数の場合
                '*  コピー先名称なし
                '********************

                If Not bZzc_AasRowPls(Account.nGrpNow, 1, bAcoRowPls) Then
                    GoTo aExit
                End If
                If Not bAcoRowPls Then
                    '************************************
                    '*  最大数オーバーの場合
                    '************************************

                    q0Msg = "顧客ファイルをコピーすると、最大1グループ保存数（" _
                          & Format(o1Max.nAasRowS, "###,###,##0") _
                          & "）をこえるため、顧客ファイルをコピーできません。"
                    q0Ttl = "■ 最大1グループ保存数オーバー ■"
                    n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
                    GoTo aExit
                End If
                q0Msg = "現在の顧客ファイル（" & p0FilRow.ToString & "行目）をコピーします。" & vbCrLf _
                      & vbCrLf _
                      & "顧客ファイルをコピーしてよろしいですか？"
                q0Ttl = "■ 顧客ファイルコピー ■"
                If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
                    GoTo aExit
                End If
                p0Kak = Account.nGrpNow
            Case Else

                '*********************************************
                '*  最大グループ数ではない場合
                '*  コピー先名称選択
                '*********************************************

                Call ResetSelectionState()
                ' The group chooser opens with the current group preselected. Enabled being False
                ' after it closes is taken as a cancel.
                With Selection
                    .Selected = Account.nGrpNow
                    Call FormLauncher.ShowFormByKey("selg")
                    If Not .Enabled Then
                        GoTo aExit
                    End If
                    p0Kak = .Selected
                End With
                ' The wait message covers the download and the row count, and it is hidden again
                ' before any prompt appears.
                aZzc_Msg(True, "　しばらくお待ちください・・・")
                Select Case p0Kak
                    Case Account.nGrpNow
                    Case Else

                        '*****************************************
                        '*  現在保存のグループではない場合
                        '*****************************************

                        Select Case Account.Kind
                            Case "sky"

                                '********************************************
                                '*  顧客ファイルをコピーするグループのダウンロード
                                '********************************************

                                With SkyManager.ServerInfos(Account.SkyNumber)
                                    ' For a "sky" account the chosen group's database file is
                                    ' downloaded before its rows are counted, so the capacity
                                    ' check uses that group's server copy. A failed download ends
                                    ' the copy.
                                    If Not SkyManager.bSky_UseDwl(.qFtpDat _
                                                     & Account.SkyAppName & "/", .FtpLogin _
                                                     , .FtpPassword, Account.SkyAppName _
                                                     , SkyManager.ServerInfos(1).qUrlAco & Account.SkyAppName _
                                                     & ".sky", Account.SkyPcName _
                                                     , Account.SkyUserCount, p0Kak _
                                                     , GetDatabaseFileName(p0Kak), Account.SkeletonFolder _
                                                     , p0Err, p0ErrTxt) Then
                                        GoTo aExit
                                    End If
                                End With
                        End Select
                End Select
                ' The capacity check runs on the chosen group, which may also be the current group
                ' when the user keeps the preselection.
                If Not bZzc_AasRowPls(p0Kak, 1, bAcoRowPls) Then
                    ' * 顧客数プラス
                    GoTo aExit
                End If

                '*****************
                '*  対象顧客数プラス
                '*****************

                aZzc_Msg(False, "　しばらくお待ちください・・・")
                Select Case p0Kak
                    Case Account.nGrpNow
                        p0Sel = "同一グループ"
                        p0Sky = ""
                    Case Else
                        ' For a different group, the prompts name it from o0GrpA, and p0Msg adds a
                        ' multi-user warning under the confirmation question.
                        p0Sel = "「" & o0GrpA(p0Kak).qGrp & "」グループ"
                        p0Sky = p0Sel & "に"
                        p0Msg = vbCrLf _
                              & vbCrLf _
                              & vbCrLf _
                              & "マルチ（複数）ユーザー使用の場合、他のユーザーが" & "『顧客番 6.0』" _
                              & "を使用していないことを確認の上、実行してください。"
                End Select
                If Not bAcoRowPls Then
                    '***********************************
                    '*  最大数オーバーの場合
                    '***********************************

                    q0Msg = p0Sky & "顧客ファイルをコピーすると、最大1グループ保存数（" _
                          & Format(o1Max.nAasRowS, "###,###,##0") _
                          & "）をこえるため、顧客ファイルをコピーできません。"
                    q0Ttl = "■ 最大1グループ保存数オーバー ■"
                    n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
                    GoTo aExit
                End If
                q0Msg = "現在の顧客ファイル（" & p0FilRow.ToString & "行目）を、" & p0Sel & "にコピーします。" & vbCrLf _
                      & vbCrLf _
                      & "顧客ファイルをコピーしてよろしいですか？" & p0Msg
                q0Ttl = "■ 顧客ファイルコピー ■"
                If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
                    GoTo aExit
                End If
        End Select

        '***************
        '*  コピー実行
        '***************

aEnt:
        ' The wait message stays up through registration, copying and upload, and is hidden only
        ' at aExit.
        aZzc_Msg(True, "　しばらくお待ちください・・・")
        Select Case p0Kak
            Case Account.nGrpNow
            Case Else
                Select Case Account.Kind
                    Case "sky"

                        '************************************************
                        '*  コピー先グループの使用設定
                        '************************************************

                        With Account
                            ' Use of the target group is registered together with the current
                            ' group, and the call must return 1. b_Skd_Mst becomes True only after
                            ' that succeeds, so aExit sends the release only when a registration
                            ' was made.
                            If SkyManager.nSky_Use(1, Account.nGrpNow, p0Kak _
                                         , .SkyAppName, SkyManager.ServerInfos(1).qUrlAco _
                                         & .SkyAppName & ".sky", .SkyPcName _
                                         , .SkyUserCount, p0Err, p0ErrTxt) <> 1 Then
                                GoTo aExit
                            End If
                            b_Skd_Mst = True
                        End With
                End Select
        End Select

        '**********************
        '*  ファイルコピー
        '**********************

        If Not AccessRowExporter.ProcessFileOperation("cpy", Account.nGrpNow, p0Kak, 1, p0FilStr_T, p0FilIdn_T) Then
            ' A failed copy skips the upload, the group list refresh and the completion message,
            ' but still passes through the release at aExit.
            GoTo aExit
        End If
        Select Case p0Kak
            Case Account.nGrpNow
            Case Else
                Select Case Account.Kind
                    Case "sky"

                        '********************************************
                        '*  コピー先グループのアップロード
                        '********************************************

                        With SkyManager.ServerInfos(Account.SkyNumber)
                            ' After a successful copy, the target group's database is uploaded
                            ' back. An upload failure skips the group list refresh and the
                            ' completion message.
                            If Not SkyManager.bSky_UseUpl(.qFtpDat _
                                             & Account.SkyAppName & "/", .FtpLogin _
                                             , .FtpPassword, Account.SkyAppName _
                                             , SkyManager.ServerInfos(1).qUrlAco & Account.SkyAppName _
                                             & ".sky", Account.SkyPcName, Account.SkyUserCount _
                                             , p0Kak, GetDatabaseFileName(p0Kak), Account.SkeletonFolder _
                                             , True, 0, "") Then
                                GoTo aExit
                            End If
                        End With
                End Select
        End Select

        '********************
        '*  グループ表示一覧更新
        '********************

        Call aZzc_NavDsp()

        ' The group list refresh just above runs before this optional notice, so the new file
        ' counts are already on screen when it appears.
        If AccessRowExporter.Ini.DialogFinishEnabled Then
            q0Msg = "顧客ファイルを コピーしました。"
            q0Ttl = "■ 顧客ファイルコピー ■"
            n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
        End If
' Reached on every path, including cancels and failures. For a "sky" account with b_Skd_Mst set,
' nSky_Use is called with 0 in place of the target group, and the wait message is then hidden.
aExit:

        '**************
        '*  使用設定の戻し
        '**************

        Select Case Account.Kind
            Case "sky"
                Select Case b_Skd_Mst
                    Case True
                        With Account
                            n0Dmy = SkyManager.nSky_Use(1, .nGrpNow _
                                           , 0, .SkyAppName, SkyManager.ServerInfos(1).qUrlAco _
                                           & .SkyAppName & ".sky", .SkyPcName, .SkyUserCount, 0, "")
                        End With
                End Select
        End Select

        '********************
        '*  msg:メッセージ表示
        '********************

        aZzc_Msg(False, "　しばらくお待ちください・・・")

    End Sub

#End Region

#Region "顧客ファイル削除"

    ''' <summary>
    ''' Deletes the customer file at the list's active row from the current group and reloads the
    ''' list. The confirmation prompt depends on the ConfirmDeleteEnabled setting.
    ''' </summary>
    Public Sub aZzc_FilDel()

        '*********************************
        '*  処理：顧客ファイル削除      *
        '*********************************

        Dim p0FilIdn As Integer = 0                     '選択ターゲット番号

        Dim p0FilIdn_T(2) As Integer                    'ターゲット番号配列
        Dim p0FilStr_T(2) As String                     '顧客文字列配列

        '****************************
        '*  現在顧客選択初期化
        '****************************

        With FormLauncher.ListWindow
            ' The one-based row number goes both into the prompt and into element 1 of the target
            ' arrays passed to ProcessFileOperation.
            p0FilIdn = .ResultSpread.ActiveSheet.ActiveRowIndex + 1
            p0FilStr_T(1) = SpreadHelper.qXss_Idz(.ResultSpread, 0, p0FilIdn)
            p0FilIdn_T(1) = p0FilIdn
        End With

        '****************************
        '*  削除確認
        '****************************

        If AccessRowExporter.Ini.ConfirmDeleteEnabled Then
            ' The user is asked only when ConfirmDeleteEnabled is set; otherwise the deletion
            ' proceeds without a prompt.
            q0Msg = "現在の顧客ファイル（" & p0FilIdn.ToString & "行目）を削除します。" & vbCrLf _
                  & vbCrLf _
                  & "顧客ファイルを削除してよろしいですか？"
            q0Ttl = "■ 顧客ファイル削除 ■"
            If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
                GoTo aExit
            End If
        End If
        aZzc_Msg(True, "　しばらくお待ちください・・・")

        '********************
        '*  ファイル削除
        '********************

        If Not AccessRowExporter.ProcessFileOperation("del", Account.nGrpNow, 0, 1, p0FilStr_T, p0FilIdn_T) Then
            ' The "del" operation passes 0 as the second group. When it fails, the list is not
            ' reloaded.
            GoTo aExit
        End If

        '********************
        '*  一覧再読込
        '********************

        If Not LoadGroupFiles(p0FilIdn, 0, 0) Then
            ' If reloading the group's files fails after the deletion, FlowState is set to "abt"
            ' and the main window is closed, rather than continuing with the list as it was.
            AppSettings.FlowState = "abt"
            FormLauncher.MainWindow.Close()
        End If
' Cancel, failure and success all end here, so the wait message is always hidden.
aExit:
        aZzc_Msg(False, "　しばらくお待ちください・・・")

    End Sub

#End Region

#Region "顧客ファイル移動"

    ''' <summary>
    ''' Moves the customer file at the list's active row, following the same steps as
    ''' CopyCustomerFile with the "mve" operation. The capacity check and the download run only when
    ''' the chosen group differs from the current one. Both happen before the confirmation, so an
    ''' over-limit target is reported without the user being asked to confirm.
    ''' </summary>
    Public Sub MoveCustomerFile()

        '*********************************
        '*  処理：顧客ファイル移動      *
        '*********************************
        '  ＊クラウド対応

        Dim b_Skd_Mst As Boolean = False                'クラウド使用設定状況
        Dim bAcoRowPls As Boolean = False               '戻り値，対象・選択顧客追加登録
        Dim p0Err As Integer = 0                        'エラー番号
        Dim p0Kak As Integer = 0                        '移動先グループ
        Dim p0FilRow As Integer = 0                     '移動前行
        Dim p0Sel As String = ""                        '選択グループ文字
        Dim p0Sky As String = ""                        'メッセージ前置き
        Dim p0Msg As String = ""                        '追加メッセージ
        Dim p0ErrTxt As String = ""                     'エラー内容

        Dim p0FilIdn_T(2) As Integer                    'ターゲット番号配列
        Dim p0FilStr_T(2) As String                     '現在顧客文字列配列

        '****************************
        '*  現在顧客選択初期化
        '****************************

        With FormLauncher.ListWindow
            p0FilRow = .ResultSpread.ActiveSheet.ActiveRowIndex + 1
            p0FilStr_T(1) = SpreadHelper.qXss_Idz(.ResultSpread, 0, p0FilRow)
            p0FilIdn_T(1) = p0FilRow
        End With

        ' With GroupLimit 1 the move stays in the current group and only a confirmation is asked;
        ' no row count is checked.
        Select Case o1Max.GroupLimit
            Case 1
                '********************
                '*  最大グループ数の場合
                '*  移動先名称なし
                '********************

                q0Msg = "現在の顧客ファイル（" & p0FilRow.ToString & "行目）を移動します。" & vbCrLf _
                      & vbCrLf _
                      & "顧客ファイルを移動してよろしいですか？"
                q0Ttl = "■ 顧客ファイル移動 ■"
                If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
                    GoTo aExit
                End If
                p0Kak = Account.nGrpNow
            Case Else

                '*********************************************
                '*  最大グループ数ではない場合
                '*  移動先名称選択
                '*********************************************

                '***********************
                '*  「移動先選択」表示
                '***********************

                Call ResetSelectionState()
                With Selection
                    .Selected = Account.nGrpNow
                    Call FormLauncher.ShowFormByKey("selg")
                    If Not .Enabled Then
                        GoTo aExit
                    End If
                    p0Kak = .Selected
                End With
                ' Choosing the current group skips the download and the capacity check and goes
                ' straight to the confirmation with the text "同一グループ".
                Select Case p0Kak
                    Case Account.nGrpNow
                        p0Sel = "同一グループ"
                        p0Sky = ""
                    Case Else
                        p0Sel = "「" & o0GrpA(p0Kak).qGrp & "」グループ"
                        p0Sky = p0Sel & "に"
                        p0Msg = vbCrLf _
                              & vbCrLf _
                              & vbCrLf _
                              & "マルチ（複数）ユーザー使用の場合、他のユーザーが" & "『顧客番 6.0』" _
                              & "を使用していないことを確認の上、実行してください。"

                        '*********************************************
                        '*  現在保存のグループではない場合
                        '*********************************************

                        aZzc_Msg(True, "　しばらくお待ちください・・・")
                        Select Case Account.Kind
                            Case "sky"

                                '********************************************
                                '*  顧客ファイルを移動するグループのダウンロード
                                '********************************************

                                With SkyManager.ServerInfos(Account.SkyNumber)
                                    ' For a "sky" account the target group's database is
                                    ' downloaded before its rows are counted; a failed download
                                    ' ends the move.
                                    If Not SkyManager.bSky_UseDwl(.qFtpDat _
                                                     & Account.SkyAppName & "/", .FtpLogin _
                                                     , .FtpPassword, Account.SkyAppName _
                                                     , SkyManager.ServerInfos(1).qUrlAco _
                                                     & Account.SkyAppName & ".sky", Account.SkyPcName _
                                                     , Account.SkyUserCount, p0Kak _
                                                     , GetDatabaseFileName(p0Kak), Account.SkeletonFolder _
                                                     , p0Err, p0ErrTxt) Then
                                        GoTo aExit
                                    End If
                                End With

                        End Select
                        ' A False return is an error that ends silently. bAcoRowPls False means
                        ' the target group has no room for one more file.
                        If Not bZzc_AasRowPls(p0Kak, 1, bAcoRowPls) Then
                            ' * 顧客数プラス
                            GoTo aExit
                        End If
                        ' The wait message is hidden before either the over-limit message or the
                        ' confirmation is shown.
                        aZzc_Msg(False, "　しばらくお待ちください・・・")
                        If Not bAcoRowPls Then
                            '************************************
                            '*  最大数オーバーの場合
                            '************************************

                            q0Msg = p0Sky & "顧客ファイルを移動すると、最大1グループ保存数（" _
                                  & Format(o1Max.nAasRowS, "###,###,##0") _
                                  & "）をこえるため、顧客ファイルを移動できません。"
                            q0Ttl = "■ 最大1グループ保存数オーバー ■"
                            n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
                            GoTo aExit
                        End If
                End Select
                q0Msg = "現在の顧客ファイル（" & p0FilRow.ToString & "行目）を、" & p0Sel & "に移動します。" & vbCrLf _
                      & vbCrLf _
                      & "顧客ファイルを移動してよろしいですか？" & p0Msg
                q0Ttl = "■ 顧客ファイル移動 ■"
                If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
                    GoTo aExit
                End If
        End Select

        '***************
        '*  移動実行
        '***************

aEnt:
        aZzc_Msg(True, "　しばらくお待ちください・・・")
        Select Case p0Kak
            Case Account.nGrpNow
            Case Else
                Select Case Account.Kind
                    Case "sky"

                        '********************************************
                        '*  移動先グループの使用設定
                        '********************************************

                        With Account
                            ' Registration of the target group must return 1. Only then is
                            ' b_Skd_Mst set, which lets aExit release it.
                            If SkyManager.nSky_Use(1, Account.nGrpNow, p0Kak _
                                         , .SkyAppName, SkyManager.ServerInfos(1).qUrlAco _
                                         & .SkyAppName & ".sky", .SkyPcName _
                                         , .SkyUserCount, p0Err, p0ErrTxt) <> 1 Then
                                GoTo aExit
                            End If
                            b_Skd_Mst = True
                        End With
                End Select
        End Select

        '********************
        '*  ファイル移動
        '********************

        If Not AccessRowExporter.ProcessFileOperation("mve", Account.nGrpNow, p0Kak, 1, p0FilStr_T, p0FilIdn_T) Then
            ' A failed move skips the upload, the group list refresh and the completion message,
            ' and goes to the release at aExit.
            GoTo aExit
        End If
        Select Case p0Kak
            Case Account.nGrpNow
            Case Else
                Select Case Account.Kind
                    Case "sky"

                        '********************************************
                        '*  移動先グループのアップロード
                        '********************************************

                        With SkyManager.ServerInfos(Account.SkyNumber)
                            ' The target group is uploaded after the move, using the same server
                            ' entry and file name as the download above.
                            If Not SkyManager.bSky_UseUpl(.qFtpDat _
                                             & Account.SkyAppName & "/", .FtpLogin _
                                             , .FtpPassword, Account.SkyAppName _
                                             , SkyManager.ServerInfos(1).qUrlAco & Account.SkyAppName _
                                             & ".sky", Account.SkyPcName, Account.SkyUserCount _
                                             , p0Kak, GetDatabaseFileName(p0Kak), Account.SkeletonFolder _
                                             , True, 0, "") Then
                                GoTo aExit
                            End If
                        End With
                End Select
        End Select

        '********************
        '*  グループ表示一覧更新
        '********************

        Call aZzc_NavDsp()

        If AccessRowExporter.Ini.DialogFinishEnabled Then
            q0Msg = "顧客ファイルを 移動しました。"
            q0Ttl = "■ 顧客ファイル移動 ■"
            n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
        End If
' Reached on every path. The "sky" release with target 0 runs only when b_Skd_Mst was set, and
' then the wait message is hidden.
aExit:

        '**************
        '*  使用設定の戻し
        '**************

        Select Case Account.Kind
            Case "sky"
                Select Case b_Skd_Mst
                    Case True
                        With Account
                            n0Dmy = SkyManager.nSky_Use(1, .nGrpNow _
                                           , 0, .SkyAppName, SkyManager.ServerInfos(1).qUrlAco _
                                           & .SkyAppName & ".sky", .SkyPcName, .SkyUserCount, 0, "")
                        End With
                End Select
        End Select

        '********************
        '*  msg:メッセージ表示
        '********************

        aZzc_Msg(False, "　しばらくお待ちください・・・")

    End Sub

#End Region

#Region "絞り込み解除"

    ''' <summary>
    ''' Clears the list filter. bCnf asks first with qMsg as the opening text, the search and
    ''' schedule state is reset, the filter label shows "未実行" and BtnFlt1 is disabled. bLod then
    ''' reloads the list.
    ''' </summary>
    Public Sub ClearFilter(ByVal bCnf As Boolean, ByVal qMsg As String, ByVal bLod As Boolean)

        '*******************************
        '*  処理：絞り込み解除実行  *
        '*******************************

        '****************
        '*  問い合わせ
        '****************

        If bCnf Then
            q0Msg = qMsg & vbCrLf _
                  & vbCrLf _
                  & "絞り込みを解除してよろしいですか？"
            q0Ttl = "■ 絞り込み解除 ■"
            If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
                ' Declining the confirmation leaves the filter state, the label and the list
                ' untouched.
                Exit Sub
            End If
        End If

        '****************
        '*  管理初期化
        '****************

        ResetSearchState()
        ' Both states are reset before the label and button change, so the list window no longer
        ' shows a filter that is still held in state.
        ResetScheduleState()

        '*****************
        '*  絞り込み一覧画面表示
        '*****************

        With FormLauncher.ListWindow
            With .FilterStatusLabel
                .Text = "未実行"
                .BackColor = Color.Transparent
            End With
            .BtnFlt1.Enabled = False
        End With

        '****************
        '*  一覧再読込
        '****************

        If bLod Then
            ' The reload passes -1 as its first argument, where the deletion handler passes the
            ' deleted row. A failed reload, as after a deletion, sets FlowState to "abt" and
            ' closes the main window.
            If Not LoadGroupFiles(-1, 0, 0) Then
                AppSettings.FlowState = "abt"
                FormLauncher.MainWindow.Close()
            End If
        End If
    End Sub
#End Region

End Module
