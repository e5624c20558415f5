''' <summary>
''' 「覚書入力」: the current customer's two memo texts. They live in the hidden TxtObo1/TxtObo2
''' boxes of the record window, which LoadClipRecord fills and SaveData("aax") stores.
''' </summary>
Public Class ObjectForm
    Const z2FrmTtl As String = "覚書入力"
    Const z2FrmMsg As String = "　覚書（社内メモ）を入力してください。"

    Private Sub ObjectForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        a_FrmHid(Me, True)
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        ' 備考サイズ
        MemoTextBox1.MaxLength = AppSettings.z1LenObo
        MemoTextBox2.MaxLength = AppSettings.z1LenObo
    End Sub

    Private Sub ObjectForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        With FormLauncher.EntryWindow
            MemoTextBox1.Text = .TxtObo1.Text
            MemoTextBox2.Text = .TxtObo2.Text
        End With
        a_FrmCtr(Me, False)
        MemoTextBox1.Focus()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BtnEnt1_Click(sender As Object, e As EventArgs) Handles BtnEnt1.Click
        With FormLauncher.EntryWindow
            ' Only a real change marks the record, so closing with the same text asks nothing
            ' at the next save prompt.
            If .TxtObo1.Text <> MemoTextBox1.Text OrElse .TxtObo2.Text <> MemoTextBox2.Text Then
                .TxtObo1.Text = MemoTextBox1.Text
                .TxtObo2.Text = MemoTextBox2.Text
                AppSettings.Changed = True
            End If
        End With
        Me.Close()
    End Sub

    Private Sub BtnEsc1_Click(sender As Object, e As EventArgs) Handles BtnEsc1.Click
        Me.Close()
    End Sub
End Class
