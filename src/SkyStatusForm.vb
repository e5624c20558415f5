''' <summary>
''' 「スカイ状況」 (SkyManager.ShowStatusForm): the allowed PCs of the sky account file with their
''' use and group columns, read from the server through bSky_Get. Read only.
''' </summary>
Public Class SkyStatusForm
    ''' <summary>
    ''' Shows the allowed PCs and their use and group columns, one row per PC row actually present
    ''' in the sky file.
    ''' </summary>
    Const z2FrmTtl As String = "スカイ状況"
    Const z2FrmMsg As String = "　スカイ許可PC別の使用状況です。"

    Private Sub SkyStatusForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        a_FrmHid(Me, True)
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        ' Mode 3 selects whole rows, as in the other list grids.
        aXss_Ini(PcGrid, 3, True, True, True, False, True, False, False)
        ClearSpreadColors(PcGrid, 1, 1)
        aXss_RowAlternation(PcGrid, Nothing, Nothing)
    End Sub

    Private Sub SkyStatusForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        a_FrmCtr(Me, False)
        ' The file is read after the form is centred and shown. The Refresh button runs the same
        ' read again.
        aSkp_SetCon()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BtnRfs1_Click(sender As Object, e As EventArgs) Handles BtnRfs1.Click
        aSkp_SetCon()
    End Sub

    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) Handles BtnClo1.Click
        Me.Close()
    End Sub

    '------------------------------------------------------------------------------
    '   スカイファイルを読み、PC行を表示する
    '------------------------------------------------------------------------------
    Private Sub aSkp_SetCon()
        Dim nErr As Integer = 0
        Dim nRowS As Integer = 0
        Dim qErr As String = ""
        Dim qClpFst As String = ""
        Dim qClpSnd As String = ""
        Dim qRowA(0) As String

        Me.Cursor = Cursors.WaitCursor
        ' The same file path as in SkyAdminForm. Only the PC rows in qClpSnd are used; the first
        ' line and the counts are ignored.
        If Not SkyManager.bSky_Get(SkyManager.ServerInfos(1).qUrlAco & Account.SkyAppName & SkyManager.SkyExtension, False,
                                   qClpFst, qClpSnd, 0, "", 0, "", False, "", 0, "", nErr, qErr) Then
            ' On an error the cursor is restored before the message box, and the grid keeps
            ' whatever it showed before.
            Me.Cursor = Cursors.Default
            q0Msg = "スカイエラーです。" & vbCrLf & vbCrLf & "エラー内容(" & nErr.ToString & ")： " & qErr
            q0Ttl = "■ スカイ状況 ■"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
            Exit Sub
        End If

        ' Every PC row ends with CRLF; the last one would count as an empty row.
        If qClpSnd.EndsWith(vbCrLf) Then qClpSnd = qClpSnd.Substring(0, qClpSnd.Length - 2)
        a_ClpAryRow(qClpSnd, nRowS, qRowA)
        ' An empty clip gives no rows, whatever count came back.
        If qClpSnd = "" Then nRowS = 0
        With PcGrid
            .SuspendLayout()
            ' The grid is sized to exactly the PC rows read, not to the user count the admin form
            ' uses.
            .ActiveSheet.RowCount = nRowS
            ' The paste is skipped when there are no rows.
            If nRowS > 0 Then aXss_SetClp(PcGrid, 1, 1, SkyManager.z0SkjColS, nRowS, qClpSnd, False, True)
            .ResumeLayout()
        End With
        Me.Cursor = Cursors.Default
    End Sub
End Class
