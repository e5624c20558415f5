''' <summary>
''' Key "grp2": nothing in the program opens it (FormLauncher lists the key, no caller uses it).
''' </summary>
Public Class GroupForm2
    Private Sub GroupForm2_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.Cursor = Cursors.Default
    End Sub
End Class
