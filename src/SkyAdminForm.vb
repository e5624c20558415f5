''' <summary>
''' 「スカイ管理」 (SkyManager.ShowAdminForm, behind the system password): while it is open the
''' account file is marked 管理中 (UpdateSkyInfo 1), which keeps every PC from starting a sky
''' session. It edits the allowed-PC rows (PC name and memo; per row: allow this PC, delete,
''' release the use/group lock) and writes them back with UploadSkyId. Closing ends the
''' maintenance (UpdateSkyInfo -1, which also clears every PC's use and group columns).
''' </summary>
Public Class SkyAdminForm
    Const z2FrmTtl As String = "スカイ管理"
    Const z2FrmMsg As String = "　スカイ許可PCを設定して、保存してください。（管理中は他のPCはスカイを使用できません）"
    Const z2MsgTtl As String = "■ スカイ管理 ■"

    ''' <summary>
    ''' Set only when UpdateSkyInfo(1) succeeds in Shown. FormClosing sends the end call (-1) only
    ''' when this is True, so a start that failed is never followed by an end.
    ''' </summary>
    Private b2Mnt As Boolean = False                                '管理開始済
    ''' <summary>
    ''' Set by grid edits and by the row buttons, and cleared after a load or a successful save. It
    ''' decides whether the close prompt offers to save.
    ''' </summary>
    Private b2Chg As Boolean = False                                'データ変更フラグ
    ''' <summary>
    ''' Filled by bSky_Get in bSkx_SetCon. This form never edits it, and bSkx_Sve sends it back to
    ''' UploadSkyId as it was read.
    ''' </summary>
    Private q2ClpFst As String = ""                                 'スカイファイル先頭行

    Private Sub SkyAdminForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        a_FrmHid(Me, True)
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        aXss_Ini(PcGrid, 1, True, True, True, False, True, False, False)
        ClearSpreadColors(PcGrid, 1, 1)
        ' The editable PC rows get the edit colours, unlike the read-only status list, which uses
        ' the default white and grey.
        aXss_RowAlternation(PcGrid, AppSettings.EditColor1, AppSettings.EditColor2)
    End Sub

    Private Sub SkyAdminForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        a_FrmCtr(Me, False)
        Me.Cursor = Cursors.WaitCursor
        ' スカイ管理開始; without it nothing may be edited.
        b2Mnt = SkyManager.UpdateSkyInfo(1, Account.SkyAppName, qSkx_SkyFil())
        ' AndAlso means the file is read only when maintenance actually started. Without it the
        ' rows could be edited without the lock that keeps other PCs out.
        Dim bSet As Boolean = b2Mnt AndAlso bSkx_SetCon()
        Me.Cursor = Cursors.Default
        ' Closing also ends the maintenance when it was started.
        If Not bSet Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
    End Sub

    Private Sub SkyAdminForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' n_UnloadCnf returning -1 means save and then close, and 0 means stay open. Any other
        ' value closes without saving.
        Select Case My.Forms.MessageDialog.n_UnloadCnf(b2Chg, "保存")
            Case -1
                ' A failed or declined save cancels the close, so the form and the maintenance
                ' lock both stay in place.
                If Not bSkx_Sve() Then
                    e.Cancel = True
                    Return
                End If
            Case 0
                e.Cancel = True
                Return
        End Select
        b2Chg = False
        ' スカイ管理終了
        If b2Mnt Then b0Dmy = SkyManager.UpdateSkyInfo(-1, Account.SkyAppName, qSkx_SkyFil())
    End Sub

    Private Sub BtnSve1_Click(sender As Object, e As EventArgs) Handles BtnSve1.Click
        ' The result is not needed here. The form stays open either way, and bSkx_Sve handles
        ' retry and error messages itself.
        b0Dmy = bSkx_Sve()
    End Sub

    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) Handles BtnClo1.Click
        Me.Close()
    End Sub

    Private Sub PcGrid_Change(sender As Object, e As FarPoint.Win.Spread.ChangeEventArgs) Handles PcGrid.Change
        b2Chg = True
    End Sub

    Private Sub PcGrid_ButtonClicked(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles PcGrid.ButtonClicked
        Dim nCol As Integer = 0
        ' e.Row and e.Column are 0-based. Adding 1 makes them match the 1-based SkyManager column
        ' constants and aXss_SetTxt.
        Dim nRow As Integer = e.Row + 1

        Select Case e.Column + 1
            Case SkyManager.z0SkjColBtnA                          'このPCを許可
                aXss_SetTxt(PcGrid, SkyManager.z0SkjColAlw, nRow, Account.SkyPcName)
            Case SkyManager.z0SkjColBtnD                          '削除
                ' Delete blanks all z0SkjColS columns of the row but keeps the row. It stays as an
                ' empty slot, because the row count equals the user count.
                For nCol = 1 To SkyManager.z0SkjColS
                    aXss_SetTxt(PcGrid, nCol, nRow, "")
                Next
            Case SkyManager.GroupColumnButtonRefresh              '使用中・稼働グループ解除
                ' Clearing the use column and both group columns releases the lock this PC's row
                ' holds.
                aXss_SetTxt(PcGrid, SkyManager.z0SkjColUse, nRow, "")
                aXss_SetTxt(PcGrid, SkyManager.z0SkjColGrp, nRow, "")
                aXss_SetTxt(PcGrid, SkyManager.z0SkjColGrx, nRow, "")
            Case Else
                ' Clicks on other columns return before b2Chg, so they never mark the form as
                ' changed.
                Exit Sub
        End Select
        b2Chg = True
    End Sub

    Private Function qSkx_SkyFil() As String
        ' The same path serves UpdateSkyInfo and bSky_Get: server 1's account URL, then the app
        ' name, then the sky extension.
        Return SkyManager.ServerInfos(1).qUrlAco & Account.SkyAppName & SkyManager.SkyExtension
    End Function

    '------------------------------------------------------------------------------
    '   スカイファイルを読み、ユーザー数分のPC行を表示する
    '------------------------------------------------------------------------------
    Private Function bSkx_SetCon() As Boolean
        Dim nErr As Integer = 0
        Dim nUsrS As Integer = 0
        Dim qErr As String = ""
        Dim qClpSnd As String = ""

        q2ClpFst = ""
        ' Only the first line, the PC rows and the user count nUsrS are used from this call; the
        ' other arguments are passed as blanks.
        If Not SkyManager.bSky_Get(qSkx_SkyFil(), False, q2ClpFst, qClpSnd, 0, "", nUsrS, "", False, "", 0, "", nErr, qErr) Then
            q0Msg = "スカイエラーです。" & vbCrLf & vbCrLf & "エラー内容(" & nErr.ToString & ")： " & qErr
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(4, q0Msg, z2MsgTtl, 30, True)
            Return False
        End If

        ' b0Evt is off while the rows are pasted and back on once the grid is filled.
        b0Evt = False
        With PcGrid
            .SuspendLayout()
            ' One row per user slot; nSky_Use reads no more PC rows than that.
            .ActiveSheet.RowCount = nUsrS
            ' aXss_SetClp empties every cell the clip does not reach. User slots beyond the listed
            ' PCs therefore come up blank and can be filled in.
            aXss_SetClp(PcGrid, 1, 1, SkyManager.z0SkjColS, nUsrS, qClpSnd, False, True)
            .ResumeLayout()
        End With
        b0Evt = True
        ' The rows just loaded count as unchanged, so closing straight away does not ask to save.
        b2Chg = False
        Return True
    End Function

    '------------------------------------------------------------------------------
    '   保存：PC行（7列）をスカイファイルに書き戻す
    '------------------------------------------------------------------------------
    Private Function bSkx_Sve() As Boolean
        Dim nErr As Integer = 0
        Dim nRow As Integer = 0
        Dim qErr As String = ""
        Dim qClpSnd As String = ""

        For nRow = 1 To PcGrid.ActiveSheet.RowCount
            ' Each row is read separately and ended with CRLF, so empty slots are sent too. A
            ' blank row of 7 columns gives six TABs followed by CRLF.
            qClpSnd &= qXss_GetClp(PcGrid, 1, nRow, SkyManager.z0SkjColS, nRow, False) & vbCrLf
        Next

        Me.Cursor = Cursors.WaitCursor
        Do
            ' The loop leaves through Exit Do only when the upload succeeds. Otherwise it repeats
            ' until the user declines a retry.
            If SkyManager.UploadSkyId(Account.SkyAppName, q2ClpFst, qClpSnd, nErr, qErr) Then Exit Do
            If Not My.Forms.MessageDialog.b_ErrRetry(nErr, "スカイエラー", qErr) Then
                Me.Cursor = Cursors.Default
                Return False
            End If
        Loop
        Me.Cursor = Cursors.Default
        ' The flag is cleared only after a successful upload, so a failed save still prompts on
        ' close.
        b2Chg = False

        If Ini.DialogFinishEnabled Then
            q0Msg = "スカイ許可PCを保存しました。"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, q0Msg, z2MsgTtl, 10, True)
        End If
        Return True
    End Function
End Class
