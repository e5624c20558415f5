''' <summary>
''' 「スカイ情報」 (SkyManager.ShowInfoForm): the sky account as this session holds it, from
''' Account and SkyManager.MailSettings. Read only.
''' </summary>
Public Class SkyViewForm
    Const z2FrmTtl As String = "スカイ情報"
    Const z2FrmMsg As String = "　現在のスカイ情報です。"

    Private Sub SkyViewForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        a_FrmHid(Me, True)
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        ' Mode 2 makes the grid read only.
        aXss_Ini(InfoGrid, 2, True, True, True, False, False, False, False)
        ClearSpreadColors(InfoGrid, 1, 1)
    End Sub

    Private Sub SkyViewForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Each value goes to a fixed row of column 1, rows 1 to 7 in this order, so reordering
        ' these lines reorders what is shown.
        With Account
            aXss_SetTxt(InfoGrid, 1, 1, .qAppNme)
            aXss_SetTxt(InfoGrid, 1, 2, .SkyAppName)
            aXss_SetTxt(InfoGrid, 1, 3, .SkyEdition)
            ' The numeric limit and user count are turned into text because aXss_SetTxt writes
            ' strings.
            aXss_SetTxt(InfoGrid, 1, 4, .SkyLimit.ToString)
            aXss_SetTxt(InfoGrid, 1, 5, .SkyUserCount.ToString)
            aXss_SetTxt(InfoGrid, 1, 6, .SkyPcName)
        End With
        ' Row 7 comes from SkyManager.MailSettings rather than from Account.
        aXss_SetTxt(InfoGrid, 1, 7, SkyManager.MailSettings.SkyMailAddress)
        a_FrmCtr(Me, False)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) Handles BtnClo1.Click
        Me.Close()
    End Sub
End Class
