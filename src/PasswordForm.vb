''' <summary>
''' Key "pwd1": nothing in the program opens it (FormLauncher lists the key, no caller uses it).
''' </summary>
Public Class PasswordForm
    Private Sub PasswordForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.Cursor = Cursors.Default
    End Sub
End Class
