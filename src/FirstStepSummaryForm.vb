''' <summary>
''' Offers the first-run choice for a server-connected start: a free edition, a connection with a
''' product number, or an offline start from the previous group's files. The free and product-number
''' paths first pass RunSkyMaintenanceFirst, then show a busy state with aFsts_Msg while they work,
''' and repeat failing steps through b_ErrRetry. The product-number path reads the server's settings
''' file, checks PC permission, password and service contract, stores the account, writes a start
''' log, marks this PC in use and downloads the current group's database. b2Sel is set only after a
''' path completes; every earlier exit leaves the window open, and closing it then sets FlowState to
''' "end".
''' </summary>
Public Class FirstStepSummaryForm
    Private Const z2FrmTtl As String = "はじめに（スカイ）"
    Private Const z2FrmMsg As String =
        "　無料版、製品番号で接続、またはオフライン暫定接続を選択してください。"

    ' True once a start was chosen and prepared; closing without one ends the program.
    Private b2Sel As Boolean = False

    ''' <summary>
    ''' ウインドウを閉じる
    ''' </summary>
    Private Sub FirstStepSummaryForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' This covers BtnEnd1, the title-bar close button and any close before a path completed.
        If Not b2Sel Then FlowState = "end"
    End Sub

    Private Sub FirstStepSummaryForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        a_FrmHid(Me, True)     'フォーム隠し

        aFsts_Prp()         'プロパティ設定処理
    End Sub

    Private Sub FirstStepSummaryForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        a_FrmCtr(Me, False)    'フォームを画面中央に
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' ボタンクリック動作
    ''' </summary>
    Private Sub BtnEnd1_Click(sender As Object, e As EventArgs) Handles BtnEnd1.Click
        Me.Close()
    End Sub
    Private Sub BtnHyp1_Click(sender As Object, e As EventArgs) Handles BtnHyp1.Click
        aFsts_Fre("hyp")
    End Sub
    Private Sub BtnLit1_Click(sender As Object, e As EventArgs) Handles BtnLit1.Click
        aFsts_Fre("lit")
    End Sub
    Private Sub BtnCnn1_Click(sender As Object, e As EventArgs) Handles BtnCnn1.Click
        aFsts_Pay()
    End Sub
    Private Sub BtnOff1_Click(sender As Object, e As EventArgs) Handles BtnOff1.Click
        aFsts_Off()
    End Sub
    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        ShowHelp(Me, "fsts1")
    End Sub
    Private Sub HelpButton2_Click(sender As Object, e As EventArgs) Handles HelpButton2.Click
        ShowHelp(Me, "fsts2")
    End Sub
    ''' <summary>
    ''' プロパティ設定処理
    ''' </summary>
    Private Sub aFsts_Prp()
        LblTtl1.Text = z1AppTtlSky
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)
        ' A remembered product number (registry "mry"/"sid") is filled in again.
        With Account
            ' The remember flag and the product number are restored together, so an unchecked flag
            ' leaves the box empty.
            ChkMry1.Checked = .SkyMemberIdFlag
            If .SkyMemberIdFlag Then TxtApn1.Text = .SkyAppName
            ' Offline use keeps the last session's edition without the trial limits, so it is
            ' offered only after a product-number session (registry "skd" 1).
            BtnOff1.Enabled = (.SkyKind = 1)
        End With
    End Sub
    ''' <summary>
    ''' 無料版で開始（SkyKind 0：雛形DBをダウンロード）
    ''' </summary>
    Private Sub aFsts_Fre(ByVal qEdi As String)
        Dim nErr As Integer = 0
        Dim qErr As String = ""

        ' If the maintenance check fails, nothing is shown and the form stays open.
        If Not RunSkyMaintenanceFirst(False) Then Exit Sub
        aFsts_Msg(True)
        Do While Not TrySetSkyFree(qEdi, nErr, qErr)
            ' No Try/Finally is used here, so the busy state is cleared explicitly before giving
            ' up.
            If Not MessageDialog.b_ErrRetry(nErr, "スカイエラー", qErr) Then
                aFsts_Msg(False)
                Exit Sub
            End If
        Loop
        aFsts_Msg(False)
        b2Sel = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' オフライン暫定接続（SkyKind -1：前回終了グループのファイルを使用）
    ''' </summary>
    Private Sub aFsts_Off()
        q0Msg = "オフライン暫定接続で開始します。" & vbCrLf & vbCrLf &
                "スカイ機能は利用できず、前回終了グループのファイルを使用します。" & vbCrLf & vbCrLf & "よろしいですか？"
        q0Ttl = "■ オフライン暫定接続 ■"
        If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then Exit Sub
        ' If TrySetSkyOffline returns False, the form stays open and b2Sel stays False.
        If TrySetSkyOffline() Then
            b2Sel = True
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' 製品番号で接続（SkyKind 1）：サーバーの .sky ファイル、PC許可、スカイパスワードを確認し、
    ''' DB0・クラス・グループを取得、このPCを使用中にして現在グループのDBを取得する
    ''' </summary>
    Private Sub aFsts_Pay()
        ' Trimming means a number made only of spaces is rejected as empty.
        Dim qApn As String = TxtApn1.Text.Trim()
        Dim qSkyFil As String = ""
        Dim qClpFst As String = ""
        Dim qClpSnd As String = ""
        Dim qClpLog As String = ""
        Dim nDteLmt As Integer = 0
        Dim qEdi As String = ""
        Dim nUsrS As Integer = 0
        Dim qUsrNme As String = ""
        Dim bMnt As Boolean = False
        Dim qMal As String = ""
        Dim nNbr As Integer = 0
        Dim qSrv As String = ""
        Dim nErr As Integer = 0
        Dim qErr As String = ""

        q0Ttl = "■ スカイ接続 ■"
        If qApn = "" Then
            q0Msg = "製品番号を入力してください。"
            n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
            TxtApn1.Focus()
            Exit Sub
        End If
        ' The maintenance check runs only after a product number has been entered.
        If Not RunSkyMaintenanceFirst(False) Then Exit Sub

        aFsts_Msg(True)
        ' Every Exit Sub inside this Try still runs the Finally block, so the cursor and status
        ' text are restored on each failure path.
        Try
            ' The settings file address is server entry 1's qUrlAco, then the product number, then
            ' SkyManager.SkyExtension.
            qSkyFil = SkyManager.ServerInfos(1).qUrlAco & qApn & SkyManager.SkyExtension
            ' bSky_Get fills the output arguments used below: qClpFst for the password check and
            ' aSky_SkzSet, qClpSnd for the PC check, qSrv for the contract check, and the edition,
            ' limits and user data for bZza_SkyPay.
            If Not SkyManager.bSky_Get(qSkyFil, True, qClpFst, qClpSnd, nDteLmt, qEdi, nUsrS, qUsrNme, bMnt, qMal, nNbr, qSrv, nErr, qErr) Then
                q0Msg = "スカイに接続できません。" & vbCrLf & vbCrLf & "エラー内容(" & nErr.ToString() & ")： " & qErr
                q0Ttl = "■ スカイ接続 ■"
                n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
                Exit Sub
            End If
            ' The PC check runs against qClpSnd from the settings file and Account.SkyPcName.
            If Not SkyManager.IsPcAllowed(qClpSnd, Account.SkyPcName) Then
                q0Msg = "この PC（" & Account.SkyPcName & "）は、スカイ許可されていません。"
                q0Ttl = "■ スカイ接続 ■"
                n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
                Exit Sub
            End If
            ' A False result stops the connection; this routine shows no message of its own for
            ' it.
            If Not VerifySkyPassword(qClpFst, qApn) Then Exit Sub
            ' qSrv must contain z1AppId, otherwise the product number has no service contract for
            ' this application.
            If Not SkyManager.ContainsServer(qSrv, z1AppId) Then
                q0Msg = "製品番号（" & qApn & "）は、『顧客番スカイ』のスカイサービス契約がありません。"
                q0Ttl = "■ スカイ接続 ■"
                n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
                Exit Sub
            End If

            ' "pro" becomes hyp plus IsProEdition, as aZza_RegGet does, before the title is built.
            Account.IsProEdition = (qEdi = "pro")
            If Account.IsProEdition Then qEdi = "hyp"
            ' The remember checkbox is passed in; the loop ends on success or when the user
            ' declines a retry.
            Do While Not bZza_SkyPay(qApn, ChkMry1.Checked, nDteLmt, nUsrS, qUsrNme, qMal, nNbr, qSrv, qEdi, nErr, qErr)
                If Not MessageDialog.b_ErrRetry(nErr, "スカイエラー", qErr) Then Exit Sub
            Loop
            aZza_RegSetSky()

            ' The log line holds the time, the PC name, the current group number and the start
            ' marker, separated by tabs and ended with CRLF; the same text goes to aSky_SkzSet and
            ' to bSky_UplLog.
            qClpLog = Now.ToString("yyyy/MM/dd HH:mm:ss") & vbTab & Account.SkyPcName & vbTab & Account.nGrpNow.ToString() & vbTab & "開始" & vbCrLf
            SkyManager.aSky_SkzSet(Account.qAppNme, qApn, qMal, nUsrS, qClpFst, qClpSnd, qClpLog, Account.SkyPcName,
                                   z1AdrFrom, z1NmeFrom, SmtpServer, SmtpPort, CreateUser, CreatePassword)

            ' This PC is marked in use for the current group, whose database is then fetched; the
            ' exit path releases the mark and uploads the group.
            If SkyManager.nSky_Use(1, Account.nGrpNow, 0, qApn, qSkyFil, Account.SkyPcName, nUsrS, nErr, qErr) <> 1 Then Exit Sub
            ' The download uses the server entry at Account.SkyNumber, not the fixed entry 1 used
            ' for the settings file, with the folder qFtpDat followed by the product number and
            ' "/".
            With SkyManager.ServerInfos(Account.SkyNumber)
                Do While Not DownloadDatabase(.qFtpDat & qApn & "/", .FtpLogin, .FtpPassword, Account.nGrpNow, nErr, qErr)
                    If Not MessageDialog.b_ErrRetry(nErr, "スカイエラー", qErr) Then Exit Sub
                Loop
            End With
            ' The upload result goes to b0Dmy, so a failed log upload does not stop the start.
            b0Dmy = SkyManager.bSky_UplLog(qApn, qClpLog, nErr, qErr)
        Finally
            aFsts_Msg(False)
        End Try

        ' This is reached only when none of the Exit Sub paths above was taken.
        b2Sel = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' 処理中表示
    ''' </summary>
    Private Sub aFsts_Msg(ByVal bRun As Boolean)
        If bRun Then
            Me.Cursor = Cursors.WaitCursor
            StatusLabel.Text = "　しばらくお待ちください・・・"
        Else
            Me.Cursor = Cursors.Default
            StatusLabel.Text = z2FrmMsg
        End If
        ' Refreshing the strip makes the new text show before the blocking work that follows on
        ' the same thread.
        StaStr1.Refresh()
    End Sub
End Class
