''' <summary>
''' Shows a one-line text prompt as a modal dialog and returns what was typed. q_InpBox creates the
''' form, sets its label, default text, length limit and IME mode, then blocks in ShowDialog. The
''' button handlers write q2Ret before closing, and q_InpBox reads it once the dialog returns, then
''' disposes the form. q2Ret starts as "", so closing with the window's close box returns "" exactly
''' as Cancel does.
''' </summary>
Public Class InputBoxForm

    '****************************************************************************
    '*  [機能]  一行入力（取消・閉じるは ""）
    '****************************************************************************
    Private q2Ttl As String = ""
    Private q2Ret As String = ""

    ''' <summary>
    ''' qLbl の入力欄に qDef を入れて表示し、決定なら入力文字列、取消なら "" を返す。
    ''' bIme True で日本語入力オン、nLen は最大文字数。
    ''' </summary>
    Public Shared Function q_InpBox(ByVal qTtl As String, ByVal qLbl As String, ByVal qDef As String, ByVal bIme As Boolean, ByVal qMsg As String, ByVal nLen As Integer) As String
        Dim o1Frm As New InputBoxForm
        With o1Frm
            ' Must be set before ShowDialog, because Load copies q2Ttl into Me.Text.
            .q2Ttl = qTtl
            .LblMsg1.Text = qMsg
            .LblInp1.Text = qLbl
            .TxtInp1.Text = qDef
            .TxtInp1.MaxLength = nLen
            If bIme Then
                .TxtInp1.ImeMode = ImeMode.Hiragana
            Else
                .TxtInp1.ImeMode = ImeMode.Disable
            End If
            ' The wait cursor lasts until Shown sets it back to Default.
            .Cursor = Cursors.WaitCursor
            .ShowDialog()
            ' Read before Dispose, while the form object is still valid.
            q_InpBox = .q2Ret
            .Dispose()
        End With
    End Function

    Private Sub InputBoxForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        a_FrmHid(Me, True)      'フォーム隠し
        Me.Text = q2Ttl
        StatusLabel.Text = "　入力後、［決定］を押してください。"
    End Sub

    Private Sub InputBoxForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        a_FrmCtr(Me, False)     'フォームを画面中央に
        Me.Cursor = Cursors.Default
        TxtInp1.Focus()
    End Sub

    Private Sub BtnEnt1_Click(sender As Object, e As EventArgs) Handles BtnEnt1.Click
        ' Trimmed, so input of only spaces returns "", which the caller cannot tell apart from
        ' Cancel.
        q2Ret = TxtInp1.Text.Trim()
        Me.Close()
    End Sub

    Private Sub BtnEsc1_Click(sender As Object, e As EventArgs) Handles BtnEsc1.Click
        q2Ret = ""
        Me.Close()
    End Sub
End Class
