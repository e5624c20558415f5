''' <summary>
''' Shows barcode images for the current entry row and lets the user print them. Load runs a_FrmHid
''' and aBcd_Prp to set up the form and the two-column grid. Shown then calls bBcd_SetCon, which
''' copies the barcode text into cell (1,1) and the postal barcode text into cell (1,2). Only when
''' that returns True does aBcd_Dsp read those two cells back and turn them into images. The print
''' button asks for confirmation and then prints sheet 0.
''' </summary>
Public Class BarcodeForm

    Const z2FrmTtl = "バーコード表示"
    Const z2FrmMsg = "　バーコードを表示できます。"
    Const z2FrmMinHei As Integer = 600
    Const z2FrmMinWid As Integer = 490

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub bcd1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        a_FrmHid(Me, True)

        '   プロパティセット
        aBcd_Prp()

    End Sub

    ''' <summary>
    ''' フォーム表示時
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub bcd1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        '   設定値取得
        If bBcd_SetCon() = True Then

            '   バーコード表示
            aBcd_Dsp()

            aXss_CelMve(BarcodeSpread, 1, 1, False, False, False)

            a_FrmCtr(Me, False)

        End If

        ' Runs whether or not the settings were loaded, so the cursor is reset even after the
        ' no-barcode path has closed the form.
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' 閉じる
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) Handles BtnClo1.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' ヘルプ表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BtnHlp1_Click(sender As Object, e As EventArgs) Handles HelpButton.Click

        ShowHelp(Me, "bcd1")
    End Sub

    ''' <summary>
    ''' 印刷
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BtnPrn1_Click(sender As Object, e As EventArgs) Handles BtnPrn1.Click

        Call aYos_Prn()

    End Sub

    ''' <summary>
    ''' バーコード表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub aBcd_Dsp()

        Dim i_Cnt As Integer = 0
        Dim wZipBrn As String = ""
        Dim wImg As Image = Nothing
        Dim x As Integer = 5
        Dim wBcd As String
        Dim wPos As String

        wBcd = qXss_GetTxt(BarcodeSpread, 1, 1)
        wPos = qXss_GetTxt(BarcodeSpread, 1, 2)

        ' Passes 1 to 7 use the barcode text and pass 8 uses the postal text; i_Cnt is also handed
        ' to oZzc_BcdImg as its first argument.
        For i_Cnt = 1 To 8

            If i_Cnt = 8 Then

                wZipBrn = wPos

            Else

                wZipBrn = wBcd

            End If

            ' When the text is empty, no image is made and that row is left unset.
            If wZipBrn <> "" Then

                '   バーコードイメージ生成
                wImg = oZzc_BcdImg(i_Cnt, wZipBrn)
                ' Row is x + i_Cnt - 1, so the passes fill rows 5 to 12 of column 0; for example,
                ' i_Cnt = 8 writes row 12.
                BarcodeSpread.ActiveSheet.SetValue(x + i_Cnt - 1, 0, wImg)

            End If

        Next

    End Sub

    ''' <summary>
    ''' 印刷
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub aYos_Prn()

        Dim ans As Integer

        q0Msg = "バーコード表示の印刷を実行します。" & vbCrLf & vbCrLf & "印刷してよろしいですか？"
        q0Ttl = "■ 印刷 ■"

        ans = MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True)

        ' Any answer other than OK returns before the cursor or status text changes.
        If ans <> vbOK Then
            Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        '   Status Label
        StatusLabel.Text = "　バーコード表示を印刷中です・・・"
        ' Repaints StaStr1 so the printing message is visible before PrintSheet runs.
        StaStr1.Refresh()

        Call BarcodeSpread.PrintSheet(0)

        ' Puts back the form's standing status message.
        StatusLabel.Text = z2FrmMsg

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' パネルのプロパティセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub aBcd_Prp()

        Dim w_Hei As Integer = 0
        Dim w_Wid As Integer = 0

        '   タイトル等
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)

        '   ツールチップ
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)

        aXss_Ini(BarcodeSpread, 2, True, True, True, False, True, False, False)
        ClearSpreadColors(BarcodeSpread, 1, 1)
        BarcodeSpread.Dock = DockStyle.Fill

        aXss_FmtLbl(BarcodeSpread, 1, 1, True, False, Nothing)
        aXss_FmtLbl(BarcodeSpread, 1, 2, True, False, Nothing)

        Call a_ScreenSiz(1, w_Wid, w_Hei)

        ' MinimumSize is set before Height, so a computed height below 600 is held at 600.
        MinimumSize = New System.Drawing.Size(z2FrmMinWid, z2FrmMinHei)
        ' Uses 95% of the height returned by a_ScreenSiz, capped at 950; for example, 800 gives
        ' 760 and 1080 gives 1026, which is cut to 950.
        Height = CInt(w_Hei * 0.95)

        If Height > 950 Then
            Height = 950
        End If

    End Sub

    ''' <summary>
    ''' バーコード作成時の設定値取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function bBcd_SetCon() As Boolean

        bBcd_SetCon = False
        Dim i_SokCla As Integer = 0
        Dim i_HedBcd As Integer = 0
        Dim w_Adr As String = ""
        Dim w_Zip As String = ""
        Dim w_PosBcd As String = ""
        Dim w_SetHno As String = ""

        i_SokCla = o0GrpA(Account.nGrpNow).nCla

        ' Class 0 falls back to header set 1.
        If i_SokCla = 0 Then
            i_SokCla = 1
        End If

        i_HedBcd = Headers(i_SokCla).HeaderBarcode

        ' With no barcode column set, the user is told and the form closes; the function stays
        ' False, so Shown skips the display.
        If i_HedBcd = 0 Then

            q0Msg = "バーコード項目が設定されていません。" & vbCrLf & vbCrLf & "「項目設定」で、バーコード項目を設定してください。"
            q0Ttl = "■ バーコード項目 ■"

            n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
            Me.Close()

        Else

            Try

                ' Values come from row 2 of the entry sheet, at the column numbers held in the
                ' header set.
                aXss_SetTxt(BarcodeSpread, 1, 1, qXss_GetTxt(EntryWindow.MainSpread, 2, i_HedBcd))

                w_SetHno = qXss_GetTxt(EntryWindow.MainSpread, 2, Headers(i_SokCla).HeaderZip1)

                ' Address parts are read only when a zip is present; each nonzero address column
                ' is appended after a space, and zero columns are skipped.
                If w_SetHno <> "" Then

                    If Headers(i_SokCla).HeaderAddress1 <> 0 Then
                        w_Adr = qXss_GetTxt(EntryWindow.MainSpread, 2, Headers(i_SokCla).HeaderAddress1)
                    End If

                    If Headers(i_SokCla).HeaderAddress2 <> 0 Then
                        w_Adr &= " " & qXss_GetTxt(EntryWindow.MainSpread, 2, Headers(i_SokCla).HeaderAddress2)
                    End If

                    If Headers(i_SokCla).HeaderAddress3 <> 0 Then
                        w_Adr &= " " & qXss_GetTxt(EntryWindow.MainSpread, 2, Headers(i_SokCla).HeaderAddress3)
                    End If
                End If

                ' Called even when the zip is empty, in which case both arguments are empty
                ' strings.
                w_PosBcd = q_PostBcd(w_SetHno, w_Adr)
                aXss_SetTxt(BarcodeSpread, 1, 2, w_PosBcd)

            Catch ex As Exception

            End Try

            ' Exceptions during the reads are swallowed and True is still returned, so the display
            ' uses whatever cells were already set.
            bBcd_SetCon = True

        End If

    End Function

End Class
