Imports System.IO
''' <summary>
''' 「独自メーラー」: writes and sends one mail to the current customer with the mail settings of
''' 「初期設定」 (Ini.Mail*), through b_MailSend, as the bulk mailer (OneShotMailForm) does per row.
''' </summary>
Public Class MultiListForm
    ''' <summary>
    ''' z2FrmMsg is also put back into the status label after a send is abandoned, so the idle text
    ''' comes from this one constant.
    ''' </summary>
    Const z2FrmTtl As String = "独自メーラー"
    Const z2FrmMsg As String = "　メールを作成して、送信してください。"
    Const z2MsgTtl As String = "■ 独自メーラー ■"

    Private Sub MultiListForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        a_FrmHid(Me, True)
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)
    End Sub

    Private Sub MultiListForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        aMlx_SetCon()
        a_FrmCtr(Me, False)
        SubjectTextBox.Focus()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BtnSnd1_Click(sender As Object, e As EventArgs) Handles BtnSnd1.Click
        ' The form closes only when bMlx_Snd returns True. Any failed check, declined confirmation
        ' or abandoned retry leaves it open with everything the user entered.
        If bMlx_Snd() Then Me.Close()
    End Sub

    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) Handles BtnClo1.Click
        Me.Close()
    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        AppModule.ShowHelp(Me, "mlx1")
    End Sub

    Private Sub BtnRef1_Click(sender As Object, e As EventArgs) Handles BtnRef1.Click
        aMlx_Ref(AttachTextBox1)
    End Sub

    Private Sub BtnRef2_Click(sender As Object, e As EventArgs) Handles BtnRef2.Click
        aMlx_Ref(AttachTextBox2)
    End Sub

    Private Sub BtnRef3_Click(sender As Object, e As EventArgs) Handles BtnRef3.Click
        aMlx_Ref(AttachTextBox3)
    End Sub

    '------------------------------------------------------------------------------
    '   添付ファイル参照
    '------------------------------------------------------------------------------
    Private Sub aMlx_Ref(ByVal oTxt As TextBox)
        Dim qFil As String = ""

        ' A cancelled dialog leaves the box as it was.
        If Not b_DiaFilOpn(0, Local.FolderPath, "", qFil, False, "") Then Exit Sub
        ' The chosen path replaces whatever the box held. A box left empty is skipped when
        ' sending.
        oTxt.Text = qFil
    End Sub

    '------------------------------------------------------------------------------
    '   初期表示：宛先は記録画面のメール項目、その他は「初期設定」のメール設定
    '------------------------------------------------------------------------------
    Private Sub aMlx_SetCon()
        ' A class of 0 is read as class 1, so Headers always gets an index that names a mail
        ' column.
        Dim nCla As Integer = o0GrpA(Account.nGrpNow).nCla
        If nCla = 0 Then nCla = 1

        ToTextBox.Text = qXss_GetTxt(FormLauncher.EntryWindow.MainSpread, 2, Headers(nCla).HeaderMail)
        With Ini
            ' The From box is for display only: the send passes Ini.MailAddress and Ini.MailName
            ' directly, so editing this box changes nothing that is sent.
            FromTextBox.Text = .MailName & " <" & .MailAddress & ">"
            SubjectTextBox.Text = .MailTitle
            BodyTextBox.Text = .MailBody
        End With
    End Sub

    '------------------------------------------------------------------------------
    '   送信
    '------------------------------------------------------------------------------
    Private Function bMlx_Snd() As Boolean
        Dim nAtt As Integer = 0
        Dim nErr As Integer = 0
        Dim qErr As String = ""
        Dim qBcc As String = ""
        Dim jSiz As Long = 0
        ' An upper bound of 4 gives slots 0 to 4. Only slots 1 to 3 can be filled from the three
        ' boxes, so slots 0 and 4 stay "".
        Dim qAtt(4) As String

        ' The checks run in order (recipient, sender settings, attachment files, total size). The
        ' first failure shows a message and returns False before anything is sent.
        If Not b_MailChk(ToTextBox.Text) Then
            q0Msg = "宛先のメールアドレスが正しくありません。"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, z2MsgTtl, 10, True)
            ToTextBox.Focus()
            Return False
        End If
        With Ini
            If .MailAddress = "" OrElse .MailSmtpServer = "" Then
                q0Msg = "「初期設定」メールタブで、差出人のメールアドレスとSMTPサーバーを設定してください。"
                n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, z2MsgTtl, 10, True)
                Return False
            End If
        End With

        ' Attachments go into qAtt(1..nAtt) with no gaps.
        For Each oTxt As TextBox In New TextBox() {AttachTextBox1, AttachTextBox2, AttachTextBox3}
            If oTxt.Text <> "" Then
                If Not File.Exists(oTxt.Text) Then
                    q0Msg = "添付ファイルがありません。" & vbCrLf & vbCrLf & oTxt.Text
                    n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, z2MsgTtl, 10, True)
                    Return False
                End If
                nAtt += 1
                qAtt(nAtt) = oTxt.Text
                ' Sizes add up across the boxes. For example, files of 3,000,000 and 2,500,000
                ' bytes give 5,500,000, which is then compared with MailSize.
                jSiz += New FileInfo(oTxt.Text).Length
            End If
        Next
        If jSiz > AppSettings.MailSize Then
            ' The limit is shown in whole MB using integer division by 1,000,000, so a MailSize of
            ' 10,000,000 and one of 10,500,000 both read "10MB".
            q0Msg = "添付ファイルサイズが大きすぎます。（" & (AppSettings.MailSize \ 1000000).ToString & "MBまで）"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, z2MsgTtl, 10, True)
            Return False
        End If

        q0Msg = "「" & ToTextBox.Text & "」へ、メールを送信しますか？"
        ' Any answer other than 1 from the confirmation dialog cancels without sending.
        If My.Forms.MessageDialog.n_MsgBox(2, q0Msg, z2MsgTtl, 30, True) <> 1 Then Return False

        ' With BCC enabled, the sender's own address receives a copy. Otherwise qBcc stays "".
        If Ini.MailBccEnabled Then qBcc = Ini.MailAddress

        Me.Cursor = Cursors.WaitCursor
        StatusLabel.Text = "　メール送信中です・・・"
        ' The status strip is repainted so the sending text appears before the synchronous send
        ' below holds the UI thread.
        StaStr1.Refresh()
        With Ini
            ' The send repeats until it succeeds or the user declines a retry in b_ErrRetry.
            ' Declining restores the cursor and status text and returns False, so the form stays
            ' open.
            Do
                If b_MailSend(ToTextBox.Text, "", "", qBcc, .MailAddress, .MailName, SubjectTextBox.Text, BodyTextBox.Text,
                              .MailSmtpServer, .qMlxPort, .MailUser, .MailPassword, nAtt, qAtt, nErr, qErr) Then Exit Do
                If Not My.Forms.MessageDialog.b_ErrRetry(nErr, "メール送信エラー", qErr) Then
                    Me.Cursor = Cursors.Default
                    StatusLabel.Text = z2FrmMsg
                    Return False
                End If
            Loop
        End With
        Me.Cursor = Cursors.Default

        ' The success message is optional, but True is returned either way, so the form closes
        ' after any successful send.
        If Ini.DialogFinishEnabled Then
            q0Msg = "メールを送信しました。"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, q0Msg, z2MsgTtl, 10, True)
        End If
        Return True
    End Function
End Class
