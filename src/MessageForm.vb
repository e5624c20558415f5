' Downloads a shared message from the selected FTP server, decodes it and shows it read-only. The
' edit button unlocks the text box, and save stamps the text with the PC name, encodes it and
' uploads it under the same remote path and temp file name. The b2Chg flag records unsaved edits.
' TextChanged sets it only while AppHelpers.b0Evt is True, so programmatic loads don't count as
' edits. Load sets up the controls before Shown fetches the message, and FormClosing offers to
' save whenever b2Chg is set.
Option Strict On
Option Explicit On

Public Class MessageForm
    '================================================================================
    '   Constant
    '--------------------------------------------------------------------------------
    Private Const z2FrmTtl As String = "スカイ伝言"
    Private Const z2FrmMsg As String = "　伝えたい伝言を確認・編集してください。"
    Private Const z2FrmMinHei As Integer = 600
    Private Const z2FrmMinWid As Integer = 750

    '================================================================================
    '   Member
    '--------------------------------------------------------------------------------
    Private b2Chg As Boolean = False
    Private o2ClrDef As Color = Color.Gainsboro
    Private o2ClrEdt As Color = Color.FloralWhite

    '****************************************************************
    '   イベントルーチン
    '****************************************************************
    Private Sub MessageForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The code treats -1 as save, keeping the form open if the upload fails; 0 as cancel the
        ' close; any other value as close without saving.
        Select Case My.Forms.MessageDialog.n_UnloadCnf(b2Chg, "保存")
            Case -1
                '   閉じる

                '   保存
                If (Me.bMes_Sve() = False) Then
                    e.Cancel = True
                Else
                    b2Chg = False
                End If

            Case 0
                '   閉じない
                e.Cancel = True

            Case Else
                b2Chg = False
        End Select

        '   一時ファイルの削除
        Dim sTmpPth As String = "" : sTmpPth = AppModule.Account.qFolTmp & "kob6x.mes"
        ' This deletion runs on every FormClosing, even when e.Cancel was set above and the form
        ' stays open.
        AppHelpers.b0Dmy = AppHelpers.b_FilDel(sTmpPth, 0, "")
    End Sub
    Private Sub MessageForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call AppHelpers.a_FrmHid(Me, True)
        Call Me.aMes_Prp()
    End Sub
    Private Sub MessageForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        '   スカイ伝言を取得する
        Dim sMes As String : sMes = ""
        ' On a failed download bMes_GetMes has already called Close, so the box is left empty and
        ' the form isn't centred.
        If (Me.bMes_GetMes(sMes) = True) Then
            '   スカイ伝言をコントロールにセット
            Call Me.aMes_SetCon(sMes)

            Call AppHelpers.a_FrmCtr(Me, False)
            TxtMes1.Focus()
        End If

        ' The cursor is reset whether or not the download succeeded.
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) Handles BtnClo1.Click
        '   キャンセルの時、Formを閉じます
        Me.Close()
    End Sub
    Private Sub BtnEdt1_Click(sender As Object, e As EventArgs) Handles BtnEdt1.Click
        '   スカイ伝言を編集可能にします
        Call Me.aMes_Edt()
    End Sub
    Private Sub BtnSve1_Click(sender As Object, e As EventArgs) Handles BtnSve1.Click
        AppHelpers.b0Dmy = Me.bMes_Sve()
    End Sub
    Private Sub TxtMes1_GotFocus(sender As Object, e As EventArgs) Handles TxtMes1.GotFocus
        With TxtMes1
            ' Puts the caret after the last character, so the user continues below the previous
            ' last-editor stamp.
            .SelectionStart = .TextLength
        End With
    End Sub
    Private Sub TxtMes1_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtMes1.KeyDown
        AppHelpers.a_TxtF02(TxtMes1, e)
    End Sub
    Private Sub TxtMes1_TextChanged(sender As Object, e As EventArgs) Handles TxtMes1.TextChanged
        ' aMes_SetCon clears b0Evt while it fills the box, so only user typing marks the message
        ' as changed.
        If (AppHelpers.b0Evt) Then
            b2Chg = True
        End If
    End Sub

    '****************************************************************
    '   ユーザールーチン
    '****************************************************************
    Private Sub aMes_Edt()
        ' Edit and save are mutually exclusive: a successful bMes_Sve swaps them back.
        BtnEdt1.Enabled = False
        BtnSve1.Enabled = True

        With TxtMes1
            .BackColor = o2ClrEdt
            .ReadOnly = False
            .Focus()
        End With
    End Sub
    Private Sub aMes_Prp()
        '   フォームプロパティの設定
        Call AppModule.ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)

        With TxtMes1
            ' This matches the 10000 half-width characters announced in DisplayLabel by
            ' aMes_SetCon.
            .MaxLength = 10000
            .BackColor = o2ClrDef
            .ReadOnly = True
        End With

        '   フォームの最小サイズ設定
        Me.MinimumSize = New System.Drawing.Size(z2FrmMinWid, z2FrmMinHei)
    End Sub
    Private Sub aMes_SetCon(ByVal qMes As String)
        ' Suspends change tracking so that loading the text does not set b2Chg.
        AppHelpers.b0Evt = False

        '   スカイ伝言の文字数
        DisplayLabel.Text = "スカイ伝言最大文字数：全角" & AppHelpers.q_NumFmt(True, True, AppSettings.KtaCount, 0, 5000D) & "文字（半角" & AppHelpers.q_NumFmt(True, True, AppSettings.KtaCount, 0, 10000D) & "文字）"

        With TxtMes1
            ' Decoded with the same first and third arguments that bMes_Sve passes to q_PwdEnc.
            .Text = AppHelpers.q_PwdDec(2, qMes, False)
        End With

        AppHelpers.b0Evt = True
    End Sub
    Private Function bMes_GetMes(ByRef qRetMes As String, Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") As Boolean
        bMes_GetMes = False

        ' The server entry is chosen by the account's SkyNumber. The remote folder is qFtpDat plus
        ' the app name plus "/", the same path UploadMessage uses.
        With SkyManager.ServerInfos(AppModule.Account.SkyNumber)
            If (SkyManager.DownloadMessage(.qFtpDat & AppModule.Account.SkyAppName & "/", .FtpLogin, .FtpPassword, AppModule.Account.qFolTmp, "kob6x.mes", qRetMes, nRetErr, qRetErr) = False) Then
                '   失敗した場合
            Else
                '   成功した場合
                bMes_GetMes = True
            End If
        End With

        If (bMes_GetMes = False) Then
            ' Close raises FormClosing, which runs the unload prompt and the temp-file cleanup.
            Me.Close()
        End If
    End Function
    Private Function bMes_Sve(Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") As Boolean
        bMes_Sve = False

        '   最終更新者をセット
        Dim sSavMes As String = ""
        ' Trailing whitespace is trimmed before the stamp. For example, "abc  " from PC1 becomes
        ' "abc", a blank line, then "≪最終編集：PC1≫". Earlier stamps stay in the text, so each save
        ' adds another.
        sSavMes = RTrim(TxtMes1.Text) & vbNewLine & vbNewLine & "≪最終編集：" & AppModule.Account.SkyPcName & "≫"

        ' Writing the stamped text back keeps the box equal to what is uploaded. It also fires
        ' TextChanged and sets b2Chg, which is cleared only when the upload succeeds.
        TxtMes1.Text = sSavMes

        sSavMes = AppHelpers.q_PwdEnc(2, TxtMes1.Text, False)

        With SkyManager.ServerInfos(AppModule.Account.SkyNumber)
            If (SkyManager.UploadMessage(.qFtpDat & AppModule.Account.SkyAppName & "/", .FtpLogin, .FtpPassword, AppModule.Account.qFolTmp, "kob6x.mes", sSavMes, nRetErr, qRetErr) = False) Then
                '   失敗した場合
            Else
                '   成功した場合
                BtnSve1.Enabled = False
                BtnEdt1.Enabled = True

                With TxtMes1
                    .BackColor = o2ClrDef
                    .ReadOnly = True
                    .Focus()
                End With
                ' b2Chg is cleared only after a successful upload, so a failed save still prompts
                ' on close.
                b2Chg = False

                AppHelpers.q0Msg = "保存しました。"
                AppHelpers.q0Ttl = "■ " & z2FrmTtl & " ■"
                AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)

                bMes_Sve = True
            End If
        End With
    End Function
End Class
