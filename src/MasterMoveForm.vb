' Lets the user reorder the 36 master entries of one class and then saves that order. Load picks
' the class and formats a six-column grid, and Shown fills both the before pair and the after pair
' of columns with each row's number and header name. The arrow buttons swap the after-pair
' contents of neighbouring rows. Confirming reads the after-order numbers into an array for
' ProcessDataFile and, for "sky" accounts, uploads the settings file and sends a notice mail.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class MasterMoveForm
    Private Const z2FrmTtl As String = "マスター移動"
    Private Const z2FrmMsg As String = "　マスターの順序を変更できます。"
    Private Const z2FrmMinHei As Integer = 600
    Private Const z2FrmMinWid As Integer = 640
    Private Const c1 As Integer = 1
    Dim n2Cla As Integer = 0
    Private Sub MasterMoveForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When the master class equals cZ0, class c1 is used instead, so q0ClaA and
        ' GetHeaderArrays always receive a class index from c1 upward.
        n2Cla = Master.[Class]
        If (n2Cla = cZ0) Then
            n2Cla = c1
        End If
        ' The form is hidden while it is styled; Shown fills the grid and then centers the form.
        a_FrmHid(Me, True)
        aMvm_Prp()
    End Sub
    Private Sub MasterMoveForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        aMvm_SetCon()
        a_FrmCtr(Me, False)
        aXss_CelMve(MoveSpread, 3, 2, True, False, False)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub BtnEnt1_Click(sender As Object, e As EventArgs) Handles BtnEnt1.Click
        aMvm_Ent()
    End Sub
    Private Sub BtnEsc1_Click(sender As Object, e As EventArgs) Handles BtnEsc1.Click
        Me.Close()
    End Sub
    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        ShowHelp(Me, "mvm1")
    End Sub
    Private Sub MoveSpread_ButtonClicked(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles MoveSpread.ButtonClicked
        With e
            ' The event's Column and Row are zero-based, and adding 1 gives the one-based indexes
            ' that aMvm_Btn and the clip helpers take.
            aMvm_Btn(.Column + 1, .Row + 1)
        End With
    End Sub
    ''' <summary>
    ''' Swaps the c5–c6 cell text of the clicked row with the row above (button column c3) or the
    ''' row below (c4). For example, clicking c3 on row 5 gives n = 4, so rows 4 and 5 exchange
    ''' their number and name.
    ''' </summary>
    Private Sub aMvm_Btn(ByVal nCol As Integer, ByVal nRow As Integer)
        Dim n As Integer = cZ0
        Dim q0Clp0 As String = ""
        Dim q0Clp1 As String = ""
        ' The clicked row is read first and the target row second, both before any write, so
        ' neither value is lost when the two SetClp calls overwrite the rows.
        q0Clp0 = qXss_GetClp(MoveSpread, c5, nRow, c6, nRow, False)
        Select Case nCol
            Case c3
                n = (nRow - c1)
            Case c4
                n = (nRow + c1)
        End Select
        q0Clp1 = qXss_GetClp(MoveSpread, c5, n, c6, n, False)
        aXss_SetClp(MoveSpread, c5, n, c6, n, q0Clp0, False, True)
        aXss_SetClp(MoveSpread, c5, nRow, c6, nRow, q0Clp1, False, True)
    End Sub
    ''' <summary>
    ''' Asks for confirmation, blocks "sky" accounts during maintenance, saves the new order,
    ''' uploads for "sky", and closes the form only when every step succeeds.
    ''' </summary>
    Private Sub aMvm_Ent()
        ' The array holds indexes 0 to 37, and the loop fills only 1 to c36.
        Dim nValA(37) As Integer
        Dim n As Integer
        Dim nErr As Integer = 0
        Dim q0ErrMsg As String = ""
        '
        q0Msg = "マスター移動を実行します。" + vbCrLf +
                vbCrLf +
                "よろしいですか？"
        q0Ttl = "■ マスター移動 ■"
        If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
            Exit Sub
        End If
        If (Account.Kind = "sky") Then
            If (RunSkyMaintenanceMail() = False) Then
                q0Msg = "スカイメンテナンスのため、マスター移動できません。"
                q0Ttl = "■ マスター移動 ■"
                n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
                Exit Sub
            End If
        End If
        With MoveSpread.ActiveSheet
            For n = c1 To c36
                ' The grid is read with zero-based row n - c1. Column index c4 is the one-based c5
                ' column, which holds the original row numbers in their new order. If rows 1 and 2
                ' were swapped, nValA(1) = 2 and nValA(2) = 1.
                nValA(n) = CInt(.GetValue(n - c1, c4))
            Next
        End With
        ' When processing reports failure the method returns, so the form stays open and nothing
        ' is uploaded.
        If (ProcessDataFile("mvm", n2Cla, nValA, nErr, q0ErrMsg) = False) Then
            Exit Sub
        End If
        ' The upload only runs after the local file was processed successfully.
        If (Account.Kind = "sky") Then
            If (bMvm_SkyUpl() = False) Then
                Exit Sub
            End If
        End If
        '
        q0Msg = "マスター移動いたしました。"
        q0Ttl = "■ マスター移動 ■"
        n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Applies the title and message, sets label visibility by account kind, and formats the grid
    ''' before it is shown.
    ''' </summary>
    Private Sub aMvm_Prp()
        Dim n As Integer = cZ0
        Dim nFrmHei As Integer = cZ0
        Dim nScnWid As Integer = cZ0
        '
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)
        ClassGroup.Visible = Account.IsProEdition
        WarningLabel.Visible = (Account.Kind = "evr")
        With SkyWarningLabel
            .Top = WarningLabel.Top
            .Visible = (Account.Kind = "sky")
        End With
        aXss_Ini(MoveSpread, c1, True, True, True, False, False, False, False)
        ' ラベル
        Call ClearSpreadColors(MoveSpread, c1, c1)
        With MoveSpread
            .Dock = DockStyle.Fill
            With .ActiveSheet
                '
                For n = c1 To c6
                    Select Case n
                        ' The number columns and name columns are grey shades and cannot take
                        ' focus, so the arrow-button columns are the only focusable ones.
                        Case c1, c5
                            ' 移動前・移動後列
                            aXss_FmtTxt(MoveSpread, n, -1, False, 0, False, "", False)
                            With .Columns(n - c1)
                                .BackColor = Color.Silver
                                .CanFocus = False
                            End With
                        Case c2, c6
                            aXss_FmtTxt(MoveSpread, n, -1, False, 0, False, "", False)
                            With .Columns(n - c1)
                                .BackColor = Color.Gainsboro
                                .CanFocus = False
                            End With
                    End Select
                Next
                '
                With .Cells(c0, c2)
                    .BackColor = Color.Silver
                    .CanFocus = False
                End With
                With .Cells((c36 - c1), c3)
                    .BackColor = Color.Silver
                    .CanFocus = False
                End With

            End With
            Call aXss_Align(MoveSpread, c1, -1, 5)
            Call aXss_Align(MoveSpread, c5, -1, 5)
        End With
        '
        Call a_ScreenSiz(c1, nScnWid, nFrmHei)
        MinimumSize = New Size(z2FrmMinWid, z2FrmMinHei)
        ' The height is 95% of the value from a_ScreenSiz, and MinimumSize limits how far the user
        ' can shrink the form.
        Height = CInt(nFrmHei * 0.95)
    End Sub
    Private Sub aMvm_SetCon()
        Dim n As Integer = cZ0
        Dim n1 As Integer = cZ0
        Dim q0HedA0(c0) As String
        ClassLabel.Text = q0ClaA(n2Cla)
        ' Only q0HedA0, the header names for this class, is used from this call.
        Call GetHeaderArrays(c1, c12, n2Cla, b0DmyA, q0HedA0, b0DmyA, n0DmyA, b0DmyA)
        With MoveSpread
            ' Layout is suspended while 36 rows × 2 pairs × 2 cells are written.
            .SuspendLayout()
            With .ActiveSheet
                For n1 = c1 To c36
                    ' n takes c1 and then c1 + c4, writing the same number and name into the
                    ' before pair and into the after pair.
                    For n = c1 To c5 Step c4
                        ' 行列指定・値
                        .SetText(n1 - c1, n - c1, n1.ToString)                      ' 行ヘッダ
                        .SetText(n1 - c1, (n + c1) - c1, q0HedA0(n1))               ' 値
                    Next
                Next
            End With
            .ResumeLayout()
        End With
    End Sub
    ''' <summary>
    ''' Returns True only after the mail address matches, the upload succeeds and the mail step
    ''' runs.
    ''' </summary>
    Private Function bMvm_SkyUpl() As Boolean
        bMvm_SkyUpl = False
        '
        Dim nPicCnt As Integer = cZ0
        Dim q0PicTtl As String = ""
        Dim q0FilNam As String = ""
        Dim q0Mal As String = ""
        '
        q0FilNam = GetDatabaseFileName(cZ0)
        Do
            q0Msg = "設定ファイルをアップロードします。" + vbCrLf +
                     vbCrLf +
                     "注意：スカイサーバーの設定ファイルが上書きされますので、慎重に実行してください。" + vbCrLf +
                     vbCrLf +
                     "設定アップロードには、スカイ登録メールアドレスの入力が必要です。" + vbCrLf +
                     "ご登録のメールアドレスを入力してください。" + vbCrLf +
                     vbCrLf +
                     "※同メールアドレスに 通知のメールを送信します。"
            q0Ttl = "■ スカイ登録メールアドレス入力 ■"
            q0Mal = InputBoxForm.q_InpBox(q0Ttl,
                               "スカイ登録メールアドレス",
                               "",
                               False,
                               q0Msg, 60)
            ' An empty entry, or declining to retry after a mismatch, jumps to PndSub with the
            ' result still False. A matching address leaves the loop.
            Select Case q0Mal
                Case ""
                    '処理なし
                    GoTo PndSub
                Case MailSettings.SkyMailAddress
                    Exit Do
                Case Else
                    q0Msg = "入力メールアドレスが、スカイ登録メールアドレスと違いました。" + vbCrLf +
                            vbCrLf +
                            "再度入力しますか？"
                    q0Ttl = "■ スカイ登録メールアドレス相違 ■"
                    If (MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1) Then
                        GoTo PndSub
                    End If
            End Select
        Loop
        With Account
            ' The local file in SkeletonFolder is sent to the server folder for this SkyNumber and
            ' SkyAppName.
            If (UploadFile(True,
                             Account.SkyNumber,
                             ServerInfos(Account.SkyNumber).qFtpDat + Account.SkyAppName + "/",
                             ServerInfos(Account.SkyNumber).FtpLogin,
                             ServerInfos(Account.SkyNumber).FtpPassword,
                             q0FilNam,
                             .SkeletonFolder,
                             .SkeletonFolder + q0FilNam,
                             0,
                             "",
                             nPicCnt,
                             q0PicTtl) = False) Then
                '失敗した場合には、メッセージを返してメインへ戻ります。
                Exit Function
            End If
        End With
        '
        'メール送信
        q0Msg = "ユーザー様のPC ≪" + MailSettings.PcName + "≫ により、マスター移動後の設定ファイルがアップロードされました。"   '送信メッセージを作成
        ' The mail result is not checked, so the upload still counts as successful even if sending
        ' fails.
        b0Dmy = SendNoticeMail(q0Msg, 0, "")
        '
        bMvm_SkyUpl = True
PndSub:
    End Function
End Class
