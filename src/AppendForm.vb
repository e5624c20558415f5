''' <summary>
''' Shows the current license (application name, edition and user count from Account) and lets the
''' user enter a new license key or check a service code. Load hides the form and fills the labels,
''' and Shown centres it and resets the cursor. A new key is accepted only when
''' TryGetEvrEditionUserCount returns its edition and user count. The key is then stored through
''' FirstStepEditForm.aFste_SetLic and the labels are refilled. Service codes go to
''' LicenseValidator, as custom or paid depending on the button, and the result code picks the
''' message shown.
''' </summary>
Public Class AppendForm
    Private Const z2FrmTtl As String = "製品番号"
    Private Const z2FrmMsg As String =
        "　ご登録の製品番号（ライセンス）と、サービスコードの確認ができます。"

    Private Sub AppendForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        a_FrmHid(Me, True)     'フォーム隠し

        aApn_Prp()          'プロパティ設定処理
    End Sub

    Private Sub AppendForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        a_FrmCtr(Me, False)    'フォームを画面中央に
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' ボタンクリック動作
    ''' </summary>
    Private Sub BtnEnd1_Click(sender As Object, e As EventArgs) Handles BtnEnd1.Click
        Me.Close()
    End Sub
    Private Sub BtnUsr1_Click(sender As Object, e As EventArgs) Handles BtnUsr1.Click
        b0Dmy = OpenSite(True, z1UrlReg)        '利用者登録
    End Sub
    Private Sub BtnReg1_Click(sender As Object, e As EventArgs) Handles BtnReg1.Click
        aApn_Reg()
    End Sub
    Private Sub BtnCst1_Click(sender As Object, e As EventArgs) Handles BtnCst1.Click
        aApn_Cod(True)
    End Sub
    Private Sub BtnPay1_Click(sender As Object, e As EventArgs) Handles BtnPay1.Click
        aApn_Cod(False)
    End Sub
    ''' <summary>
    ''' プロパティ設定処理
    ''' </summary>
    Private Sub aApn_Prp()
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        With Account
            LblApp1.Text = .qAppNme
            LblApn1.Text = "製品番号： " & .EvrAppName
            LblUsr1.Text = "ユーザー数： " & .EvrUserCount.ToString()
        End With
    End Sub
    ''' <summary>
    ''' 製品番号（ライセンスキー）変更：キーは TryGetEvrEditionUserCount だけが判定する
    ''' </summary>
    Private Sub aApn_Reg()
        Dim qKey As String = TxtKey1.Text.Trim()
        Dim qEdi As String = ""
        Dim nUsrS As Integer = 0

        q0Ttl = "■ 製品番号変更 ■"
        ' When the key is rejected, nothing is stored and focus returns to the key box so the key
        ' can be corrected.
        If Not TryGetEvrEditionUserCount(qKey, qEdi, nUsrS) Then
            q0Msg = "ライセンスキーが正しくありません。" & vbCrLf & vbCrLf & "ご購入時のライセンスキーを、ご確認ください。"
            n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
            TxtKey1.Focus()
            Exit Sub
        End If
        FirstStepEditForm.aFste_SetLic(qKey, qEdi, nUsrS)
        ' The labels are refilled from Account after storing, so they show whatever the stored
        ' license now reports.
        aApn_Prp()
        q0Msg = "製品番号を変更しました。" & vbCrLf & vbCrLf & Account.qAppNme & vbCrLf & vbCrLf &
                "新しい製品の機能は、『顧客番 6.0』の次回起動時から有効になります。"
        q0Ttl = "■ 製品番号変更 ■"
        n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 30, True)
    End Sub
    ''' <summary>
    ''' サービスコード確認：bCst True はカスタマイズコード（ValidateCustomCode）、False は有料サービスコード（nZzx_Pay）
    ''' </summary>
    Private Sub aApn_Cod(ByVal bCst As Boolean)
        Dim qCod As String = TxtCod1.Text.Trim()
        Dim qIdx As String = ""
        Dim nLmt As Integer = 0
        Dim qDsp As String = ""
        Dim nRes As Integer = 0

        q0Ttl = "■ サービスコード ■"
        If bCst Then
            nRes = LicenseValidator.ValidateCustomCode(qCod, qIdx, nLmt, qDsp)
        Else
            nRes = LicenseValidator.nZzx_Pay(qCod, qIdx, nLmt, qDsp)
        End If
        ' A result of 1 means valid and -2 means expired; any other value is reported as an
        ' invalid code. Only a valid custom code keeps its index in o0Xsv.qCstIdx; a valid paid
        ' code is only displayed.
        Select Case nRes
            Case 1
                If bCst Then o0Xsv.qCstIdx = qIdx
                q0Msg = "次のサービスが有効です。" & vbCrLf & vbCrLf & qDsp
                n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 30, True)
            Case -2
                q0Msg = "サービスコードの有効期限が切れています。"
                n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
            Case Else
                q0Msg = "サービスコードが正しくありません。"
                n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
        End Select
    End Sub
End Class
