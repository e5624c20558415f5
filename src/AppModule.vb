' Manages the image file tied to the record selected in the list window, and edits the history
' grid XssAah1 in the history window. The image routines build one path from Account.qFolImg, the
' key in column 85 of the list's active row, and the suffix "_00.png", so clearing, showing and
' setting all act on the same file. The history row commands share the one-row clipboard in o1Row.
' Each command that changes rows adds or drops a row afterwards so the grid's row count stays the
' same. Each then calls UpdateHeaderCheck and aZzc_AahSum so the header check count and the
' running totals follow the new row order, and sets AppSettings.Changed.
Option Strict Off
Option Explicit On

Imports C1.C1Zip
Imports C1.Win.C1Ribbon

Imports C1.Win.BarCode
Imports C1.Win.C1Report

Imports C1.Win

Imports FarPoint.Win
Imports FarPoint.Win.Spread

Imports System.Data.SqlClient
Imports System.Web.Mail
Imports Microsoft.Win32

Imports System.Security.Cryptography
Imports System.Runtime.InteropServices

Partial Module AppModule

    ''' <summary>
    ''' Supplies the image folder (qFolImg), the temporary folder (qFolTmp) and the current group
    ''' index (nGrpNow) used below.
    ''' </summary>
    Public Account As AcoStr

    Public FindCurrent As FndStr
    Public FeatureFlags As FncStr

    ''' <summary>
    ''' nAahRowS is the history row limit used for the full-grid warnings, the move-down bound and
    ''' the last-row formatting.
    ''' </summary>
    Public o1Max As MaxStr

    Public PasswordCurrent As PwdStr

    ''' <summary>
    ''' Row clipboard: copy and cut set nClpRowS to 1 and store columns 1 to 7 in ClipboardText, and
    ''' paste refuses to run while nClpRowS is 0.
    ''' </summary>
    Public o1Row As RowStr

    Public SearchCurrent As SchStr
    Public ScheduleCurrent As SkdStr

    Public DialogTexts As DioStr

    Public Selection As SelStr
    Public PendingAction As SlaStr

    '-------------------------------------------------------------------------------
    '　処理　：　画像データ消去
    '-------------------------------------------------------------------------------
    Public Sub aZzc_AabImgCls()
        Dim nAppNum As Integer
        Dim qAppMsg As String
        Dim qImgPath As String
        Dim qAahNum As String
        qAppMsg = ""
        qImgPath = ""
        qAahNum = ""

        q0Msg = "画像を消去します。" & vbNewLine & vbNewLine & _
                "消去してよろしいですか？"
        q0Ttl = "■ 画像消去 ■"
        ' Any answer other than 1 leaves the image file untouched.
        If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then GoTo aZzc_AabImgCls_Exit

        With FormLauncher.ListWindow
            ' ActiveRowIndex is zero-based, so 1 is added to pass the row in the 1-based numbering
            ' the grid helpers use.
            qAahNum = qXss_Idz(.ResultSpread, 85, .ResultSpread.ActiveSheet.ActiveRowIndex + 1)
        End With

        ' For key "A12" the path is the image folder followed by "A12_00.png".
        qImgPath = Account.qFolImg & qAahNum & "_00" & ".png"
        If b_FilDel(qImgPath, nAppNum, qAppMsg) = True Then
            ' The displayed image cell is cleared only after the file is deleted; on failure it
            ' keeps showing the image and the error number and text are shown.
            FormLauncher.EntryWindow.ActionSpread.ActiveSheet.SetValue(0, 0, Nothing)
        Else
            q0Msg = "ファイルエラーです。" & vbNewLine & vbNewLine & _
                    "　＜ご不便をおかけして申し訳ございません＞" & vbNewLine & vbNewLine & _
                    "エラー内容(" & nAppNum.ToString & ")： " & qAppMsg
            q0Ttl = "■ ファイルエラー ■"
            n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
        End If

aZzc_AabImgCls_Exit:
    End Sub

    '-------------------------------------------------------------------------------
    '　処理　：　画像データ表示
    '-------------------------------------------------------------------------------
    Public Sub aZzc_AabImgDsp()

        Dim bImg As Boolean
        Dim qAahNum As String
        Dim qImgPath As String

        bImg = False
        qAahNum = ""
        qImgPath = ""

        With FormLauncher.ListWindow
            qAahNum = qXss_Idz(.ResultSpread, 85, .ResultSpread.ActiveSheet.ActiveRowIndex + 1)
        End With

        qImgPath = Account.qFolImg & qAahNum & "_00" & ".png"
        ' The image is opened only when it exists, by the shared opener (b_UrlExe),
        ' which opens it in the default viewer.
        If b_Dir1(qImgPath, bImg, 0, "") Then
            If bImg = True Then
                ' 画像データあり
                Try
                    ' A False result is turned into an exception carrying the returned message, so
                    ' one Catch block reports both kinds of failure.
                    If Not MessageDialog.b_UrlExe(qImgPath, "", n0Dmy, q0Dmy) Then Throw New Exception(q0Dmy)
                Catch ex As System.Exception
                    With Err
                        Dim nAppNum As Integer
                        Dim qAppMsg As String
                        ' Inside a Catch block the Err object reflects the caught exception, so
                        ' the text shown is the opener's message or the thrown error's.
                        nAppNum = .Number
                        qAppMsg = .Description
                        q0Msg = "画像表示エラーです。" & vbNewLine & vbNewLine & _
                                "　＜ご不便をおかけして申し訳ございません＞" & vbNewLine & vbNewLine & _
                                "エラー内容(" & nAppNum.ToString & ")： " & qAppMsg & vbNewLine & vbNewLine & _
                                "エラー内容をご確認ください。"
                        q0Ttl = "■ 画像表示エラー ■"
                        n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
                    End With
                End Try
            End If
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　処理　：　画像データ設定
    '-------------------------------------------------------------------------------
    Public Sub aZzc_AabImgSet()
        Dim nAppNum As Integer
        Dim qAppMsg As String
        Dim qPlaPath As String
        Dim qImgPath As String
        Dim qAahNum As String
        Dim qImgNew As String
        Dim qFilOld As String
        qAppMsg = ""
        qPlaPath = ""
        qImgPath = ""
        qAahNum = ""
        ' The working copy goes to the temporary folder under a name built from the current date
        ' and time numbers.
        qImgNew = Account.qFolTmp & AppHelpers.n_Dte("now") & AppHelpers.n_Tme("now") & ".png"
        qFilOld = ""

        ' Static: read from the local folder setting only on the first call, then kept across
        ' calls and updated after each successful copy, so the file dialog reopens in the folder
        ' last used.
        Static qFolDio As String = AccessRowExporter.Local.FolderPath

        ' A cancelled file dialog ends the routine before anything is read or written.
        If b_DiaFilOpn(21, qFolDio, "", qFilOld, False, "") = False Then GoTo aZzc_AabImgSet_Exit

        With FormLauncher.ListWindow
            qAahNum = qXss_Idz(.ResultSpread, 85, .ResultSpread.ActiveSheet.ActiveRowIndex + 1)
        End With

        qImgPath = Account.qFolImg & qAahNum & "_00" & ".png"

aZzc_AabImgSet_Fol:
        ' Writes the chosen file to the temporary PNG; if it fails, the user may retry, which
        ' jumps back to the label and repeats only this step, or give up and exit.
        If b_ImgChgSiz(7, qFilOld, qImgNew, nAppNum, qAppMsg) = False Then
            If MessageDialog.b_ErrRetry(nAppNum, "ファイルエラー", qAppMsg) = False Then
                GoTo aZzc_AabImgSet_Exit
            Else
                GoTo aZzc_AabImgSet_Fol
            End If
        Else
            With FormLauncher.EntryWindow
                ' The new image is shown before it is copied into place, so if the copy fails the
                ' entry window shows the new picture while the stored file is unchanged.
                aXss_SetImgFil(.ActionSpread, 1, 1, qImgNew, 2)
            End With

            If b_FilCpy(True, qImgNew, qImgPath, nAppNum, qAppMsg) = False Then
                q0Msg = "ファイルエラーです。" & vbNewLine & vbNewLine & _
                        "　＜ご不便をおかけして申し訳ございません＞" & vbNewLine & vbNewLine & _
                        "エラー内容(" & nAppNum.ToString & ")： " & qAppMsg
                q0Ttl = "■ ファイルエラー ■"
                n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
            Else
                ' フォルダ名、ファイル名分離
                Dim qFolT As String = "" : Dim qFilT As String = "" : Dim qExtT As String = "" : Dim nEtc1T As Integer = 0 : Dim qEtc2T As String = ""
                ' Only the folder part (qPlaPath) is kept; the other split results and the return
                ' value are ignored.
                b0Dmy = b_FilDiv(qFilOld, qPlaPath, qFolT, qFilT, qExtT, nEtc1T, qEtc2T)
                qFolDio = qPlaPath
            End If
        End If

aZzc_AabImgSet_Exit:
    End Sub

    '-------------------------------------------------------------------------------
    '　処理　：　履歴チェック数設定
    '　機能　：　読込項目（確認）
    '-------------------------------------------------------------------------------
    Public Sub UpdateHeaderCheck(ByRef nRetChkS As Integer)

        Dim bChk As Boolean
        Dim nCla As Integer, qHedVal As String

        Dim nRow As Integer

        bChk = False
        qHedVal = ""

        ' A group class of 0 is treated as 1 so the header lookup always has a valid index; the
        ' same rule recurs in each row command below.
        nCla = o0GrpA(Account.nGrpNow).nCla : If nCla = 0 Then nCla = 1

        With FormLauncher.HistoryWindow.XssAah1.ActiveSheet
            For nRow = 1 To .RowCount
                Try
                    bChk = .GetValue(nRow - 1, 0)
                    If bChk = True Then
                        ' Checked cells are written back as True, storing a plain Boolean in place
                        ' of whatever value read as True.
                        .SetValue(nRow - 1, 0, True) : nRetChkS += 1
                    End If
                Catch ex As System.Exception
                End Try
            Next
            ' For example, three checked rows give the header's flag text followed by a new line
            ' and "（計：3）".
            qHedVal = AccessRowExporter.Headers(nCla).SummaryFlagText & vbNewLine & "（計：" & nRetChkS.ToString & "）"
        End With
        With FormLauncher.HistoryWindow
            aXss_SetHedCol(.XssAah1, 1, qHedVal)
        End With

    End Sub

    '-------------------------------------------------------------------------------
    '　処理　：　有データ情報　取得
    '-------------------------------------------------------------------------------
    Public Sub GetHistoryInfo(ByRef nRetRowS As Integer, _
                              ByRef nRetChkS As Integer, _
                              ByRef nRetDteLast As Integer, _
                              ByRef qRetDteLast As String, _
                              ByRef dRetSum As Double)
        ' Fills summary values for the history grid through ByRef arguments. An output whose scan
        ' finds nothing keeps the caller's value, and nRetChkS is added to like in
        ' UpdateHeaderCheck.
        Dim bChk As Boolean
        Dim nDteMax As Date

        Dim nRow As Integer

        bChk = False
        nDteMax = New Date

        With FormLauncher.HistoryWindow.XssAah1.ActiveSheet
            nRetRowS = nZzc_AahExiRowS()
            ' 履歴チェック数
            For nRow = .RowCount To 1 Step -1
                Try
                    bChk = .GetValue(nRow - 1, 0)
                    If bChk = True Then nRetChkS += 1
                Catch ex As System.Exception
                End Try
            Next
            ' 最新登録日付
            For nRow = .RowCount To 1 Step -1
                Try
                    nDteMax = .GetValue(nRow - 1, 1)
                    If nDteMax.ToShortDateString <> z0DteNon Then
                        nRetDteLast = n_Dte(nDteMax.ToShortDateString)
                        qRetDteLast = q_Dte(nRetDteLast, False, 11)
                        Exit For
                    End If
                Catch ex As System.Exception
                End Try
            Next
            ' 現在在庫数
            For nRow = .RowCount To 1 Step -1
                Try
                    If .GetValue(nRow - 1, 7) <> 0 Then
                        dRetSum = .GetValue(nRow - 1, 7)
                        Exit For
                    End If
                Catch ex As System.Exception
                End Try
            Next
        End With

    End Sub

    '-------------------------------------------------------------------------------
    '　処理　：　履歴行コピー 
    '-------------------------------------------------------------------------------
    Public Sub CopyHistoryRow()

        Dim nRow As Integer

        nRow = 0

        With FormLauncher.HistoryWindow
            nRow = .XssAah1.ActiveSheet.ActiveRowIndex + 1

            o1Row.nClpRowS = 1
            o1Row.ClipboardText = qXss_GetClp(.XssAah1, 1, nRow, 7, nRow, False)
        End With

        ' The notice is shown only when this setting is on; the copy happens either way.
        If AccessRowExporter.Ini.ConfirmDeleteEnabled = True Then
            q0Msg = "現在の履歴行（" & nRow.ToString & "行目）を行コピーしました。"
            q0Ttl = "■ 履歴行コピー ■"
            n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 30, True)
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　処理　：　履歴行切り取り 
    '-------------------------------------------------------------------------------
    Public Sub aZzc_AahRowCut()

        Dim nCla As Integer, nRow As Integer, nCol As Integer
        nCla = 0 : nRow = 0 : nCol = 0

        nCla = o0GrpA(Account.nGrpNow).nCla : If nCla = 0 Then nCla = 1
        aXss_CelNow(FormLauncher.HistoryWindow.XssAah1, nCol, nRow)

        q0Msg = "現在の履歴行（" & nRow.ToString & "行目）を切り取り、行クリップボードにコピーします。" & vbNewLine & vbNewLine & _
                "行切り取りを実行してよろしいですか？"
        q0Ttl = "■ 行切り取り ■"
        If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then GoTo aZzc_AahRowCut_Exit

        With FormLauncher.HistoryWindow
            .XssAah1.SuspendLayout()

            ' Each row command first moves the cursor to column 8 of the row it is about to change
            ' before touching any row.
            aXss_CelMve(.XssAah1, 8, nRow, False, False, False)

            o1Row.nClpRowS = 1
            o1Row.ClipboardText = qXss_GetClp(.XssAah1, 1, nRow, 7, nRow, False)

            ' Removing one row and then adding one at the end keeps the grid's row count
            ' unchanged; the cursor returns to the same position, now on the row that was below.
            aXss_RowEdt(.XssAah1, "del", nRow, 1, Nothing)
            .XssAah1.ActiveSheet.RowCount += 1
            aXss_CelMve(.XssAah1, nCol, nRow, True, False, False)

            ' The header count and running totals depend on row order, so both are rebuilt after
            ' every row edit.
            UpdateHeaderCheck(0)
            aZzc_AahSum()

            .XssAah1.ResumeLayout()
        End With

        AppSettings.Changed = True

aZzc_AahRowCut_Exit:
    End Sub

    '-------------------------------------------------------------------------------
    '　処理　：　履歴行削除  
    '-------------------------------------------------------------------------------
    Public Sub aZzc_AahRowDel()

        Dim nCla As Integer, nRow As Integer, nCol As Integer
        nCla = 0 : nRow = 0 : nCol = 0

        nCla = o0GrpA(Account.nGrpNow).nCla : If nCla = 0 Then nCla = 1
        aXss_CelNow(FormLauncher.HistoryWindow.XssAah1, nCol, nRow)

        q0Msg = "現在の履歴行（" & nRow.ToString & "行目）を削除します。" & vbNewLine & vbNewLine & _
                "行削除を実行してよろしいですか？"
        q0Ttl = "■ 行削除 ■"
        If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then GoTo aZzc_AahRowDel_Exit

        With FormLauncher.HistoryWindow
            .XssAah1.SuspendLayout()

            aXss_CelMve(.XssAah1, 8, nRow, False, False, False)
            aXss_RowEdt(.XssAah1, "del", nRow, 1, Nothing)

            .XssAah1.ActiveSheet.RowCount += 1

            aXss_CelMve(.XssAah1, nCol, nRow, True, False, False)

            UpdateHeaderCheck(0)
            aZzc_AahSum()

            .XssAah1.ResumeLayout()
        End With

        AppSettings.Changed = True

aZzc_AahRowDel_Exit:
    End Sub

    '-------------------------------------------------------------------------------
    '　処理　：　履歴行挿入 
    '-------------------------------------------------------------------------------
    Public Sub aZzc_AahRowIns()

        Dim nCla As Integer, nExi As Integer, nRow As Integer, nCol As Integer
        nCla = 0 : nRow = 0 : nCol = 0

        nCla = o0GrpA(Account.nGrpNow).nCla : If nCla = 0 Then nCla = 1
        nExi = nZzc_AahExiRowS()
        ' At the limit, the insert pushes the last row out of the grid, so the user must confirm
        ' first.
        If nExi >= o1Max.nAahRowS Then
            q0Msg = "履歴行が最大数（" & Format(o1Max.nAahRowS, "###,###,##0") & "）に達していますので、行挿入すると最後の行が消失します。" & vbNewLine & vbNewLine & _
                    "行挿入を実行してよろしいですか？"
            q0Ttl = "■ 行挿入 ■"
            If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then GoTo aZzc_AahRowIns_Exit
        End If

        With FormLauncher.HistoryWindow
            .XssAah1.SuspendLayout()

            aXss_CelNow(.XssAah1, nCol, nRow)
            aXss_CelMve(.XssAah1, 8, nRow, False, False, False)

            aXss_RowEdt(.XssAah1, "ins", nRow, 1, Nothing)

            ' The blank row added by the insert is balanced by dropping the last row, keeping the
            ' count fixed.
            .XssAah1.ActiveSheet.RowCount -= 1
            ' The row at o1Max.nAahRowS gets the total column's number format and lock again after
            ' the rows shift.
            aXss_FmtNum(.XssAah1, 8, o1Max.nAahRowS, AccessRowExporter.Headers(nCla).SummaryTotalComma, True, True, True, AccessRowExporter.Headers(nCla).SummaryTotalKey, False, 0, 0, True)
            aXss_CelLok(.XssAah1, 8, o1Max.nAahRowS, Nothing)

            aXss_CelMve(.XssAah1, nCol, nRow, True, False, False)

            UpdateHeaderCheck(0)
            aZzc_AahSum()

            .XssAah1.ResumeLayout()
        End With

        AppSettings.Changed = True

aZzc_AahRowIns_Exit:
    End Sub

    '-------------------------------------------------------------------------------
    '　処理　：　履歴行ラインナンバー 
    '-------------------------------------------------------------------------------
    Public Sub aZzc_AahRowLN()

        Dim nExi As Integer
        nExi = nZzc_AahExiRowS()
        If nExi < o1Max.nAahRowS Then
            With FormLauncher.HistoryWindow
                aXss_CelMve(.XssAah1, 1, nExi + 1, True, False, False)
            End With
        Else
            With FormLauncher.HistoryWindow
                aXss_CelMve(.XssAah1, 1, o1Max.nAahRowS, True, False, False)
            End With
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　処理　：　履歴行移動 
    '-------------------------------------------------------------------------------
    Public Sub aZzc_AahRowMve(ByVal nKnd As System.Int32)

        Dim nCla As Integer, nCol As Integer, nRow As Integer, nRowM As Integer
        Dim qClp As String : qClp = ""

        nCla = 0 : nCol = 0 : nRow = 0 : nRowM = 0

        nCla = o0GrpA(Account.nGrpNow).nCla : If nCla = 0 Then nCla = 1
        aXss_CelNow(FormLauncher.HistoryWindow.XssAah1, nCol, nRow)

        Select Case nKnd
            Case 1
                If nRow = 1 Then
                    q0Msg = "最上行のため、行上移動できません。"
                    q0Ttl = "■ 行移動 ■"
                    n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
                    GoTo aZzc_AahRowMve_Exit
                End If
                nRowM = nRow - 1
            Case 2
                If nRow = o1Max.nAahRowS Then
                    q0Msg = "最下行のため、行下移動できません。"
                    q0Ttl = "■ 行移動 ■"
                    n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
                    GoTo aZzc_AahRowMve_Exit
                End If
                nRowM = nRow + 1
            Case Else
                GoTo aZzc_AahRowMve_Exit
        End Select

        With FormLauncher.HistoryWindow
            .XssAah1.SuspendLayout()

            aXss_CelMve(.XssAah1, 8, nRow, False, False, False)
            ' A local buffer is used, so the shared row clipboard in o1Row keeps its contents.
            qClp = qXss_GetClp(FormLauncher.HistoryWindow.XssAah1, 1, nRow, 7, nRow, False)

            ' Delete then insert: moving row 4 down gives nRowM 5; after the delete the old row 5
            ' becomes row 4, and the blank inserted at 5 receives the moved data. Moving up to 3
            ' pushes the old row 3 down to 4.
            aXss_RowEdt(.XssAah1, "del", nRow, 1, Nothing)
            aXss_RowEdt(.XssAah1, "ins", nRowM, 1, Nothing)

            aXss_SetClp(.XssAah1, 1, nRowM, 8, nRowM, qClp, False, True)

            ' The moved row's total column is reformatted and locked at its new position.
            aXss_FmtNum(.XssAah1, 8, nRowM, AccessRowExporter.Headers(nCla).SummaryTotalComma, True, True, True, AccessRowExporter.Headers(nCla).SummaryTotalKey, False, 0, 0, True)
            aXss_CelLok(.XssAah1, 8, nRowM, Nothing)

            aXss_CelMve(.XssAah1, nCol, nRowM, True, False, False)

            UpdateHeaderCheck(0)
            aZzc_AahSum()

            .XssAah1.ResumeLayout()
        End With

        AppSettings.Changed = True

aZzc_AahRowMve_Exit:
    End Sub

    '-------------------------------------------------------------------------------
    '　処理　：　履歴行貼り付け 
    '-------------------------------------------------------------------------------
    Public Sub aZzc_AahRowPst()

        Dim nCla As Integer, nExi As Integer, nRow As Integer, nCol As Integer
        nCla = 0 : nRow = 0 : nCol = 0

        nCla = o0GrpA(Account.nGrpNow).nCla : If nCla = 0 Then nCla = 1

        ' The clipboard is never cleared, so one copied row can be pasted many times.
        If o1Row.nClpRowS = 0 Then
            q0Msg = "行クリップボードに 行データがありません。" & vbNewLine & vbNewLine & _
                    "行コピー及び行切り取りを実行後、行貼り付けを実行してください。"
            q0Ttl = "■ 行貼り付け ■"
            n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
            GoTo aZzc_AahRowPst_Exit
        End If

        nExi = nZzc_AahExiRowS()
        If nExi >= o1Max.nAahRowS Then
            q0Msg = "履歴行が最大数（" & Format(o1Max.nAahRowS, "###,###,##0") & "）に達していますので、行貼り付けを実行すると最後の行が消失します。" & vbNewLine & vbNewLine & _
                    "行貼り付けを実行してよろしいですか？"
            q0Ttl = "■ 行貼り付け ■"
            If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then GoTo aZzc_AahRowPst_Exit
        End If

        With FormLauncher.HistoryWindow
            .XssAah1.SuspendLayout()

            aXss_CelNow(.XssAah1, nCol, nRow)
            aXss_CelMve(.XssAah1, 8, nRow, False, False, False)

            aXss_RowEdt(.XssAah1, "ins", nRow, 1, Nothing)

            ' As with insert, the last row is dropped to keep the count fixed, and the blank row
            ' at the cursor receives the clipboard text.
            .XssAah1.ActiveSheet.RowCount -= 1
            aXss_SetClp(.XssAah1, 1, nRow, 8, nRow, o1Row.ClipboardText, False, True)
            aXss_FmtNum(.XssAah1, 8, nRow, AccessRowExporter.Headers(nCla).SummaryTotalComma, True, True, True, AccessRowExporter.Headers(nCla).SummaryTotalKey, False, 0, 0, True)
            aXss_CelLok(.XssAah1, 8, nRow, Nothing)

            aXss_CelMve(.XssAah1, nCol, nRow, True, False, False)

            UpdateHeaderCheck(0)
            aZzc_AahSum()

            .XssAah1.ResumeLayout()
        End With

        AppSettings.Changed = True

aZzc_AahRowPst_Exit:
    End Sub

    '-------------------------------------------------------------------------------
    '　処理　：　履歴単価・金額算出 
    '-------------------------------------------------------------------------------
    Public Sub aZzc_AahSum()

        Dim nRow As Integer, nRowS As Integer

        ' b0Evt stays False while the totals are written and is set back to True at the end.
        b0Evt = False
        nRow = 0 : nRowS = 0
        Dim dSum As Decimal : dSum = 0

        With FormLauncher.HistoryWindow.XssAah1.ActiveSheet
            ' Unreadable cells are skipped while looking for the last row to include.
            For nRow = .RowCount To 1 Step -1
                Try
                    If .GetValue(nRow - 1, 6) <> 0 Then nRowS = nRow : Exit For
                Catch ex As System.Exception
                End Try
            Next
            For nRow = 1 To nRowS
                dSum += .GetValue(nRow - 1, 6)
                .SetValue(nRow - 1, 7, dSum)
            Next
        End With

        b0Evt = True

    End Sub

    '-------------------------------------------------------------------------------
    '　処理　：　指定列左固定
    '-------------------------------------------------------------------------------
    Public Sub aZzc_AasFixCol(ByRef oXss As FarPoint.Win.Spread.FpSpread)

        Dim nCol As Integer

        nCol = 0

        With oXss.ActiveSheet
            Select Case AccessRowExporter.Ini.nAasFixColS
                ' Both cases give the setting plus one, so a setting of 0 freezes one column.
                Case 0 : .FrozenColumnCount = 1
                Case Else : .FrozenColumnCount = AccessRowExporter.Ini.nAasFixColS + 1
            End Select
            For nCol = 2 To 12
                Select Case nCol
                    ' With a setting of 2, three columns are frozen: headers of columns 2 and 3
                    ' turn maroon and columns 4 to 12 black. Column 1's header is not changed.
                    Case Is <= .FrozenColumnCount : .ColumnHeader.Cells(0, nCol - 1).ForeColor = Color.Maroon
                    Case Else : .ColumnHeader.Cells(0, nCol - 1).ForeColor = Color.Black
                End Select
            Next
        End With

    End Sub

End Module
