' Gathers ribbon-button gating, search start-up, phone-number cleanup, sheet colouring,
' zip/address lookup, save confirmation, row-capacity checks and data-file upkeep for the customer
' ledger. Several routines share module-level state: q0Msg and q0Ttl are filled before each
' MessageDialog.n_MsgBox call, and Selection is loaded before the "sel1" picker form opens and
' read back after it closes. Account.Kind ("sky" or "evr") chooses which edition values, folders
' and gating rules apply. The zip conversion sets AppSettings.Changed, and ConfirmSaveChanges
' later reads it to decide whether to offer a save. aZzc_ZipAdr must resolve the columns and
' dictionary file before it hands off to aZzc_ZipAdr1 or aZzc_ZipAdr2.
Option Strict Off
Option Explicit On

Imports System.IO
Imports C1.Win.C1Input
Imports C1.Win.C1Ribbon
Imports FarPoint.Win.Spread
Imports System.Text

Partial Friend Module AppModule

    ''' <summary>
    ''' Sets one ribbon control's Enabled state from the key qKnd. Each case first applies its
    ''' gating rules, which can force the control off and return early, and then uses bEna. Most
    ''' keys act on oRbnBtn, but "flx" acts on oRbnCbo and "zip" on oRbnGrp, so callers must pass
    ''' the matching control. A key with no case changes nothing.
    ''' </summary>
    Public Sub SetRibbonItemEnabled(ByVal qKnd As String, ByVal oRbnGrp As RibbonGroup, ByVal oRbnBtn As RibbonButton, _
                           ByVal oRbnCbo As RibbonComboBox, ByVal bEna As Boolean)

        Dim nKnd As Integer = 0
        Dim qEdi As String = ""

        ' The kind number used by the gates below comes from the Sky fields for "sky" accounts and
        ' from the Evr fields for any other Account.Kind.
        With Account
            If .Kind = "sky" Then
                qEdi = .SkyEdition
                nKnd = .SkyKind
            Else
                qEdi = .EvrEdition
                nKnd = .EvrKind
            End If
        End With

        '起動時、再表示時
        Select Case qKnd

            Case "bcd"
                '一発検索（バーコード）（顧客台帳 EXCLスキーマ関連）
                If FeatureFlags.Barcode = False Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                oRbnBtn.Enabled = bEna

            ' The browser needs nKnd exactly 1 as well as the Browse flag. Either test failing
            ' disables the button whatever bEna is.
            Case "brw"
                'ブラウザー
                If nKnd <> 1 Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                If FeatureFlags.Browse = False Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                oRbnBtn.Enabled = bEna

            Case "chg"
                '項目変更
                If FeatureFlags.Change = False Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                oRbnBtn.Enabled = bEna

            ' Only the pairing of a "sky" account with kind -1 reaches the disabling branch here.
            Case "fil"
                'フィルター
                If Account.Kind = "sky" And CBool(nKnd = -1) Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If

            Case "fol"
                'フォロー条件クリア
                If Account.Kind = "sky" Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                oRbnBtn.Enabled = bEna

            Case "flx"
                'フィルターくん
                If Account.Kind = "sky" And CBool(nKnd = -1) Then
                    oRbnCbo.Enabled = False
                    Exit Sub
                End If

            ' The group button needs nKnd 1, and it is also disabled when o1Max.GroupLimit equals
            ' 1.
            Case "grp"
                '台帳ー全体グループ
                If nKnd <> 1 Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                If o1Max.GroupLimit = 1 Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                oRbnBtn.Enabled = bEna

            ' A zero o1Max.nImgS disables the phone-memo print. The PDF case below uses
            ' o1Max.nPdfS the same way.
            Case "img"
                '印刷ー電話メモ
                If o1Max.nImgS = 0 Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                oRbnBtn.Enabled = bEna

            Case "mal"
                '連絡メール
                If nKnd <> 1 Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                If FeatureFlags.Mail = False Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                oRbnBtn.Enabled = bEna

            Case "map"
                '地図
                If FeatureFlags.bMap = False Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                oRbnBtn.Enabled = bEna

            Case "mlx"
                'メール配信-配信履歴
                If nKnd <> 1 Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                If FeatureFlags.MailList = False Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                oRbnBtn.Enabled = bEna

            Case "mly"
                'メール配信-台帳メール送信
                If nKnd <> 1 Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                If FeatureFlags.MailLayout = False Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                oRbnBtn.Enabled = bEna

            Case "mvh"
                '移動-自動帳簿移動
                If FeatureFlags.Move = False Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                oRbnBtn.Enabled = bEna

            Case "mvm"
                '一括編集
                If FeatureFlags.Move = False Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                oRbnBtn.Enabled = bEna

            Case "pdf"
                'ＰＤＦリスト作成
                If o1Max.nPdfS = 0 Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                oRbnBtn.Enabled = bEna

            Case "skd"
                'スケジュール
                If FeatureFlags.Schedule = False Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                oRbnBtn.Enabled = bEna

            Case "tln"
                '電話番号数値化
                If FeatureFlags.Telephone = False Then
                    oRbnBtn.Enabled = False
                    Exit Sub
                End If
                oRbnBtn.Enabled = bEna

            ' The zip feature gates the whole ribbon group, not a single button.
            Case "zip"
                '郵便番号住所変換機能グループ
                If FeatureFlags.bZipAdr = False Then
                    oRbnGrp.Enabled = False
                    Exit Sub
                End If
                oRbnGrp.Enabled = bEna

        End Select

    End Sub

    ''' <summary>
    ''' Starts a filtered search. It clears schedule state, marks the list window's status label
    ''' green and enables BtnFlt1, and only then reloads the ledger through LoadGroupFiles(-1, 0,
    ''' 0).
    ''' </summary>
    Public Sub ExecuteSearch()

        ResetScheduleState()

        With FormLauncher.ListWindow
            '操作ラベル初期化
            With .FilterStatusLabel
                .Text = "条件検索実行中"
                .BackColor = Color.LightGreen
            End With
            .BtnFlt1.Enabled = True

        End With

        '顧客台帳スキーマ（顧客台帳シート連結）
        If LoadGroupFiles(-1, 0, 0) = False Then
            ' If the ledger cannot be loaded, the flow state is set to "abt" before the main
            ' window is closed, so the shutdown path can tell this exit apart from a normal close.
            AppSettings.FlowState = "abt"
            FormLauncher.MainWindow.Close()
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Lets the user pick one phone-number column and has AccessRowExporter rewrite it so that it
    ''' holds digits only. After two confirmations it reloads the ledger. The wait message is
    ''' cleared on every exit path through sub_Exit.
    ''' </summary>
    Public Sub ConvertPhoneNumbers()
        '電話番号の数値化

        Dim nClaNbr As Integer = 0
        Dim nTlnNbr As Integer = 0
        Dim qTlnNme As String = ""

        ' A group whose nCla is 0 falls back to header set 1, the same fallback aZzc_ZipAdr uses.
        nClaNbr = o0GrpA(Account.nGrpNow).nCla
        If nClaNbr = 0 Then nClaNbr = 1

        'メッセージ
        q0Msg = "電話番号項目で、（文字や記号を取り除いて）半角数値のみにします。" _
            & vbCrLf & vbCrLf _
            & "（これにより、一発検索等で 電話番号検索しやすくなります）" _
            & vbCrLf & vbCrLf _
            & "次のウインドウで、（数値のみにする）電話番号項目を選択してください。"
        q0Ttl = "■ 電話番号数値化 ■"
        n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)

        ' The picker is seeded with the header-name list for this class. It starts on entry 1 and
        ' allows 36 entries. When the form closes, Selected and SelectedText hold the chosen
        ' column number and name.
        Call ResetSelectionState()
        With Selection
            .Kind = "tln"
            '電話番号項目選択
            .Display = "電話番号項目選択"
            .Selected = 1
            .SelectionCount = 36
            .Clipboard = AccessRowExporter.Headers(nClaNbr).qClpStrNme
            Call FormLauncher.ShowFormByKey("sel1")
            ' Enabled left False by the picker means the user cancelled, so nothing is changed.
            If .Enabled = False Then GoTo sub_Exit
            nTlnNbr = .Selected
            qTlnNme = .SelectedText
        End With

        'メッセージ
        q0Msg = "電話番号項目（" & qTlnNme & "）で、（文字や記号を取り除いて）半角数値のみにします。" _
                & vbCrLf & vbCrLf _
                & "実行してよろしいですか？"
        q0Ttl = "■ 電話番号数値化 ■"
        '2ボタンメッセージ
        If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then GoTo sub_Exit

        ' The wait message is raised only after the user confirms. sub_Exit hides it on every
        ' path, including the cancel paths above.
        Call aZzc_Msg(True, "　電話番号数値化中です。しばらくお待ちください・・・")

        'ゼロデータの場合も、処理する（但し、シート上まで反映する必要はない）
        If AccessRowExporter.ProcessDataFile("tln", nTlnNbr, n0DmyA, 0, "") = True Then

            '念のため、データ区別用の初期化された行タグ選択のクリア（今回の一覧選択行もタグが外される）
            If LoadGroupFiles(FormLauncher.ListWindow.ResultSpread.ActiveSheet.ActiveRowIndex + 1, 0, 0) = False Then
                ' The reload passes ActiveRowIndex + 1, the spread's zero-based row turned into a
                ' one-based row. For example, active row 4 becomes 5. A failed reload shuts the
                ' app down with flow state "abt", as ExecuteSearch does.
                AppSettings.FlowState = "abt"
                FormLauncher.MainWindow.Close()
            End If

            ' The completion dialog depends only on the INI setting. It still runs after a failed
            ' reload has already started closing the main window.
            If AccessRowExporter.Ini.DialogFinishEnabled = True Then
                '完了後ダイアログ表示あり

                'メッセージ
                q0Msg = "電話番号数値化が完了しました。"
                q0Ttl = "■ 電話番号数値化 ■"
                n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
            End If

        End If


' Every route out of this routine, whether a cancel or a finish, comes through here, so the wait
' message is always taken down.
sub_Exit:

        Call aZzc_Msg(False, "　しばらくお待ちください・・・")

    End Sub

    ''' <summary>
    ''' Rebuilds the shared palette o0XssClrA and has SpreadHelper.aXss_ClrXss repaint oXss with it.
    ''' nHedColS and nHedRowS give the header column and row counts, both 1 by default.
    ''' </summary>
    Public Sub ClearSpreadColors(ByRef oXss As FpSpread, Optional ByVal nHedColS As Integer = 1, Optional ByVal nHedRowS As Integer = 1)
        '36特定色（目の疲れにくい色）ベースシート統一色塗

        Dim qBakClr As Color = Nothing
        Dim qForClr As Color = Nothing

        'デフォルト背景色のバックアップ
        Call GetColors(qBakClr, qForClr)

        'ヘッダー色再代入
        ReDim o0XssClrA(12)
        '(04）銀波エメラルド
        o0XssClrA(1) = Color.Honeydew
        '(13）深草
        o0XssClrA(2) = Color.OliveDrab
        '(15）シーガル
        o0XssClrA(3) = Color.MediumSeaGreen
        '(19）象牙
        o0XssClrA(4) = Color.Ivory
        '(26）雲間草
        o0XssClrA(5) = Color.OliveDrab
        '(29）八丈こうじ
        o0XssClrA(6) = Color.Beige
        'スプレッド標準背景色
        o0XssClrA(10) = AppSettings.BackColor
        '(26）雲間草
        o0XssClrA(11) = Color.OliveDrab
        ' ReDim without Preserve leaves slots 0, 7, 8, 9 and 12 as empty Color values. Only slots
        ' 1 to 6, 10 and 11 carry colours into the repaint.
        Call SpreadHelper.aXss_ClrXss(oXss, o0XssClrA, nHedColS, nHedRowS)

    End Sub

    ''' <summary>
    ''' Entry point for zip/address conversion on the ledger sheet or the EDIT sheet. It picks the
    ''' zip and address columns for nNbr, finds a dictionary file and checks that both columns are
    ''' set. It then dispatches on nKnd and marks the ledger as changed.
    ''' </summary>
    Public Sub aZzc_ZipAdr(ByVal nNbr As Integer, ByVal nKnd As Integer)
        '----------------------------------------------
        '台帳シート・EDIT選択シート限定利用
        '----------------------------------------------
        'nNbr
        '1　顧客台帳シート用　郵便番号→住所
        '2  EDIT選択用　郵便番号→住所

        'nKnd　1 0.94
        '    2 L(カナ)

        Dim b0Dmy As Boolean = False
        Dim nClaNbr As Integer = 0
        Dim nHedA As Integer = 0
        Dim nHedZ As Integer = 0
        Dim nFil As Integer = 0
        Dim qPth As String = ""
        Dim qPthFil As String = ""

        'データファイルパス
        nClaNbr = o0GrpA(Account.nGrpNow).nCla
        ' As elsewhere, a group whose class number is 0 uses header set 1. nNbr 2 takes the EDIT
        ' column pair, and any other value takes the ledger pair.
        If nClaNbr = 0 Then nClaNbr = 1
        With AccessRowExporter.Headers(nClaNbr)
            Select Case nNbr
                Case 2  'EDIT時
                    nHedZ = .HeaderZip2
                    nHedA = .HeaderAddressZip2
                Case Else   '台帳時
                    nHedZ = .HeaderZip1
                    nHedA = .HeaderAddressZip1
            End Select
        End With

        ' Dictionary files are probed from zip99.mde down to zip31.mde, and the first one that
        ' exists wins. For example, if zip45.mde and zip40.mde both exist, zip45.mde is used. A
        ' b_Dir1 error counts as not found.
        qPth = q_AppPth(True)
        nFil = 99
        Do Until nFil < 31
            qPthFil = qPth & "zip" & nFil.ToString & ".mde"
            If b_Dir1(qPthFil, b0Dmy, 0, "") = True Then
                If b0Dmy = True Then Exit Do
            End If
            nFil -= 1
        Loop

        ' b0Dmy is True only if the loop broke on an existing file, so qPthFil then names that
        ' file.
        If b0Dmy = False Then
            'm001ks
            q0Msg = "郵便番号辞書ファイルがないか、エラーのため 同機能を利用できません。"
            q0Ttl = "■ 郵便番号住所変換機能 ■"
            n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
            Exit Sub
        Else
            '項目なしチェック
            If nHedZ = 0 Or nHedA = 0 Then
                'm002ks
                q0Msg = "郵便番号と住所の項目が設定されていません。" _
                        & vbCrLf & vbCrLf _
                        & "「項目設定」で、郵便番号と住所項目を設定してください。"
                q0Ttl = "■ 郵便番号住所変換機能 ■"
                n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
                Exit Sub
            End If
            ' nKnd 2 looks up a zip code from the address cell. Any other value looks up an
            ' address from the zip cell.
            Select Case nKnd
                Case 2
                    '------------------------
                    'L(カナ)に変換
                    '------------------------
                    Call aZzc_ZipAdr2(qPthFil, nHedZ, nHedA)
                Case Else
                    '------------------------
                    '0.94(漢字含む)に変換
                    '------------------------
                    Call aZzc_ZipAdr1(qPthFil, nHedZ, nHedA)
            End Select

            '台帳データ変更フラグセット
            AppSettings.Changed = True

        End If

    End Sub

    ''' <summary>
    ''' Reads the zip code from row 2 of the entry spread and, after confirmation, looks it up in
    ''' the dictionary in mode 1. It writes the single match, or the user's pick from several
    ''' matches, into the address column on the same row.
    ''' </summary>
    Public Sub aZzc_ZipAdr1(ByVal qPthFil As String, ByVal nHedZ As Integer, ByVal nHedA As Integer)
        'L(漢字)に変換

        Dim nErr As Integer = 0
        Dim nNbr As Integer = 0
        Dim nSeq As Integer = 0
        Dim qErr As String = ""
        Dim qKey As String = ""
        Dim qVal_List() As String = New String(0) {}
        Dim qVal_View As String = ""
        '----------------------------------------
        'キー取得
        With FormLauncher.EntryWindow
            qKey = SpreadHelper.qXss_GetTxt(.MainSpread, 2, nHedZ)
        End With
        ' An empty zip cell moves the cursor to that cell so the user can type one, and the
        ' routine stops.
        qVal_View = qKey
        If qVal_View = "" Then
            'm003ks
            q0Msg = "郵便番号データがありません。"
            q0Ttl = "■ 郵便番号住所変換機能 ■"
            n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
            '----------------------------------------
            With FormLauncher.EntryWindow
                Call SpreadHelper.aXss_CelMve(.MainSpread, 2, nHedZ, True, False, False)
            End With
            '----------------------------------------
            Exit Sub
        Else
            'm006ks
            q0Msg = "郵便番号（" & qVal_View & "）より 住所を変換します。" _
                    & vbCrLf & vbCrLf _
                    & "よろしいですか？"
            q0Ttl = "■ 郵便番号住所変換機能 ■"
            '2ボタンメッセージ
            If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then Exit Sub
        End If
        '----------------------------------------
        '変換（前方一致検索）
        '----------------------------------------
        Do
            ' The lookup repeats until it succeeds or b_ErrRetry reports that the user gave up.
            ' Its results land in nNbr (the match count) and qVal_List, which is filled from index
            ' 1. The INI prefix and width settings are passed through unchanged.
            If bMdb_ZipAdr(1, AccessRowExporter.Ini.bChkZipPrf, AccessRowExporter.Ini.bChkZipWid, qPthFil, qKey, "：", nNbr, qVal_List, nErr, qErr) = True Then
                Exit Do
            Else
                If MessageDialog.b_ErrRetry(nErr, "ファイルエラー", qErr) = False Then Exit Sub
            End If
        Loop
        ' With zero matches nothing is written. With one match, qVal_List(1) goes straight in, and
        ' no picker is shown.
        Select Case nNbr
            Case 0
                q0Msg = "郵便番号に合う 住所が見つかりませんでした。"
                q0Ttl = "■ 郵便番号住所変換機能 ■"
                n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
                Exit Sub
            Case 1
                With FormLauncher.EntryWindow
                    Call SpreadHelper.aXss_SetTxt(.MainSpread, 2, nHedA, qVal_List(1))
                End With
            Case Else
                ' With several matches, each candidate becomes one CRLF-terminated line of the
                ' picker's list. For example, three matches give three lines, and SelectionCount
                ' is 3.
                Dim qSel As New StringBuilder
                Call ResetSelectionState()
                With Selection
                    .Kind = "zip"
                    .Display = "郵便番号住所変換"
                    .Selected = 1
                    .SelectionCount = nNbr
                    For nSeq = 1 To nNbr
                        qSel.Append(qVal_List(nSeq) & vbCrLf)
                    Next nSeq
                    .Clipboard = qSel.ToString
                    FormLauncher.ShowFormByKey("sel1")
                    ' If the picker is cancelled, the address cell keeps its old value.
                    If .Enabled = False Then Exit Sub
                    '郵便番号住所変換
                    With FormLauncher.EntryWindow
                        Call SpreadHelper.aXss_SetTxt(.MainSpread, 2, nHedA, Selection.SelectedText)
                    End With
                End With
        End Select

    End Sub

    ''' <summary>
    ''' Mirror of aZzc_ZipAdr1 in the other direction. It reads the address from row 2 and runs the
    ''' lookup in mode 2, then writes into the zip column. The same retry, zero/one/many handling
    ''' and picker flow apply.
    ''' </summary>
    Public Sub aZzc_ZipAdr2(ByVal qPthFil As String, ByVal nHedZ As Integer, ByVal nHedA As Integer)
        'L(カナ)に変換

        Dim nErr As Integer = 0
        Dim nNbr As Integer = 0
        Dim nSeq As Integer = 0
        Dim qErr As String = ""
        Dim qKey As String = ""
        Dim qVal_List() As String = New String(0) {}
        Dim qVal_View As String = ""

        'キー取得
        With FormLauncher.EntryWindow
            ' The key here is the address cell. An empty cell moves the cursor to the address
            ' column instead.
            qKey = SpreadHelper.qXss_GetTxt(.MainSpread, 2, nHedA)
        End With
        qVal_View = qKey
        If qVal_View = "" Then
            'm004ks
            q0Msg = "住所データがありません。"
            q0Ttl = "■ 郵便番号住所変換機能 ■"
            n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
            With FormLauncher.EntryWindow
                Call SpreadHelper.aXss_CelMve(.MainSpread, 2, nHedA, True, False, False)
            End With
            Exit Sub
        Else
            'm007ks
            q0Msg = "住所（" & qVal_View & "）より 郵便番号を変換します。" _
                    & vbCrLf & vbCrLf _
                    & "よろしいですか？"
            q0Ttl = "■ 郵便番号住所変換機能 ■"
            '2ボタンメッセージ
            If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then Exit Sub
        End If

        Do
            If bMdb_ZipAdr(2, AccessRowExporter.Ini.bChkZipPrf, AccessRowExporter.Ini.bChkZipWid, qPthFil, qKey, "：", nNbr, qVal_List, nErr, qErr) = True Then
                Exit Do
            Else
                If MessageDialog.b_ErrRetry(nErr, "ファイルエラー", qErr) = False Then Exit Sub
            End If
        Loop
        Select Case nNbr
            Case 0
                'm005ks
                q0Msg = "住所に合う 郵便番号が見つかりませんでした。"
                q0Ttl = "■ 郵便番号住所変換機能 ■"
                n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
                Exit Sub
            Case 1
                With FormLauncher.EntryWindow
                    ' Before the zip column is written, the match goes through q_StrLft with 8 and
                    ' 0. The picked text in the multi-match branch goes through the same call.
                    Call SpreadHelper.aXss_SetTxt(.MainSpread, 2, nHedZ, q_StrLft(qVal_List(1), 8, 0))
                End With
            Case Else
                Dim qSel As New StringBuilder
                Call ResetSelectionState()
                With Selection
                    .Kind = "zip"
                    .Display = "郵便番号住所変換"
                    .Selected = 1
                    .SelectionCount = nNbr
                    For nSeq = 1 To nNbr
                        qSel.Append(qVal_List(nSeq) & vbCrLf)
                    Next nSeq
                    .Clipboard = qSel.ToString
                    FormLauncher.ShowFormByKey("sel1")
                    If .Enabled = False Then Exit Sub
                    '----------------------------------------------------------------
                    '郵便番号住所変換
                    With FormLauncher.EntryWindow
                        Call SpreadHelper.aXss_SetTxt(.MainSpread, 2, nHedZ, q_StrLft(Selection.SelectedText, 8, 0))
                    End With
                End With
        End Select

    End Sub

    ''' <summary>
    ''' Asks whether unsaved edits should be kept, and clears the change flag when the outcome
    ''' allows continuing. It returns True when there was nothing to save, when the save succeeded,
    ''' or when the user declined to save. It returns False when the user cancels or the save fails,
    ''' and AppSettings.Changed then stays True.
    ''' </summary>
    Public Function ConfirmSaveChanges() As Boolean
        ' ｔｒｕｅ：正常終了，　ｆａｌｓｅ:エラー終了(未処理，編集中データ有)
        ConfirmSaveChanges = False

        '編集中なら，編集を確定する(空データは抹消)
        FormLauncher.MainWindow.Focus()

        If AppSettings.Changed = True Then
            'm008ks
            q0Msg = "現在編集した 顧客のデータが保存されていません。" _
                  & vbCrLf & vbCrLf _
                  & "保存しますか？"
            q0Ttl = "■ 保存 ■"
            ' In this three-way prompt, 1 means save, 2 means discard and fall through to clearing
            ' the flag, and any other answer aborts.
            Select Case MessageDialog.n_MsgBox(-2, q0Msg, q0Ttl, 30, True)
                Case 1
                    Call aZzc_Msg(True, "　しばらくお待ちください・・・")
                    '状態保持
                    If bZzf_Not() = False Then GoTo sub_Exit
                    ' bZzf_Not must succeed before SaveData("aax") runs. Either failing skips the
                    ' flag reset and leaves the result False.
                    If AccessRowExporter.SaveData("aax", False, Nothing) = False Then GoTo sub_Exit

                Case 2

                Case Else
                    GoTo sub_Exit

            End Select

        End If



        ' Reached only by the no-changes, save-succeeded or discard paths, so the flag is cleared
        ' just when continuing is allowed.
        AppSettings.Changed = False

        ConfirmSaveChanges = True

sub_Exit:

        Call aZzc_Msg(False, "　しばらくお待ちください・・・")

    End Function

    ''' <summary>
    ''' Checks whether adding nPls rows to group nGrp would go past o1Max.nAasRowS. The return value
    ''' says whether the row count could be obtained, and bRetOk gives the answer.
    ''' </summary>
    Public Function bZzc_AasRowPls(ByVal nGrp As Integer, ByVal nPls As Integer, ByRef bRetOk As Boolean) As Boolean
        '台帳行プラス
        bZzc_AasRowPls = False

        Dim nAasRow As Integer = 0
        Dim nAasRowAft As Integer = 0

        ' For the current group, the count is read from the list spread on screen. For other
        ' groups, it is fetched through ProcessDataFile("aas"), and a failure there returns False
        ' with bRetOk left unchanged.
        Select Case nGrp
            Case Account.nGrpNow
                nAasRow = FormLauncher.ListWindow.ResultSpread.ActiveSheet.RowCount
            Case Else
                If AccessRowExporter.ProcessDataFile("aas", nGrp, n0DmyA, nAasRow, "") = False Then GoTo sub_Exit
        End Select

        ' Example: 995 rows plus 10 gives 1005. Against a limit of 1000 that sets bRetOk False,
        ' while a total equal to the limit is still allowed.
        nAasRowAft = nAasRow + nPls

        If nAasRowAft > o1Max.nAasRowS Then
            bRetOk = False
        Else
            bRetOk = True
        End If

        bZzc_AasRowPls = True

sub_Exit:

    End Function

    ''' <summary>
    ''' Makes sure the database file for group nGrp is present, and downloads it through SkyManager
    ''' when it is absent. A file that already exists is never replaced. Errors come back through
    ''' nRetErr and qRetErr with a False result.
    ''' </summary>
    Public Function DownloadDatabase(ByVal qFtpDat As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, _
                                ByVal nGrp As Integer, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        '最新の顧客番DB取得（起動時）
        '起動時に、一度の最新顧客番DBファイルチェック＆ダウンロードを実行
        DownloadDatabase = False

        Dim b0Dmy As Boolean = Nothing
        Dim qMdbFil As String = ""
        '-------------------------------------------------------
        qMdbFil = GetDatabaseFileName(nGrp)

        '-------------------------------------------------------
        'DBの存在チェック
        Dim qPthFil As String = ""
        ' "evr" accounts look in EvrFolder and "sky" accounts in SkeletonFolder. The download
        ' always targets SkeletonFolder.
        Select Case Account.Kind
            Case "evr"
                qPthFil = Account.EvrFolder & qMdbFil
            Case "sky"
                qPthFil = Account.SkeletonFolder & qMdbFil
        End Select
        If b_Dir1(qPthFil, b0Dmy, nRetErr, qRetErr) = False Then Exit Function
        If b0Dmy = False Then
            If SkyManager.DownloadFile(qFtpDat, qFtpLgi, qFtpPwd, Account.SkeletonFolder, qMdbFil, nRetErr, qRetErr) = False Then Exit Function
        End If
        DownloadDatabase = True

    End Function

    ''' <summary>
    ''' Deletes the display-side ledger definition files, kob6x.cla and kob6x.grp. It then removes
    ''' every .mdb file in the skeleton folder except the one named by GetDatabaseFileName(0).
    ''' </summary>
    Public Function bZzc_EndFilDel(Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") As Boolean
        'テンプレートファイル利用のため、表示用台帳定義ファイル（顧客台帳区分定義ファイル・顧客台帳管理情報定義ファイル）を削除
        'バージョンアップ時削除→対応しないこと（最新ファイルを上書きしてくれない）
        bZzc_EndFilDel = False

        Dim qSklMdb As String = ""

        qSklMdb = Account.SkeletonFolder & GetDatabaseFileName(0)
        '-----------------------------------------------
        b0Dmy = b_FilDel(Account.SkeletonFolder & "kob6x.cla", 0, "")
        b0Dmy = b_FilDel(Account.SkeletonFolder & "kob6x.grp", 0, "")
        '-----------------------------------------------

        Try
            'フォルダー配下のmdbファイルを順次削除(フォルダーは含まず)
            For Each qFilNme As String In Directory.GetFiles(Account.SkeletonFolder, "*.mdb")
                ' Names are compared by file name alone, so only the group-0 database survives the
                ' sweep. Subfolders are not touched.
                Select Case IO.Path.GetFileName(qFilNme)
                    Case GetDatabaseFileName(0)

                    Case Else
                        File.Delete(qFilNme)
                End Select
            Next qFilNme
        Catch ex As Exception
            '-----------------------------------------------
            With Err()
                ' The error number and description are passed back through the optional ByRef
                ' parameters. Any .mdb files deleted before the failure stay deleted.
                nRetErr = .Number
                qRetErr = .Description
            End With
            Exit Function
            '-----------------------------------------------
        End Try

        bZzc_EndFilDel = True

    End Function

    ''' <summary>
    ''' Reports whether the group-0 database exists in the Evr data folder. A b_Dir1 error counts as
    ''' missing, and the warning naming the folder is shown only when bMsg is True.
    ''' </summary>
    Public Function HasEvrDataFile(ByVal bMsg As Boolean) As Boolean
        ' bMsgはメッセージ表示するかどうか
        HasEvrDataFile = False

        Dim b0Dmy As Boolean = False
        Dim qPthFilCom As String = ""

        qPthFilCom = Account.EvrFolder & GetDatabaseFileName(0)

        'DBの存在チェック
        If b_Dir1(qPthFilCom, b0Dmy, 0, "") = True Then
            If b0Dmy = True Then HasEvrDataFile = True
        End If

        ' The function's return variable doubles as the existence result, so the warning reads
        ' what was just set above.
        If HasEvrDataFile = False Then
            If bMsg Then
                'm010ks
                q0Msg = "次のデータフォルダーには、『顧客番エバー』DBファイルが存在しません。" _
                        & vbCrLf & vbCrLf _
                        & Account.EvrFolder _
                        & vbCrLf & vbCrLf _
                        & "データフォルダーをご確認ください。"
                q0Ttl = "■ データフォルダー不正 ■"
                n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
            End If
        End If

    End Function

    ''' <summary>
    ''' Resets the Evr data folder to the "dat\" folder under the application path and stores it
    ''' through AppSettings.aZza_RegSetAlnEvr. It then tells the user the application will end.
    ''' Closing is left to the caller, and the result is always True.
    ''' </summary>
    Public Function ResetEvrDataFolder() As Boolean
        'データファルダーを「顧客番Ever（会員専用ASP版）」値を始末

        ResetEvrDataFolder = False

        '---------------------------------------------------------
        '組み込み直下dat
        '---------------------------------------------------------
        Account.EvrFolder = q_AppPth(True) & "dat\"
        '---------------------------------------------------------
        '『顧客番エバー』用データフォルダー(レジストリ退避)
        Call AppSettings.aZza_RegSetAlnEvr(21)

        'm005k
        q0Msg = "（『顧客番エバー』DBファイルの）データフォルダーを、次の通りの既定値に変更しました。" _
                & vbCrLf & vbCrLf _
                & Account.EvrFolder _
                & vbCrLf & vbCrLf & vbCrLf _
                & "データ矛盾を回避するため、一度『顧客番 6.0』を終了します。"
        q0Ttl = "■ データフォルダー設定 ■"
        n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 30, True)

        ' Every path through this function reaches this line, so callers cannot see a failure
        ' here.
        ResetEvrDataFolder = True

    End Function


End Module
