''' <summary>
''' Shows a modal password prompt and returns what was typed. The shared q_Pwd creates a fresh form,
''' passes the title through q2Ttl (applied as the caption in Load) and the message into the label,
''' and masks the input unless bDsp is True. It then waits on ShowDialog and reads q2Ret before
''' disposing the form. Only the decide button stores the text; cancel and any other way of closing
''' leave q2Ret at "", so an empty entry and a cancel both return "".
''' </summary>
Public Class PasswordForm2

    '****************************************************************************
    '*  [機能]  パスワード入力（取消・閉じるは ""）
    '****************************************************************************
    Private q2Ttl As String = ""
    Private q2Ret As String = ""

    ''' <summary>
    ''' 伏せ字の入力欄を表示し、決定なら入力文字列、取消なら "" を返す。bDsp True で入力文字を表示する。
    ''' </summary>
    Public Shared Function q_Pwd(ByVal qMsg As String, ByVal qTtl As String, ByVal bDsp As Boolean) As String
        Dim o1Frm As New PasswordForm2
        With o1Frm
            .q2Ttl = qTtl
            .LblMsg1.Text = qMsg
            .TxtPwd1.UseSystemPasswordChar = Not bDsp
            .Cursor = Cursors.WaitCursor
            .ShowDialog()
            q_Pwd = .q2Ret
            .Dispose()
        End With
    End Function

    Private Sub PasswordForm2_Load(sender As Object, e As EventArgs) Handles Me.Load
        a_FrmHid(Me, True)      'フォーム隠し
        Me.Text = q2Ttl
        StatusLabel.Text = "　パスワードを入力後、［決定］を押してください。"
    End Sub

    Private Sub PasswordForm2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        a_FrmCtr(Me, False)     'フォームを画面中央に
        Me.Cursor = Cursors.Default
        TxtPwd1.Focus()
    End Sub

    Private Sub BtnEnt1_Click(sender As Object, e As EventArgs) Handles BtnEnt1.Click
        q2Ret = TxtPwd1.Text
        Me.Close()
    End Sub

    Private Sub BtnEsc1_Click(sender As Object, e As EventArgs) Handles BtnEsc1.Click
        q2Ret = ""
        Me.Close()
    End Sub
End Class
