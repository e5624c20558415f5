' Runs a one-shot plain-text bulk mail send from a Spread grid form to every address row of
' ListWindow.ResultSpread. Load stores the sheet data model and hides the form, aMly_Prp formats
' the input rows, and Shown fills them from Ini through aMly_SetCon before events are allowed. The
' send buttons call bMly_Snd, which validates through bMly_SndChk, optionally syncs a server
' quota, builds a per-recipient greeting and sends each mail with retry. The b0Evt flag gates
' change tracking, so values filled before Shown finishes do not set b2Chg, which FormClosing uses
' for its confirmation.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports GrapeCity.Win.Spread

Imports MessageBoxes = CustomerFiles.MessageDialog
Imports System.IO

''' <summary>
''' [一発メール] 
''' </summary>
Public Class OneShotMailForm

   '-----------------------------------------------------------------------<変数＞

   Const z2FrmTtl As String = "一発メール"
   ''' <summary>
   ''' Status bar text; bMly_Snd shows a progress message while sending and puts this text back when
   ''' it ends, whether or not it succeeded.
   ''' </summary>
   Const z2FrmMsg As String = "　テキスト形式でメール送信します。（送信履歴は残りませんので、差出人Bcc設定をおすすめします）"

   ''' <summary>
   ''' Set by grid edits, body text edits and data model changes. It is cleared after a successful
   ''' send or an accepted close, so the close confirmation sees no unsaved change.
   ''' </summary>
   Dim b2Chg As Boolean                         ' 画面で変更があればTrue
   ''' <summary>
   ''' Built once in aMly_SetCon and written back to SentCountLabel at the end of bMly_Snd,
   ''' replacing the per-row progress text.
   ''' </summary>
   Public SentCountText As String = ""          ' [ResultSpread] アクティブシート行数分（画面外）
   ''' <summary>
   ''' Bound to the active sheet's data model in Load so its Changed event reaches
   ''' oDataModel_Changed; it stays Nothing until Load runs.
   ''' </summary>
   Dim WithEvents oDataModel As DefaultSheetDataModel

   '-------------------------------------------------------------------------------------------------


   '-----------------------------------------------------------------------<フォーム基本＞

   '-----------------------------------------------------------------------------------------------
   ' 処理概要 : フォームのクローズ要求イベント（最初）
   ' 　　　備 : 
   '-----------------------------------------------------------------------------------------------
   Private Sub OneShotMailForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      Me.Focus()
      ' The change flag is passed in, so the prompt's outcome can depend on whether anything was
      ' edited; any result other than True cancels the close.
      Dim b2Dlg As Boolean = MessageBoxes.b_UnloadCnf(b2Chg, "終了してよろしいですか？")
      If b2Dlg <> True Then
         e.Cancel = True
         Exit Sub
      End If

      ' Cleared only after the close is accepted.
      b2Chg = False
   End Sub


   '-----------------------------------------------------------------------------------------------
   ' 処理概要 : フォームロード（画面モジュール変数の値は、フォーム表示の前にセットすること）
   ' 　　　備 : 
   '-----------------------------------------------------------------------------------------------
   Private Sub OneShotMailForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
      ' Events stay suppressed from here until the end of Shown, so filling the controls does not
      ' count as a user change.
      b0Evt = False                        ' イベントを発生させない

      Dim oSheet As SheetView = MailGrid.ActiveSheet
      ' Must be assigned before the grid's data changes, or oDataModel_Changed never fires.
      Me.oDataModel = CType(oSheet.Models.Data, DefaultSheetDataModel)

      a_FrmHid(Me, True)   ' フォームを不可視に

      aMly_Prp()           ' プロパティセット
   End Sub


   '-----------------------------------------------------------------------------------------------
   ' 処理概要 : フォーム表示後
   ' 　　　備 : 
   '-----------------------------------------------------------------------------------------------
   Private Sub OneShotMailForm_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown

      ' Runs while b0Evt is still False, so setting BodyTextBox.Text here does not trip
      ' BodyTextBox_TextChanged into setting b2Chg.
      aMly_SetCon()           ' コントロールに値セット

      a_FrmCtr(Me, False)            ' フォームを中央へ
      aXss_CelMve(MailGrid, 1, 1, True, False, False)  ' カーソル移動

      Cursor = Cursors.Default

      ' From here on, body edits and data model changes mark the form as changed.
      b0Evt = True         ' イベント発生許可
   End Sub


   '-----------------------------------------------------------------------------------------------
   ' 処理概要 : 閉じるボタン押下
   ' 　　　備 : 
   '-----------------------------------------------------------------------------------------------
   Private Sub BtnClo1_Click(sender As System.Object, e As System.EventArgs) Handles BtnClo1.Click

      '--------------------------------------------------------------------- (a-1)終了確認
      '  ⇒ [FormClosing]        
      Me.Close()                    ' フォームを閉じる

   End Sub


   '-----------------------------------------------------------------------------------------------
   ' 処理概要 :「ヘルプ」押下
   ' 　　　備 : 
   '-----------------------------------------------------------------------------------------------
   Private Sub HelpButton_Click(sender As System.Object, e As System.EventArgs) Handles HelpButton.Click
      ShowHelp(Me, "mly1")
   End Sub


   ' 有料サービスへ
   Private Sub BtnPay1_Click(sender As Object, e As EventArgs) Handles BtnPay1.Click
      b0Dmy = OpenSite(True, "https://www.vendor.example/qfrm/SslUsr.html")
   End Sub


   Private Sub BtnSnd1_Click(sender As Object, e As EventArgs) Handles BtnSnd1.Click
      ' The form closes only when bMly_Snd returns True, which happens only after the send loop
      ' finishes; a cancelled or failed send keeps the form open.
      If bMly_Snd(False) Then Close()      ' 一括送信
   End Sub

   Private Sub ServerSendButton_Click(sender As Object, e As EventArgs) Handles ServerSendButton.Click
      ' Same flow with bSrv True, so bMly_Snd uses the fixed server settings and the quota sync.
      If bMly_Snd(True) Then Close()       ' （スカイ）一括送信
   End Sub


   Private Sub BodyTextBox_TextChanged(sender As Object, e As EventArgs) Handles BodyTextBox.TextChanged
      ' Gated by b0Evt so the initial body text loaded in Shown is ignored.
      If b0Evt Then b2Chg = True
   End Sub


   Private Sub MailGrid_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles MailGrid.ButtonClicked
      With e
         ' Spread gives zero-based indexes and the grid helpers are called one-based, so a button
         ' at zero-based row 3, column 1 arrives as aMly_Btn(2, 4) and opens the file picker for
         ' row 4.
         aMly_Btn(.Column + 1, .Row + 1)
      End With
   End Sub

   Private Sub MailGrid_Change(sender As Object, e As ChangeEventArgs) Handles MailGrid.Change
      ' Not gated by b0Evt, unlike the other change handlers.
      b2Chg = True
   End Sub

   Private Sub MailGrid_EditModeOff(sender As Object, e As EventArgs) Handles MailGrid.EditModeOff
      ' Detaching when editing ends keeps aXss_EdtKeyDwn from being attached again each time the
      ' next edit starts.
      RemoveHandler MailGrid.EditingControl.KeyDown, AddressOf aXss_EdtKeyDwn
   End Sub

   Private Sub MailGrid_EditModeOn(sender As Object, e As EventArgs) Handles MailGrid.EditModeOn
      ' The handler is attached to the live editing control, which exists only while a cell is in
      ' edit mode.
      AddHandler MailGrid.EditingControl.KeyDown, AddressOf aXss_EdtKeyDwn
   End Sub


   Private Sub MailGrid_SubEditorOpening(sender As Object, e As SubEditorOpeningEventArgs) Handles MailGrid.SubEditorOpening
      With MailGrid.ActiveSheet
         Dim cpStyle As FarPoint.Win.Spread.CellType.ICellType = .GetCellType(.ActiveRowIndex, .ActiveColumnIndex)
         Dim cpStyle2 As FarPoint.Win.Spread.CellType.ICellType = .GetCellType(.ActiveRowIndex, .ActiveColumnIndex)
         ' The sub-editor is cancelled for plain FarPoint text cells and InputMan text box cells;
         ' other cell types open it normally.
         If TypeOf cpStyle Is FarPoint.Win.Spread.CellType.TextCellType Or
            TypeOf cpStyle2 Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType Then
            e.Cancel = True
         End If
      End With
   End Sub


   '-----------------------------------------------------------------------------------------------
   ' 処理概要 : ボタンがクリック
   ' 　　　備 : 
   '-----------------------------------------------------------------------------------------------
   Private Sub aMly_Btn(ByVal nCol As Integer, ByVal nRow As Integer)
      ' Only the attachment rows 4 to 6 have buttons. Column 2 picks a file and column 3 opens the
      ' file already entered; any other cell is ignored.
      Select Case nRow
         Case 4 To 6
            Select Case nCol
               Case 2 : aMly_Ref(nRow)    ' 参照
               Case 3 : aMly_Dsp(nRow)    ' 表示
            End Select
      End Select
   End Sub


   '-----------------------------------------------------------------------------------------------
   ' 処理概要 : （ボタン）表示
   ' 　　　備 : 
   '-----------------------------------------------------------------------------------------------
   Private Sub aMly_Dsp(ByVal nRow As Integer)
      Dim q2Fle As String = ""

      Try
         ' A failed read is swallowed and leaves the path empty, so the method simply returns.
         q2Fle = qXss_GetTxt(MailGrid, 1, nRow).Trim()
      Catch ex As Exception
      End Try

      If q2Fle = "" Then Exit Sub

      Try
         ' A False result is turned into an exception carrying the message from q0Dmy, so it goes
         ' through the same error dialog as a thrown failure.
         If Not MessageDialog.b_UrlExe(q2Fle, "", n0Dmy, q0Dmy) Then Throw New Exception(q0Dmy)
      Catch ex As Exception
         ' Inside a Catch block the VB Err object is filled from the caught exception, which
         ' supplies the number and description shown.
         With Err()
            q0Msg = "ファイル表示エラーです。" & vbCrLf & vbCrLf &
                    "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf &
                    "エラー内容(" & .Number.ToString & ")： " & .Description & vbCrLf & vbCrLf &
                    "エラー内容をご確認ください。"
            q0Ttl = "■ ファイル表示エラー ■"
            n0Dmy = MessageBoxes.n_MsgBox(4, q0Msg, q0Ttl, 30, True)

         End With
      End Try
   End Sub


   '-----------------------------------------------------------------------------------------------
   ' 処理概要 : プロパティセット
   ' 　　　備 : 
   '-----------------------------------------------------------------------------------------------
   Private Sub aMly_Prp()
      Dim nHgt As Integer = 0
      Dim nRow As Integer = 0
      Dim nIdx As Integer = 0

      '-------------------------------------------------------------------------<フォーム基本処理>

      '------------------------------------------------------------<フォームスタイル>
      ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)

      a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)  ' ツールチップのプロパティ設定

      '------------------------------------------------------------<フォームスタイル以外>
      '（汎用処理から）


      '----------------------------------------------------------------------<Spread＞

      '------------------------------------------------------------<共通設定>
      aXss_Ini(MailGrid, 1, True, True, True, False, False, False, False)


      '------------------------------------------------------------<個別設定>
      ClearSpreadColors(MailGrid, 1, 1)


      '------------------------------------------------------------------<入力項目>
      For nRow = 4 To 6
         ' Attachment rows 4 to 6 share one format, and row 7 (sender address) uses the same
         ' arguments but gets the AliceBlue background.
         aXss_FmtTxt(MailGrid, 1, nRow, False, 240, False, "", False)
      Next
      '-----------------<差出人（メールアドレス）>
      aXss_FmtTxt(MailGrid, 1, 7, False, 240, False, "", False)
      aXss_Clr(MailGrid, 1, 7, Color.Black, Color.AliceBlue)   ' 背景色

      For nRow = 8 To 9
         ' Sender name and title rows differ from row 7 only in the fourth format argument.
         aXss_FmtTxt(MailGrid, 1, nRow, True, 240, False, "", False)
         aXss_Clr(MailGrid, 1, nRow, Color.Black, Color.AliceBlue)   ' 背景色
      Next


      ' Rows 11 to 13 hold SMTP server, port and user; row 14, the password, differs only in the
      ' sixth format argument.
      For nRow = 11 To 13
         aXss_FmtTxt(MailGrid, 1, nRow, False, 60, False, "", False)
         aXss_Clr(MailGrid, 1, nRow, Color.Black, Color.LavenderBlush)   ' 背景色
      Next

      aXss_FmtTxt(MailGrid, 1, 14, False, 60, True, "", False)
      aXss_Clr(MailGrid, 1, 14, Color.Black, Color.LavenderBlush)   ' 背景色



      '----------------------------------------------------------------------------------------

      Select Case Account.Kind
         ' This account kind never offers server sending.
         Case "evr"                          ' 雅蘭文庫
            ServerSendButton.Enabled = False
            ServerSendLabel.Visible = False

         Case "sky"                          ' XSS Sky
            ServerSendButton.Enabled = False
            ServerSendLabel.Visible = False

            ' Server sending is enabled as soon as any of q0XsvPayA(2) to q0XsvPayA(4) passes
            ' b_XsvPayExi; if none does, it stays disabled. Kinds other than these two keep the
            ' button's designer state.
            For nIdx = 2 To 4
               If b_XsvPayExi(q0XsvPayA(nIdx)) Then
                  ServerSendButton.Enabled = True
                  ServerSendLabel.Visible = True
                  Exit For
               End If
            Next nIdx
      End Select


      '-------------------------------------------------------------------------<画面サイズ>

      a_ScreenSiz(1, 0, nHgt)
      ' The height returned in nHgt is scaled by FormMagnification.
      Me.Height = nHgt * FormMagnification


   End Sub


   ' 処理概要 : （ボタン）参照
   Private Sub aMly_Ref(nRow As Integer)
      Dim q2Fil As String = ""

      ' Starts the dialog in Local.FolderPath; if the dialog returns False, the row is left as it
      ' was.
      If Not b_DiaFilOpn(0, Local.FolderPath, "", q2Fil, False, "") Then Exit Sub
      Call aXss_SetTxt(MailGrid, 1, nRow, q2Fil)
   End Sub


   '-----------------------------------------------------------------------------------------------
   ' 処理概要 : コントロールに値セット（初期処理でセットする値）
   ' 　　　備 : Spread、など
   '-----------------------------------------------------------------------------------------------
   Private Sub aMly_SetCon()
      Dim nEnd As Integer = 0
      Dim nIdx As Integer = 0
      Dim nTot As Integer = 0

      ' Counts every row of the result sheet, including rows whose address will later be skipped.
      SentCountText = "配信メール数： " & ListWindow.ResultSpread.ActiveSheet.RowCount.ToString  ' [ResultSpread] アクティブシート行数分（画面外）
      SentCountLabel.Text = SentCountText

      With MailGrid
         .SuspendLayout()
         ' Row map used by bMly_SndChk and bMly_Snd: 7 address, 8 name, 9 title, 11 server, 12
         ' port, 13 user, 14 password.
         aXss_SetTxt(MailGrid, 1, 7, Ini.MailAddress)
         aXss_SetTxt(MailGrid, 1, 8, Ini.MailName)
         aXss_SetTxt(MailGrid, 1, 9, Ini.MailTitle)

         aXss_SetTxt(MailGrid, 1, 11, Ini.MailSmtpServer)
         aXss_SetTxt(MailGrid, 1, 12, Ini.qMlxPort)
         aXss_SetTxt(MailGrid, 1, 13, Ini.MailUser)
         aXss_SetTxt(MailGrid, 1, 14, Ini.MailPassword)
         .ResumeLayout()
      End With

      If Account.Kind = "sky" Then
         ' Mode 0 only reads the quota into nTot and nEnd for the label. On failure the label is
         ' hidden, but the button state set in aMly_Prp is left as it is.
         If SyncMailQuota(0, 0, nTot, nEnd, nIdx, "") Then
            ServerSendLabel.Text = q_Dte(-1, False, 11) & "  弊社サーバー一括送信： " & nTot.ToString & " / " & nEnd.ToString
         Else
            ServerSendLabel.Visible = False
         End If
      Else
         ServerSendLabel.Visible = False
      End If

      BodyTextBox.Text = Ini.MailBody

   End Sub


   '-----------------------------------------------------------------------------------------------
   ' 処理概要 : 一括送信
   ' 　　　備 : 複数添付可（セミコロン区切り） ⇒ 要確認（ファイル同士）
   '-----------------------------------------------------------------------------------------------
   Private Function bMly_Snd(ByVal bSrv As Boolean) As Boolean
      ' Every early exit jumps to RtnEnd with this False still in place, so the caller keeps the
      ' form open.
      bMly_Snd = False

      Dim nCla As Integer = 0

      Dim nErr As Integer = 0
      Dim nFil As Long = 0                   ' 添付ファイルサイズ計

      Dim nTry As Integer = 0
      Dim nTot As Integer = 0

      Dim nSrvEnd As Integer = 0
      Dim nSrvNxt As Integer = 0

      Dim nRow As Integer = 0
      Dim nIdx As Integer = 0

      Dim q0Mal As String = ""               ' メールアドレス 
      Dim q0Dmy As String = ""               ' エラー内容
      Dim q1Fil As String = ""               ' 添付ファイル
      Dim q1SrvCnt As String = ""            ' 送信数（確認用）
      Dim q1Nme As String = ""               ' 名前
      Dim q2Ccw As String = ""               ' 本文（Ccword用）

      '---------------------------------------------------------------------------------------<必須>

      Dim q1MalMai As String = ""            ' 差出人             
      Dim q1MalNme As String = ""            ' 差出人名           
      Dim q1Ttl As String = ""               ' タイトル

      Dim q1MalSmp As String = ""            ' SMTPサーバー名     
      Dim q1MalPrt As String = ""            ' SMTPポート番号     
      Dim q1MalUsr As String = ""            ' 認証用ユーザー     
      Dim q1MalPwd As String = ""            ' 認証用パスワード   

      Dim q2Att(4) As String ' 添付ファイル名（最大３つ。1から使用）
      Dim q2Sir(4) As String


      nCla = o0GrpA(Account.nGrpNow).nCla
      ' A class number of 0 is treated as class 1 when indexing Headers.
      If nCla = 0 Then nCla = 1

      If Not bMly_SndChk(bSrv) Then GoTo RtnEnd


      ' 弊社サーバーの送信数
      If bSrv Then
         ' Mode 1 sends the planned count to the quota sync. If the server refuses, sending stops
         ' before any confirmation dialog, and the returned counts are shown in the confirmation
         ' text.
         nTot = ListWindow.ResultSpread.ActiveSheet.RowCount
         If Not SyncMailQuota(1, nTot, nSrvEnd, nSrvNxt, nErr, q0Dmy) Then GoTo RtnEnd
         q1SrvCnt = vbCrLf & vbCrLf & "（現在までのメール送信数： " & nSrvEnd.ToString & " / " & nSrvNxt.ToString & " ）"
      End If

      With Headers(nCla)
         ' HeaderMail is the column offset of the address in the result sheet; 0 means no column
         ' is set, so no address can be read.
         If .HeaderMail = 0 Then
            q0Msg = "「項目設定」で、メール項目が指定されていません。" & vbCrLf & vbCrLf &
                    "「項目設定」一般タブで、メール項目を指定してください。"
            q0Ttl = "■ メール項目未指定 ■"
            n0Dmy = MessageBoxes.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
            GoTo RtnEnd
         End If
      End With

      q0Msg = "現在の内容で、一括送信しますか？" & q1SrvCnt
      q0Ttl = "■ 一発メール ■"
      ' Only a dialog result of 1 continues; anything else ends without sending.
      If MessageBoxes.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then GoTo RtnEnd

      Cursor = Cursors.WaitCursor
      StatusLabel.Text = "　メール送信中です・・・"           ' ステータスバー
      StaStr1.Refresh()

      q1MalMai = qXss_GetTxt(MailGrid, 1, 7)            ' 差出人アドレス
      q1MalNme = qXss_GetTxt(MailGrid, 1, 8)         '   名前
      q1Ttl = qXss_GetTxt(MailGrid, 1, 9)            '   タイトル


      If bSrv Then
         ' Server sending ignores grid rows 11 to 14, which is why bMly_SndChk skips them when
         ' bSrv is True.
         q1MalSmp = "smtp.vendor.example"
         q1MalPrt = "587"
         ' The server account is a setting of the machine, not part of the program.
         q1MalUsr = Environment.GetEnvironmentVariable("CUSTOMERFILES_SMTP_USER")
         ' GetEnvironmentVariable returns Nothing when the variable is not set.
         q1MalPwd = Environment.GetEnvironmentVariable("CUSTOMERFILES_SMTP_PASSWORD")

      Else
         q1MalSmp = qXss_GetTxt(MailGrid, 1, 11)   ' SMTPサーバー
         q1MalPrt = qXss_GetTxt(MailGrid, 1, 12)   ' ポート番号
         q1MalUsr = qXss_GetTxt(MailGrid, 1, 13)   ' ユーザー名
         q1MalPwd = qXss_GetTxt(MailGrid, 1, 14)   ' パスワード
      End If


      '------------------------------------------------------------<添付ファイル名>

      For nRow = 4 To 6
         q1Fil = qXss_GetTxt(MailGrid, 1, nRow)       ' 添付ファイル
         If q1Fil <> "" Then
            ' Non-empty paths are packed from index 1 in the order found, so a single file entered
            ' in row 6 becomes q2Att(1) with nTry = 1; blank rows leave no gaps.
            nTry += 1
            q2Att(nTry) = q1Fil

            Dim fi As FileInfo = New FileInfo(q1Fil)
            ' A listed path that names no existing file stops the send with a message.
            If Not fi.Exists Then
               q0Msg = "添付ファイルが見つかりません。" & vbCrLf & vbCrLf & q1Fil
               q0Ttl = "■ 一発メール ■"
               n0Dmy = MessageBoxes.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
               GoTo RtnEnd
            End If
            ' Sizes of all attachments are summed, because the server limit below applies to their
            ' total.
            nFil += fi.Length
         End If
      Next


      If bSrv Then      ' （スカイ）送信
         ' 添付ファイルサイズチェック
         If nFil > 20000000 Then
            q0Msg = "添付ファイルサイズが大きすぎます。（" & 20 & "MBまで）"
            q0Ttl = "■ 独自メーラー ■"
            n0Dmy = MessageBoxes.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
            GoTo RtnEnd
         End If
      End If

      ' q2Sir(1) to q2Sir(3) are suffixes for the three name lines; when any of these flags is off
      ' they stay empty and the names are written bare.
      If FeatureFlags.Signature Then
         If Ini.MailNameEnabled Then
            If Local.CopyTitleEnabled Then
               For nIdx = 1 To 3
                  Select Case nIdx
                     Case 1 : q2Sir(nIdx) = Ini.CopyTitle1
                     Case 2 : q2Sir(nIdx) = Ini.CopyTitle2
                     Case 3 : q2Sir(nIdx) = Ini.CopyTitle3
                  End Select
               Next nIdx
            Else
               For nIdx = 1 To 3
                  Select Case nIdx
                     Case 1 : q2Sir(nIdx) = Ini.PersonTitle1
                     Case 2 : q2Sir(nIdx) = Ini.PersonTitle2
                     Case 3 : q2Sir(nIdx) = Ini.PersonTitle3
                  End Select
               Next nIdx
            End If
         End If
      End If


      '------------------------------------------------------------
      With ListWindow
         ' One mail is sent per result row. Row numbers are one-based, and the address column is 1
         ' + HeaderMail to match the grid helper's indexing.
         For nRow = 1 To .ResultSpread.ActiveSheet.RowCount
            SentCountLabel.Text = Format(nRow, "###,###,##0") & "通目のメール送信中・・・"  ' ラベル
            SentCountLabel.Refresh()

            ' Yields to the message loop on rows 10, 20, 30 and so on, so the window keeps
            ' repainting during long runs.
            If nRow Mod 10 = 0 Then a_DoEvents()   ' 10件に１度
            q0Mal = qXss_GetTxt(.ResultSpread, 1 + Headers(nCla).HeaderMail, nRow)   ' メールアドレス
            ' Rows whose address fails b_MailChk are skipped silently and produce no error.
            If Not b_MailChk(q0Mal) Then Continue For   ' アドレス漏れor存在しない ⇒ 何もせず次へ

            '-------------------------------------------------------------------------------------------
            q2Ccw = ""                          ' 本文（Cc_word用）

            ' The name block depends on Ini.MailNameEnabled, not on a value read from the grid here.
            If Ini.MailNameEnabled Then
               ' The greeting is a blank line, then one line per non-empty name column with its
               ' matching suffix, then another blank line before the body. For example, with only
               ' HeaderName1 set and a name present, the body starts with a blank line, the name
               ' plus q2Sir(1), and a blank line.
               q2Ccw = vbCrLf
               '-----------------------------------------------------------<挨拶文の生成>
               If Headers(nCla).HeaderName1 > 0 Then
                  q1Nme = qXss_GetTxt(.ResultSpread, 1 + Headers(nCla).HeaderName1, nRow)
                  If q1Nme <> "" Then q2Ccw += q1Nme & q2Sir(1) & vbCrLf
               End If
               If Headers(nCla).HeaderName2 > 0 Then
                  q1Nme = qXss_GetTxt(.ResultSpread, 1 + Headers(nCla).HeaderName2, nRow)
                  If q1Nme <> "" Then q2Ccw += q1Nme & q2Sir(2) & vbCrLf
               End If
               If Headers(nCla).HeaderName3 > 0 Then
                  q1Nme = qXss_GetTxt(.ResultSpread, 1 + Headers(nCla).HeaderName3, nRow)
                  If q1Nme <> "" Then q2Ccw += q1Nme & q2Sir(3) & vbCrLf
               End If
               q2Ccw += vbCrLf
               '-------------------------------------------------------------
            End If

            ' The body text is read from the textbox again for each row; only the greeting part
            ' differs between recipients.
            q2Ccw += BodyTextBox.Text                    ' 本文（Cc_word用）

RtnSndMlA:
            '--------------------------------------------------------------------- (a)メール送信
            If b_MailSend(q0Mal, "", "", "",
                          q1MalMai, q1MalNme, q1Ttl, q2Ccw,
                          q1MalSmp, q1MalPrt, q1MalUsr, q1MalPwd, nTry, q2Att, nErr, q0Dmy) Then
            Else
               ' If the retry prompt returns True, control jumps back and sends the same recipient
               ' with the same built body. Otherwise the whole run ends with the result still
               ' False, and later rows are not sent.
               If Not MessageBoxes.b_ErrRetry(nErr, "メール送信エラー", q0Dmy) Then
                  GoTo ErrEnd
               Else
                  GoTo RtnSndMlA
               End If
            End If

         Next nRow
      End With
      '------------------------------------------------------------


      '------------------------------------------------------------
      If bSrv Then                              ' （スカイ）送信
         ' Mode 2 reports the run using the same nTot that was checked in mode 1; the result is
         ' not checked.
         b0Dmy = SyncMailQuota(2, nTot, nSrvEnd, 0, nErr, q0Dmy)
      End If


      b2Chg = False                             ' 変更を保存し終わった

      If Ini.DialogFinishEnabled Then
         q0Msg = "送信しました。"
         q0Ttl = "■ 一発メール ■"
         n0Dmy = MessageBoxes.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
      End If

      ' Reached only after the loop ends normally; both labels below are shared exit points, so UI
      ' cleanup runs on every path.
      bMly_Snd = True
RtnEnd:
ErrEnd:

      SentCountLabel.Text = SentCountText
      StatusLabel.Text = z2FrmMsg                                 ' ステータスバー
      Cursor = Cursors.Default

   End Function


   '-----------------------------------------------------------------------------------------------
   ' 処理概要 : チェック（メール送信前）
   ' 　　　備 : 
   '-----------------------------------------------------------------------------------------------
   Private Function bMly_SndChk(ByVal bSrv As Boolean) As Boolean
      bMly_SndChk = False

      Dim bChk As Boolean = False
      Dim bRnw As Boolean = False

      Dim nRow As Integer = 0
      Dim q1Msg As String = ""

      '------------------------------------------------------------------<必須＆半角数字項目>

      With MailGrid.ActiveSheet
         For nRow = 1 To .RowCount
            bChk = False
            Select Case nRow
               '-------------------------------------------------------------------<チェックする>
               Case 7 To 9, 11 To 14
                  bChk = True
                  ' For server sending only rows 7 to 9 are required, since the SMTP values come
                  ' from fixed settings.
                  If nRow >= 11 Then If bSrv Then bChk = False   ' スカイ送信の場合

            End Select

            If bChk Then
               ' The first empty required row stops the scan. Its header text from column 2 is
               ' used in the message, and the cursor moves to that row.
               If qXss_GetTxt(MailGrid, 1, nRow) = "" Then              ' 必須
                  q1Msg = qXss_GetHedNme(MailGrid, 2, nRow)
                  aXss_CelMve(MailGrid, 1, nRow, True, False, False)
                  GoTo ErrWrn           ' 処理の次へ
               End If
            End If
         Next nRow
      End With

      ' Reached only when every checked row has a value; the ErrWrn path leaves this False and
      ' shows the warning.
      bRnw = True
RtnEnd:
ErrWrn:

      If Not bRnw Then
         q0Msg = "メール送信に必要な項目（「" & q1Msg & "」）が入力されていません。"
         q0Ttl = "■ 一発メール ■"
         n0Dmy = MessageBoxes.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
      End If
      bMly_SndChk = bRnw

   End Function


   Private Sub oDataModel_Changed(sender As Object, e As SheetDataModelEventArgs) Handles oDataModel.Changed
      If b0Evt Then
         b2Chg = True

         ' Runs on each data model change once events are enabled, passing the grid to
         ' aXss_DelCpyPst.
         aXss_DelCpyPst(MailGrid)        ' 貼り付け

      End If
   End Sub


End Class
