''' <summary>
''' 印刷プレビュー: shows the pages PrintLayout.PrintAndCheckPages builds for CurrentRange (from
''' 「印刷」, or a test preview from 「印刷値設定」 with flow kind 21), and prints them or writes a
''' PDF through aZzc_PrnPdf. [前へ]/[次へ] jump Ini.nJumpPrv pages; the zoom is kept in Local.
''' </summary>
Public Class PrintPreviewForm
    Const z2FrmTtl As String = "印刷プレビュー"
    Const z2FrmMsg As String = "　印刷イメージを確認してください。"
    Private Const z2FrmMinHei As Integer = 400
    Private Const z2FrmMinWid As Integer = 600

    Private Sub PrintPreviewForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim nHei As Integer = 0

        a_FrmHid(Me, True)
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)
        a_ScreenSiz(1, 0, nHei)
        ' MinimumSize is set before Height, so a height from a_ScreenSiz times FormMagnification
        ' below 400 is raised to the minimum.
        Me.MinimumSize = New Size(z2FrmMinWid, z2FrmMinHei)
        Me.Height = nHei * FormMagnification
    End Sub

    Private Sub PrintPreviewForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        a_FrmCtr(Me, False)
        Me.Refresh()

        ' The pages are built only after the form is shown and repainted, so the window is visible
        ' while they are built. The zoom is applied afterwards, once pages exist.
        PrintLayout.PrintAndCheckPages(PreviewControl, PreviewDocument)
        With Local
            ' A saved zoom is used only after an earlier close stored one and it is positive.
            ' Otherwise the pane keeps its own zoom.
            If .bPrvCustom AndAlso .dPrvZoom > 0 Then PreviewControl.PreviewPane.ZoomFactor = .dPrvZoom
        End With

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PrintPreviewForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        With Local
            ' Every close, whether by button or window frame, records the current zoom, so the
            ' next preview opens at it.
            .bPrvCustom = True
            .dPrvZoom = PreviewControl.PreviewPane.ZoomFactor
        End With
    End Sub

    Private Sub BtnPrn1_Click(sender As Object, e As EventArgs) Handles BtnPrn1.Click
        ' Kind 1 prints and kind 2 writes a PDF, the same kinds the print-only form uses.
        AppModule.aZzc_PrnPdf(PreviewControl, PreviewDocument, 1)
    End Sub

    Private Sub BtnPdf1_Click(sender As Object, e As EventArgs) Handles BtnPdf1.Click
        AppModule.aZzc_PrnPdf(PreviewControl, PreviewDocument, 2)
    End Sub

    Private Sub BtnPrv1_Click(sender As Object, e As EventArgs) Handles BtnPrv1.Click
        aPrv_Jmp(-1)
    End Sub

    Private Sub BtnNxt1_Click(sender As Object, e As EventArgs) Handles BtnNxt1.Click
        aPrv_Jmp(1)
    End Sub

    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) Handles BtnClo1.Click
        Me.Close()
    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        AppModule.ShowHelp(Me, "prv1")
    End Sub

    Private Sub aPrv_Jmp(ByVal nDir As Integer)
        ' プレビュージャンプ移動量 (1 to z1UltJumpPrv pages); the pane keeps the index in range.
        Dim nJmp As Integer = Ini.nJumpPrv
        If nJmp < 1 Then nJmp = 1
        If nJmp > AppSettings.z1UltJumpPrv Then nJmp = AppSettings.z1UltJumpPrv
        With PreviewControl.PreviewPane
            ' For example, with nJumpPrv at 5 and the start index at 10, [前へ] moves to 5 and [次へ]
            ' moves to 15.
            .StartPageIndex = .StartPageIndex + nDir * nJmp
        End With
    End Sub
End Class
