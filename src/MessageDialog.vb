''' <summary>
''' Shows a modal message window for each call and returns which button closed it, with shared
''' helpers for retry prompts, unsaved-change confirmations, opening a URL and starting a mailer.
''' n_MsgBox creates a fresh instance, copies its arguments into the private fields, shows it
''' modally, reads n2Ret and disposes it, and the prompt helpers go through it. On Load, aMsg_Prp
''' picks the icon, the buttons and the answer given when the window closes without a button press.
''' On Shown, the countdown starts if a second count was given. Button handlers overwrite n2Ret
''' before closing, while the timer and the Close box keep the default set in aMsg_Prp.
''' </summary>
Public Class MessageDialog

    '****************************************************************************
    '*  [機能]  メッセージ表示（情報・警告・エラー・確認・再試行・終了確認）
    '*          呼び出しごとに新しいウインドウを作り、答えを返す
    '****************************************************************************
    Private Const z2KndRetry As Integer = 5              '再試行／取消（内部用）

    ''' <summary>
    ''' Kind code read by aMsg_Prp; any value it does not match gets the information icon, one
    ''' button and answer 1.
    ''' </summary>
    Private n2Knd As Integer = 1
    Private q2Msg As String = ""
    Private q2Ttl As String = ""
    Private n2Sec As Integer = 0
    Private b2Def As Boolean = True
    ''' <summary>
    ''' Answer handed back by n_MsgBox; aMsg_Prp sets the kind's default before the window shows,
    ''' and a button click overwrites it.
    ''' </summary>
    Private n2Ret As Integer = 0

    ''' <summary>
    ''' nKnd 1:情報 3:警告 4:エラー（戻り値 1）、2:はい／いいえ（1／2）、-2:はい／いいえ／キャンセル（1／2／0）。
    ''' nSec が 0 以外なら、その秒数で自動的に閉じる（確認は「いいえ」「キャンセル」扱い）。bDef True で［はい］が既定。
    ''' </summary>
    Public Shared Function n_MsgBox(ByVal nKnd As Integer, ByVal qMsg As String, ByVal qTtl As String, ByVal nSec As Integer, ByVal bDef As Boolean) As Integer
        Dim o1Frm As New MessageDialog
        With o1Frm
            .n2Knd = nKnd
            .q2Msg = qMsg
            .q2Ttl = qTtl
            .n2Sec = nSec
            .b2Def = bDef
            .Cursor = Cursors.WaitCursor
            .ShowDialog()
            ' Read after ShowDialog returns, which works because the instance is still alive until
            ' Dispose on the next line.
            n_MsgBox = .n2Ret
            .Dispose()
        End With
    End Function

    ''' <summary>
    ''' エラー内容を表示して再試行を問う。True:再試行
    ''' </summary>
    Public Shared Function b_ErrRetry(ByVal nErr As Integer, ByVal qTtl As String, ByVal qErr As String) As Boolean
        Dim qMsg As String = "エラーが発生しました。" & vbCrLf & vbCrLf &
                             "エラー内容(" & nErr.ToString() & ")： " & qErr & vbCrLf & vbCrLf &
                             "再試行しますか？"
        ' Kind 5 shows Retry and Cancel with Retry returning 1, so only an explicit Retry gives
        ' True; no timeout is set.
        Return (n_MsgBox(z2KndRetry, qMsg, "■ " & qTtl & " ■", 0, True) = 1)
    End Function

    ''' <summary>
    ''' 終了確認。-1:qWord してから閉じる 0:閉じない 1:そのまま閉じる（bChg False なら問わず 1）
    ''' </summary>
    Public Shared Function n_UnloadCnf(ByVal bChg As Boolean, ByVal qWord As String) As Integer
        If bChg = False Then Return 1

        Dim qMsg As String = "内容が変更されています。" & vbCrLf & vbCrLf &
                             "［はい］の場合、" & qWord & "してから閉じます。" & vbCrLf &
                             "［いいえ］の場合、" & qWord & "せずに閉じます。" & vbCrLf &
                             "［キャンセル］の場合、閉じません。"
        ' Yes (1) becomes -1 so the caller performs qWord first, No (2) becomes 1, and Cancel,
        ' Escape or the Close box (0) keep the window open.
        Select Case n_MsgBox(-2, qMsg, "■ 終了確認 ■", 0, True)
            Case 1
                Return -1
            Case 2
                Return 1
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' 終了確認。True:閉じてよい（bChg False なら問わず True）
    ''' </summary>
    Public Shared Function b_UnloadCnf(ByVal bChg As Boolean, ByVal qMsg As String) As Boolean
        If bChg = False Then Return True
        ' The two-button kind defaults to 2, so a Close box or Escape counts as not allowed to
        ' close.
        Return (n_MsgBox(2, qMsg, "■ 終了確認 ■", 0, True) = 1)
    End Function

    ''' <summary>
    ''' 既定のブラウザーで qUrl を開く。失敗時 False とエラー内容
    ''' </summary>
    Public Shared Function b_UrlExe(ByVal qUrl As String, ByVal qArg As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            ' Mono's shell start of a URL, file or folder fails; the desktop's opener does it.
            If qArg = "" AndAlso Environment.OSVersion.Platform = PlatformID.Unix Then
                ' Backslashes become slashes and the target is quoted, so a path with spaces
                ' reaches xdg-open as one argument.
                Process.Start("xdg-open", """" & qUrl.Replace("\", "/") & """")
            ElseIf qArg = "" Then
                Process.Start(qUrl)
            Else
                Process.Start(qUrl, qArg)
            End If
        Catch ex As Exception
            ' Inside a Catch block, Err carries the Visual Basic error number for the caught
            ' exception.
            nRetErr = Err.Number
            qRetErr = ex.Message
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 既定のメールアプリ（メーラー）を mailto で起動する（qAtt の添付は mailto では渡せない）
    ''' </summary>
    Public Shared Sub a_MailExe(ByVal qTo As String, ByVal qCc As String, ByVal qBcc As String, ByVal qSub As String, ByVal qBdy As String, ByVal qAtt As String)
        Dim qArg As String = ""
        ' Values are percent-encoded so spaces, ampersands and line breaks survive inside the
        ' mailto URI; qTo is appended unescaped.
        If qCc <> "" Then qArg &= "&cc=" & Uri.EscapeDataString(qCc)
        If qBcc <> "" Then qArg &= "&bcc=" & Uri.EscapeDataString(qBcc)
        If qSub <> "" Then qArg &= "&subject=" & Uri.EscapeDataString(qSub)
        If qBdy <> "" Then qArg &= "&body=" & Uri.EscapeDataString(qBdy)
        ' Every part starts with an ampersand, and the first is swapped for a question mark, e.g.
        ' cc and subject give ?cc=...&subject=...
        If qArg <> "" Then qArg = "?" & qArg.Substring(1)
        Try
            ' A False result is turned into an exception so both failure paths reach the same
            ' error box.
            If Not b_UrlExe("mailto:" & qTo & qArg, "", n0Dmy, q0Dmy) Then Throw New Exception(q0Dmy)
        Catch ex As Exception
            ' Error kind with a 30-second auto-close.
            n_MsgBox(4, "メーラー起動中にエラーがありました。" & vbCrLf & vbCrLf &
                        "エラー内容(" & Err.Number.ToString() & ")： " & ex.Message, "■ メーラー起動エラー ■", 30, True)
        End Try
    End Sub

    Private Sub MessageDialog_Load(sender As Object, e As EventArgs) Handles Me.Load
        a_FrmHid(Me, True)      'フォーム隠し
        aMsg_Prp()              'プロパティ設定処理
    End Sub

    Private Sub MessageDialog_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        a_FrmCtr(Me, False)     'フォームを画面中央に
        Me.Cursor = Cursors.Default
        ' Focus goes to the accept button chosen in aMsg_Prp, so Enter acts on the default answer.
        Me.ActiveControl = CType(Me.AcceptButton, Button)
        If n2Sec <> 0 Then TimSec1.Start()
    End Sub

    Private Sub MessageDialog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stops the countdown however the window closes, so a pending tick cannot call Close
        ' again.
        TimSec1.Stop()
    End Sub

    Private Sub BtnYes1_Click(sender As Object, e As EventArgs) Handles BtnYes1.Click
        n2Ret = 1
        Me.Close()
    End Sub

    Private Sub BtnNo1_Click(sender As Object, e As EventArgs) Handles BtnNo1.Click
        ' 再試行／取消の［取消］は 2（再試行しない）
        n2Ret = 2
        Me.Close()
    End Sub

    Private Sub BtnEsc1_Click(sender As Object, e As EventArgs) Handles BtnEsc1.Click
        n2Ret = 0
        Me.Close()
    End Sub

    Private Sub TimSec1_Tick(sender As Object, e As EventArgs) Handles TimSec1.Tick
        ' One step per tick; e.g. nSec 3 shows 2, then 1, and closes on the third tick.
        n2Sec -= 1
        If n2Sec > 0 Then
            StatusLabel.Text = "　" & n2Sec.ToString() & "秒後に自動的に閉じます。"
            Exit Sub
        End If
        TimSec1.Stop()
        Me.Close()              '答えは閉じたときの既定値のまま
    End Sub

    ''' <summary>
    ''' プロパティ設定処理：種類ごとにアイコン・ボタンと、閉じたときの答えを決める
    ''' </summary>
    Private Sub aMsg_Prp()
        Dim oIco As Icon = SystemIcons.Information
        Dim bNo As Boolean = False
        Dim bEsc As Boolean = False
        Dim nLft As Integer = 0

        Me.Text = q2Ttl
        LblMsg1.Text = q2Msg
        ' The label is sized from the measured text, wrapped at its width.
        LblMsg1.Height = TextRenderer.MeasureText(q2Msg & " ", LblMsg1.Font, New Size(LblMsg1.Width, 0), TextFormatFlags.WordBreak).Height

        ' Question kinds 2, -2 and 5 default to 2, 0 and 2, so a timeout or Close box counts as
        ' No, Cancel or no retry; the others default to 1.
        Select Case n2Knd
            Case 2
                oIco = SystemIcons.Question
                BtnYes1.Text = "はい(&Y)"
                bNo = True
                n2Ret = 2
            Case -2
                oIco = SystemIcons.Question
                BtnYes1.Text = "はい(&Y)"
                bNo = True
                bEsc = True
                n2Ret = 0
            Case z2KndRetry
                oIco = SystemIcons.Error
                BtnYes1.Text = "再試行(&R)"
                BtnNo1.Text = "取消(&C)"
                bNo = True
                n2Ret = 2
            Case 3
                oIco = SystemIcons.Warning
                n2Ret = 1
            Case 4
                oIco = SystemIcons.Error
                n2Ret = 1
            Case Else
                n2Ret = 1
        End Select
        PicIco1.Image = oIco.ToBitmap()

        ' ボタンは右寄せで並べる
        BtnNo1.Visible = bNo
        BtnEsc1.Visible = bEsc
        ' Buttons are placed right to left from the Cancel button's design position with 8-pixel
        ' gaps; e.g. Cancel at 300 and 75 wide puts No at 217.
        nLft = BtnEsc1.Left
        If bEsc Then nLft -= BtnEsc1.Width + 8
        If bNo Then
            BtnNo1.Left = nLft
            nLft -= BtnNo1.Width + 8
        End If
        BtnYes1.Left = nLft

        ' Escape is bound to the rightmost visible button, so it returns 0, 2 or 1 depending on
        ' the layout.
        If bEsc Then
            Me.CancelButton = BtnEsc1
        ElseIf bNo Then
            Me.CancelButton = BtnNo1
        Else
            Me.CancelButton = BtnYes1
        End If
        ' No can be the default only when it is shown; a one-button kind keeps Yes as default even
        ' with bDef False.
        If b2Def Or Not bNo Then
            Me.AcceptButton = BtnYes1
        Else
            Me.AcceptButton = BtnNo1
        End If

        ' 文の長さに合わせて高さを決める
        Me.ClientSize = New Size(Me.ClientSize.Width, Math.Max(LblMsg1.Bottom, PicIco1.Bottom) + 16 + PnlBtn1.Height + StaStr1.Height)
        ' The first status text shows the full count before any tick.
        If n2Sec <> 0 Then
            StatusLabel.Text = "　" & n2Sec.ToString() & "秒後に自動的に閉じます。"
        Else
            StatusLabel.Text = "　"
        End If
    End Sub
End Class

''' <summary>
''' n_MsgBox の種類（DataIoForm が名前で渡す）
''' </summary>
Public Enum eBoxKnd
    ''' <summary>
    ''' Value 3 selects the warning layout in aMsg_Prp: warning icon, one button, answer 1.
    ''' </summary>
    Bad = 3
End Enum
