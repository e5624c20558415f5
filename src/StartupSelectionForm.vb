''' <summary>
''' Shows a start-up choice: the sky and evr buttons store a kind in Account and close the form, the
''' end button closes it leaving Kind as it was, and the other buttons open help, a site, another
''' form or an update check. Every close, whatever its trigger, passes through FormClosing, which
''' copies the checkbox state into Account. Load runs the property setup and Shown then centres the
''' form and resets the cursor.
''' </summary>
Public Class StartupSelectionForm
    Private Const z2FrmTtl As String = "初期選択"
    Private Const z2FrmMsg As String =
        "　いずれかの『顧客番 6.0』製品を選択してください。"
    ''' <summary>
    ''' ウインドウを閉じる
    ''' </summary>
    Private Sub StartupSelectionForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' This handler runs for every close, including the one after a successful update, so
        ' HasPassword is written from the checkbox each time the form closes.
        Account.HasPassword = RememberChoiceCheck.Checked
    End Sub

    Private Sub StartupSelectionForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        a_FrmHid(Me, True)     'フォーム隠し

        aFst_Prp()          'プロパティ設定処理
    End Sub

    Private Sub StartupSelectionForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Centring happens here in Shown rather than in Load, after aFst_Prp has set the title and
        ' message.
        a_FrmCtr(Me, False)    'フォームを画面中央に
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' ボタンクリック動作
    ''' </summary>
    Private Sub BtnEnd1_Click(sender As Object, e As EventArgs) Handles BtnEnd1.Click
        Me.Close()
    End Sub
    Private Sub BtnEvr1_Click(sender As Object, e As EventArgs) Handles BtnEvr1.Click
        ' Set before Close so the choice is in place when FormClosing runs; the end button leaves
        ' Kind unchanged.
        Account.Kind = "evr"
        Me.Close()
    End Sub
    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        ShowHelp(Me, "fst0")
    End Sub
    Private Sub BtnSit1_Click(sender As Object, e As EventArgs) Handles BtnSit1.Click
        b0Dmy = OpenSite(True, "https://www.vendor.example/")
    End Sub
    Private Sub BtnSky1_Click(sender As Object, e As EventArgs) Handles BtnSky1.Click
        Account.Kind = "sky"
        Me.Close()
    End Sub
    Private Sub BtnSpd1_Click(sender As Object, e As EventArgs) Handles BtnSpd1.Click
        ' This does not close this form, so Kind stays unchanged.
        FormLauncher.ShowFormByKey("spd1")
    End Sub
    Private Sub BtnUpd1_Click(sender As Object, e As EventArgs) Handles BtnUpd1.Click
        aFst_Upd()          '強制更新処理
    End Sub
    ''' <summary>
    ''' プロパティ設定処理
    ''' </summary>
    Private Sub aFst_Prp()
        Account.qAppNme = "『顧客番 6.0』"
        LblTtl1.Text = "クラウド共有！顧客管理アプリ"
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)
    End Sub
    ''' <summary>
    ''' 強制更新処理
    ''' </summary>
    Private Sub aFst_Upd()
        ' The form closes only when b_Upx returns True. FlowState is set to "end" before Close, so
        ' it is already set when FormClosing runs; otherwise the form stays open.
        If b_Upx(11, "kob6", q_StrLft("6.0.1.02.a", 8, 0), "kob6.exe", "『顧客番 6.0』", "https://www.vendor.example/upx/kob6/", "kob6.upx", "") Then
            FlowState = "end"
            Me.Close()
        End If
    End Sub
End Class
