''' <summary>
''' Initial menu shown before a data-folder start: [開始] sets b2Sel and closes so startup continues,
''' and every other close sets FlowState to "end". The other buttons change or reset the data
''' folder, back up or restore between Account.EvrFolder and Account.BackupFolder, delete the
''' exclusive-control file, convert older data, or remove the license. Destructive actions ask
''' through MessageDialog.n_MsgBox and go ahead only on a return of 1. File operations repeat until
''' they succeed or b_ErrRetry returns False. aFst1_Cnv is Shared so that FirstStepForm2 can reuse
''' it.
''' </summary>
Public Class FirstStepForm1
    Private Const z2FrmTtl As String = "初期メニュー（エバー）"
    Private Const z2FrmMsg As String =
        "　［開始］で『顧客番エバー』を開始します。"

    ' True once [開始] was pressed; any other close ends the program.
    Private b2Sel As Boolean = False

    ''' <summary>
    ''' ウインドウを閉じる
    ''' </summary>
    Private Sub FirstStepForm1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Successful folder changes, folder resets and license removal all close without b2Sel, so
        ' each of them also ends the program here.
        If Not b2Sel Then FlowState = "end"
    End Sub

    Private Sub FirstStepForm1_Load(sender As Object, e As EventArgs) Handles Me.Load
        a_FrmHid(Me, True)     'フォーム隠し

        aFst1_Prp()         'プロパティ設定処理
    End Sub

    Private Sub FirstStepForm1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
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
    Private Sub BtnFol1_Click(sender As Object, e As EventArgs) Handles BtnFol1.Click
        ' ChangeDataFolder tells the user that the program ends after a change.
        If ChangeDataFolder(True) Then Me.Close()
    End Sub
    Private Sub BtnFol2_Click(sender As Object, e As EventArgs) Handles BtnFol2.Click
        ' The prompt shows the default location, q_AppPth(True) followed by FolderData.
        q0Msg = "データフォルダーを、既定値に戻します。" & vbCrLf & vbCrLf & q_AppPth(True) & FolderData & vbCrLf & vbCrLf & "よろしいですか？"
        q0Ttl = "■ データフォルダー設定 ■"
        ' Any return other than 1 leaves the folder as it is.
        If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then Exit Sub
        ' ResetEvrDataFolder tells the user that the program ends.
        If ResetEvrDataFolder() Then Me.Close()
    End Sub
    Private Sub BtnBak1_Click(sender As Object, e As EventArgs) Handles BtnBak1.Click
        ' True copies from the data folder to the backup folder; aFst1_Bak swaps source and
        ' destination for False.
        aFst1_Bak(True)
    End Sub
    Private Sub BtnRst1_Click(sender As Object, e As EventArgs) Handles BtnRst1.Click
        aFst1_Bak(False)
    End Sub
    Private Sub BtnExc1_Click(sender As Object, e As EventArgs) Handles BtnExc1.Click
        aFst1_Exc()
    End Sub
    Private Sub BtnCnv4_Click(sender As Object, e As EventArgs) Handles BtnCnv4.Click
        aFst1_Cnv(Me, StaStr1, StatusLabel, 4)
    End Sub
    Private Sub BtnCnv5_Click(sender As Object, e As EventArgs) Handles BtnCnv5.Click
        aFst1_Cnv(Me, StaStr1, StatusLabel, 5)
    End Sub
    Private Sub BtnLic1_Click(sender As Object, e As EventArgs) Handles BtnLic1.Click
        q0Msg = "この PC のライセンス登録を解除します。" & vbCrLf & vbCrLf & "解除後は 無料版になり、『顧客番 6.0』を 一度終了します。" & vbCrLf & vbCrLf & "よろしいですか？"
        q0Ttl = "■ ライセンス解除 ■"
        If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 0, False) <> 1 Then Exit Sub
        ' Closing right after removal goes through FormClosing with b2Sel False, which ends the
        ' program as the prompt announced.
        aZza_RegDelLic()
        Me.Close()
    End Sub
    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        ShowHelp(Me, "fst1")
    End Sub
    ''' <summary>
    ''' プロパティ設定処理
    ''' </summary>
    Private Sub aFst1_Prp()
        LblTtl1.Text = z1AppTtlEvr
        ' The label shows the application name and the current data folder on two lines.
        LblApp1.Text = Account.qAppNme & vbCrLf & "データフォルダー： " & Account.EvrFolder
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)
    End Sub
    ''' <summary>
    ''' エバーバックアップ（bBak True）／エバーリストア（False）：データフォルダーと bak\ の間でコピー
    ''' </summary>
    Private Sub aFst1_Bak(ByVal bBak As Boolean)
        Dim qSrc As String = Account.EvrFolder
        Dim qDst As String = Account.BackupFolder
        Dim qWrd As String = "エバーバックアップ"
        Dim nErr As Integer = 0
        Dim qErr As String = ""

        ' For a restore, the source and destination are swapped and the dialog wording changes;
        ' the rest of the routine is shared.
        If Not bBak Then
            qSrc = Account.BackupFolder
            qDst = Account.EvrFolder
            qWrd = "エバーリストア"
        End If
        q0Ttl = "■ " & qWrd & " ■"
        q0Msg = "次のフォルダーの内容を、コピーします。" & vbCrLf & vbCrLf & qSrc & vbCrLf & "　　↓" & vbCrLf & qDst &
                vbCrLf & vbCrLf & "同名のファイルは 上書きされます。よろしいですか？"
        If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 0, False) <> 1 Then Exit Sub

        ' b_FolCpy reports failure through nErr and qErr; if the user declines a retry, the
        ' routine exits without the completion message.
        Do While Not b_FolCpy(True, qSrc, qDst, nErr, qErr)
            If Not MessageDialog.b_ErrRetry(nErr, "ファイルエラー", qErr) Then Exit Sub
        Loop
        ' After a restore the data folder must hold the database again; HasEvrDataFile says so if not.
        If Not bBak Then
            ' If the restored folder lacks the database, no success message is shown.
            If Not HasEvrDataFile(True) Then Exit Sub
        End If
        q0Msg = qWrd & "を実行しました。"
        n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
    End Sub
    ''' <summary>
    ''' 排他管理全クリア：排他管理ファイルを削除する
    ''' </summary>
    Private Sub aFst1_Exc()
        Dim nErr As Integer = 0
        Dim qErr As String = ""

        q0Msg = "排他管理（他のPCが使用中のグループ情報）を、全てクリアします。" & vbCrLf & vbCrLf &
                "他のPCが『顧客番エバー』を使用していないことを確認してから、実行してください。" & vbCrLf & vbCrLf & "よろしいですか？"
        q0Ttl = "■ 排他管理全クリア ■"
        If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 0, False) <> 1 Then Exit Sub

        ' The file deleted is Account.EvrFolder joined with FileExcel; a failed delete follows the
        ' same retry rule as the copy.
        Do While Not b_FilDel(Account.EvrFolder & FileExcel, nErr, qErr)
            If Not MessageDialog.b_ErrRetry(nErr, "ファイルエラー", qErr) Then Exit Sub
        Loop
        q0Msg = "排他管理を、全てクリアしました。"
        n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
    End Sub
    ''' <summary>
    ''' コンバージョン（旧バージョン nVer のデータフォルダーを指定して DataConverter.RunConversion）
    ''' FirstStepForm2 と共用
    ''' </summary>
    Public Shared Sub aFst1_Cnv(ByVal oFrm As Form, ByVal oStaStr As StatusStrip, ByVal oStaLbl As ToolStripStatusLabel, ByVal nVer As Integer)
        Dim qFol As String = ""

        q0Msg = "『顧客番 " & nVer.ToString() & ".x』のデータフォルダーを指定してください。"
        ' An empty result means the folder dialog was cancelled, and nothing is converted.
        qFol = q_FolRef(q0Msg, q_AppPth(True), True) : If qFol = "" Then Exit Sub
        ' The chosen folder passes through q_AddYen before it is shown and handed to
        ' RunConversion.
        qFol = q_AddYen(qFol)

        q0Msg = "次のフォルダーの『顧客番 " & nVer.ToString() & ".x』データを、コンバージョンします。" & vbCrLf & vbCrLf & qFol &
                vbCrLf & vbCrLf & "現在のデータは 上書きされますので、必要であれば 先にバックアップしてください。" & vbCrLf & vbCrLf & "実行してよろしいですか？"
        q0Ttl = "■ コンバージョン ■"
        If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 0, False) <> 1 Then Exit Sub

        ' The caller's form and status controls are passed in, so the wait cursor and progress
        ' appear on whichever menu started the conversion.
        oFrm.Cursor = Cursors.WaitCursor
        DataConverter.RunConversion(oStaStr, oStaLbl, nVer, qFol)
        oFrm.Cursor = Cursors.Default
        ' The status label is left holding a full-width space after the conversion.
        oStaLbl.Text = "　"
    End Sub
End Class
