''' <summary>
''' Initial menu shown before a server-connected start: [開始] sets b2Sel and closes so startup
''' continues, and every other close sets FlowState to "end". The other buttons open message,
''' status, info and admin windows through FormLauncher and SkyManager, or run
''' FirstStepForm1.aFst1_Cnv with this form's status strip.
''' </summary>
Public Class FirstStepForm2
    Private Const z2FrmTtl As String = "初期メニュー（スカイ）"
    Private Const z2FrmMsg As String =
        "　［開始］で『顧客番スカイ』を開始します。"

    ' True once [開始] was pressed; any other close ends the program.
    Private b2Sel As Boolean = False

    ''' <summary>
    ''' ウインドウを閉じる
    ''' </summary>
    Private Sub FirstStepForm2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing through BtnEnd1 or the title bar leaves b2Sel False.
        If Not b2Sel Then FlowState = "end"
    End Sub

    Private Sub FirstStepForm2_Load(sender As Object, e As EventArgs) Handles Me.Load
        a_FrmHid(Me, True)     'フォーム隠し

        aFst2_Prp()         'プロパティ設定処理
    End Sub

    Private Sub FirstStepForm2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        a_FrmCtr(Me, False)    'フォームを画面中央に
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' ボタンクリック動作
    ''' </summary>
    Private Sub BtnStt1_Click(sender As Object, e As EventArgs) Handles BtnStt1.Click
        b2Sel = True
        Me.Close()
    End Sub
    Private Sub BtnEnd1_Click(sender As Object, e As EventArgs) Handles BtnEnd1.Click
        Me.Close()
    End Sub
    Private Sub BtnMes1_Click(sender As Object, e As EventArgs) Handles BtnMes1.Click
        ' "mes1" is the key FormLauncher uses to pick the message window.
        FormLauncher.ShowFormByKey("mes1")      'スカイ伝言
    End Sub
    Private Sub BtnSts1_Click(sender As Object, e As EventArgs) Handles BtnSts1.Click
        SkyManager.ShowStatusForm()             'スカイ状況
    End Sub
    Private Sub BtnInf1_Click(sender As Object, e As EventArgs) Handles BtnInf1.Click
        SkyManager.ShowInfoForm()               'スカイ情報
    End Sub
    Private Sub BtnAdm1_Click(sender As Object, e As EventArgs) Handles BtnAdm1.Click
        SkyManager.ShowAdminForm()              'スカイ管理
    End Sub
    Private Sub BtnCnv4_Click(sender As Object, e As EventArgs) Handles BtnCnv4.Click
        ' The shared conversion shows its progress on this form's own StaStr1 and StatusLabel.
        FirstStepForm1.aFst1_Cnv(Me, StaStr1, StatusLabel, 4)
    End Sub
    Private Sub BtnCnv5_Click(sender As Object, e As EventArgs) Handles BtnCnv5.Click
        FirstStepForm1.aFst1_Cnv(Me, StaStr1, StatusLabel, 5)
    End Sub
    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        ShowHelp(Me, "fst2")
    End Sub
    ''' <summary>
    ''' プロパティ設定処理
    ''' </summary>
    Private Sub aFst2_Prp()
        LblTtl1.Text = z1AppTtlSky
        ' The label shows the application name and Account.SkyAppName on two lines.
        LblApp1.Text = Account.qAppNme & vbCrLf & "製品番号： " & Account.SkyAppName
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)
    End Sub
End Class
