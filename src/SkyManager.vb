Module SkyManager
    'sky   Module       z0Sky...
    '                       定数
    Public Const z0SkiColS As Integer = 12
    ''' <summary>
    ''' Number of tab-separated columns stored per PC line; nSky_Use rebuilds a PC line from exactly
    ''' this many columns with its literal 1 To 7 loop.
    ''' </summary>
    Public Const z0SkjColS As Integer = 7
    ''' <summary>
    ''' bSky_UplLog names its uploaded log with this extension, and bSky_DelLog deletes every local
    ''' file ending in it.
    ''' </summary>
    Public Const z0SkyExtLog As String = ".log"
    Public Const MlyExtension As String = ".mly"
    Public Const z0SkyExtPng As String = ".png"
    ''' <summary>
    ''' UploadSkyId builds the record file name as the application code followed by this extension.
    ''' </summary>
    Public Const SkyExtension As String = ".sky"
    Public Const ExtFolderName As String = "ext"
    Public Const z0SkyFolImg As String = "img"
    Public Const z0SkyFolPdf As String = "pdf"
    ''' <summary>
    ''' Prefix of the image names built by qSky_ImxPng, which also appends z0SkyExtPng.
    ''' </summary>
    Public Const ImxHeader As String = "imx"
    ''' <summary>
    ''' Inclusive bounds for the expiry column when bSky_Get is asked to check it; the column is
    ''' compared as a plain integer, so these two values themselves pass and 21001232 fails.
    ''' </summary>
    Public Const MinValidDate As Integer = 19910101
    Public Const MaxValidDate As Integer = 21001231
    Public Const InitialPassword As String = "<INITIAL_PASSWORD>"
    Public Const z0SkyPwdLenMax As Integer = 32
    Public Const z0SkyPwdLenMin As Integer = 6
    Public Const AdminCodeFirst As String = "<ADMIN_CODE_1>"
    Public Const AdminCodeSecond As String = "<ADMIN_CODE_2>"
    ''' <summary>
    ''' CheckMaintenance looks for these two names in the text it gets from the server; the group
    ''' marker is tested first, so if both appear the result is maintenance (1), not server fault
    ''' (2).
    ''' </summary>
    Public Const MaintenanceGroupFile As String = "mntg.ctx"
    Public Const MaintenanceServerFile As String = "mnts.ctx"
    ''' <summary>
    ''' qSky_ImxPng keeps only four digits of the row number, so 9999 is the largest row that still
    ''' gets its own file name.
    ''' </summary>
    Public Const MaxImxRows As Integer = 9999

    'sky   Module       z0Ski..
    '                       定数（Sky from Kob）
    '                           リスト列 ※サーバー側・Dim と 順序が異なるので注意
    Public Const z0SkiColApn As Integer = 1     'アプリ名
    Public Const z0SkiColLmt As Integer = 2     '有効期限（php側）
    Public Const z0SkiColEdi As Integer = 3     'Ediエディション
    Public Const z0SkiColUsrS As Integer = 4    'ユーザー数
    Public Const z0SkiColUsrN As Integer = 5    'ユーザー名
    ''' <summary>
    ''' nSky_Use refuses to go on when this header column is exactly "1", and UpdateSkyInfo
    ''' overwrites it with the maintenance kind it is given.
    ''' </summary>
    Public Const z0SkiColMnt As Integer = 6     'メンテナンス中
    Public Const z0SkiColMal As Integer = 7     'メールアドレス
    Public Const z0SkiColPwd As Integer = 8     'パスワード
    Public Const z0SkiColNbr As Integer = 9     '登録番号
    ''' <summary>
    ''' bSky_Get returns this column as qRetSrv; the password column before it is never handed out
    ''' by bSky_Get.
    ''' </summary>
    Public Const z0SkiColSrv As Integer = 10
    ''' <summary>
    ''' Besides naming column 11, the value 11 doubles as a mode number: nSky_Use treats nKndUse =
    ''' z0SkiColExt1 as check-only, and the constant is also passed as the last argument of q_Dte.
    ''' </summary>
    Public Const z0SkiColExt1 As Integer = 11
    Public Const z0SkiColExt2 As Integer = 12

    'sky   Module       z0Skj..
    '                       定数（Sky from Kob）
    '                           リストPC列
    Public Const z0SkjColAlw As Integer = 1
    Public Const z0SkjColMmo As Integer = 2
    ''' <summary>
    ''' nSky_Use writes "1" or "0" here and counts another PC as holding a group only when this
    ''' column is exactly "1".
    ''' </summary>
    Public Const z0SkjColUse As Integer = 3     '使用中
    Public Const z0SkjColGrp As Integer = 4     '稼働グループ
    Public Const z0SkjColGrx As Integer = 5     '稼働グループ予備
    ''' <summary>
    ''' nSky_Use stamps this column with the current date and time each time it rewrites the
    ''' caller's PC line.
    ''' </summary>
    Public Const GroupColumnDate As Integer = 6     '使用日時
    Public Const z0SkjColExt As Integer = 7     '予備
    ''' <summary>
    ''' These three are numbered after the seven stored PC columns, so they never index a field of a
    ''' stored PC line.
    ''' </summary>
    Public Const z0SkjColBtnA As Integer = 8
    Public Const z0SkjColBtnD As Integer = 9
    Public Const GroupColumnButtonRefresh As Integer = 10

    'sky   Module       o0Sky...
    '                       オブジェクト
    Public Structure ImxStr
        Public qPng As String
        Public Name As String
    End Structure

    ''' <summary>
    ''' Typed form of the header line, with one field per z0SkiCol column in the same order, plus
    ''' the PC lines in GroupEntries.
    ''' </summary>
    Public Structure SkiStr
        Public AppCode As String      'アプリ名
        Public LimitDate As Integer      '有効期限
        Public Edition As String       'Ed1エディション
        Public UserSlots As Integer     'ユーザー数
        Public UserName As String       'ユーザー名
        Public MaintenanceFlag As Integer      'メンテナンス中
        Public MailAddress As String       'メールアドレス
        Public Password As String       'パスワード
        Public Number As Integer      '登録番号
        Public ServerName As String
        Public Extra1 As String
        Public Extra2 As String
        Public GroupEntries() As SkjStr    'スカイ許可PC別
    End Structure

    Public Structure SkjStr      'スカイ許可PC別
        Public PcName As String       'PC名 ※スカイ 許可PC別情報用
        Public Memo As String       'メモ 通常ユーザー未設定
        Public nUse As Integer      '使用中
        Public GroupNumber As Integer      '稼働グループ
        Public nGrpTmp As Integer   '稼働グループ一時 ※管理処理等 により一時的に使用しているグループ
        Public UpdateDate As String       '更新日時
        Public Extra As String       '予備
    End Structure

    ''' <summary>
    ''' Filled only by aSky_SkzSet and read by SendNoticeMail, so aSky_SkzSet has to run before any
    ''' notice mail is sent.
    ''' </summary>
    Public MailSettings As SkzStr
    Public Structure SkzStr
        Public qAppNme As String
        Public AppCode As String
        Public SkyMailAddress As String
        Public UserSlots As Integer
        Public ClipFirst As String
        Public ClipSecond As String
        Public qClpLog As String
        Public PcName As String
        Public qAdrFrom As String
        Public qNmeFrom As String
        Public SmtpServer As String
        Public SmtpPort As String
        Public CreatorUser As String
        Public CreatorPassword As String
    End Structure

    ''' <summary>
    ''' Only element 1 is read here, by bSky_UplLog and UploadSkyId for the FTP folder and login.
    ''' The array must therefore be sized and element 1 filled before those calls.
    ''' </summary>
    Public ServerInfos() As SkyStr
    Public Structure SkyStr
        Public qFtpRot As String    'ftp web
        Public qFtpAco As String
        Public qFtpLog As String
        Public qFtpTpl As String
        Public qUrlAco As String
        Public qFolTmp As String

        Public HeaderFile As String
        Public nFilNewS As Integer
        Public qFilNewA() As String
        Public nFtpDatS As Integer
        Public qFtpDat As String
        Public FtpLogin As String
        Public FtpPassword As String
    End Structure

    ''' <summary>
    ''' Opens the form modally with a wait cursor and disposes it once the dialog closes; the call
    ''' blocks until then.
    ''' </summary>
    Public Sub ShowStatusForm()
        Dim Skpx As New SkyStatusForm
        With Skpx
            .Cursor = Cursors.WaitCursor
            .ShowDialog()
            .Dispose()
        End With
        Skpx = Nothing

    End Sub

    ''' <summary>
    ''' Admits the admin form only after a password prompt. An empty entry returns silently. An
    ''' entry matching neither accepted code shows an error, waits through a_Sleep(3) and returns.
    ''' Either accepted code opens the form modally and disposes it afterwards.
    ''' </summary>
    Public Sub ShowAdminForm()


        Dim qPwd As String = ""
        q0Ttl = "■ スカイ管理 ■"
        q0Msg = vbCrLf & "次のシステムパスワードを入力してください。"
        qPwd = InputBoxForm.q_InpBox(q0Ttl, "システムパスワード", "", False, q0Msg, 60)

        ' The empty check sits inside the mismatch branch, so cancelling the prompt never shows
        ' the error dialog.
        If qPwd <> AdminCodeSecond AndAlso qPwd <> "<MASTER_CODE>" Then

            If qPwd = "" Then
                Exit Sub
            Else
                q0Msg = "パスワードが違います。"
                q0Ttl = "■ スカイ管理 ■"
                n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
                Call a_Sleep(3)
                Exit Sub
            End If
        End If

        Dim Skxx As New SkyAdminForm
        With Skxx
            .Cursor = Cursors.WaitCursor
            .ShowDialog()
            .Dispose()
        End With
        Skxx = Nothing

    End Sub

    ''' <summary>
    ''' Same modal open-then-dispose sequence as ShowStatusForm, for the view form.
    ''' </summary>
    Public Sub ShowInfoForm()

        Dim Skzx As New SkyViewForm
        With Skzx
            .Cursor = Cursors.WaitCursor
            .ShowDialog()
            .Dispose()
        End With
        Skzx = Nothing

    End Sub

    ''' <summary>
    ''' Copies every argument into MailSettings field by field. Nothing is validated, so an empty
    ''' SMTP server or port only shows up when SendNoticeMail calls b_MailSend.
    ''' </summary>
    Public Sub aSky_SkzSet(ByVal qAppNme As String,
                           ByVal qApn As String,
                           ByVal qSkyMal As String,
                           ByVal nUsrS As Integer, _
                           ByVal qClpFst As String,
                           ByVal qClpSnd As String,
                           ByVal qClpLog As String,
                           ByVal qSkyPc As String,
                           ByVal qAdrFrom As String,
                           ByVal qNmeFrom As String,
                           ByVal qSvrSmtp As String,
                           ByVal qSvrPrt As String,
                           ByVal qCreUsr As String,
                           ByVal qCrePwd As String)

        With MailSettings
            .qAppNme = qAppNme
            .AppCode = qApn
            .SkyMailAddress = qSkyMal
            .UserSlots = nUsrS
            .ClipFirst = qClpFst
            .ClipSecond = qClpSnd
            .qClpLog = qClpLog
            .PcName = qSkyPc
            .qAdrFrom = qAdrFrom
            .qNmeFrom = qNmeFrom
            .SmtpServer = qSvrSmtp
            .SmtpPort = qSvrPrt
            .CreatorUser = qCreUsr
            .CreatorPassword = qCrePwd
        End With

    End Sub

    ''' <summary>
    ''' Walks the PC lines in qClpSnd (the form bSky_Get returns in qRetClpSnd) and returns True at
    ''' the first line whose first column, trimmed, equals qSkyPc exactly. qSkyPc itself is not
    ''' trimmed. Empty text or no match gives False.
    ''' </summary>
    Public Function IsPcAllowed(ByRef qClpSnd As String, _
                           ByRef qSkyPc As String) As Boolean
        'qSkyPc がスカイ許可かを返す

        Dim bRet As Boolean = False
        Dim nCol, nCol_, nRow, nAryRow As Integer
        Dim qAryCol(0), qAryRow(0) As String

        Call a_ClpAryRow(qClpSnd, nAryRow, qAryRow)
        For nRow = 1 To nAryRow
            Call a_ClpAryCol(qAryRow(nRow), nCol_, qAryCol)
            ' Lines that a_ClpAryCol reports as -1 are skipped rather than ending the search.
            If nCol_ = -1 Then
                Continue For
            End If

            ' A line without a first column throws here and is ignored, so one bad line cannot
            ' stop the scan.
            Try
                If qAryCol(1).Trim = qSkyPc Then
                    bRet = True
                    Exit For
                End If

            Catch ex As Exception
            End Try

        Next

        Return bRet

    End Function

    ''' <summary>
    ''' Deletes the PNG from the FTP image folder first, repeating while the user chooses retry, and
    ''' only then removes the local copy in qFolDwl. The local delete result is ignored, so True
    ''' means the server copy was deleted.
    ''' </summary>
    Public Function bSky_DelImx(ByVal qFtpImg As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, ByVal qFolDwl As String, _
                                      ByVal qFilPng As String, _
                           Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean
        'スカイ imxpng 削除

        Dim bRet As Boolean = False

REL_WebFtp:
        If Not b_WebFtpFilDel(qFtpImg, qFtpLgi, qFtpPwd, qFilPng, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_WebFtp
        End If

        b0Dmy = b_FilDel(qFolDwl & qFilPng, nRetErr, qRetErr)


        bRet = True
ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' Deletes every file matching "*" plus the log extension in qFol in one b_FilDelWil call, with
    ''' no retry prompt; that call's result becomes the return value.
    ''' </summary>
    Public Function bSky_DelLog(ByVal qFol As String, _
                           Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean
        '--   スカイ Log 削除

        Dim bRet As Boolean = False
        Dim qFilWil As String = "*" & z0SkyExtLog

        If Not b_FilDelWil(qFol, qFilWil, nRetErr, qRetErr) Then
        Else
            bRet = True
        End If

ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' With bSetDef, q0ClaA is first reset to 101 slots with placeholder names in 1 to 99, so
    ''' entries the file does not supply still read as not fetched. The file is then downloaded and
    ''' read with separate retry loops, and line n overwrites q0ClaA(n). Without bSetDef the
    ''' existing array is kept and must already be large enough for every line of the file.
    ''' </summary>
    Public Function DownloadClassList(ByVal qFtpDat As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, ByVal qFolDwl As String, ByVal qFilCla As String, _
                           ByVal bSetDef As Boolean, _
                           Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean

        'スカイ Cla ダウンロード

        Dim bRet As Boolean = False
        Dim nCol, nRow, nCla As Integer
        Dim qClp As String = ""
        Dim qAryRow(0) As String

        If bSetDef Then
            ReDim q0ClaA(100)
            For nRow = 1 To 99
                q0ClaA(nRow) = "＜クラス" & nRow.ToString & "未取得＞"
            Next
        End If

' Retry pattern used throughout the module: on failure b_ErrRetry shows the error; if the user
' retries, control jumps back to the label, and if the user declines it jumps to ERR_Sub with bRet
' still False.
REL_WebFtp:
        If Not b_WebFtpDwl(qFtpDat, qFtpLgi, qFtpPwd, qFolDwl, qFilCla, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_WebFtp
        End If

REL_FilDio:
        If Not b_FilDioI(qFolDwl & qFilCla, qClp, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "データエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_FilDio
        End If

        ' File lines map one-to-one onto slots starting at 1; a file with fewer lines leaves the
        ' later slots as they were.
        Call a_ClpAryRow(qClp, nCla, qAryRow)
        For nRow = 1 To nCla
            q0ClaA(nRow) = qAryRow(nRow)
        Next

        bRet = True
ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' Fetches qFilDwl from the FTP folder qFtpDat into qFolDwl, repeating while the user retries;
    ''' the file is not opened or read here.
    ''' </summary>
    Public Function DownloadFile(ByVal qFtpDat As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, ByVal qFolDwl As String, ByVal qFilDwl As String, _
                           Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean
        'スカイ File ダウンロード

        Dim bRet As Boolean = False

REL_WebFtp:
        If Not b_WebFtpDwl(qFtpDat, qFtpLgi, qFtpPwd, qFolDwl, qFilDwl, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_WebFtp
        End If

        bRet = True
ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' Same download-then-read sequence as DownloadClassList, but each line is split into up to
    ''' five tab columns that fill o0GrpA(n) for line n. With bSetDef the array is reset to 1001
    ''' slots with placeholder group names in 1 to 999. Without it, o0GrpA must already be large
    ''' enough for every line of the file.
    ''' </summary>
    Public Function DownloadGroupList(ByVal qFtpDat As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, ByVal qFolDwl As String, ByVal qFilGrp As String, _
                           ByVal bSetDef As Boolean, _
                           Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean

        'スカイ Grp ダウンロード

        Dim bRet, bClpIni As Boolean
        Dim nCol, nRow, nFilS, nAryRow As Integer
        Dim qClp As String = ""
        Dim qAryCol(0), qAryRow(0) As String

        bClpIni = False
        If bSetDef Then
            ReDim o0GrpA(1000)
            For nRow = 1 To 999
                With o0GrpA(nRow)
                    .nCla = 0
                    .qCla = ""
                    .qGrp = "＜グループ" & nRow.ToString & "未取得＞"
                    .nFilS = 0
                    .qExt = ""
                End With
            Next
        End If

REL_WebFtp:
        If Not b_WebFtpDwl(qFtpDat, qFtpLgi, qFtpPwd, qFolDwl, qFilGrp, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_WebFtp
        End If

REL_FilDio:
        If Not b_FilDioI(qFolDwl & qFilGrp, qClp, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "データエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_FilDio
        End If

        ' Column 1 and column 3 of each line are captured into q0ClpGrpCla and q0ClpGrpNme only
        ' when the name text is empty on entry. Later downloads leave both texts alone, and
        ' UploadGroupList reads them back line by line.
        If q0ClpGrpNme = "" Then
            bClpIni = True
        End If
        Call a_ClpAryRow(qClp, nAryRow, qAryRow)
        For nRow = 1 To nAryRow
            Call a_ClpAryCol(qAryRow(nRow), nCol, qAryCol)

            If bClpIni Then
                ' A missing column still appends a blank line, so line n of each captured text
                ' keeps matching group n. For example, a line with only two columns adds its class
                ' but an empty name line.
                If nCol >= 1 Then
                    q0ClpGrpCla = q0ClpGrpCla & qAryCol(1) & vbCrLf
                Else
                    q0ClpGrpCla = q0ClpGrpCla & vbCrLf
                End If

                If nCol >= 3 Then
                    q0ClpGrpNme = q0ClpGrpNme & qAryCol(3) & vbCrLf
                Else
                    q0ClpGrpNme = q0ClpGrpNme & vbCrLf
                End If

            End If

            With o0GrpA(nRow)
                ' nFilS is reused as the column counter. Only columns 1 to 5 are stored and
                ' further columns are ignored; a short line leaves the remaining fields with their
                ' earlier values.
                For nFilS = 1 To nCol
                    Select Case nFilS
                        Case 1
                            .nCla = n_Cchg(qAryCol(nFilS))
                        Case 2
                            .qCla = qAryCol(nFilS)
                        Case 3
                            .qGrp = qAryCol(nFilS)
                        Case 4
                            .nFilS = n_Cchg(qAryCol(nFilS))
                        Case 5
                            .qExt = qAryCol(nFilS)
                    End Select
                Next
            End With
        Next

        bRet = True
ERR_Sub:

        Return bRet

    End Function

    Public Function DownloadMessage(ByVal qFtpDat As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, ByVal qFolDwl As String, ByVal qFilMes As String, _
                           ByRef qRetMes As String, _
                           Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean
        'スカイ Mes ダウンロード

        Dim bRet As Boolean = False

REL_WebFtp:
        If Not b_WebFtpDwl(qFtpDat, qFtpLgi, qFtpPwd, qFolDwl, qFilMes, nRetErr, qRetErr) Then
            ' Download failure code 5 is taken to mean that no message exists yet. In that case a
            ' guidance text asking the user to create and save one is returned with True, and no
            ' retry prompt is shown.
            If nRetErr = 5 Then

                qRetMes = "スカイ伝言を探しましたが、見つかりませんでした。" & vbCrLf & _
                            "問題ない場合、［編集］ボタンをクリックして" & _
                            " スカイ伝言を作成し、［保存］してください。" & vbCrLf & _
                            "（この文章は" & _
                            " 削除してください）"

                bRet = True
                GoTo ERR_Sub
            End If

            If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                GoTo ERR_Sub
            End If

            GoTo REL_WebFtp
        End If

REL_FilDio:
        If Not b_FilDioI(qFolDwl & qFilMes, qRetMes, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "データエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_FilDio
        End If

        bRet = True
ERR_Sub:

        Return bRet

    End Function

    Public Function DownloadMlyCount(ByVal qFtpDat As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, ByVal qFolDwl As String, ByVal qFilMly As String, _
                           ByVal bDelFil As Boolean, _
                           ByRef qRetDte As String, ByRef nRetNum As Integer, _
                           Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                    As Boolean
        'スカイ 一括送信確認メールアドレスリスト ダウンロード

        Dim bRet As Boolean = False
        Dim nCol As Integer = 0
        Dim qFilFul As String = ""
        Dim qDteNow As String = q_Dte(-1, False, z0SkiColExt1)
        Dim qAryRow(0) As String

REL_WebFtp:
        If Not b_WebFtpDwl(qFtpDat, qFtpLgi, qFtpPwd, qFolDwl, qFilMly, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_WebFtp
        End If

REL_FilTxt:
        qFilFul = q_AddYen(qFolDwl) & qFilMly
        If Not b_FilTxtIA(qFilFul, nCol, qAryRow, nRetErr, qRetErr) Then
            q0Msg = "ファイルエラーです。" & vbCrLf & vbCrLf & _
                "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf & _
                "エラー内容(" & nRetErr.ToString & ")： " & qRetErr
            q0Ttl = "■ ファイルエラー ■"
            n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
            GoTo ERR_Sub
        End If

        If nCol >= 2 Then
            qRetDte = qAryRow(1)
            nRetNum = n_Cchg(qAryRow(2))

            If qRetDte < qDteNow Then
                nRetNum = 0
            End If
        End If

        ' The local file is deleted only after a successful read, and the outcome of the delete is
        ' ignored.
        If bDelFil Then
            b0Dmy = b_FilDel(qFilFul, 0, "")
        End If

        bRet = True
ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' Fetches the record with b_WebHttpGet mode 1, decrypts it with q_PwdDec mode 2 and splits it.
    ''' Each failure sets its own nRetErr: -1 empty or page-not-found response, -2 decryption
    ''' failure, -3 no PC line, -4 unusable header, -5 expiry out of range (only with bLmtChk), -6 a
    ''' missing column. On success the header fields come back through the ByRef outputs.
    ''' </summary>
    Public Function bSky_Get(ByVal qSkyFil As String, _
                             ByVal bLmtChk As Boolean, _
                             ByRef qRetClpFst As String, _
                             ByRef qRetClpSnd As String, _
                             ByRef nRetDteLmt As Integer, _
                             ByRef qRetEdi As String, _
                             ByRef nRetUsrS As Integer, _
                             ByRef qRetUsrNme As String, _
                             ByRef bRetMnt As Boolean, _
                             ByRef qRetMal As String, _
                             ByRef nRetNbr As Integer, _
                             ByRef qRetSrv As String, _
                             Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
        As Boolean

        'スカイファイル取得

        Dim bRet, bPwd As Boolean
        Dim nErr, nCol, nRes, nRow, nAryRow As Integer
        Dim qRes, qPwd As String
        Dim qAryCol(0), qAryRow(0) As String

        bRet = False
        ' At this point qPwd holds the still-encrypted record text.
        If Not b_WebHttpGet(1, qSkyFil, qPwd, nRetErr, qRetErr) Then
            GoTo ERR_Sub
        End If

        If qPwd.TrimEnd = "" Or InStr(qPwd, "ページが見つかりません！") > 0 Then
            nRetErr = -1
            qRetErr = "製品番号不正です。"
            GoTo ERR_Sub
        End If

        ' A True flag from q_PwdDec is treated as failure.
        qRes = q_PwdDec(2, qPwd, bPwd)
        If bPwd Then
            nRetErr = -2
            qRetErr = "データ処理エラーです。"
            GoTo ERR_Sub
        End If

        Call a_ClpAryRow(qRes, nAryRow, qAryRow)

        ' At least two lines are needed, the header and one PC line; a record holding only the
        ' header fails with -3.
        If nAryRow <= 1 Then
            nRetErr = -3
            qRetErr = "スカイ情報がありません。"
            GoTo ERR_Sub
        End If

        Call a_ClpAryCol(qAryRow(1), nCol, qAryCol)
        If nCol = -1 Then
            nRetErr = -4
            qRetErr = "ファイルエラーです。"
            GoTo ERR_Sub
        End If

        If bLmtChk Then
            ' Column 2 goes through n_Cchg and is range-checked as an integer against MinValidDate
            ' and MaxValidDate.
            nRes = n_Cchg(qAryCol(2))
            If nRes >= MinValidDate AndAlso nRes <= MaxValidDate Then
            Else
                nRetErr = -5
                qRetErr = "有効期限不正です。"
                GoTo ERR_Sub
            End If
        End If

        Try
            qRetClpFst = qAryRow(1)
            ' Any trailing CR/LF is cut from the header copy, so UploadSkyId can join it to the PC
            ' lines with exactly one line break.
            If q_StrRit(qRetClpFst, 2, 0) = vbCrLf Then
                qRetClpFst = q_StrLft(qRetClpFst, qRetClpFst.Length - 2, 0)
            End If
            ' The literal indices 2 to 10 are the same positions as the z0SkiCol constants; column
            ' 8 is skipped.
            nRetDteLmt = n_Cchg(qAryCol(2))
            qRetEdi = qAryCol(3)
            nRetUsrS = n_Cchg(qAryCol(4))
            ' A user count below 1 is raised to 1.
            If nRetUsrS < 1 Then
                nRetUsrS = 1
            End If
            qRetUsrNme = qAryCol(5)
            bRetMnt = qAryCol(6) = "1"
            qRetMal = qAryCol(7)
            nRetNbr = n_Cchg(qAryCol(9))
            qRetSrv = qAryCol(10)

            ' PC lines are appended to whatever qRetClpSnd already holds, each with a trailing
            ' CR/LF, so callers pass it in empty.
            For nRow = 2 To nAryRow
                qRetClpSnd = qRetClpSnd & qAryRow(nRow) & vbCrLf
            Next

        Catch ex As Exception
            ' Any column index past the split result ends up here and is reported as -6.
            nRetErr = -6
            qRetErr = "データエラーです。"
            GoTo ERR_Sub
        End Try


        bRet = True
ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' Converts qPthFil1 into qPthFil2 with b_ImgChgSiz mode 7, then uploads qFilPng from qFolDwl
    ''' to the image folder. Each step has its own retry loop, and the upload only starts once the
    ''' resize has succeeded.
    ''' </summary>
    Public Function UploadResizedImage(ByVal qFtpImg As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, ByVal qPthFil1 As String, ByVal qPthFil2 As String, ByVal qFolDwl As String, _
                               ByVal qFilPng As String, _
                               Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean
        'スカイ img、サイズ変更、アップロード

        Dim bRet As Boolean = False

REL_Izc:
        If Not b_ImgChgSiz(7, qPthFil1, qPthFil2, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "ファイルエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_Izc
        End If

REL_WebFtp:
        If Not b_WebFtpUpl(qFtpImg, qFtpLgi, qFtpPwd, qFolDwl, qFilPng, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_WebFtp
        End If

        bRet = True
ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' Wraps qMsg in a fixed greeting and signature and sends it through b_MailSend using only
    ''' MailSettings: recipient, sender, SMTP server and port, and the creator login. No attachments
    ''' are sent (count 0 with an empty array), failure is not retried, and the b_MailSend result is
    ''' the return value.
    ''' </summary>
    Public Function SendNoticeMail(ByVal qMsg As String, _
                            Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean
        '一括発行メール送信

        Dim bRet As Boolean = False
        Dim qSndBdy As String = ""
        Dim qSndTo, qSndSbj As String
        Dim qAryFil(0) As String

        qSndSbj = "スカイ機能通知の件"

        With MailSettings
            qSndTo = .qAppNme & "ユーザー様"

            qSndBdy = vbCrLf & .qAppNme & "製品ユーザー様" & vbCrLf & _
                vbCrLf & _
                "サンプル開発工房からの、スカイ機能通知です。" & vbCrLf & _
                "（このメールは、送信専用です）" & vbCrLf & _
                vbCrLf & vbCrLf & qMsg & vbCrLf & _
                vbCrLf & vbCrLf & _
                "どうぞよろしくお願いいたします。" & vbCrLf & _
                vbCrLf & vbCrLf & _
                "─────────────────" & vbCrLf & _
                "■　サンプル開発工房　　 ■" & vbCrLf & _
                "□　https://www.devlab.example/　□" & vbCrLf & _
                "─────────────────"

            If b_MailSend(.SkyMailAddress, _
                         qSndTo, "", "", _
                         .qAdrFrom, .qNmeFrom, _
                         qSndSbj, qSndBdy, _
                         .SmtpServer, .SmtpPort, _
                         .CreatorUser, .CreatorPassword, _
                         0, qAryFil, nRetErr, qRetErr) Then
                bRet = True
            End If
        End With

ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' Limit check for server bulk sending. It fails and shows the numbers when the day's existing
    ''' count plus the planned addition is above the contract limit. Example: limit 500 with 480
    ''' existing passes an addition of 20 (total 500) but refuses 21 (total 501); reaching the limit
    ''' exactly is allowed.
    ''' </summary>
    Public Function bSky_MlyAdd(ByVal nNumLmt As Integer, _
                                ByVal nNumNow As Integer, _
                                ByVal nNumAdd As Integer) As Boolean
        '弊社サーバー一括送信可能かチェック

        Dim bRet As Boolean = False

        If nNumNow + nNumAdd > nNumLmt Then
            q0Msg = "ご契約の" & _
                " 弊社サーバー一括送信 上限数（上限数）：" & nNumLmt.ToString & vbCrLf & vbCrLf & _
                    "本日実行した一括送信数（既存数）：" & nNumNow.ToString & vbCrLf & _
                    "追加する一括送信予定数（追加数）：" & nNumAdd.ToString & vbCrLf & vbCrLf & _
                "規定数＋追加数が" & _
                " 上限数をオーバーしているため、一括送信できません。" & vbCrLf & vbCrLf & _
                "追加数を少なくするか、一括送信を明日以降にするか、等をご検討ください。"
            q0Ttl = "■ 弊社サーバー一括送信 ■"
            n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 120, True)
            GoTo ERR_Sub
        End If


        bRet = True
ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' Read-modify-write of the record for admin use. It loads the record with bSky_Get without the
    ''' expiry check and replaces header column z0SkiColMnt with nKndMnt; when nKndMnt is -1 it also
    ''' blanks the in-use, group and temporary-group columns of every PC line. Writing 1 makes
    ''' nSky_Use refuse every PC with -5, while -1 is not "1", so PCs can start again.
    ''' </summary>
    Public Function UpdateSkyInfo(ByVal nKndMnt As Integer,
                             ByVal qApn As String, _
                             ByVal qSkyFil As String, _
                             Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                       As Boolean
        ' -1:スカイ管理中、1:スカイ管理開始 

        Dim bRet As Boolean = False
        Dim nCol, nSkiCol, nRow, nAryRow, nErr As Integer
        Dim qSkyFst, qSkySnd, qErr As String
        Dim qSkyMnt, qSkiUse, qSkiGrp As String
        Dim qAryCol(0), qAryRow(0) As String

        qSkyFst = ""
        qSkySnd = ""
        qErr = ""

        ' Only the header and PC lines are needed here, so the other outputs receive throwaway
        ' literals.
        If Not (bSky_Get(qSkyFil, False, qSkyFst, qSkySnd, 0, "", 0, "", False, "", 0, "", nErr, qErr)) Then
            q0Msg = "スカイエラーです。" & vbCrLf & vbCrLf & _
                "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf & _
                "エラー内容(" & nErr.ToString & ")： " & qErr

            q0Ttl = "■ スカイエラー ■"
            n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
            GoTo ERR_Sub
        End If

        Call a_ClpAryCol(qSkyFst, nSkiCol, qAryCol)
        If nSkiCol = -1 Then
            nRetErr = -4
            qRetErr = "スカイ情報がありません。"
            q0Msg = "スカイエラーです。" & vbCrLf & vbCrLf & _
                     "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf & _
                     "エラー内容(" & nErr.ToString & ")： " & qErr
            n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
            GoTo ERR_Sub
        End If

        qSkyFst = ""
        ' Columns are rejoined with tabs and the last one gets none, so the rebuilt header has the
        ' same column count as the one read.
        For nCol = 1 To nSkiCol
            Select Case nCol
                Case z0SkiColMnt
                    qSkyFst = qSkyFst & nKndMnt.ToString & vbTab
                Case nSkiCol
                    qSkyFst = qSkyFst & qAryCol(nCol)
                Case Else
                    qSkyFst = qSkyFst & qAryCol(nCol) & vbTab
            End Select
        Next

        ' For any other nKndMnt the PC lines are uploaded exactly as read.
        If nKndMnt = -1 Then
            Call a_ClpAryRow(qSkySnd, nAryRow, qAryRow)
            qSkySnd = ""
            For nRow = 1 To nAryRow
                ' Each PC line keeps its own column count, and its last column ends with CR/LF.
                ' Example: a line holding PC1, memo, 1, 3, 2, stamp and an empty column becomes
                ' PC1, memo, three empty columns, stamp and an empty column.
                Call a_ClpAryCol(qAryRow(nRow), nSkiCol, qAryCol)
                For nCol = 1 To nSkiCol

                    Select Case nCol
                        Case z0SkjColUse, z0SkjColGrp, z0SkjColGrx
                            qSkySnd = qSkySnd & vbTab
                        Case nSkiCol
                            qSkySnd = qSkySnd & qAryCol(nCol) & vbCrLf
                        Case Else
                            qSkySnd = qSkySnd & qAryCol(nCol) & vbTab
                    End Select

                Next
            Next
        End If

REL_Skin:
        ' This retry asks through n_MsgBox kind 2 and repeats only when that returns 1; any other
        ' answer returns False.
        If Not UploadSkyId(qApn, qSkyFst, qSkySnd, nErr, qErr) Then
            q0Msg = "スカイエラーです。" & vbCrLf & vbCrLf & _
                "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf & _
                "エラー内容(" & nErr.ToString & ")： " & qErr & vbCrLf & vbCrLf & _
                 "再試行しますか？" & vbCrLf & vbCrLf & _
                 "※再試行しても エラーになる場合は、弊社にご連絡ください。"

            q0Ttl = "■ スカイエラー ■"
            If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) = 1 Then
                GoTo REL_Skin
            End If
            GoTo ERR_Sub
        End If

        bRet = True
ERR_Sub:
        Return bRet

    End Function

    ''' <summary>
    ''' Substring test with InStr that returns True when qChkSrv occurs anywhere in qPaySrv. InStr
    ''' gives 1 for an empty search string, so an empty qChkSrv counts as contained, and a partial
    ''' name also matches, for example "S1" inside "S10".
    ''' </summary>
    Public Function ContainsServer(ByVal qPaySrv As String, ByVal qChkSrv As String) As Boolean
        '使用単位がスカイサービス契約されてるか
        Dim bRet As Boolean = False

        Try
            If InStr(qPaySrv, qChkSrv) > 0 Then
            Else
                GoTo ERR_Sub
            End If

        Catch ex As Exception
            GoTo ERR_Sub
        End Try

        bRet = True
ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' Writes q0ClaA slots 1 to 99, one per line, into a local file in qFolDwl and uploads it.
    ''' q0ClaA needs at least 100 slots, which DownloadClassList with bSetDef provides, and
    ''' placeholder names from that reset are uploaded as they are.
    ''' </summary>
    Public Function UploadClassList(ByVal qFtpDat As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, ByVal qFolDwl As String, ByVal qFilCla As String, _
                           Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean

        'スカイ Cla アップロード

        Dim bRet As Boolean = False
        Dim nRow As Integer = 0
        Dim qClp As String = ""

        For nRow = 1 To 99
            qClp = qClp & q0ClaA(nRow) & vbCrLf
        Next

REL_FilDio:
        If Not b_FilDioO(qFolDwl & qFilCla, qClp, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "データエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_FilDio
        End If

REL_WebFtp:
        If Not b_WebFtpUpl(qFtpDat, qFtpLgi, qFtpPwd, qFolDwl, qFilCla, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_WebFtp
        End If

        bRet = True
ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' Uploads qFilUpl from qFolUpl to the data folder, then applies nKndEnd to the local file at
    ''' qPthFil: 1 deletes it, 2 moves it to qRenFil, and any other value keeps it. If qPthFil does
    ''' not exist, nothing is done and True is returned. With bChkDte the user may cancel the upload
    ''' when the local file is older; the end step still runs and the result is still True.
    ''' </summary>
    Public Function UploadFile(ByVal bChkDte As Boolean, ByVal nSkyNbr As Integer, ByVal qFtpDat As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, _
                           ByVal qFilUpl As String, ByVal qFolUpl As String, ByVal qPthFil As String, _
                           ByVal nKndEnd As Integer, ByVal qRenFil As String, _
                           Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean
        'スカイ File、アップロード

        Dim bRet, bFolIno As Boolean
        Dim nErr As Integer
        Dim nSiz As Long
        Dim qFilIno, qSbj, qBdy, qShr As String
        Dim qNow, qDte, qTme, qMin As String
        Dim qDteUpd, qTmeUpd, qDteVer, qTmeVer As String
        Dim qNowUpd, qNowVer As String
        Dim qSvrMal, qSvrSmtp, qSvrUsr, qSvrPwd As String
        Dim qPthFol As String
        Dim nSiz_o, nSiz_i As Long
        Dim nRes, nTmeChk As Integer
        Dim bChgNot, bChgChg As Boolean
        Dim qAryFil(0) As String
        Dim bChkTme, bSizChk As Boolean

        bRet = False
        qDte = ""
        qTme = ""
        qDteUpd = ""
        qTmeUpd = ""
        qDteVer = ""
        qTmeVer = ""
        qNowUpd = ""
        qNowVer = ""

        nTmeChk = 60
        qPthFol = qPthFil
        ' The result of b_Dir1 is ignored; only the found flag decides.
        b0Dmy = b_Dir1(qPthFol, bFolIno, 0, "")
        If Not bFolIno Then
            bRet = True
            GoTo ERR_Sub
        End If

        If bChkDte Then
            ' qDteUpd and qTmeUpd first hold the local file's date and time, then are overwritten
            ' below by the server's values.
            Call a_FilDteTme(1, qPthFil, qDteUpd, qTmeUpd)
            qNowUpd = qDteUpd & " " & qTmeUpd

            Try
                Dim fi As New System.IO.FileInfo(qPthFil)

                If fi.Length > 0 Then
                End If
            Catch ex As Exception
            End Try
REL_WebFtp:
            qNowVer = ""
            ' qNowVer stays empty when the server date cannot be read, and that sends control to
            ' the retry prompt.
            If b_WebFtpDT(qFtpDat, qFtpLgi, qFtpPwd, qFilUpl, qDteUpd, qTmeUpd, nRetErr, qRetErr) Then
                qNowVer = qDteUpd & "  " & qTmeUpd
                ' nTmeChk (60) is taken off the server time before comparing, so the warning fires
                ' only when the local stamp is earlier than the server stamp minus that margin.
                qTmeUpd = q_Dte(n_Tme(qTmeUpd) - nTmeChk, False, z0SkiColExt1)
                qNow = qDteUpd & " " & qTmeUpd
            End If

            If qNowVer <> "" Then
                If b_WebFtpSiz(qFtpDat, qFtpLgi, qFtpPwd, qFilUpl, nSiz, nRetErr, qRetErr) Then
                End If
            Else
                If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                    GoTo ERR_Sub
                End If
                GoTo REL_WebFtp
            End If

            ' Both stamps are compared as strings, which orders them correctly only when date and
            ' time share one fixed-width form.
            If qNowUpd < qNow Then
                q0Msg = "ユーザー様側ファイルのほうが、スカイ内ファイルより古いです。" & vbCrLf & vbCrLf & _
                        qNowUpd & qDte & "  ≪古い ： ユーザー様側ファイル≫" & vbCrLf & _
                        qNowVer & qTme & "  ≪新しい ： スカイ内ファイル≫" & vbCrLf & vbCrLf & _
                        "※この警告が表示されるのは、アプリエラー等があった可能性がありますので、慎重に選択してください。" & vbCrLf & vbCrLf & vbCrLf & _
                        "更新日を無視して、アップロードしますか？"
                q0Ttl = "■ 更新日逆転 ■"
                ' Answer 2 cancels the upload; any other answer uploads anyway.
                nRes = MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 0, False)
                If nRes <> 2 Then
                Else
                    bChgNot = True
                End If
            End If


        End If

        If Not bChgNot Then
REL_Upl:
            If Not b_WebFtpUpl(qFtpDat, qFtpLgi, qFtpPwd, qFolUpl, qFilUpl, nRetErr, qRetErr) Then
                If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                    GoTo ERR_Sub
                End If
                GoTo REL_Upl
            End If
        End If

REL_End:
        ' This step runs after a cancelled upload too, and the move result is ignored.
        Select Case nKndEnd
            Case 1
                b0Dmy = b_FilDel(qPthFil, 0, "")
            Case 2
                b0Dmy = b_FilMve(qPthFil, qRenFil, nRetErr, qRetErr)
        End Select


        bRet = True
ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' Optionally stores oGrp at slot nGrpPrc (0 or less skips this), then writes slots 1 to 999 of
    ''' o0GrpA as tab-separated lines and uploads the file. Columns 2 and 3 come from line n of the
    ''' texts captured by DownloadGroupList's first load, falling back to the slot's class number
    ''' and group name. Each line ends with a trailing tab.
    ''' </summary>
    Public Function UploadGroupList(ByVal qFtpDat As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, ByVal qFolDwl As String, ByVal qFilGrp As String, _
                           ByVal nGrpPrc As Integer, ByRef oGrp As GrpStr, _
                           Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean
        'グループ情報 スカイ Grp アップロード

        Dim bRet As Boolean = False
        Dim nRow, nCol, nRow_ As Integer
        Dim qClp, qCol, qNme As String
        Dim qAryRow_(0), qAryCol_(0) As String

        qClp = ""
        If nGrpPrc > 0 Then
            o0GrpA(nGrpPrc) = oGrp
        End If
        Call a_ClpAryRow(q0ClpGrpCla, nCol, qAryRow_)
        Call a_ClpAryRow(q0ClpGrpNme, nRow_, qAryCol_)
        ' An empty captured text forces its count to 0, so every row then uses the fallback
        ' values.
        If q0ClpGrpCla = "" Then
            nCol = 0
        End If
        If q0ClpGrpNme = "" Then
            nRow_ = 0
        End If

        For nRow = 1 To 999
            With o0GrpA(nRow)
                qCol = .nCla.ToString
                If nRow <= nCol Then
                    qCol = qAryRow_(nRow)
                End If
                qNme = .qGrp
                If nRow <= nRow_ Then
                    qNme = qAryCol_(nRow)
                End If


                ' Example: slot 4 with nCla 2 and nFilS 5, a captured class line "2" and a name
                ' line "Group A" produces 2, 2, Group A and 5, each followed by a tab, then a line
                ' break.
                qClp = qClp & .nCla.ToString & vbTab & _
                             qCol & vbTab & _
                             qNme & vbTab & _
                             .nFilS.ToString & vbTab & _
                             vbCrLf

            End With
        Next

REL_FilDio:
        If Not b_FilDioO(qFolDwl & qFilGrp, qClp, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "データエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_FilDio
        End If

REL_WebFtp:
        If Not b_WebFtpUpl(qFtpDat, qFtpLgi, qFtpPwd, qFolDwl, qFilGrp, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_WebFtp
        End If

        bRet = True
ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' Writes qClp unchanged to qFilImx in qFolDwl, then uploads it to the image folder; the write
    ''' and the upload each have their own retry loop.
    ''' </summary>
    Public Function UploadImxList(ByVal qFtpImg As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, ByVal qFolDwl As String, ByVal qFilImx As String, ByVal qClp As String, _
                           Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean
        'スカイ Imxiirrx.txt アップロード

        Dim bRet As Boolean = False
        Dim nRow As Integer = 0


REL_FilDio:
        If Not b_FilDioO(qFolDwl & qFilImx, qClp, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "データエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_FilDio
        End If

REL_WebFtp:
        If Not b_WebFtpUpl(qFtpImg, qFtpLgi, qFtpPwd, qFolDwl, qFilImx, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_WebFtp
        End If

        bRet = True
ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' Saves qClpLog as a named log in the application path and uploads it to ServerInfos(1)'s log
    ''' folder. The local copy is deleted whether or not the upload worked. No retry prompt is
    ''' shown, and any failure returns False with the error in nRetErr and qRetErr.
    ''' </summary>
    Public Function bSky_UplLog(ByVal qApn As String, ByVal qClpLog As String, _
                            Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean
        'スカイ Log アップロード

        Dim bRet As Boolean = False
        Dim qFilLog, qPthFil As String

        ' The name joins the application code, the date and a six-digit time. The time is
        ' zero-padded by adding 1000000 and keeping the last six characters, so n_Tme 93015 gives
        ' 1093015 and then "093015".
        qFilLog = qApn & "_" & n_Dte("now").ToString & "_" & q_StrRit((1000000 + n_Tme("now")).ToString, 6, 0) & z0SkyExtLog
        qPthFil = q_AppPth(True) & qFilLog

REL_FilDio:
        If Not b_FilDioO(qPthFil, qClpLog, nRetErr, qRetErr) Then
            GoTo ERR_Sub
        End If

REL_WebFtp:
        With ServerInfos(1)
            If Not b_WebFtpUpl(.qFtpLog, .FtpLogin, .FtpPassword, q_AppPth(True), qFilLog, nRetErr, qRetErr) Then
                GoTo ERR_Sub
            End If
        End With

        bRet = True
ERR_Sub:
        ' ERR_Sub is also the success path, so the local file is removed in every case.
        b0Dmy = b_FilDel(qPthFil, 0, "")

        Return bRet

    End Function

    ''' <summary>
    ''' Writes qMes to qFilMes in qFolDwl and uploads it, each step with its own retry loop;
    ''' DownloadMessage reads the same file back.
    ''' </summary>
    Public Function UploadMessage(ByVal qFtpDat As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, ByVal qFolDwl As String, ByVal qFilMes As String, ByVal qMes As String, _
                             Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                    As Boolean
        'スカイ Mes アップロード

        Dim bRet As Boolean = False

REL_FilDio:
        If Not b_FilDioO(qFolDwl & qFilMes, qMes, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "データエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_FilDio
        End If

REL_WebFtp:
        If Not b_WebFtpUpl(qFtpDat, qFtpLgi, qFtpPwd, qFolDwl, qFilMes, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_WebFtp
        End If

        bRet = True
ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' Writes the two-line counter (date, then count) that DownloadMlyCount expects and uploads it;
    ''' the local file is deleted only after a successful upload. A local write failure shows a
    ''' message and returns False without retry.
    ''' </summary>
    Public Function UploadMlyCount(ByVal qFtpDat As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, ByVal qFolUpl As String, ByVal qFilMly As String, _
                           ByVal qPutDte As String, ByVal nPutNum As Integer, _
                           Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean
        'スカイ 一括送信確認メールアドレスリスト アップロード

        Dim bRet As Boolean = False
        Dim qClp, qFilFul As String
        Dim qAryFil(0) As String

        qFilFul = q_AddYen(qFolUpl) & qFilMly

        qClp = qPutDte & vbCrLf & _
            nPutNum.ToString

REL_FilTxt:
        If Not b_FilTxtO(qFilFul, True, qClp, nRetErr, qRetErr) Then
            q0Msg = "ファイルエラーです。" & vbCrLf & vbCrLf & _
                "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf & _
                "エラー内容(" & nRetErr.ToString & ")： " & qRetErr
            q0Ttl = "■ ファイルエラー ■"
            n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
            GoTo ERR_Sub
        End If

REL_WebFtp:
        If Not b_WebFtpUpl(qFtpDat, qFtpLgi, qFtpPwd, qFolUpl, qFilMly, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_WebFtp
        End If

        b0Dmy = b_FilDel(qFilFul, 0, "")

        bRet = True
ERR_Sub:

        Return bRet

    End Function

    ''' <summary>
    ''' Writes the record back for bSky_Get and nSky_Use to read. It joins header and PC lines,
    ''' encrypts them with q_PwdEnc mode 2, writes qApn plus SkyExtension into the application path
    ''' and uploads the file to ServerInfos(1)'s account folder. The local file is deleted on every
    ''' path. A True flag from q_PwdEnc returns False and leaves nRetErr and qRetErr unchanged.
    ''' </summary>
    Public Function UploadSkyId(ByVal qApn As String, _
                                  ByVal qClpFst As String, ByVal qClpSnd As String, _
                                  Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
        As Boolean
        'スカイファイル アップロード

        Dim bRet As Boolean = False
        Dim bEnc As Boolean = False
        Dim nRow, nCol As Integer
        Dim qClp, qSkyFil, qPthFil As String

        qClp = ""
        qSkyFil = qApn & SkyExtension
        qPthFil = q_AppPth(True) & qSkyFil

        ' The header is followed by exactly one CR/LF, so a header that already ends in one would
        ' leave an empty line before the PC lines.
        qClp = qClpFst & vbCrLf & qClpSnd
        qClp = q_PwdEnc(2, qClp, bEnc)

        If bEnc Then
            GoTo ERR_Sub
        End If

REL_FilDio:
        If Not b_FilDioO(qPthFil, qClp, nRetErr, qRetErr) Then
            GoTo ERR_Sub
        End If

REL_FTP:
        With ServerInfos(1)
            If Not b_WebFtpUpl(.qFtpAco, .FtpLogin, .FtpPassword, q_AppPth(True), qSkyFil, nRetErr, qRetErr) Then
                GoTo ERR_Sub
            End If
        End With

        bRet = True
ERR_Sub:
        b0Dmy = b_FilDel(qPthFil, 0, "")

        Return bRet

    End Function

    ''' <summary>
    ''' Calls nSky_Use in check-only mode (z0SkiColExt1) for group nUseGrp and downloads only when
    ''' it returns 1: the record was read, is not under maintenance, and no other PC is marked as
    ''' using that group. The record itself is not changed.
    ''' </summary>
    Public Function bSky_UseDwl(ByVal qFtpDat As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, _
                           ByVal qApn As String, ByVal qSkyFil As String, ByVal qSkyPc As String, _
                           ByVal nUsrS As Integer, ByVal nUseGrp As Integer, _
                           ByVal qFilDwl As String, ByVal qFolDwl As String, _
                           Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean
        'スカイ使用中制御設定、スカイFile Download

        Dim bRet As Boolean = False

        If nSky_Use(z0SkiColExt1, nUseGrp, nUseGrp, qApn, qSkyFil, qSkyPc, nUsrS, nRetErr, qRetErr) <> 1 Then
            GoTo ERR_Sub
        End If

REL_WebFtp:
        If Not b_WebFtpDwl(qFtpDat, qFtpLgi, qFtpPwd, qFolDwl, qFilDwl, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_WebFtp
        End If

        bRet = True
ERR_Sub:

        Return bRet


    End Function

    ''' <summary>
    ''' Runs the same group check as bSky_UseDwl, then uploads qFilUpl from qFolUpl with retry. When
    ''' bEndDel is set it deletes the local file afterwards and ignores that result.
    ''' </summary>
    Public Function bSky_UseUpl(ByVal qFtpDat As String, ByVal qFtpLgi As String, ByVal qFtpPwd As String, _
                           ByVal qApn As String, ByVal qSkyFil As String, ByVal qSkyPc As String, _
                           ByVal nUsrS As Integer, ByVal nUseGrp As Integer, _
                           ByVal qFilUpl As String, ByVal qFolUpl As String, _
                           ByVal bEndDel As Boolean, _
                           Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Boolean
        'スカイ使用中制御設定、スカイFile Upload

        Dim bRet As Boolean = False

        If nSky_Use(z0SkiColExt1, nUseGrp, nUseGrp, qApn, qSkyFil, qSkyPc, nUsrS, nRetErr, qRetErr) <> 1 Then
            GoTo ERR_Sub
        End If

REL_WebFtp:
        If Not b_WebFtpUpl(qFtpDat, qFtpLgi, qFtpPwd, qFolUpl, qFilUpl, nRetErr, qRetErr) Then
            If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                GoTo ERR_Sub
            End If
            GoTo REL_WebFtp
        End If

        If bEndDel Then
            b0Dmy = b_FilDel(qFolUpl & qFilUpl, 0, "")
        End If

        bRet = True
ERR_Sub:

        Return bRet


    End Function

    ''' <summary>
    ''' Fetches text from qSvr with b_WebFtpClp and returns 1 for the group maintenance marker, 2
    ''' for the server fault marker, 0 for neither and -1 when the fetch fails. Each non-zero result
    ''' shows its own message. An ending notice is appended when bEnd is True, and a note about the
    ''' offline provisional connection otherwise.
    ''' </summary>
    Public Function CheckMaintenance(ByVal qSvr As String, _
                             ByVal qLgi As String, _
                             ByVal qPwd As String, _
                             Optional ByVal bEnd As Boolean = True, _
                             Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                             As Integer

        Dim nRes As Integer = 0
        Dim qClp As String = ""
        Dim qMsg As String = ""

        If bEnd Then
            qMsg = vbCrLf & vbCrLf & vbCrLf & "システム保護のため、終了処理いたします。" & vbCrLf & vbCrLf & _
                    "なお" & _
                    " 次回起動時、「ローカル環境に スカイ処理前のファイルが存在します」旨のメッセージが表示されましたら、ローカル環境のファイルを有効にするため 通常は［はい］を選択してください。"
        Else
            qMsg = vbCrLf & vbCrLf & vbCrLf & _
                "なお 暫定的に、前回終了グループのファイルを使用する［オフライン暫定接続］は利用できます。" & vbCrLf & vbCrLf & _
                "スカイ機能を利用できず 種々の制限はありますが、必要であれば ご利用ください。"
        End If

        If b_WebFtpClp(qSvr, qLgi, qPwd, False, 0, qClp, nRetErr, qRetErr) Then
            ' The maintenance marker is checked first, so text containing both names returns 1.
            If InStr(qClp, MaintenanceGroupFile) > 0 Then
                nRes = 1
            ElseIf InStr(qClp, MaintenanceServerFile) > 0 Then
                nRes = 2
            End If

            Select Case nRes
                Case 1
                    q0Msg = "現在、スカイメンテナンス中です。" & vbCrLf & vbCrLf & _
                        "ご迷惑をおかけいたしますが、メンテナンス終了まで お待ちいただけますようお願い申しあげます。" & qMsg
                    q0Ttl = "■ スカイメンテナンス ■"
                    n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 0, True)
                Case 2
                    q0Msg = "現在、サーバー障害が発生いたしております。" & vbCrLf & vbCrLf & _
                                "ご迷惑をおかけいたしますが、サーバー障害が復旧するまで お待ちいただけますようお願い申しあげます。" & qMsg
                    q0Ttl = "■ サーバー障害 ■"
                    n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 0, True)
            End Select

        Else
            nRes = -1
        End If

        If nRes = -1 Then
            q0Msg = "スカイエラーです。" & vbCrLf & vbCrLf & _
                             "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf & _
                             "エラー内容(" & nRetErr.ToString & ")： " & qRetErr & qMsg

            q0Ttl = "■ スカイエラー ■"
            n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
        End If

        Return nRes

    End Function

    ''' <summary>
    ''' Loads and decrypts the record, retrying on request, and stops if the header's maintenance
    ''' column is "1". For nKndUse 1 or z0SkiColExt1 with a non-zero nUseGrp it returns 2 or 3 when
    ''' another PC is using that group or temporary group; z0SkiColExt1 then ends with 1. Other
    ''' modes rewrite the caller's PC line and upload the record. Errors return 0 with nRetErr -1 to
    ''' -7.
    ''' </summary>
    Public Function nSky_Use(ByVal nKndUse As Integer, ByVal nUseGrp As Integer, ByVal nUseGrx As Integer, _
                           ByVal qApn As String, _
                           ByVal qSkyFil As String, ByVal qSkyPc As String, _
                           ByVal nUsrS As Integer, _
                           Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") _
                        As Integer

        'スカイファイル、取得、許可チェック、使用中設定、更新、アップロード


        Dim bSkyGet, bSkyMnt, bSkiUse, bPwd, bEdc, bMnt As Boolean
        Dim nErr, nCol, nSkiCol, nRow, nAryRow, nSkjPc As Integer
        Dim qSkyClp, qSkyFst, qSkySnd, qSkyTmp9 As String
        Dim qSkyMnt, qSkiUse, qSkiGrp, qSkyUpl As String
        Dim qAryCol(0), qAryRow(0) As String
        Dim nRet As Integer = 0
        Dim qNmeUse As String = ""
        Dim qMsg As String = ""

        qSkyClp = ""
        qSkyFst = ""
        qSkySnd = ""
        qSkiUse = ""

REL_WebHttpGet:
        If b_WebHttpGet(1, qSkyFil, qSkyClp, nRetErr, qRetErr) Then

            ' A fetch that succeeds but contains the page-not-found text is handled like a failed
            ' one and goes to the retry prompt with -1.
            If InStr(qSkyClp, "ページが見つかりません！") = 0 Then
                GoTo REL_WebHttpGet2
            End If

            nRetErr = -1
            qRetErr = "製品番号処理エラーです。"
            qMsg = "製品番号処理エラーのため、"
        End If
        If Not MessageDialog.b_ErrRetry(nRetErr, "製品番号処理エラー", qRetErr) Then
            GoTo ERR_Dsp
        End If
        GoTo REL_WebHttpGet
REL_WebHttpGet2:

        qSkyTmp9 = q_PwdDec(2, qSkyClp, bPwd)
        If bPwd Then
            nRetErr = -2
            qRetErr = "データ処理エラーです。"
            qMsg = "データ処理エラーのため、"
            GoTo ERR_Dsp
        End If

        Call a_ClpAryRow(qSkyTmp9, nAryRow, qAryRow)
        If nAryRow > 1 + nUsrS Then
            nAryRow = 1 + nUsrS
        End If

        If nAryRow <= 1 Then
            nRetErr = -3
            qRetErr = "スカイ情報がありません。"
            qMsg = "スカイ情報がないため、"
            GoTo ERR_Dsp
        End If

        qSkyMnt = qAryRow(1)
        Call a_ClpAryCol(qSkyMnt, nCol, qAryCol)

        If nCol = -1 Then
            nRetErr = -4
            qRetErr = "スカイ情報がありません。"
            qMsg = "スカイ情報がないため、"
            GoTo ERR_Dsp
        End If

        ' A header too short to have the maintenance column is not an error here; the exception is
        ' swallowed and processing continues.
        Try
            bSkyMnt = qAryCol(z0SkiColMnt) = "1"
            If bSkyMnt Then
                nRetErr = -5
                qRetErr = "スカイ管理中です。"
                qMsg = "スカイ管理中のため、"
                GoTo ERR_Dsp
            End If
        Catch ex As Exception
        End Try


        ' nUseGrp 0 skips the clash check entirely, and mode 0 never runs it either.
        If nUseGrp <> 0 Then

            Select Case nKndUse

                Case 1, z0SkiColExt1

                    For nRow = 2 To nAryRow
                        Call a_ClpAryCol(qAryRow(nRow), nCol, qAryCol)

                        If nCol = -1 Then
                            Continue For
                        Else

                            Try
                                ' The caller's own line is skipped, so a PC never clashes with
                                ' itself. The in-use group is checked before the temporary group,
                                ' and the first matching line decides.
                                If qAryCol(z0SkjColAlw).Trim <> qSkyPc Then
                                    If qAryCol(z0SkjColUse) = "1" Then
                                        If n_Cchg(qAryCol(z0SkjColGrp)) = nUseGrp Then
                                            qNmeUse = qAryCol(z0SkjColAlw)
                                            nRet = 2
                                            GoTo ERR_Dsp
                                        End If
                                        If n_Cchg(qAryCol(z0SkjColGrx)) = nUseGrp Then
                                            nRet = 3
                                            qNmeUse = qAryCol(z0SkjColAlw)
                                            GoTo ERR_Dsp
                                        End If
                                    End If
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    Next

            End Select

        End If

        ' Check-only mode ends here without touching the record.
        Select Case nKndUse
            Case z0SkiColExt1

            Case Else

                For nRow = 2 To nAryRow
                    Call a_ClpAryCol(qAryRow(nRow), nCol, qAryCol)

                    If nCol = -1 Then
                    Else

                        Try
                            If qAryCol(z0SkjColAlw).Trim = qSkyPc Then
                                bSkiUse = True

                                ' Only modes 1 and 0 set the in-use flag; any other mode keeps the
                                ' flag but still writes the group, temporary group and timestamp.
                                Select Case nKndUse
                                    Case 1
                                        qAryCol(z0SkjColUse) = "1"
                                    Case 0
                                        qAryCol(z0SkjColUse) = "0"
                                End Select

                                qAryCol(z0SkjColGrp) = nUseGrp.ToString

                                ' A temporary group below 1 is stored as an empty column.
                                Select Case nUseGrx
                                    Case Is >= 1
                                        qAryCol(z0SkjColGrx) = nUseGrx.ToString
                                    Case Else
                                        qAryCol(z0SkjColGrx) = ""
                                End Select

                                qAryCol(GroupColumnDate) = q_Dte(-1, False, z0SkiColExt1) & " " & _
                                    q_Tme(-1)

                                qSkySnd = ""
                                ' If the split gave fewer than seven columns, the exception is
                                ' caught and the line stays as read, while the caller still counts
                                ' as found.
                                For nCol = 1 To 7
                                    Select Case nCol
                                        Case 7
                                            qSkySnd = qSkySnd & qAryCol(nCol)
                                        Case Else
                                            qSkySnd = qSkySnd & qAryCol(nCol) & vbTab
                                    End Select
                                Next


                                qAryRow(nRow) = qSkySnd
                            End If
                        Catch ex As Exception
                        End Try
                    End If

                    ' Every PC line within the nUsrS limit is collected, changed or not, to
                    ' rebuild the record body.
                    qSkyFst = qSkyFst & qAryRow(nRow) & vbCrLf

                Next

                ' No line matching the caller's PC name means permission was removed or changed,
                ' so the result is -6 and nothing is uploaded.
                If Not bSkiUse Then
                    nRetErr = -6
                    qRetErr = "スカイ許可されていません。"
                    qMsg = "スカイ許可されていない（スカイ許可削除か 変更された可能性あり）ため、"
                    GoTo ERR_Dsp
                End If

REL_Skin:
                ' The original header line is written back unchanged together with the rebuilt PC
                ' lines.
                If Not UploadSkyId(qApn, qSkyMnt, qSkyFst, nRetErr, qRetErr) Then
                    nRetErr = -7
                    qRetErr = "スカイ処理エラーです。"
                    qMsg = "スカイ処理エラーのため、"
                    If Not MessageDialog.b_ErrRetry(nRetErr, "スカイエラー", qRetErr) Then
                        GoTo ERR_Dsp
                    End If
                    GoTo REL_Skin
                End If

        End Select

        nRetErr = 0
        qRetErr = ""
        nRet = 1

' Result 0 shows the stop message except in mode 0; results 2 and 3 name the other PC and the
' group.
ERR_Dsp:

        Select Case nRet
            Case 0
                If nKndUse <> 0 Then
                    q0Msg = qMsg & "これ以上 稼働できません。" & vbCrLf & vbCrLf & "安全のため、終了します。"
                    q0Ttl = "■ スカイエラー ■"
                    n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
                End If
            Case 2
                q0Msg = "別のスカイ許可PC（" & qNmeUse & "）が、目的のグループ（グループ" & nUseGrp.ToString & "）を使用している可能性があります。" & vbCrLf & vbCrLf & _
                    "もし おかしいとお感じの場合は、スカイ許可PC（" & qNmeUse & "）ご使用状況を ご確認ください。"
                q0Ttl = "■ グループ使用中 ■"
                n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
            Case 3
                q0Msg = "別のスカイ許可PC（" & qNmeUse & "）が、目的のグループ（グループ" & nUseGrp.ToString & "）を一時使用している可能性があります。" & vbCrLf & vbCrLf & _
                    "もし おかしいとお感じの場合は、スカイ許可PC（" & qNmeUse & "）ご使用状況を ご確認ください。"
                q0Ttl = "■ グループ一時使用中 ■"
                n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
        End Select


ERR_Fnc:
        Return nRet

    End Function

    ''' <summary>
    ''' Builds the prefix, the row number padded to four digits, and the extension: row 7 becomes
    ''' 10007, keeps "0007" and gives imx0007.png. Rows 0 to MaxImxRows give distinct names, while
    ''' row 10000 would wrap to 0000.
    ''' </summary>
    Public Function qSky_ImxPng(ByVal nRow As Integer) As String
        'スカイ イメージ画像 ファイル名取得

        Dim qRet As String = ""

        qRet = ImxHeader & q_StrRit((nRow + 10000).ToString, 4, 0) & z0SkyExtPng

        Return qRet

    End Function

End Module
