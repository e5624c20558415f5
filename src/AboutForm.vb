Public Class AboutForm
    '
    ' 本クラスは、バージョン情報メニューオブジェクトで、本プロジェクトにおけるバージョン情報を表示します。
    '

#Region "ローカル定数宣言"
    '■Formの表題
    Private Const z2FrmTtl As String = "バージョン情報"

#End Region

    Private Sub AboutForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call AppHelpers.a_FrmHid(Me, True)                                          ' 本EXE内部フォーム非表示処理
        '
        Call aVer_Prp()                                                             ' 項目初期処理
    End Sub

    Private Sub AboutForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call aVer_SetCon()
        '
        Call AppHelpers.a_FrmCtr(Me, False)                                         ' 本EXE内部フォーム再表示処理
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) Handles BtnClo1.Click
        Me.Close()
    End Sub

    Private Sub PicImg1_Click(sender As Object, e As EventArgs) Handles PicImg1.Click
        Call AppHelpers.a_HidVer("『顧客番 6.0』", "6.0.1.02.a")
    End Sub

#Region "Common:項目初期処理"
    Private Sub aVer_Prp()
        ProductNameLabel.Text = "  " + AppModule.Account.qAppNme                     ' タイトル：顧客管理システム名称
        SupportedOsLabel.Text = AppSettings.q1WinOsx
        CopyrightLabel.Text = "Copyright(C) 1998-2021 TorviVik."
        ' The badge's visibility changes only for the "evr" and "sky" kinds; for any other kind it
        ' keeps its designer setting.
        Select Case AppModule.Account.Kind
            Case "evr"                                                              ' 初期体験限定
                ' The badge appears only when the kind-specific value is 0, for example EvrKind =
                ' 0.
                FreeEditionPicture.Visible = (AppModule.Account.EvrKind = 0)
            Case "sky"                                                              ' 初期体験限定
                FreeEditionPicture.Visible = (AppModule.Account.SkyKind = 0)
        End Select
        '
        AppHelpers.q0Msg = "　詳細バージョン番号： [" & AppHelpers.q_StrLft("6.0.1.02.a", 8, 0) & "]"
        ' The status text is built in the shared AppHelpers.q0Msg field and then passed, together
        ' with the title, to ApplyFormStyle.
        Call AppModule.ApplyFormStyle(Me, Me.StatusLabel, z2FrmTtl, AppHelpers.q0Msg)
        '
        Call SpreadHelper.aXss_Ini(LimitsSpread, 2, True, True, True, False, False, False, False)   ' Init: XSS Para: SheetView
        ' The colours are cleared after the grid is initialised, so the reset is applied to the
        ' prepared sheet.
        Call AppModule.ClearSpreadColors(LimitsSpread, 1, 1)
        Call SpreadHelper.aXss_Fnt(LimitsSpread, 1, -1, 0, 11.0F, "MS UI Gothic")
    End Sub
#End Region

#Region "Common:値設定処理"
    Private Sub aVer_SetCon()
        Dim i1Row As Integer = 0                                                    ' Set: Grid Row = 1(1-)
        Dim s4Val As String = ""                                                    ' Set: String Value
        '
        With LimitsSpread.ActiveSheet
            ' Grid rows are 1-based here, and each row number selects which o1Max limit is shown.
            For i1Row = 1 To .RowCount
                Select Case i1Row
                    Case 1 : s4Val = AppHelpers.q_NumFmt(True, True, AppSettings.KtaCount, 0, AppModule.o1Max.GroupLimit)
                    Case 2 : s4Val = AppHelpers.q_NumFmt(True, True, AppSettings.KtaCount, 0, AppModule.o1Max.nAasRowS)
                    ' Row 3 is a product, not a stored limit; for example, a GroupLimit of 10 and
                    ' an nAasRowS of 50 give 500.
                    Case 3 : s4Val = AppHelpers.q_NumFmt(True, True, AppSettings.KtaCount, 0, AppModule.o1Max.GroupLimit * AppModule.o1Max.nAasRowS)
                    Case 4 : s4Val = AppHelpers.q_NumFmt(True, True, AppSettings.KtaCount, 0, AppModule.o1Max.nAahRowS)
                    Case 5 : s4Val = AppHelpers.q_NumFmt(True, True, AppSettings.KtaCount, 0, AppModule.o1Max.ExpandLimit)
                    Case 6 : s4Val = AppHelpers.q_NumFmt(True, True, AppSettings.KtaCount, 0, AppModule.o1Max.nImgS)
                    Case 7 : s4Val = AppHelpers.q_NumFmt(True, True, AppSettings.KtaCount, 0, AppModule.o1Max.nPdfS)
                    Case 8 : s4Val = AppHelpers.q_NumFmt(True, True, AppSettings.KtaCount, 0, AppModule.o1Max.MasterLimit)
                    Case 9 : s4Val = AppHelpers.q_NumFmt(True, True, AppSettings.KtaCount, 0, AppModule.o1Max.ProfileLimit)
                    Case 10 : s4Val = AppHelpers.q_NumFmt(True, True, AppSettings.KtaCount, 0, AppModule.o1Max.ClaimLimit)
                End Select
                ' A zero limit is shown as "-", but only when the formatter returns exactly "0".
                If s4Val = "0" Then s4Val = "-"
                ' Row numbers are shifted to the sheet's 0-based index, and each value goes in the
                ' first column.
                .SetValue(i1Row - 1, 0, s4Val)
            Next
        End With
    End Sub
#End Region

End Class
