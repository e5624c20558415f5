' Holds module-level procedures for the customer data: changing the data folder, creating a
' customer file, loading a group's files into the list sheet, switching groups locally or through
' the Sky server, opening a site, syncing the monthly mail count, checking maintenance and
' passwords, uploading class and group lists, and summing file sizes. Group switching runs
' SelectGroupOnEvr or SelectGroupFromSky, then FormatHeaders, then LoadGroupFiles. LoadGroupFiles
' reloads until the list has rows, reaching bZzc_FilNew through CreateFileWhenEmpty when it is
' empty. Most functions build dialogs in the shared q0Msg and q0Ttl fields, read and write
' Account, and leave through an LExit label that returns bRet.
Imports System.IO
Imports FarPoint.Win.Spread

Partial Module AppModule

'***************************************************************
'*  機能　　：（『顧客番エバー』DBファイルの）データフォルダーを変更する
'*  戻り値　：True    成功
':
'*  備考　　：
'***************************************************************
Function ChangeDataFolder(ByVal bCnf As Boolean) As Boolean
Dim bRet As Boolean : bRet = False
Dim qPth As String : qPth = ""

'<<< 確認 >>>
    If bCnf Then
        q0Msg = "現在の（『顧客番エバー』DBファイルの）データフォルダーは、次の通りです。" _
                & vbCrLf & vbCrLf & Account.EvrFolder _
                & vbCrLf & vbCrLf & vbCrLf & "データフォルダーを変更しますか？" _
                & vbCrLf & vbCrLf & vbCrLf _
                & "なお データフォルダーを変更する場合は、事前に［エバーバックアップ］を実行する必要がありますので、" _
                & "まだ未実行の場合は 先に［エバーバックアップ］を実行してください。" _
                & vbCrLf & "（最初等で不要な場合は、スルーしてください）"
        q0Ttl = "■ データフォルダー設定 ■"
        ' Only a dialog result of 1 continues; any other answer leaves the folder unchanged and
        ' returns False.
        If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then GoTo LExit
    End If
'<<< 取得 >>>
    Do
        ' The loop repeats until a non-reserved folder is chosen; an empty result from the folder
        ' picker cancels and returns False.
        q0Msg = "（『顧客番エバー』DBファイルの）データフォルダーを指定してください。"
        qPth = q_FolRef(q0Msg, Account.EvrFolder, True) : If qPth = "" Then GoTo LExit
        qPth = q_AddYen(qPth)
        ' Each reserved name is compared as one exact string against the application path plus a
        ' subfolder name, so only a path that matches one of these strings after q_AddYen is
        ' rejected.
        If qPth = q_AppPth(True) & "bak\" _
                Or qPth = q_AppPth(True) & "skl\" _
                Or qPth = q_AppPth(True) & "ski\" _
                Or qPth = q_AppPth(True) & "tmp\" _
                Or qPth = q_AppPth(True) & "tpl\" Then
            q0Msg = "ご指定のデータフォルダーは、（アプリ予約済みで）使用できません。" _
                    & vbCrLf & vbCrLf & qPth _
                    & vbCrLf & vbCrLf & vbCrLf & "お手数ですが、他のフォルダーに変更してください。"
            q0Ttl = "■ データフォルダー設定 ■"
            n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
        Else
            Exit Do
        End If
    Loop
'<<< 設定 >>>
    Account.EvrFolder = qPth
    ' Runs only after Account.EvrFolder holds the new path, so the two steps stay in this order.
    aZza_RegSetAlnEvr(21)
'<<< 案内 >>>
    q0Msg = "（『顧客番エバー』DBファイルの）データフォルダーを、次の通りに変更しました。" _
            & vbCrLf & vbCrLf & Account.EvrFolder _
            & vbCrLf & vbCrLf & vbCrLf & "次に ［エバーリストア］を実行し、変更したデータフォルダーに バックアップデータを復元させてください。" _
            & vbCrLf & "（最初等で不要な場合は、スルーしてください）" _
            & vbCrLf & vbCrLf & vbCrLf & "データ矛盾を回避するため、一度『顧客番 6.0』を終了します。"
    q0Ttl = "■ データフォルダー設定 ■"
    ' The text says the application will close, but this function only shows the notice and
    ' returns True; the caller does whatever follows.
    n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 30, True)

'<<< 復帰 >>>
    bRet = True
LExit:
    Return bRet
End Function


'***************************************************************
'*  機能　　：新規作成時処理
'*  戻り値　：True    成功
':
'*  備考　　：
'***************************************************************
Public Function bZzc_FilNew() As Boolean
Dim bRet As Boolean : bRet = False

'<<< グループ内のデータ件数チェック >>>
    If FormLauncher.ListWindow.ResultSpread.ActiveSheet.RowCount >= o1Max.nAasRowS Then
        ' The limit applies to the number of rows in the current list sheet, so a group that
        ' already holds o1Max.nAasRowS files cannot grow.
        q0Msg = "1グループ保存数（" _
                & Format(o1Max.nAasRowS, "###,###,##0") _
                & "）をこえるため、これ以上新規作成できません。"
        q0Ttl = "■ 1グループ保存数オーバー ■"
        n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
        ' Reaching the limit counts as handled, not as a failure, so callers continue normally
        ' after the warning.
        bRet = True
        GoTo LExit
    End If

'<<< メッセージ :表示 >>>
    aZzc_Msg(True, "　しばらくお待ちください・・・")

'<<< 新規作成 >>>
    If Not AccessRowExporter.bZzf_New("aax") Then GoTo LExit

'<<< 復帰 >>>
    bRet = True
' Both the success path and the failure path arrive here, so the wait message is always cleared.
LExit:
'<<< メッセージ :消去 >>>
    aZzc_Msg(False, "　しばらくお待ちください・・・")

'<<< 戻る >>>
    Return bRet
End Function


''' <summary>
''' nRowNow selects the row (a row number, or -1, -2 or 0 as described below); nExcPre and nExcNow
''' are group numbers passed to n_Exc with kinds 3 and 2, and zero skips that call. A False result
''' is returned only after the forced-termination notice has been shown.
''' </summary>
Public Function LoadGroupFiles(ByVal nRowNow As Integer,
            Optional ByVal nExcPre As Integer = 0, Optional ByVal nExcNow As Integer = 0) As Boolean
Dim bRet As Boolean : bRet = False
Dim nErr As Integer : nErr = 0
Dim qErr As String : qErr = ""

'<<< メッセージ :表示 >>>
    aZzc_Msg(True, "　しばらくお待ちください・・・")

    Dim zFrmAas1 As ItemLookupForm = FormLauncher.ListWindow
    '<< 一覧＿列幅設定 >>
    aXss_ColWidFil(zFrmAas1.ResultSpread, 2, 85, AccessRowExporter.Local.ClipGroupWidth)
' Reload loop: after an empty load, either the filter is cleared or a file is created, and control
' jumps back here until the sheet has rows or a step fails.
LPreLod:
    '<< データ読込 >>
    If Not AccessRowExporter.LoadData("aas") Then GoTo LExit
    If zFrmAas1.ResultSpread.ActiveSheet.RowCount <= 0 Then
        ' A filter is active when either stored SQL fragment is non-empty; clearing it is tried
        ' before creating a file, so a filtered empty view never causes a new file.
        If (SearchCurrent.Sql & ScheduleCurrent.Sql) <> "" Then
            ' The sheet stays hidden while the filter is cleared and is shown again before the
            ' reload.
            zFrmAas1.ResultSpread.Visible = False
            q0Msg = "現在のグループに （絞り込みによる）顧客ファイルがありませんので、絞り込みを解除します。"
            q0Ttl = "■ 絞り込み解除 ■"
            n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
            ClearFilter(False, "", False)
            zFrmAas1.ResultSpread.Visible = True
        Else
            If Not CreateFileWhenEmpty() Then GoTo LExit
        End If
        GoTo LPreLod
    End If
    '<< 一覧＿列幅設定 >>
    aXss_ColWidFil(zFrmAas1.ResultSpread, 1, 85, AccessRowExporter.Local.ClipGroupWidth)
    '<< 行選択＆フォーカス設定 >>
    Select Case nRowNow
        ' Row numbers here are 1-based: -1 picks the last row, -2 finds the row holding NewIdCopy
        ' and then clears it, and 0 uses the ID in StatusIdLabel.
        Case -1
            ' RowCount is already the 1-based number of the last row, for example 12 rows gives
            ' row 12.
            nRowNow = zFrmAas1.ResultSpread.ActiveSheet.RowCount
        Case -2
            nRowNow = nZzc_AasIdzRow(NewIdCopy)
            ' NewIdCopy is used once; clearing it keeps a later -2 call from selecting the same
            ' row again.
            NewIdCopy = ""
        Case 0
            nRowNow = nZzc_RowIdz(FormLauncher.MainWindow.StatusIdLabel.Text)
            ' When the ID is not found (0), the active row is used instead; ActiveRowIndex is
            ' 0-based, so index 4 becomes row 5.
            If nRowNow = 0 Then nRowNow = FormLauncher.ListWindow.ResultSpread.ActiveSheet.ActiveRowIndex + 1
    End Select
    aXss_SelFoc(zFrmAas1.ResultSpread, 2, nRowNow)
'<< ナビゲーションボタンの再表示 >>
    aZzc_NavDsp()
    ' Only the local reference is dropped; the form itself stays open.
    zFrmAas1 = Nothing
'<< 排他対応＿時２ >>
    If FeatureFlags.Exclude And Account.Kind = "evr" Then
        If nExcPre > 0 Then
LPre:
            ' Any result other than 1 asks whether to retry; answering yes jumps back to LPre with
            ' no retry limit, and declining leaves with bRet False.
            Select Case n_Exc(3, Account.EvrFolder & "kob6x.exc", nExcPre, Nothing, nErr, qErr)
                Case 1
                Case Else      'ファイルエラー
                    q0Msg = "排他管理で、エラーが発生しました。" & vbCrLf & vbCrLf _
                            & "エラー内容(" & nErr.ToString() & ")： " & qErr _
                            & vbCrLf & vbCrLf & "再試行しますか？"
                                q0Ttl = "■ ファイルエラー ■"
                    If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then GoTo LExit
                    GoTo LPre
            End Select
        End If
        If nExcNow > 0 Then
LNow:
            ' Same retry pattern as above, for the group now in use, using kind 2.
            Select Case n_Exc(2, Account.EvrFolder & "kob6x.exc", nExcNow, Nothing, nErr, qErr)
                Case 1
                Case Else      'ファイルエラー
                    q0Msg = "排他管理で、エラーが発生しました。" & vbCrLf & vbCrLf _
                            & "エラー内容(" & nErr.ToString() & ")： " & qErr _
                            & vbCrLf & vbCrLf & "再試行しますか？"
                                q0Ttl = "■ ファイルエラー ■"
                    If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then GoTo LExit
                    GoTo LNow
            End Select
        End If
    End If

'<<< 復帰 >>>
    bRet = True
LExit:
'<<< メッセージ :消去 >>>
    aZzc_Msg(False, "　しばらくお待ちください・・・")
    ' Every failure reaches this notice, including a declined retry and a failed LoadData.
    If Not bRet Then
        q0Msg = "ファイルエラーのため処理できません。" & vbCrLf & vbCrLf _
                & "ファイルの安全のために、一度『顧客番 6.0』を強制終了します。" _
                & vbCrLf & vbCrLf & "少し時間をおいてから、『顧客番 6.0』を再起動してください。"
                    q0Ttl = "■ ファイルエラー ■"
        n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
    End If

'<<< 戻る >>>
    Return bRet
End Function


Public Function LoadHeaderSheet(ByVal bAas As Boolean) As Boolean
Dim bRet As Boolean : bRet = False
Dim nNow As Integer : nNow = 0
Dim nCol As Integer : nCol = 0
Dim qClp As String : qClp = ""

    ' Events are turned off while the sheets are filled and turned back on at the end, on both the
    ' success and failure paths.
    AppHelpers.b0Evt = False         'イベント可否

'<<< メッセージ :表示 >>>
    aZzc_Msg(True, "　しばらくお待ちください・・・")
'<<< 顧客ファイルデータ読込 >>>
    If Not AccessRowExporter.LoadData("aax") Then GoTo LExit
'<<< データ設定 >>>
    With FormLauncher.ListWindow.ResultSpread.ActiveSheet
        ' ActiveRowIndex is 0-based, while the clip helpers here take 1-based rows.
        nNow = .ActiveRowIndex + 1
        '<<データ読込>>
        qClp = qXss_GetClp(FormLauncher.ListWindow.ResultSpread, 2, nNow, 37, nNow, False)
        aXss_SetClp(FormLauncher.HistoryWindow.XssTop1, 1, 1, 36, 1, qClp, False, True)
        '<< 列幅設定 >>
        For nCol = 1 To 36
            ' Source column index nCol (0-based) is mapped to target index nCol-1, matching the
            ' one-column offset of the copy; for example, nCol=1 copies the second list column's
            ' width to the first header column.
            If .Columns(1 + nCol - 1).Visible Then
                Dim nW As Integer : nW = .Columns(1 + nCol - 1).Width
                With FormLauncher.HistoryWindow.XssTop1.ActiveSheet.Columns(nCol - 1)
                    .Width = nW
                    .Visible = True
                End With
            Else
                ' Hidden source columns hide the matching header column, so header visibility
                ' always follows the list.
                FormLauncher.HistoryWindow.XssTop1.ActiveSheet.Columns(nCol - 1).Visible = False
            End If
        Next
    End With
'<<< 復帰 >>>
    bRet = True
LExit:
'<<< メッセージ :消去 >>>
    aZzc_Msg(False, "　しばらくお待ちください・・・")
    If Not bRet Then
        ' The mode switch and message happen only when the caller passes bAas and the current kind
        ' is not already "aas"; otherwise the failure returns False with no message.
        If AaaKind <> "aas" Then
            If bAas Then
                FormLauncher.MainWindow.SetMode("aas")
                q0Msg = "ファイルエラーのため処理できません。" & vbCrLf & vbCrLf _
                        & "安全のために「一覧選択」画面に移ります。"
                q0Ttl = "■ ファイルエラー ■"
                n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
            End If
        End If
    End If
'<<< イベント可否 >>>
    AppHelpers.b0Evt = True      'イベント可否
'<<< 戻る >>>
    Return bRet
End Function


'***************************************************************
'*  機能　　：データがない場合の処理
'*  戻り値　：True    成功
':
'*  備考　　：
'***************************************************************
Public Function CreateFileWhenEmpty() As Boolean
Dim bRet As Boolean : bRet = False

'<<< メッセージ >>>
    q0Msg = "現在のグループに顧客ファイルがありませんので、顧客ファイルを一つ新規作成します。"
    q0Ttl = "■ 顧客ファイル新規作成 ■"
    ' The result is whatever bZzc_FilNew returns, so reaching the group limit still counts as
    ' success here.
    n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
'<<< 処理 >>>
    bRet = bZzc_FilNew()
    Return bRet
End Function


Public Function SelectGroupOnEvr() As Boolean
Dim bRet As Boolean : bRet = False
Dim nErr As Integer : nErr = 0
Dim nGrpNow As Integer : nGrpNow = 0
Dim qErr As String : qErr = ""
Dim o0ExcT As ExcStr

    ' The selection state is reset before the group form opens, so Selected and Enabled reflect
    ' only this choice.
    ResetSelectionState()
    '<<< グループ選択 >>>
    With Selection
        ' The previous group number is kept so it can be passed to LoadGroupFiles as nExcPre after
        ' Account.nGrpNow changes.
        nGrpNow = Account.nGrpNow
        .Selected = nGrpNow
        FormLauncher.ShowFormByKey("selg")
        ' When Enabled is False, no group was chosen; that is treated as success, and nothing
        ' changes.
        If Not .Enabled Then
            bRet = True
            GoTo LExit
        End If
'<<< グループ選択されました >>>
    '<< 排他対応＿時１ >>
        b0Dmy = b_GrpSve(Account.EvrFolder & "kob6x.grp", Account.nGrpNow, FormLauncher.ListWindow.ResultSpread.ActiveSheet.RowCount, 0, "")
        o0ExcT = Nothing
        If FeatureFlags.Exclude Then  '(時１)
            ' The lock is requested for the newly selected group; only 1 continues, and on -1 the
            ' returned o0ExcT supplies the PC name and start date and time.
            Select Case n_Exc(1, Account.EvrFolder & "kob6x.exc", .Selected, o0ExcT, nErr, qErr)
                Case 1
                Case -1      '他の人が使用中
                    q0Msg = "グループ（" & Selection.Selected.ToString() & "）「" & o0GrpA(Selection.Selected).qGrp _
                            & "」は、他のPCで使用されています。" _
                            & vbCrLf & vbCrLf & "◇使用中PC名： " & o0ExcT.qPcNme _
                            & vbCrLf & "◇使用開始日時： " & q_Dte(o0ExcT.nDte, False, 11) & "  " & q_Tme(o0ExcT.nTme) _
                            & vbCrLf & vbCrLf & "※あきらかに おかしい場合は、「初期メニュー」ウインドウの［排他管理全クリア］を実行してください。"
                    q0Ttl = "■ 他PC使用 ■"
                    n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
                    ' Both the in-use case and the error case return True, so the caller sees no
                    ' failure and the current group stays as it was.
                    bRet = True
                    GoTo LExit
                Case Else      'ファイルエラー
                    q0Msg = "排他管理で、エラーが発生しました。" & vbCrLf & vbCrLf _
                            & "エラー内容(" & nErr.ToString() & ")： " & qErr _
                            & vbCrLf & vbCrLf & "エラー内容を確認して、ご対応ください。"
                    q0Ttl = "■ ファイルエラー ■"
                    n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
                    bRet = True
                    GoTo LExit
            End Select
        End If
'<<< グループNo設定 >>>
        Account.nGrpNow = .Selected
        '<<< 一覧 >>>
        Call FormatHeaders(1, Nothing)
        Call FormatHeaders(2, Nothing)
        Call FormatHeaders(3, Nothing)
        ' -1 selects the last row; the old and new group numbers drive the kind 3 and kind 2
        ' exclusive calls in LoadGroupFiles.
        If Not LoadGroupFiles(-1, nGrpNow, Account.nGrpNow) Then GoTo LExit
    End With
'<<< 復帰 >>>
    bRet = True
LExit:
    Return bRet
End Function


Public Function SelectGroupFromSky() As Boolean
Dim bRet As Boolean : bRet = False
Dim nErr As Integer : nErr = 0
Dim nGrpNow As Integer : nGrpNow = 0
Dim nGrpSel As Integer : nGrpSel = 0
Dim qErr As String : qErr = ""
Dim qFilSel As String : qFilSel = ""
Dim qFilNow As String : qFilNow = ""
Dim qSklNow As String : qSklNow = ""
Dim qSklSel As String : qSklSel = ""

'<<< 初期設定 >>>
    bRet = True
    ResetSelectionState()
    With Selection
        .Selected = Account.nGrpNow
        FormLauncher.ShowFormByKey("selg")
        If Not .Enabled Then GoTo LExit
'<<< グループ選択されました >>>
        nGrpNow = Account.nGrpNow
        nGrpSel = .Selected
'<<< 使用中の方へ情報登録 >>>
        '<< 現在のデータをアップロード >>
        aZzc_Msg(True, "　スカイ処理中です。しばらくお待ちください・・・")
        ' Both file names are worked out before Account.nGrpNow is changed, so qFilNow still names
        ' the group being left.
        qFilNow = GetDatabaseFileName(Account.nGrpNow)
        qFilSel = GetDatabaseFileName(nGrpSel)
        qSklNow = Account.SkeletonFolder & qFilNow
        qSklSel = Account.SkeletonFolder & qFilSel
        '<<現グループアップロード>>
        With ServerInfos(Account.SkyNumber)
            ' The current group's file is uploaded before anything about the new group is fetched,
            ' so the server copy is brought up to date first.
            If Not UploadFile(True, Account.SkyNumber, .qFtpDat & Account.SkyAppName & "/", .FtpLogin, .FtpPassword,
                qFilNow, Account.SkeletonFolder, qSklNow, 0, "", nErr, qErr
            ) Then GoTo LExit
        End With
        '<<グループ情報アップロード>>
        b0Dmy = UploadGroupFile(Account.nGrpNow, FormLauncher.ListWindow.ResultSpread.ActiveSheet.RowCount, nErr, qErr)
        '<< 排他ファイルからサービスレコード消去 >>
        With Account
            ' Only result 1 continues to the download.
            Select Case (nSky_Use(1, nGrpSel, 0,
                            .SkyAppName, ServerInfos(1).qUrlAco & .SkyAppName & ".sky", .SkyPcName, .SkyUserCount,
                            nErr, qErr))
                Case 1
                Case 2
                    GoTo LExit
                Case 3
                    GoTo LExit
                Case Else
                    bRet = False
                    GoTo LExit
            End Select
        End With
        '<<選択グループダウンロード>
        With ServerInfos(Account.SkyNumber)
            ' The error fields are cleared so that only this download's nErr decides the outcome;
            ' a failed download with nErr 0 still continues.
            nErr = 0
            qErr = ""
            If Not DownloadFile(.qFtpDat & Account.SkyAppName & "/", .FtpLogin, .FtpPassword,
                                Account.SkeletonFolder, qFilSel, nErr, qErr) Then
                If nErr <> 0 Then GoTo LExit
            End If
        End With
        Account.nGrpNow = nGrpSel     '暫定的に 選択グループを現在のグループ№にする
'<<< データ読込・表示 >>>
        With FormLauncher.ListWindow
        '<< 列幅設定 >>
            aXss_ColWidFil(.ResultSpread, 2, 85, AccessRowExporter.Local.ClipGroupWidth)
        '<< 一覧 >>
            Call FormatHeaders(1, Nothing)
            Call FormatHeaders(2, Nothing)
            Call FormatHeaders(3, Nothing)
            ' Zero for both exclusive arguments skips the n_Exc calls in LoadGroupFiles; if
            ' loading fails, Account.nGrpNow keeps the selected group.
            If Not LoadGroupFiles(-1, 0, 0) Then
                bRet = False
                GoTo LExit
            End If
        End With

    End With   'Selection
'<<< 復帰 >>>
LExit:
'<<< メッセージ >>>
    aZzc_Msg(False, "　しばらくお待ちください・・・")
    Return bRet
End Function


'***************************************************************
'*  機能　　：サイト表示
':      bMsg    :  メッセージ表示
':      qUrl    :  表示するサイトUrl
'*  戻り値　：
':
'*  備考　　：
'***************************************************************
Public Function OpenSite(ByVal bMsg As Boolean, ByVal qUrl As String) As Boolean
Dim bRet As Boolean : bRet = False
    ' With bMsg False, the browser is opened with no confirmation.
    If bMsg Then
        q0Msg = "サイト表示で、既定のブラウザーを起動します。" _
                & vbCrLf & vbCrLf & "起動してよろしいですか？"
        q0Ttl = "■ サイト表示 ■"
        If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then GoTo LExit
    End If
Try
    ' A False result is turned into an exception carrying q0Dmy, so both kinds of failure reach
    ' the same Catch.
    If Not MessageDialog.b_UrlExe(qUrl, "", n0Dmy, q0Dmy) Then Throw New Exception(q0Dmy)
Catch ex As Exception
    ' In a Catch block, VB sets Err from the caught exception, so Number and Description describe
    ' it.
    With Err()
        '<< メッセージ作成 >>
        q0Msg = "ブラウザー起動中にエラーがありました。" & vbCrLf & vbCrLf _
                    & "エラー内容(" & .Number.ToString() & ")： " & .Description _
                    & vbCrLf & vbCrLf & "インターネット接続環境等をご確認ください。"
        q0Ttl = "■ ブラウザー起動エラー ■"
        n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
    End With
End Try
    ' A browser error still returns True; only declining the confirmation returns False.
    bRet = True
LExit:
    Return bRet
End Function


'***************************************************************
'*  機能　　：サーバー一括送信 月数取得・加算
':      nKnd     : 1ダウンロード＆加算チェック
'              : 2アップロードのみ
'              : その他 ダウンロードのみ
':      nNumAdd    :  加算数
':      nRetNum    :  返却値： 当月数（現在数）
':      nRetLmt    :  返却値： 上限数
':      nRetErr   :  返却値： エラー番号
':      qRetErr   :  返却値： エラーメッセージ
'*  戻り値　：
':
'*  備考　　：
'***************************************************************
Public Function SyncMailQuota(ByVal nKnd As Integer, ByVal nNumAdd As Integer,
        ByRef nRetNum As Integer, ByRef nRetLmt As Integer, Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") As Boolean
Dim bRet As Boolean : bRet = False
Dim i As Integer

'<<< 上限数 >>>
    For i = 2 To 4
        If b_XsvPayExi(q0XsvPayA(i)) Then
            nRetLmt = n_Cchg(q0XsvPaySubA(i))
            Exit For
        End If
    Next i

    ' A limit of zero stops all kinds of call and returns False.
    If nRetLmt = 0 Then
        q0Msg = "ご契約の 弊社サーバー一括送信 で、メール数不正がありました。" _
            & vbCrLf & vbCrLf & "危険回避のため、送信を停止いたします。"
        q0Ttl = "■ 弊社サーバー一括送信 ■"
        n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 120, True)
        GoTo LExit
    End If
'<<< 次月分 >>>
    With ServerInfos(Account.SkyNumber)
        Select Case nKnd
            Case 1      'ダウンロード＆加算チェック
                If Not DownloadMlyCount(.qFtpDat & Account.SkyAppName & "/", .FtpLogin, .FtpPassword,
                    Account.qFolTmp, "kob6x.mly", True, "", nRetNum, nRetErr, qRetErr
                ) Then GoTo LExit
                ' The downloaded nRetNum and nNumAdd are checked against nRetLmt by bSky_MlyAdd,
                ' and a False result stops with False.
                If Not bSky_MlyAdd(nRetLmt, nRetNum, nNumAdd) Then GoTo LExit
            Case 2      'アップロードのみ
                ' The uploaded count is nRetNum as passed in plus nNumAdd; for example, 120 plus
                ' 30 uploads 150, so nRetNum must already hold the current count.
                If Not UploadMlyCount(.qFtpDat & Account.SkyAppName & "/", .FtpLogin, .FtpPassword,
                    Account.qFolTmp, "kob6x.mly", q_Dte(-1, False, 11),
                    (nRetNum + nNumAdd), nRetErr, qRetErr
                ) Then GoTo LExit
            Case Else       'ダウンロードのみ
                ' The download result is ignored, so this kind returns True even when nRetNum was
                ' not updated.
                b0Dmy = DownloadMlyCount(.qFtpDat & Account.SkyAppName & "/", .FtpLogin, .FtpPassword,
                                            Account.qFolTmp, "kob6x.mly", True, "", nRetNum, nRetErr, qRetErr)
        End Select
    End With
    bRet = True
LExit:
    Return bRet
End Function


'***************************************************************
'*  機能　　：スカイのメンテナンス確認
':      bEnd    := True  終了時実行
':                False 開始時実行
'*  戻り値　：
':
'*  備考　　：
'***************************************************************
Public Function RunSkyMaintenanceFirst(Optional ByVal bEnd As Boolean = True) As Boolean
Dim bRet As Boolean : bRet = False
Try
    With ServerInfos(1)
        ' Success means CheckMaintenance returned 0; any other value or an exception gives False.
        bRet = (CheckMaintenance(.qFtpRot, .FtpLogin, .FtpPassword, bEnd, 0, "") = 0)
    End With
Catch ex As Exception
    With Err()
        q0Msg = "スカイエラーです。" _
            & vbCrLf & vbCrLf & "　＜ご不便をおかけして申し訳ございません＞" _
            & vbCrLf & vbCrLf & "エラー内容(" & .Number.ToString() & ")： " & .Description
        q0Ttl = "■ スカイエラー ■"
        n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
    End With
End Try
    Return bRet
End Function

Public Function RunSkyMaintenanceMail() As Boolean
Dim bRet As Boolean : bRet = False
    With ServerInfos(1)
        ' Results 1 and 2 mark the flow as ended and close the main window, returning False; every
        ' other result returns True.
        Select Case CheckMaintenance(.qFtpRot, .FtpLogin, .FtpPassword, True, 0, "")
            Case 1, 2       '終了
                FlowState = "end"
                FormLauncher.MainWindow.Close()
                GoTo LExit
        End Select
    End With
    bRet = True
LExit:
    Return bRet
End Function

Public Function VerifySkyPassword(ByVal qClpFst As String, ByVal qApnInp As String) As Boolean
Dim bRet As Boolean : bRet = False
Dim qChk As String : qChk = ""
Dim qPwd As String : qPwd = ""

    ' The expected password is read from qClpFst through q_GetInClp before the prompt is shown.
    qPwd = q_GetInClp(qClpFst, 1, 8)
    q0Msg = "スカイパスワードを入力してください。"
    q0Ttl = "■ スカイパスワード入力 ■"
    ' An empty entry counts as a cancel and returns False without the mismatch message.
    qChk = PasswordForm2.q_Pwd(q0Msg, q0Ttl, False) : If qChk = "" Then GoTo LExit
    ' The match must be exact; any difference shows the mismatch message and returns False.
    bRet = (qChk = qPwd)
    If bRet = False Then
        q0Msg = "スカイパスワードが異なります。"
        q0Ttl = "■ スカイパスワード不合致 ■"
        n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
    End If

LExit:
    Return bRet
End Function


'***************************************************************
'*  機能　　：クラスファイル全体をアップロード
':      nRetErr   : エラー番号
':      qRetErr   : エラーメッセージ
'*  戻り値　：
':
'*  備考　　：
'***************************************************************
Public Function UploadClassFile(Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") As Boolean
Dim bRet As Boolean : bRet = False
Dim nErr As Integer : nErr = 0

    With ServerInfos(Account.SkyNumber)
        ' On failure, Exit Function returns the function's default value False, and the error
        ' details come back through the ByRef arguments.
        If Not UploadClassList(.qFtpDat & Account.SkyAppName & "/", .FtpLogin, .FtpPassword,
                             Account.SkeletonFolder, "kob6x.cla",
                            nRetErr, qRetErr) Then Exit Function
    End With

    bRet = True
    Return bRet
End Function


'***************************************************************
'*  機能　　：グループのアップロード
':      nGrp    := アップロードするグループ 
':      nFilS   := データファイル保存数  
':      nRetErr   : エラー番号
':      qRetErr   : エラーメッセージ
'*  戻り値　：
':
'*  備考　　：
'***************************************************************
Public Function UploadGroupFile(ByVal nGrp As Integer, ByVal nFilS As Integer,
                            Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") As Boolean
Dim bRet As Boolean : bRet = False
Dim o0GrpT As GrpStr : o0GrpT = Nothing

'<<< アップロードするグループ情報 >>>
    o0GrpT.nCla = o0GrpA(nGrp).nCla
    o0GrpT.qCla = o0GrpA(nGrp).qCla
    o0GrpT.qGrp = o0GrpA(nGrp).qGrp
    o0GrpT.nFilS = nFilS
    o0GrpT.qExt = o0GrpA(nGrp).qExt

    '<<< グループファイル全体をアップロード >>>
    With ServerInfos(Account.SkyNumber)
        ' On failure, Exit Function returns False and leaves nRetErr and qRetErr as set by
        ' UploadGroupList.
        If Not UploadGroupList(.qFtpDat & Account.SkyAppName & "/", .FtpLogin, .FtpPassword,
                             Account.SkeletonFolder, "kob6x.grp",
                             nGrp, o0GrpT,
                             nRetErr, qRetErr) Then Exit Function
    End With

    bRet = True
    Return bRet
End Function


'***************************************************************
'*  機能　　：ZIPファイル容量を計算する
':      qFilZipA   := 圧縮ファイル・パスが格納されている配列
'*  戻り値　：容量（バイト)
':
'*  備考　　：
'***************************************************************
Public Function mZzc_DatCapacity(ByVal qFilZipA() As String) As Long
Dim nRet As Long : nRet = 0
Dim i As Integer : i = 0
    ' The loop runs from 0 to o1Max.GroupLimit inclusive and reads qFilZipA(1+i), so the array
    ' must have entries 1 to GroupLimit+1; for example, GroupLimit 2 sums entries 1, 2 and 3.
    For i = 0 To o1Max.GroupLimit
        Try
            Dim filinfo As FileInfo = New FileInfo(qFilZipA(1 + i))
            nRet += filinfo.Length
        Catch ex As Exception
            ' A missing file or an index out of range makes the whole total 0, not a partial sum.
            nRet = 0
            Exit For
        End Try
    Next
 
    Return nRet
End Function


'***************************************************************
'*  機能　　：入力済みの最終行を取得する
'*  戻り値　：行番号（なければ 0）
':
'*  備考　　：
'***************************************************************
Public Function nZzc_AahExiRowS() As Integer
Dim nRow As Integer = 0
Dim i As Integer = 0

    With FormLauncher.HistoryWindow.XssAah1.ActiveSheet
        ' Rows are scanned from the bottom up, and the first row with any value in columns 0 to 7
        ' gives its 1-based number; if none is found, the result stays 0.
        For i = .RowCount To 1 Step -1
            ' An exception while reading one row is swallowed, and the scan moves on to the row
            ' above.
            Try
                If .GetValue(i - 1, 0) <> False Then nRow = i : Exit For
                If .GetValue(i - 1, 1) <> Nothing Then nRow = i : Exit For
                If .GetValue(i - 1, 2) <> "" Then nRow = i : Exit For
                If .GetValue(i - 1, 3) <> "" Then nRow = i : Exit For
                If .GetValue(i - 1, 4) <> "" Then nRow = i : Exit For
                If .GetValue(i - 1, 5) <> "" Then nRow = i : Exit For
                If .GetValue(i - 1, 6) <> 0 Then nRow = i : Exit For
                If .GetValue(i - 1, 7) <> 0 Then nRow = i : Exit For
            Catch ex As Exception
            End Try
        Next
    End With
    Return nRow
End Function


'***************************************************************
'*  機能　　：行数取得
'*  戻り値　：
':
'*  備考　　：
'***************************************************************
Public Function nZzc_AasIdzRow(ByVal qIdz As String) As Integer
Dim nRet As Integer = 0
Dim i As Integer = 0

    With FormLauncher.ListWindow.ResultSpread.ActiveSheet
        For i = 1 To .RowCount
            ' Column index 84 holds the ID; the first matching row is returned 1-based, and 0
            ' means no match, which LoadGroupFiles handles for the -2 and 0 cases.
            If .GetValue(i - 1, 84) = qIdz Then
                nRet = i
                Exit For
            End If
        Next
    End With
    Return nRet
End Function


End Module
