''' <summary>
''' Measures transfer speed to the sky server. A fixed test file, small or large, is downloaded into
''' the application folder and timed, then uploaded to a temporary server location and timed again.
''' The two times go into the download and upload labels. Both size buttons go through aSpd_Run, and
''' its Finally deletes the local copy whatever the outcome.
''' </summary>
Public Class SpeedForm
    Private Const z2FrmTtl As String = "スカイ速度確認"
    Private Const z2FrmMsg As String =
        "　スカイサーバーとの通信速度（ダウンロード・アップロード）を確認します。"

    Private Sub SpeedForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        a_FrmHid(Me, True)     'フォーム隠し

        aSpd_Prp()          'プロパティ設定処理
    End Sub

    Private Sub SpeedForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        a_FrmCtr(Me, False)    'フォームを画面中央に
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' ボタンクリック動作
    ''' </summary>
    Private Sub BtnEnd1_Click(sender As Object, e As EventArgs) Handles BtnEnd1.Click
        Me.Close()
    End Sub
    Private Sub BtnSml1_Click(sender As Object, e As EventArgs) Handles BtnSml1.Click
        aSpd_Run(FileSpeedSmall)
    End Sub
    Private Sub BtnLrg1_Click(sender As Object, e As EventArgs) Handles BtnLrg1.Click
        aSpd_Run(FileSpeedLarge)
    End Sub
    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        ShowHelp(Me, "spd1")
    End Sub
    ''' <summary>
    ''' プロパティ設定処理
    ''' </summary>
    Private Sub aSpd_Prp()
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)
        LblDwl1.Text = "ダウンロード： －"
        LblUpl1.Text = "アップロード： －"
    End Sub
    ''' <summary>
    ''' 速度確認：テストファイル qFil をダウンロードし、同じファイルを一時フォルダーへアップロードして時間を計る
    ''' ※「初期選択」から開くので、Account のフォルダーやサーバー情報はまだない（定数とアプリフォルダーを使う）
    ''' </summary>
    Private Sub aSpd_Run(ByVal qFil As String)
        ' The downloaded file is written to this folder, and the same file is read from here for
        ' the upload.
        Dim qFol As String = q_AppPth(True)
        Dim nErr As Integer = 0
        Dim qErr As String = ""
        Dim nSiz As Long = 0
        Dim oSw As New Stopwatch

        Me.Cursor = Cursors.WaitCursor
        StatusLabel.Text = "　速度確認中です。しばらくお待ちください・・・"
        ' The labels are reset first, so a run that fails shows dashes instead of an earlier
        ' result.
        LblDwl1.Text = "ダウンロード： －"
        LblUpl1.Text = "アップロード： －"
        ' Refresh repaints the status text and labels before the transfer blocks the UI thread.
        Me.Refresh()
        Try
            oSw.Start()
            If Not b_WebFtpDwl(z1FtpKob6Spd, z1FtpLgi01, z1FtpPwd01, qFol, qFil, nErr, qErr) Then GoTo ERR_Sub
            oSw.Stop()
            ' The size comes from the downloaded file and is reused for the upload figure, because
            ' the same file is sent back.
            nSiz = New IO.FileInfo(qFol & qFil).Length
            LblDwl1.Text = "ダウンロード： " & qSpd_Txt(nSiz, oSw.Elapsed.TotalSeconds)
            LblDwl1.Refresh()

            ' Reset clears the download time, so the upload is timed from zero.
            oSw.Reset()
            oSw.Start()
            If Not b_WebFtpUpl(z1FtpKob6SpdTmp, z1FtpLgi01, z1FtpPwd01, qFol, qFil, nErr, qErr) Then GoTo ERR_Sub
            oSw.Stop()
            LblUpl1.Text = "アップロード： " & qSpd_Txt(nSiz, oSw.Elapsed.TotalSeconds)
            StatusLabel.Text = z2FrmMsg
            ' On success this jump skips the error block below.
            GoTo END_Sub
ERR_Sub:
            q0Msg = "スカイ速度確認中に、エラーがありました。" & vbCrLf & vbCrLf &
                    "エラー内容(" & nErr.ToString() & ")： " & qErr & vbCrLf & vbCrLf & "インターネット接続環境等をご確認ください。"
            q0Ttl = "■ スカイ速度確認 ■"
            n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
            StatusLabel.Text = z2FrmMsg
END_Sub:
        Finally
            ' The delete runs after success, after an error and after an exception alike, so no
            ' test file is left in the application folder.
            b0Dmy = b_FilDel(qFol & qFil, 0, "")
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' 秒数と速度の表示文字列（例：1.25 秒（800.0 KB/秒））
    ''' </summary>
    Private Function qSpd_Txt(ByVal nSiz As Long, ByVal dSec As Double) As String
        Dim dKbs As Double = 0
        ' A zero duration leaves the rate at 0 and avoids a division by zero. For example, 819,200
        ' bytes in 1.0 second gives "1.00 秒（800.0 KB/秒、800 KB）".
        If dSec > 0 Then dKbs = nSiz / 1024 / dSec
        Return dSec.ToString("0.00") & " 秒（" & dKbs.ToString("#,##0.0") & " KB/秒、" & (nSiz / 1024).ToString("#,##0") & " KB）"
    End Function
End Class
