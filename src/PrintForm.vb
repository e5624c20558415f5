''' <summary>
''' 印刷出力: builds the pages of the chosen format for the rows in CurrentRange
''' (PrintLayout.PrintAndCheckPages) and prints them, or writes them as a PDF when the flow kind is
''' 13 (aZzc_PrnPdf), without showing a preview. It closes itself when done.
''' </summary>
Public Class PrintForm
    Const z2FrmTtl As String = "印刷出力"
    Const z2FrmMsg As String = "　印刷データを作成しています・・・"

    Private Sub PrintForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        a_FrmHid(Me, True)
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
    End Sub

    Private Sub PrintForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        a_FrmCtr(Me, False)
        ' The work runs once the dialog's message loop is going, so the Close at its end takes
        ' effect (a Close from inside Shown leaves the modal form open on Mono).
        Me.BeginInvoke(New MethodInvoker(AddressOf aPri_Prn))
    End Sub

    Private Sub aPri_Prn()
        Me.Refresh()

        PrintLayout.PrintAndCheckPages(PreviewControl, PreviewDocument)
        ' 13 is the PDF route (aZzc_PrnPdf kind 2); 11 prints CopyStart copies (kind 1).
        If CurrentRange.FlowKind = 13 Then
            AppModule.aZzc_PrnPdf(PreviewControl, PreviewDocument, 2)
        Else
            AppModule.aZzc_PrnPdf(PreviewControl, PreviewDocument, 1)
        End If

        Me.Cursor = Cursors.Default
        ' Ends ShowDialog; after the printer's status window a plain Close is not enough on Mono.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
