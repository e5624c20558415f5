''' <summary>
''' 「グループ情報」 (evr): every group with its class and its customer-file count, counted from
''' the group databases through ProcessDataFile("grj").
''' </summary>
Public Class GroupJoinForm
    Private Const z2FrmTtl = "グループ情報"
    Private Const z2FrmMsg = "　グループ毎の顧客ファイル数です。"
    Private Const z2FrmMinHei As Integer = 400
    ''' <summary>
    ''' Applied as MinimumSize in aGrj_Prp before the height is scaled.
    ''' </summary>
    Private Const z2FrmMinWid As Integer = 500

    Private Sub GroupJoinForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call a_FrmHid(Me, True)
        Call aGrj_Prp()
    End Sub

    Private Sub GroupJoinForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call aGrj_SetCon()
        Call a_FrmCtr(Me, False)
        Cursor = Cursors.Default
    End Sub

    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) Handles BtnClo1.Click
        Me.Close()
    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        AppModule.ShowHelp(Me, "grj1")
    End Sub

    Private Sub GroupGrid_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles GroupGrid.ColumnWidthChanged
        Call aXss_ColWidAdj(GroupGrid)
    End Sub

    Private Sub aGrj_Prp()
        Dim nHei As Integer = 0

        Call ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        Call a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)

        Call aXss_Ini(GroupGrid, 3, True, True, True, False, True, False, False)
        Call ClearSpreadColors(GroupGrid, 1, 1)
        Call aXss_RowAlternation(GroupGrid, Nothing, Nothing)

        Call a_ScreenSiz(1, 0, nHei)
        Me.MinimumSize = New Size(z2FrmMinWid, z2FrmMinHei)
        Me.Height = nHei * FormMagnification
    End Sub

    Private Sub aGrj_SetCon()
        Dim nGrp As Integer = 0

        ' Fills o0GrpA(n).nFilS for every group; a failure (after the retry prompt) shows the
        ' counts as they were.
        aZzc_Msg(True, "　しばらくお待ちください・・・")
        ' The result is discarded, so the grid is built even when counting fails.
        b0Dmy = AccessRowExporter.ProcessDataFile("grj", 0, Nothing, 0, "")
        aZzc_Msg(False, "　しばらくお待ちください・・・")

        With GroupGrid
            .SuspendLayout()
            With .ActiveSheet
                ' o0GrpA is 1-based and sheet rows are 0-based, so group n goes into row n - 1.
                .RowCount = o1Max.GroupLimit
                For nGrp = 1 To o1Max.GroupLimit
                    ' Each group's nCla picks its class name from q0ClaA.
                    .SetValue(nGrp - 1, 0, q0ClaA(o0GrpA(nGrp).nCla))
                    .SetValue(nGrp - 1, 1, o0GrpA(nGrp).qGrp)
                    ' The format always shows at least one digit, with grouping commas: 0 shows
                    ' "0" and 1234567 shows "1,234,567".
                    .SetValue(nGrp - 1, 2, Format(o0GrpA(nGrp).nFilS, "###,###,##0"))
                Next
                ' The class column only means something when there are several classes.
                .Columns(0).Visible = (o1Max.ClaimLimit > 1)
            End With
            ' Column 2 (1-based) holds the group name, so the cursor lands on the name of the
            ' current group, Account.nGrpNow.
            Call aXss_CelMve(GroupGrid, 2, Account.nGrpNow, True, True, False)
            .ResumeLayout()
        End With
    End Sub
End Class
