''' <summary>
''' Key "grp1": nothing in the program opens it (FormLauncher lists the key, no caller uses it).
''' </summary>
Public Class GroupForm1
    Private Sub GroupForm1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.Cursor = Cursors.Default
    End Sub
End Class
