' Saves the header settings and tracks unsaved edits on the form's four spread grids. SaveDocument
' moves grid contents back into the input data, restores headers from the backup, writes through
' AccessRowExporter.SaveData, reformats headers, clears the change flag and shows a completion
' message. Each Changed handler sets the shared _hasChanges flag and calls aXss_DelCpyPst on its
' own grid, but only while AppHelpers.b0Evt is True. Three handlers also ignore edits made in
' certain columns. In this file, only SaveDocument resets the flag, and only after SaveData
' succeeds.
Partial Public Class ItemSettingsForm
    Inherits System.Windows.Forms.Form

    '******************************************************
    'hed_Sve                                       2020.10.13
    '  保存
    '******************************************************
    Private Function SaveDocument() As Boolean

        Dim d_Sve As Boolean = False

        'Grid --> 入力ファイル。
        aHed_SetDat()
        RestoreHeadersFromBackup()

        'ファイル保存。
        Dim w_FpdCod As String = "hed"
        Dim w_EraB_Bk As Boolean = False
        Dim w_Xss_Bk As FarPoint.Win.Spread.FpSpread = Nothing
        ' If SaveData returns False, Exit Function returns the Boolean default False. This skips
        ' the flag reset and the message, so _hasChanges stays True.
        If AccessRowExporter.SaveData(w_FpdCod, w_EraB_Bk, w_Xss_Bk) = False Then
            Exit Function
        End If

        Dim n_sstHedFmt As Integer = 0
        Dim w_Xss As FarPoint.Win.Spread.FpSpread = Nothing
        AppModule.FormatHeaders(n_sstHedFmt, w_Xss)

        '入力フラグクリア
        AppModule.ConfigureQuickFindHeader(False)
        ' Reached only after a successful write, so a failed save still leaves the form marked as
        ' changed.
        _hasChanges = False

        '完了コメント。
        AppHelpers.q0Msg = "保存しました。"
        AppHelpers.q0Ttl = "■ ファイル保存 ■"
        ' The dialog's result is stored in a dummy and never inspected.
        AppHelpers.n0Dmy = MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)

        d_Sve = True

        Return d_Sve

    End Function

    '******************************************************
    'hed_Sve.oDataModel1_Changed                   2021.02.11
    '******************************************************
    Private Sub oDataModel1_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetDataModelEventArgs) Handles oDataModel1.Changed

        ' ActiveColumnIndex is zero-based, so adding 1 yields 1-based column numbers. For example,
        ' index 2 becomes 3 and is ignored here.
        Select Case Me.FirstSpread.ActiveSheet.ActiveColumnIndex + 1
            Case 3, 5, 8, 11, 13

            Case Else
                ' When b0Evt is False, the edit neither marks the form changed nor calls
                ' aXss_DelCpyPst.
                If AppHelpers.b0Evt = True Then
                    _hasChanges = True
                    Call SpreadHelper.aXss_DelCpyPst(Me.FirstSpread) 'DEL->クリア用
                End If
        End Select

    End Sub

    '******************************************************
    'hed_Sve.oDataModel2_Changed                   2021.02.11
    '******************************************************
    Private Sub oDataModel2_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetDataModelEventArgs) Handles oDataModel2.Changed
        ' Uses the same 1-based scheme. Edits made while column 1, 3 or 5 is active are ignored.
        Select Case Me.AahSheet.ActiveSheet.ActiveColumnIndex + 1
            Case 1, 3, 5

            Case Else
                If AppHelpers.b0Evt = True Then
                    _hasChanges = True
                    Call SpreadHelper.aXss_DelCpyPst(Me.AahSheet) 'DEL->クリア用
                End If
        End Select
    End Sub

    '******************************************************
    'hed_Sve.oDataModel3_Changed                   2020.02.17
    '******************************************************
    Private Sub oDataModel3_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetDataModelEventArgs) Handles oDataModel3.Changed
        Select Case Me.ExpandSpread.ActiveSheet.ActiveColumnIndex + 1
            Case 1, 3, 5

            Case Else
                If AppHelpers.b0Evt = True Then
                    _hasChanges = True
                    Call SpreadHelper.aXss_DelCpyPst(Me.ExpandSpread) 'DEL->クリア用
                End If
        End Select
    End Sub

    '******************************************************
    'hed_Sve.oDataModel4_Changed                   2020.02.17
    '******************************************************
    Private Sub oDataModel4_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetDataModelEventArgs) Handles oDataModel4.Changed
        ' This grid has no column filter, so every change counts while b0Evt is True.
        If AppHelpers.b0Evt = True Then
            _hasChanges = True
            Call SpreadHelper.aXss_DelCpyPst(Me.ExpandSpreadTwo) 'DEL->クリア用
        End If
    End Sub
End Class
