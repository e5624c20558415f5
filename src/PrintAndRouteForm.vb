''' <summary>
''' 「印刷」: chooses the print format, the list rows, the label start position and the copies,
''' and decides the next step through CurrentRange.FlowKind, which FormLauncher reads after the
''' form closes: 11 print (pri1), 12 preview (prv1), 13 PDF (pri1), -1/-2/-3 the sheet preview of
''' the list/record/history screen, anything else (0) nothing. The chosen format is pasted into
''' MainWindow.PrintSpread, where PrintLayout reads every setting.
''' </summary>
Public Class PrintAndRouteForm
    Const z2FrmTtl As String = "印刷"
    Const z2FrmMsg As String = "　印刷書式・範囲を指定して、印刷方法を選んでください。"
    Const z2MsgTtl As String = "■ 印刷 ■"

    Private n2FlwIni As Integer = 0                                 '呼出時の印刷種類
    Private n2RowS As Integer = 0                                   '一覧の行数

    '==============================================================================
    '   初期処理
    '==============================================================================
    Private Sub PrintAndRouteForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        a_FrmHid(Me, True)
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)

        ' The caller's kind (11 print, 12 preview) picks the default button. Until a button
        ' routes, the kind is 0, so closing the form any other way does nothing further.
        n2FlwIni = CurrentRange.FlowKind
        CurrentRange.FlowKind = 0
        If n2FlwIni = 12 Then
            Me.AcceptButton = BtnPrv1
        Else
            Me.AcceptButton = BtnPrn1
        End If
    End Sub

    Private Sub PrintAndRouteForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        aPra_SetCon()
        a_FrmCtr(Me, False)
        Me.Cursor = Cursors.Default
    End Sub

    '==============================================================================
    '   ボタン処理
    '==============================================================================
    Private Sub BtnPrn1_Click(sender As Object, e As EventArgs) Handles BtnPrn1.Click
        aPra_Ent(11)
    End Sub

    Private Sub BtnPrv1_Click(sender As Object, e As EventArgs) Handles BtnPrv1.Click
        aPra_Ent(12)
    End Sub

    Private Sub BtnPdf1_Click(sender As Object, e As EventArgs) Handles BtnPdf1.Click
        aPra_Ent(13)
    End Sub

    Private Sub BtnXss1_Click(sender As Object, e As EventArgs) Handles BtnXss1.Click
        ' The sheet preview of the screen on show.
        Select Case AppSettings.AaaKind
            Case "aab" : aPra_Ent(-2)
            Case "aah" : aPra_Ent(-3)
            Case Else : aPra_Ent(-1)
        End Select
    End Sub

    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) Handles BtnClo1.Click
        Me.Close()
    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        AppModule.ShowHelp(Me, "pra1")
    End Sub

    '==============================================================================
    '   サブルーチン
    '==============================================================================
    '------------------------------------------------------------------------------
    '   決定：範囲・部数・書式を CurrentRange と PrintSpread に置き、印刷種類を返す
    '------------------------------------------------------------------------------
    Private Sub aPra_Ent(ByVal nKndFlw As Integer)
        Dim nStt As Integer = n_Cchg(FromTextBox.Text)
        Dim nEnd As Integer = n_Cchg(ToTextBox.Text)
        Dim nPos As Integer = n_Cchg(PositionTextBox.Text)
        Dim nCpy As Integer = n_Cchg(CopiesTextBox.Text)

        ' The -2/-3 sheet previews print the screen and need no list rows.
        Select Case nKndFlw
            Case -2, -3
            Case Else
                If n2RowS = 0 Then
                    q0Msg = "処理する行がありません。"
                    n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, z2MsgTtl, 10, True)
                    Exit Sub
                End If
                a_SwapInt(True, nStt, nEnd)
                If nStt < 1 OrElse nEnd > n2RowS Then
                    q0Msg = "印刷範囲は、1 ～ " & n2RowS.ToString & " 行の間で指定してください。"
                    n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, z2MsgTtl, 10, True)
                    FromTextBox.Focus()
                    Exit Sub
                End If
        End Select
        If nPos < 1 Then nPos = 1
        If nCpy < 1 Then nCpy = 1

        With Local
            .bPrnMono = MonoCheckBox.Checked
            .PrintChanged = PrinterCheckBox.Checked
            .bPrvMono = SheetMonoCheckBox.Checked
            .PreviewSmooth = SmartCheckBox.Checked
        End With

        ' Label and report output reads its format from the main window's print grid.
        Select Case nKndFlw
            Case 11, 12, 13
                Local.ProfileKind = FormatComboBox.SelectedIndex + 1
                aXss_Cls(MainWindow.PrintSpread, 1, 1, AppSettings.z1PrfColS, AppSettings.z1PrfRowS, True)
                aXss_SetClp(MainWindow.PrintSpread, 1, 1, AppSettings.z1PrfColS, AppSettings.z1PrfRowS, qPra_PrfClp(Local.ProfileKind), False, True)
        End Select

        With CurrentRange
            .StartPage = nStt
            .nEnd = nEnd
            .nPos = nPos
            .CopyStart = nCpy
            .FlowKind = nKndFlw
        End With
        Me.Close()
    End Sub

    '------------------------------------------------------------------------------
    '   書式ｎのクリップ（未保存の書式は既定値）
    '------------------------------------------------------------------------------
    Private Function qPra_PrfClp(ByVal nPrf As Integer) As String
        Dim qClp As String = ""

        With CurrentPrs
            Select Case nPrf
                Case 1 : qClp = .PresetClip01
                Case 2 : qClp = .PresetClip02
                Case 3 : qClp = .PresetClip03
                Case 4 : qClp = .PresetClip04
                Case 5 : qClp = .PresetClip05
                Case 6 : qClp = .PresetClip06
                Case 7 : qClp = .PresetClip07
                Case 8 : qClp = .PresetClip08
                Case 9 : qClp = .PresetClip09
                Case 10 : qClp = .PresetClip10
                Case 11 : qClp = .PresetClip11
                Case 12 : qClp = .PresetClip12
                Case 13 : qClp = .PresetClip13
                Case 14 : qClp = .PresetClip14
                Case 15 : qClp = .PresetClip15
                Case 16 : qClp = .PresetClip16
                Case 17 : qClp = .PresetClip17
                Case 18 : qClp = .PresetClip18
                Case 19 : qClp = .PresetClip19
                Case 20 : qClp = .PresetClip20
            End Select
        End With
        If qClp = "" Then AppModule.BuildPrintSettings(nPrf, qClp)
        Return qClp
    End Function

    '------------------------------------------------------------------------------
    '   コントロール設定
    '------------------------------------------------------------------------------
    Private Sub aPra_SetCon()
        Dim nPrf As Integer = 0
        Dim nStt As Integer = CurrentRange.StartPage

        With FormatComboBox
            For nPrf = 1 To o1Max.ProfileLimit
                .Items.Add("書式" & nPrf.ToString & "：" & AppSettings.PresetNames(nPrf))
            Next
            nPrf = Local.ProfileKind
            If nPrf < 1 OrElse nPrf > .Items.Count Then nPrf = 1
            If .Items.Count > 0 Then .SelectedIndex = nPrf - 1
        End With

        ' The list screen offers its rows from the current one to the last; the record and
        ' history screens offer the current customer.
        n2RowS = ListWindow.ResultSpread.ActiveSheet.RowCount
        If nStt < 1 Then nStt = 1
        FromTextBox.Text = nStt.ToString
        If AppSettings.AaaKind = "aas" Then
            ToTextBox.Text = n2RowS.ToString
        Else
            ToTextBox.Text = nStt.ToString
        End If
        RowCountLabel.Text = "（全 " & Format(n2RowS, "###,###,##0") & " 行）"
        PositionTextBox.Text = CurrentRange.nPos.ToString
        CopiesTextBox.Text = CurrentRange.CopyStart.ToString

        With Local
            MonoCheckBox.Checked = .bPrnMono
            PrinterCheckBox.Checked = .PrintChanged
            SheetMonoCheckBox.Checked = .bPrvMono
            SmartCheckBox.Checked = .PreviewSmooth
        End With
    End Sub
End Class
