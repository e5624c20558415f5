''' <summary>
''' Offers the first-run choice between starting a free edition and registering a license key. Each
''' free button sets the Account fields for the chosen edition and closes. The register path
''' validates the key with TryGetEvrEditionUserCount, then calls aFste_SetLic, which writes Account
''' and the registry and builds the application name. FormClosing checks b2Sel, so any close that
''' did not complete a choice sets FlowState to "end" for the caller.
''' </summary>
Public Class FirstStepEditForm
    Private Const z2FrmTtl As String = "はじめに（エバー）"
    Private Const z2FrmMsg As String =
        "　無料版で開始するか、ライセンスキーを登録してください。"

    ' True once a choice has been made; closing without one ends the program.
    Private b2Sel As Boolean = False

    ''' <summary>
    ''' ウインドウを閉じる
    ''' </summary>
    Private Sub FirstStepEditForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' This covers BtnEnd1, the title-bar close button and any close that did not finish a free
        ' start or a registration.
        If Not b2Sel Then FlowState = "end"
    End Sub

    Private Sub FirstStepEditForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        a_FrmHid(Me, True)     'フォーム隠し

        aFste_Prp()         'プロパティ設定処理
    End Sub

    Private Sub FirstStepEditForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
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
        aFste_Fre("hyp")
    End Sub
    Private Sub BtnLit1_Click(sender As Object, e As EventArgs) Handles BtnLit1.Click
        aFste_Fre("lit")
    End Sub
    Private Sub BtnReg1_Click(sender As Object, e As EventArgs) Handles BtnReg1.Click
        aFste_Reg()
    End Sub
    Private Sub BtnBuy1_Click(sender As Object, e As EventArgs) Handles BtnBuy1.Click
        ' The result of OpenSite is discarded; the form stays open either way.
        b0Dmy = OpenSite(True, z1UrlBuy)
    End Sub
    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        ShowHelp(Me, "fste")
    End Sub
    ''' <summary>
    ''' プロパティ設定処理
    ''' </summary>
    Private Sub aFste_Prp()
        LblTtl1.Text = z1AppTtlEvr
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)
        ' The edition chosen last time (kept in the registry) has the focus.
        If Account.EvrEdition = "lit" Then
            Me.ActiveControl = BtnLit1
        Else
            Me.ActiveControl = BtnHyp1
        End If
    End Sub
    ''' <summary>
    ''' 無料版で開始（ライセンスなし：EvrKind 0 のまま、aZza_Set が試用制限を掛ける）
    ''' </summary>
    Private Sub aFste_Fre(ByVal qEdi As String)
        With Account
            ' EvrKind is reset to 0 even if a license was present before, so the free path always
            ' starts unlicensed.
            .EvrKind = 0
            .EvrEdition = qEdi
            .IsProEdition = False
            ' The name is built with True as the second argument and a user count of 1, whereas
            ' aFste_SetLic passes False and the key's count.
            .qAppNme = qZzc_AppNme(.Kind, True, qEdi, 1, False)
        End With
        ' b2Sel must be set before Close so that FormClosing sees it and does not end the flow.
        b2Sel = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' ライセンスキー登録：キーは TryGetEvrEditionUserCount だけが判定する
    ''' </summary>
    Private Sub aFste_Reg()
        ' Trimming means a key made only of spaces is treated as empty.
        Dim qKey As String = TxtKey1.Text.Trim()
        Dim qEdi As String = ""
        Dim nUsrS As Integer = 0

        If qKey = "" Then
            q0Msg = "ライセンスキーを入力してください。"
            q0Ttl = "■ ライセンス登録 ■"
            n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
            TxtKey1.Focus()
            Exit Sub
        End If

        ' On success, qEdi and nUsrS hold the edition and user count derived from the key; on
        ' failure the form stays open for another try.
        If Not TryGetEvrEditionUserCount(qKey, qEdi, nUsrS) Then
            q0Msg = "ライセンスキーが正しくありません。" & vbCrLf & vbCrLf & "ご購入時のライセンスキーを、ご確認ください。"
            q0Ttl = "■ ライセンス登録 ■"
            n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
            TxtKey1.Focus()
            Exit Sub
        End If

        aFste_SetLic(qKey, qEdi, nUsrS)

        ' Account.qAppNme was rebuilt by aFste_SetLic just above, so the message shows the newly
        ' licensed name.
        q0Msg = "ライセンスを登録しました。" & vbCrLf & vbCrLf & Account.qAppNme
        q0Ttl = "■ ライセンス登録 ■"
        n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
        b2Sel = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' 認証済みライセンスを Account とレジストリに設定する（AppendForm と共用）
    ''' "pro" はレジストリにそのまま書き、Account では aZza_RegGet と同じく hyp＋IsProEdition にする
    ''' </summary>
    Public Shared Sub aFste_SetLic(ByVal qKey As String, ByVal qEdi As String, ByVal nUsrS As Integer)
        With Account
            .EvrKind = 1
            .EvrUserCount = nUsrS
            .EvrEdition = qEdi
            .EvrAppName = qKey
            aZza_RegSetEvr()
            aZza_RegSetAlnEvr(11)
            .IsProEdition = (qEdi = "pro")
            If .IsProEdition Then .EvrEdition = "hyp"
            ' The name is built after the pro conversion, so it receives "hyp" as the edition with
            ' IsProEdition carrying the difference.
            .qAppNme = qZzc_AppNme(.Kind, False, .EvrEdition, .EvrUserCount, .IsProEdition)
        End With
    End Sub
End Class
