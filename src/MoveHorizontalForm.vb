''' <summary>
''' Lets the user reorder the fields of one class in a grid of four fixed blocks (rows 1–36, then
''' three blocks of 12), then rewrites that class's database files in the new order. Load picks the
''' class and styles the grid, and Shown fills both column pairs with each field's position and
''' name. The up and down buttons swap the right-hand pair between adjacent rows, while the left
''' pair stays as a reference. On confirmation the new positions are read back per row, and every
''' group file of the class is copied (or downloaded for the sky account kind) into the temporary
''' folder. The files are passed to AccessRowExporter.ProcessDataFile, copied or uploaded back from
''' that same folder, and then all group files are reloaded.
''' </summary>
Public Class MoveHorizontalForm
    'MoveHorizontalForm：項目移動

    Private Const z2FrmTtl As String = "項目移動",
        z2FrmMsg As String = "　項目の順序を変更できます。",
        z2FrmMinHei As Integer = 600,
        z2FrmMinWid As Integer = 640

    ''' <summary>
    ''' Set once on load and then used by the display, the file selection and the processing call;
    ''' it is never 0 after load, because a 0 is replaced by 1.
    ''' </summary>
    Private n2Cla As Integer = 0                                            '表示中のクラス


    Private Sub MoveHorizontalForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        n2Cla = AccessRowExporter.Master.[Class]
        ' A master class of 0 is treated as class 1, so that q0ClaA and the header arrays are
        ' indexed by a real class.
        If n2Cla = 0 Then n2Cla = 1

        AppHelpers.a_FrmHid(Me, True)                                                                    'フォーム非表示
        ' Only layout, colors and formats are set here; the field names and positions are written
        ' in the Shown handler.
        aMvh_Prp()
    End Sub

    Private Sub MoveHorizontalForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        aMvh_SetCon()

        AppHelpers.a_FrmCtr(Me, False)

        ' Puts the active cell on column 4 of row 1, the first row's down-move cell, because that
        ' row's column-3 cell holds the block title.
        SpreadHelper.aXss_CelMve(XssMvh1, 4, 1, True, False, False)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub BtnEnt1_Click(sender As Object, e As EventArgs) Handles BtnEnt1.Click
        aMvh_Ent()
    End Sub

    Private Sub BtnEsc1_Click(sender As Object, e As EventArgs) Handles BtnEsc1.Click
        Close()
    End Sub

    Private Sub BtnHlp1_Click(sender As Object, e As EventArgs) Handles BtnHlp1.Click
        AppModule.ShowHelp(Me, "mvh1")
    End Sub


    Private Sub XssMvh1_ButtonClicked(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles XssMvh1.ButtonClicked
        With e
            ' Spread reports a 0-based column and row, while aMvh_Btn and the SpreadHelper calls
            ' take 1-based positions.
            aMvh_Btn(.Column + 1, .Row + 1)
        End With
    End Sub

    ''' <summary>
    ''' Swaps the position number and name (columns 5–6) of the clicked row with the row above for
    ''' column 3, or with the row below for column 4; columns 1–2 keep the original layout. Example:
    ''' down on row 3 holding "3 / C", with row 4 holding "4 / D", leaves row 3 with "4 / D" and row
    ''' 4 with "3 / C". The cells where a move would leave its block are the title cells and gray
    ''' cells set in aMvh_Prp.
    ''' </summary>
    Private Sub aMvh_Btn(ByVal nCol As Integer, ByVal nRow As Integer)
        '内容：上下ボタンでの項目移動
        Dim nMvoRow As Integer = 0
        Dim qMvoOdr As String = "",
            qMvoMcd As String = ""


        qMvoOdr = SpreadHelper.qXss_GetClp(XssMvh1, 5, nRow, 6, nRow, False)

        Select Case nCol
            Case 3
                nMvoRow = nRow - 1
            Case 4
                nMvoRow = nRow + 1
        End Select
        qMvoMcd = SpreadHelper.qXss_GetClp(XssMvh1, 5, nMvoRow, 6, nMvoRow, False)
        ' Both pairs were read before either is written, so this write and the next each use the
        ' other row's old text.
        SpreadHelper.aXss_SetClp(XssMvh1, 5, nMvoRow, 6, nMvoRow, qMvoOdr, False, True)
        SpreadHelper.aXss_SetClp(XssMvh1, 5, nRow, 6, nRow, qMvoMcd, False, True)
    End Sub

    ''' <summary>
    ''' Runs the whole reorder in a fixed order: detect a move, confirm, sky maintenance check,
    ''' reset the temporary folder, copy out, process, copy back, reload. Every refusal or failure
    ''' jumps to AAA, which only restores the status text and cursor; files already placed in the
    ''' temporary folder stay there.
    ''' </summary>
    Private Sub aMvh_Ent()
        '内容：項目移動の実行
        Dim nFilS As Integer = 0,
            nEpwMck As Integer = 0,
            qEpwPwd As String = ""

        ' Indexed by grid row 1–72, with index 0 unused; element n is the position number now
        ' shown in row n's column 5, which is the original in-block position of the field that
        ' sits in that row.
        Dim nMvdOdr(73) As Integer
        ' Receives the file names of this class's groups, from index 1 up to at most GroupLimit.
        Dim qFilA(AppModule.o1Max.GroupLimit + 1) As String


        ' The Then branch is empty: when nothing moved, bMvh_EntMov has already shown its message,
        ' and control falls through to AAA.
        If Not bMvh_EntMov(nMvdOdr) Then
        Else
            AppHelpers.q0Msg = "項目移動を実行します。" & vbCrLf & vbCrLf &
                "マルチユーザーの場合、他のユーザーが『顧客番 6.0』を使用していないことをご確認ください。" & vbCrLf & vbCrLf &
                "また、複数のDB処理を実行する過程でエラーが発生すると DB破損の可能性も考えられますので、実行前にバックアップをとられることをおすすめいたします。" & vbCrLf & vbCrLf &
                "項目移動を実行してよろしいですか？"
            AppHelpers.q0Ttl = "■ 項目移動 ■"
            ' Proceeds only when the confirmation dialog returns 1; any other result goes straight
            ' to AAA.
            If My.Forms.MessageDialog.n_MsgBox(2, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True) = 1 Then
                If AppModule.Account.Kind = "sky" Then
                    ' For the sky account kind, RunSkyMaintenanceMail must succeed before any file
                    ' is touched.
                    If Not AppModule.RunSkyMaintenanceMail() Then
                        AppHelpers.q0Msg = "スカイメンテナンスのため、項目移動できません。"
                        AppHelpers.q0Ttl = "■ 項目移動 ■"
                        AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                        GoTo AAA
                    End If
                End If

                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                StaLbl1.Text = "　項目移動中です。時間を要しますが、お待ちください・・・"
                ' The strip is refreshed so the wait message is painted before the long, blocking
                ' file work starts.
                StaStr1.Refresh()

                ' The temporary folder is reset first, because bMvh_EntCpy1 fills it and
                ' bMvh_EntCpy2 reads back the files it listed from there.
                AppHelpers.a_FolDelMak(AppModule.Account.qFolTmp)

                ' The arguments map by position: nEpwMck receives the file count and qFilA the
                ' names, while nFilS and qEpwPwd receive the error number and text. bMvh_EntCpy2
                ' gets the same four variables in the same order, so the count arrives there as
                ' its nFilS.
                If Not bMvh_EntCpy1(nEpwMck, qFilA, nFilS, qEpwPwd) Then GoTo AAA
                ' Receives the class and the per-row order array; a False result stops the run
                ' before anything is copied back.
                If Not AccessRowExporter.ProcessDataFile("mvh", n2Cla, nMvdOdr, 0, "") Then GoTo AAA
                If Not bMvh_EntCpy2(nEpwMck, qFilA, nFilS, qEpwPwd) Then GoTo AAA

                ' If the reload fails, FlowState is set to abt and both this form and the main
                ' window are closed.
                If Not AppModule.LoadGroupFiles(-1, 0, 0) Then
                    AppSettings.FlowState = "abt"
                    Close()
                    FormLauncher.MainWindow.Close()
                Else
                    AppHelpers.q0Msg = "項目移動いたしました。"
                    AppHelpers.q0Ttl = "■ 項目移動 ■"
                    AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 10, True)
                    Close()
                End If
            End If
        End If
' Common exit for success, refusal and every failure.
AAA:
        StaLbl1.Text = z2FrmMsg
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub


    ''' <summary>
    ''' Builds the grid's look once: block colors, block titles, gray end cells, text formats and
    ''' unfocusable columns. It then sizes the form.
    ''' </summary>
    Private Sub aMvh_Prp()
        '内容：画面初期設定
        Dim nWork As Integer = 0
        Dim nPcwMck As Integer = 0
        Dim nPcwPwd As Integer = 0
        Dim oWrkClr As System.Drawing.Color = Nothing


        AppModule.ApplyFormStyle(Me, StaLbl1, z2FrmTtl, z2FrmMsg)                     'フォーム
        AppHelpers.a_TolTip(BtnHlp1, "表示しているウインドウのヘルプを表示します", 500, 5000)             'ツールチップ
        ' The class group box is visible only for the pro edition.
        GrpCla1.Visible = AppModule.Account.IsProEdition

        SpreadHelper.aXss_Ini(XssMvh1, 1, True, True, True, False, False, False, False)
        AppModule.ClearSpreadColors(XssMvh1, 1, 1)

        With XssMvh1
            .Dock = DockStyle.Fill

            With .ActiveSheet
                ' Rows 1–36 get one color pair, and the next three loops color rows 37–48, 49–60
                ' and 61–72 with their own pairs, so each block stands apart.
                oWrkClr = System.Drawing.Color.FromArgb(0, 64, 0)
                For nWork = 1 To 36
                    SpreadHelper.aXss_Clr(XssMvh1, -1, nWork, Color.White, oWrkClr)           'テキスト
                Next nWork
                ' Cells(row, col) is 0-based, so this is row 1, column 3, the first block's
                ' up-move cell, which holds the title instead. Cells(35, 3) below is row 36,
                ' column 4, its last down-move cell, which is grayed out. The other blocks repeat
                ' this at rows 37/48, 49/60 and 61/72.
                With .Cells(0, 2)           '文字タイトル
                    .CanFocus = False
                    .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    .Text = "【文字】"
                End With
                With .Cells(35, 3)          '空白
                    .BackColor = System.Drawing.Color.DimGray
                    .CanFocus = False
                End With

                oWrkClr = System.Drawing.Color.FromArgb(80, 80, 0)
                For nWork = 37 To 48
                    SpreadHelper.aXss_Clr(XssMvh1, -1, nWork, Color.White, oWrkClr)           '日付
                Next nWork
                With .Cells(36, 2)          '日付タイトル
                    .CanFocus = False
                    .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    .Text = "【日付】"
                End With
                With .Cells(47, 3)
                    .BackColor = System.Drawing.Color.DimGray
                    .CanFocus = False
                End With

                oWrkClr = System.Drawing.Color.FromArgb(64, 0, 0)
                For nWork = 49 To 60
                    SpreadHelper.aXss_Clr(XssMvh1, -1, nWork, Color.White, oWrkClr)           '数値
                Next nWork
                With .Cells(48, 2)          '数値タイトル
                    .CanFocus = False
                    .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    .Text = "【数値】"
                End With
                With .Cells(59, 3)
                    .BackColor = System.Drawing.Color.DimGray
                    .CanFocus = False
                End With

                oWrkClr = System.Drawing.Color.FromArgb(0, 0, 64)
                For nWork = 61 To 72
                    SpreadHelper.aXss_Clr(XssMvh1, -1, nWork, Color.White, oWrkClr)          'チェック
                Next nWork
                With .Cells(60, 2)         'チェックタイトル
                    .CanFocus = False
                    .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    .Text = "【チェック】"
                End With
                With .Cells(71, 3)
                    .BackColor = System.Drawing.Color.DimGray
                    .CanFocus = False
                End With

                ' Columns 1, 2, 5 and 6 become text and unfocusable; columns 3 and 4, the move
                ' columns, are not touched here.
                For nWork = 1 To 6
                    Select Case nWork
                        Case 1, 2, 5, 6
                            SpreadHelper.aXss_FmtTxt(XssMvh1, nWork, -1, False, 0, False, "", False)       '項目NBR,項目名
                            .Columns(nWork - 1).CanFocus = False
                    End Select
                Next nWork
            End With

            SpreadHelper.aXss_Align(XssMvh1, 1, -1, 5)                  '項目NBR
            SpreadHelper.aXss_Align(XssMvh1, 5, -1, 5)
        End With

        ' The height becomes 95% of the second size value that a_ScreenSiz returns, so 1080 gives
        ' 1026; the 640×600 minimum size still applies.
        AppHelpers.a_ScreenSiz(1, nPcwMck, nPcwPwd)                       'スクリーンサイズ
        Me.MinimumSize = New System.Drawing.Size(z2FrmMinWid, z2FrmMinHei)
        Me.Height = CInt(nPcwPwd * 0.95)

    End Sub

    ''' <summary>
    ''' Fills the grid from the current class's header arrays: kind 1 in rows 1–36, then kinds 2, 3
    ''' and 4 in rows 37–48, 49–60 and 61–72. Each row gets its in-block position (restarting at 1
    ''' in each block) and its field name, written into both columns 1–2 and columns 5–6. That is
    ''' the starting state bMvh_EntMov compares against.
    ''' </summary>
    Private Sub aMvh_SetCon()
        '内容：画面表示
        Dim nCol As Integer = 0
        Dim nWorRow As Integer = 0
        Dim nLstRow As Integer = 0
        Dim nMov As Integer = 36
        ' Declared with one element, but the loops below read indices 1–36 and 1–12, so
        ' GetHeaderArrays must fill the arrays to at least those bounds.
        Dim qBunA(0) As String,
            qNbiA(0) As String,
            qSifA(0) As String,
            qChkA(0) As String


        LblCla1.Text = AppHelpers.q0ClaA(n2Cla)

        '移動前(1)、移動後(2) 設定
        AppModule.GetHeaderArrays(1, 2, n2Cla, AppHelpers.b0DmyA, qChkA, AppHelpers.b0DmyA, AppHelpers.n0DmyA, AppHelpers.b0DmyA)
        AppModule.GetHeaderArrays(2, 2, n2Cla, AppHelpers.b0DmyA, qNbiA, AppHelpers.b0DmyA, AppHelpers.n0DmyA, AppHelpers.b0DmyA)
        AppModule.GetHeaderArrays(3, 2, n2Cla, AppHelpers.b0DmyA, qSifA, AppHelpers.b0DmyA, AppHelpers.n0DmyA, AppHelpers.b0DmyA)
        AppModule.GetHeaderArrays(4, 2, n2Cla, AppHelpers.b0DmyA, qBunA, AppHelpers.b0DmyA, AppHelpers.n0DmyA, AppHelpers.b0DmyA)

        With XssMvh1
            .SuspendLayout()
            With .ActiveSheet
                For nWorRow = 1 To 36
                    ' nCol takes only the values 1 and 5, so one pass writes both the left
                    ' reference pair and the movable right pair; SetText takes a 0-based row and
                    ' column.
                    For nCol = 1 To 5 Step 4
                        .Cells(nWorRow - 1, nCol - 1).BackColor = System.Drawing.Color.DimGray
                        .SetText(nWorRow - 1, nCol - 1, nWorRow.ToString)
                        .SetText(nWorRow - 1, nCol + 1 - 1, qChkA(nWorRow))
                    Next nCol
                Next nWorRow

                ' nLstRow is the row offset of the next block: 36, then 48, then 60.
                nLstRow = nMov
                For nWorRow = 1 To 12
                    For nCol = 1 To 5 Step 4
                        .Cells(nLstRow + nWorRow - 1, nCol - 1).BackColor = System.Drawing.Color.DimGray
                        .SetText(nLstRow + nWorRow - 1, nCol - 1, nWorRow.ToString)
                        .SetText(nLstRow + nWorRow - 1, nCol + 1 - 1, qNbiA(nWorRow))
                    Next nCol
                Next nWorRow

                nLstRow = nLstRow + 12
                For nWorRow = 1 To 12
                    For nCol = 1 To 5 Step 4
                        .Cells(nLstRow + nWorRow - 1, nCol - 1).BackColor = System.Drawing.Color.DimGray
                        .SetText(nLstRow + nWorRow - 1, nCol - 1, nWorRow.ToString)
                        .SetText(nLstRow + nWorRow - 1, nCol + 1 - 1, qSifA(nWorRow))
                    Next nCol
                Next nWorRow

                nLstRow = nLstRow + 12
                For nWorRow = 1 To 12
                    For nCol = 1 To 5 Step 4
                        .Cells(nLstRow + nWorRow - 1, nCol - 1).BackColor = System.Drawing.Color.DimGray
                        .SetText(nLstRow + nWorRow - 1, nCol - 1, nWorRow.ToString)
                        .SetText(nLstRow + nWorRow - 1, nCol + 1 - 1, qBunA(nWorRow))
                    Next nCol
                Next nWorRow
            End With
            .ResumeLayout()
        End With

    End Sub


    ''' <summary>
    ''' Collects the file name of every group whose class is n2Cla and puts a copy of each into the
    ''' temporary folder. For sky the copy is downloaded after nSky_Use returns 1; otherwise it is
    ''' copied from EvrFolder. nRetFilS is incremented from the caller's value, so it must start at
    ''' 0 for the names to begin at index 1. Returns False at the first failure, leaving earlier
    ''' copies in place.
    ''' </summary>
    Private Function bMvh_EntCpy1(ByRef nRetFilS As Integer, ByRef qRetFilA() As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        '内容：ファイル移動（顧客名簿と顧客台帳ファイルを移動）
        bMvh_EntCpy1 = False
        Dim nFilNbr As Integer = 0
        Dim qOutFil As String = "",
            qMovFil As String = ""


        With AppModule.o1Max
            For nFilNbr = 1 To .GroupLimit                   '名簿と台帳ファイル
                ' Group membership comes from o0GrpA(n).nCla; groups of other classes are left
                ' untouched.
                If n2Cla = AppHelpers.o0GrpA(nFilNbr).nCla Then
                    nRetFilS = nRetFilS + 1

                    qRetFilA(nRetFilS) = AppModule.GetDatabaseFileName(nFilNbr)

                    If AppModule.Account.Kind = "sky" Then
                        If Not SkyManager.nSky_Use(1, nFilNbr, nFilNbr, AppModule.Account.SkyAppName, SkyManager.ServerInfos(1).qUrlAco & AppModule.Account.SkyAppName & ".sky", AppModule.Account.SkyPcName, AppModule.Account.SkyUserCount, nRetErr, qRetErr) = 1 Then
                            AppHelpers.q0Msg = "別のスカイ許可PCが使用中 等の可能性があります。" & vbCrLf & vbCrLf &
                                "別のスカイ許可PCが稼働していないか等 確認して、ご対応ください。"
                            AppHelpers.q0Ttl = "■ スカイ警告 ■"
                            AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                            GoTo AAA
                        End If

                        With SkyManager.ServerInfos(AppModule.Account.SkyNumber)
                            If Not SkyManager.DownloadFile(.qFtpDat & AppModule.Account.SkyAppName & "/", .FtpLogin, .FtpPassword, AppModule.Account.qFolTmp, qRetFilA(nRetFilS), nRetErr, qRetErr) Then GoTo AAA
                        End With

                    Else
                        qOutFil = AppHelpers.q_AddYen(AppModule.Account.EvrFolder) & qRetFilA(nRetFilS)
                        qMovFil = AppHelpers.q_AddYen(AppModule.Account.qFolTmp) & qRetFilA(nRetFilS)
                        If Not AppHelpers.b_FilCpy(True, qOutFil, qMovFil, nRetErr, qRetErr) Then                     '作業フォルダにコピー
                            AppHelpers.q0Msg = "ファイルエラーで、項目移動できません。" & vbCrLf & vbCrLf &
                                "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf &
                                "エラー内容(" & nRetErr.ToString & ")： " & qRetErr
                            AppHelpers.q0Ttl = "■ ファイルエラー ■"
                            AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(4, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                            GoTo AAA
                        End If
                    End If
                End If
            Next nFilNbr
        End With

        bMvh_EntCpy1 = True
AAA:
    End Function

    ''' <summary>
    ''' Writes the processed files back. For sky, the user must first re-enter the registered mail
    ''' address, and then each file is uploaded from the temporary folder. Otherwise each file is
    ''' copied from the temporary folder to EvrFolder, the reverse of bMvh_EntCpy1. Sky then sends a
    ''' notice mail and, when the current group belongs to this class, also refreshes that group's
    ''' copy in SkeletonFolder.
    ''' </summary>
    Private Function bMvh_EntCpy2(ByVal nFilS As Integer, ByVal qFilA() As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        '内容：ファイル移動（自動交換と顧客名簿と顧客台帳ファイルを移動）
        bMvh_EntCpy2 = False
        Dim nFilNbr As Integer = 0
        Dim qMalAdr As String = "",
            qOutFil As String = "",
            qMovFil As String = ""


        If AppModule.Account.Kind = "sky" Then
            Do
                AppHelpers.q0Msg = "DBファイルをアップロードします。" & vbCrLf & vbCrLf &
                    "注意：スカイサーバーのDBファイルが上書きされますので、慎重に実行してください。" & vbCrLf & vbCrLf &
                    "アップロードには、スカイ登録メールアドレスの入力が必要です。" & vbCrLf &
                    "ご登録のメールアドレスを入力してください。" & vbCrLf & vbCrLf &
                    "※同メールアドレスに 通知のメールを送信します。"
                AppHelpers.q0Ttl = "■ スカイ登録メールアドレス入力 ■"
                qMalAdr = My.Forms.InputBoxForm.q_InpBox(AppHelpers.q0Ttl, "スカイ登録メールアドレス", "", False, AppHelpers.q0Msg, 60)
                ' Empty input ends the run, and an exact match with SkyMailAddress leaves the
                ' loop. Any other text asks whether to retry, and any answer but 1 ends the run.
                Select Case qMalAdr
                    Case ""
                        GoTo AAA
                    Case SkyManager.MailSettings.SkyMailAddress
                        Exit Do
                    Case Else
                        AppHelpers.q0Msg = "入力メールアドレスが、スカイ登録メールアドレスと違いました。" & vbCrLf & vbCrLf &
                            "再度入力しますか？" & vbCrLf & vbCrLf &
                            "（［いいえ］の場合、項目移動を中止します）"
                        AppHelpers.q0Ttl = "■ スカイ登録メールアドレス相違 ■"
                        If My.Forms.MessageDialog.n_MsgBox(2, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True) <> 1 Then GoTo AAA
                End Select
            Loop
        End If

        ' Only the first nFilS names are used, which are the ones bMvh_EntCpy1 filled.
        For nFilNbr = 1 To nFilS                                            '項目移動ファイル
            If AppModule.Account.Kind = "sky" Then
                With AppModule.Account
                    If Not SkyManager.UploadFile(True, AppModule.Account.SkyNumber, SkyManager.ServerInfos(AppModule.Account.SkyNumber).qFtpDat & AppModule.Account.SkyAppName & "/", SkyManager.ServerInfos(AppModule.Account.SkyNumber).FtpLogin, SkyManager.ServerInfos(AppModule.Account.SkyNumber).FtpPassword, qFilA(nFilNbr), .qFolTmp, .qFolTmp & qFilA(nFilNbr), 0, "", nRetErr, qRetErr) Then GoTo AAA
                End With
            Else
                qOutFil = AppHelpers.q_AddYen(AppModule.Account.EvrFolder) & qFilA(nFilNbr)
                qMovFil = AppHelpers.q_AddYen(AppModule.Account.qFolTmp) & qFilA(nFilNbr)
                If Not AppHelpers.b_FilCpy(True, qMovFil, qOutFil, nRetErr, qRetErr) Then                '移動したファイルを"evr"フォルダにコピー
                    AppHelpers.q0Msg = "ファイルエラーで、項目移動できません。" & vbCrLf & vbCrLf &
                        "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf &
                        "エラー内容(" & nRetErr.ToString & ")： " & qRetErr
                    AppHelpers.q0Ttl = "■ ファイルエラー ■"
                    AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(4, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                    GoTo AAA
                End If
            End If
        Next nFilNbr

        If AppModule.Account.Kind = "sky" Then
            AppHelpers.q0Msg = "ユーザー様のPC ≪" & SkyManager.MailSettings.PcName & "≫ により、項目移動後のDBファイルがアップロードされました。"
            ' The mail result is discarded, so a failed notice does not stop the run.
            AppHelpers.b0Dmy = SkyManager.SendNoticeMail(AppHelpers.q0Msg, 0, "")
            qOutFil = AppHelpers.q_AddYen(AppModule.Account.SkeletonFolder) & AppModule.GetDatabaseFileName(AppModule.Account.nGrpNow)
            qMovFil = AppHelpers.q_AddYen(AppModule.Account.qFolTmp) & AppModule.GetDatabaseFileName(AppModule.Account.nGrpNow)
            ' AndAlso means the copy is attempted only when the current group is of this class. A
            ' failed copy deletes the SkeletonFolder target, sets FlowState to abt and closes the
            ' main window.
            If n2Cla = AppHelpers.o0GrpA(AppModule.Account.nGrpNow).nCla AndAlso Not AppHelpers.b_FilCpy(True, qMovFil, qOutFil, nRetErr, qRetErr) Then
                AppHelpers.q0Msg = "ファイルエラーのため処理できません。" & vbCrLf & vbCrLf &
                    "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf &
                    "エラー内容(" & nRetErr.ToString & ")： " & qRetErr & vbCrLf & vbCrLf &
                    "ファイルの安全のために、一度" &
                    "『顧客番 6.0』を強制終了します。" & vbCrLf & vbCrLf &
                    "少し時間をおいてから、" &
                    "『顧客番 6.0』を再起動してください。"
                AppHelpers.q0Ttl = "■ ファイルエラー ■"
                AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(4, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                AppHelpers.b0Dmy = AppHelpers.b_FilDel(qOutFil, 0, "")
                AppSettings.FlowState = "abt"
                Close()
                FormLauncher.MainWindow.Close()
                GoTo AAA
            End If
        End If

        bMvh_EntCpy2 = True
AAA:
    End Function

    ''' <summary>
    ''' Reads column 5 of every row into nRetOdrA and compares it with the expected in-block
    ''' position, which counts up from 1 and restarts at rows 37, 49 and 61; any mismatch counts as
    ''' a move. Example: after rows 3 and 4 are swapped, row 3 expects 3 but holds 4, so the result
    ''' is True with nRetOdrA(3)=4 and nRetOdrA(4)=3. Swapping a field away and back restores the
    ''' sequence and counts as no move.
    ''' </summary>
    Private Function bMvh_EntMov(ByRef nRetOdrA() As Integer) As Boolean
        '内容：項目移動をしたかの確認
        bMvh_EntMov = False

        '【処理】項目移動ボタンでの移動でない入力を検知に項目移動の判定
        Dim bRetMov As Boolean
        bRetMov = False

        Dim nRow As Integer
        Dim nMovMotOdr As Integer
        nMovMotOdr = 0

        With XssMvh1.ActiveSheet                '行数取得
            For nRow = 1 To .RowCount
                Select Case nRow
                    Case 37, 49, 61      '各タイトル行
                        nMovMotOdr = 0
                End Select
                nMovMotOdr = nMovMotOdr + 1
                ' Column index 4 is column 5, which holds the position numbers that swaps carry
                ' along.
                nRetOdrA(nRow) = CInt(.GetValue(nRow - 1, 4))
                If nMovMotOdr <> nRetOdrA(nRow) Then bRetMov = True
            Next nRow
        End With

        ' When nothing differs, the message is shown here and False is returned, so the caller
        ' goes straight to its exit.
        If Not bRetMov Then
            AppHelpers.q0Msg = "項目移動していません。"
            AppHelpers.q0Ttl = "■ 項目移動 ■"
            AppHelpers.n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
            Exit Function
        End If

        bMvh_EntMov = True
    End Function

End Class
