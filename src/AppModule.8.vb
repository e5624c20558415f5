' Helpers for a partial module: composing the displayed application name from edition flags,
' deriving per-group database and index file names, mapping a header number to a field name plus
' its caption and input attributes, rendering barcodes through a shared C1 control, and moving
' tab-separated Shift JIS text between files and two FarPoint sheets. Export routines read the
' sheet rows from DialogTexts.nRowStt to nRowEnd, build tab-separated lines in a StringBuilder and
' overwrite the target file, repeating the write until it succeeds or MessageDialog.b_ErrRetry
' returns False. Import routines read the whole file first, with the same retry, and then either
' fill the history sheet directly or hand the text to AccessRowExporter.ProcessDataFile.
' ChangePrinter must be called with 1 before 2, because the printer name saved by the first call
' is what the second restores. Option Strict Off lets cell values, which are Objects, be assigned
' to and compared with strings without casts.
Option Strict Off
Option Explicit On

Partial Module AppModule

    ''' <summary>
    ''' Builds the name in three tiers checked in order: the free flag wins over everything, then a
    ''' user count of exactly 1 gives the name without a count, and any other count (including 0 or
    ''' a negative value) is inserted as text before the version. bPro only changes the "hyp"
    ''' edition, and "lit" ignores it. An unrecognised qAcoKnd or qEdi leaves the default from
    ''' ConBac in place. Example: "sky", not free, 5 users, "hyp", pro gives the pro hyper name with
    ''' "・5ユーザー" placed before " 6.0".
    ''' </summary>
    Public Function qZzc_AppNme( _
      ByVal qAcoKnd As String, _
      ByVal bFre As Boolean, _
      ByVal qEdi As String, _
      ByVal nUsrS As Integer, _
      ByVal bPro As Boolean) As String

        '      **********************************************************
        '      *   処理       : アプリケーション名編集
        '      *   返り値     : 編集後文字列（アプリケーション名）
        '      *   機能       : 各種指定に基づいた文字列を返す
        '      **********************************************************
        Dim qRet As String, qUsrS As String

        '初期処理
        qZzc_AppNme = ""
        qRet = ""
        qUsrS = ""

        ' Fallback for every tier: any kind other than "evr" or "sky", or any edition other than
        ' "hyp" or "lit", returns this string unchanged.
        Const ConBac As String = "『顧客番 6.0』"
        qRet = ConBac

        '無料版
        If bFre = True Then
            ' The free branch never reads nUsrS or bPro, so a free name carries neither a user
            ' count nor the pro marker.
            Select Case qAcoKnd
                Case "evr"
                    '顧客番エバー
                    If qEdi = "hyp" Then qRet = "『顧客番エバーハイパ・無料版 6.0』"
                    If qEdi = "lit" Then qRet = "『顧客番エバーライト・無料版 6.0』"
                Case "sky"
                    '顧客番スカイ
                    If qEdi = "hyp" Then qRet = "『顧客番スカイハイパ・無料版 6.0』"
                    If qEdi = "lit" Then qRet = "『顧客番スカイライト・無料版 6.0』"
            End Select
            qZzc_AppNme = qRet
            Exit Function
        End If

        '規定数が１ユーザーの場合
        If nUsrS = 1 Then
            ' Exactly one user means the name carries no count, but the pro marker still applies
            ' to the hyper edition.
            Select Case qAcoKnd
                Case "evr"
                    '顧客番エバー
                    If qEdi = "hyp" Then
                        If bPro = True Then
                            qRet = "『顧客番エバーハイパ（プロ仕様） 6.0』"
                        Else
                            qRet = "『顧客番エバーハイパ 6.0』"
                        End If
                    End If
                    If qEdi = "lit" Then qRet = "『顧客番エバーライト 6.0』"
                Case "sky"
                    '顧客番スカイ
                    If qEdi = "hyp" Then
                        If bPro = True Then
                            qRet = "『顧客番スカイハイパ（プロ仕様） 6.0』"
                        Else
                            qRet = "『顧客番スカイハイパ 6.0』"
                        End If
                    End If
                    If qEdi = "lit" Then qRet = "『顧客番スカイライト 6.0』"
            End Select
            qZzc_AppNme = qRet
            Exit Function
        End If

        'ユーザー数指定
        qUsrS = nUsrS.ToString & "ユーザー"
        ' qUsrS is built only after both early exits; for example, nUsrS = 10 gives "10ユーザー",
        ' which is joined to the edition with a middle dot.
        Select Case qAcoKnd
            Case "evr"
                '顧客番エバー
                If qEdi = "hyp" Then
                    If bPro = True Then
                        qRet = "『顧客番エバーハイパ（プロ仕様）・" & qUsrS & " 6.0』"
                    Else
                        qRet = "『顧客番エバーハイパ・" & qUsrS & " 6.0』"
                    End If
                End If
                If qEdi = "lit" Then qRet = "『顧客番エバーライト・" & qUsrS & " 6.0』"
            Case "sky"
                '顧客番スカイ
                If qEdi = "hyp" Then
                    If bPro = True Then
                        qRet = "『顧客番スカイハイパ（プロ仕様）・" & qUsrS & " 6.0』"
                    Else
                        qRet = "『顧客番スカイハイパ・" & qUsrS & " 6.0』"
                    End If
                End If
                If qEdi = "lit" Then qRet = "『顧客番スカイライト・" & qUsrS & " 6.0』"
        End Select

        qZzc_AppNme = qRet

    End Function

    ''' <summary>
    ''' The stem is "kob6x" plus a three-character group code. Adding 1000 first turns group 7 into
    ''' "1007", and q_StrRit is asked for three characters of it, the same call shape this module
    ''' uses with length 1 to test a string's last character, so group 7 gives "kob6x007.mdb". The
    ''' other two name builders repeat this expression, so a change to the stem has to be made in
    ''' all three to keep the .mdb and .mdx names paired.
    ''' </summary>
    Public Function GetDatabaseFileName(ByVal nGrp As Integer) As String

        'mdbファイル名取得
        Dim qNen As String, qRet As String

        qNen = ""
        qRet = ""

        qNen = q_StrRit((1000 + nGrp).ToString, 3, 0)

        qRet = "kob6x" & qNen & ".mdb"

        GetDatabaseFileName = qRet

    End Function

    ''' <summary>
    ''' Uses the same group code and stem as GetDatabaseFileName but appends no extension.
    ''' </summary>
    Public Function GetDatabaseFileNameNoExt(ByVal nGrp As Integer) As String

        'mdbファイル名（拡張子なし）取得
        Dim qNen As String, qRet As String

        qNen = ""
        qRet = ""

        qNen = q_StrRit((1000 + nGrp).ToString, 3, 0)

        qRet = "kob6x" & qNen

        GetDatabaseFileNameNoExt = qRet

    End Function

    ''' <summary>
    ''' This is the index-file counterpart of GetDatabaseFileName: it gives the same stem for the
    ''' same group, ending in ".mdx".
    ''' </summary>
    Public Function GetIndexFileName(ByVal nGrp As Integer) As String

        'mdxファイル名取得
        Dim qNen As String, qRet As String

        qNen = ""
        qRet = ""

        qNen = q_StrRit((1000 + nGrp).ToString, 3, 0)

        qRet = "kob6x" & qNen & ".mdx"

        GetIndexFileName = qRet

    End Function

    ''' <summary>
    ''' Returns the record field name for header number nHed (1 to 86) and reports its caption, IME
    ''' flag, digit setting and comma flag through the ByRef arguments. Only the outputs that matter
    ''' for the item's type are assigned; the others keep whatever the caller passed in. A number
    ''' outside 1 to 86 returns an empty string and assigns no output.
    ''' </summary>
    Public Function GetHeaderInfo( _
      ByVal nHed As Integer, _
      ByRef qRetNme As String, _
      ByRef bRetIme As Boolean, _
      ByRef nRetKta As Integer, _
      ByRef bRetCma As Boolean) As String

        Dim nCla As Integer, qFld As String
        Dim bCma As Boolean(), bIme As Boolean()
        Dim nKta As Integer(), qNme As String()

        '初期処理
        nCla = 0
        qFld = ""

        ReDim bCma(0)
        ReDim bIme(0)
        ReDim nKta(0)
        ReDim qNme(0)

        'クラス
        nCla = o0GrpA(Account.nGrpNow).nCla

        'クラス初期値は一般ユーザー
        If (nCla = 0) Then
            ' A class of 0 in the current group's o0GrpA entry falls back to class 1, so class 0
            ' is never used to look up captions.
            nCla = 1 '一般ユーザー
        End If

        '項目名称取得
        Select Case nHed
            ' Items 1 to 36 are text fields indexed directly by nHed. GetHeaderArrays fills the
            ' name and IME arrays for the class, and the outputs not needed here go to b0DmyA and
            ' n0DmyA.
            Case 1 To 36
                '文字項目
                GetHeaderArrays(1, 123, nCla, b0DmyA, qNme, bIme, n0DmyA, b0DmyA)
                qRetNme = qNme(nHed)
                bRetIme = bIme(nHed)
            ' Date, numeric and check items each take 12 numbers, so subtracting 36, 48 or 60 maps
            ' them back to positions 1 to 12; for example, nHed 50 reads qNme(2), nKta(2) and
            ' bCma(2) and returns "dNum02".
            Case 37 To 48
                '日付項目
                GetHeaderArrays(2, 12, nCla, b0DmyA, qNme, b0DmyA, n0DmyA, b0DmyA)
                qRetNme = qNme(nHed - 36)
            Case 49 To 60
                '数値項目
                GetHeaderArrays(3, 1245, nCla, b0DmyA, qNme, b0DmyA, nKta, bCma)
                qRetNme = qNme(nHed - 48)
                nRetKta = nKta(nHed - 48)
                bRetCma = bCma(nHed - 48)
            ' Check items, like date items, report only a caption.
            Case 61 To 72
                'チェック項目
                GetHeaderArrays(4, 12, nCla, b0DmyA, qNme, b0DmyA, n0DmyA, b0DmyA)
                qRetNme = qNme(nHed - 60)
        End Select

        'フィールド名の取得
        Select Case nHed
            ' Field names follow the same numbering as the caption lookup above, with positions 1
            ' to 12 of each typed block mapping to the suffixes 01 to 12.
            Case 1 : qFld = "qStr01"
            Case 2 : qFld = "qStr02"
            Case 3 : qFld = "qStr03"
            Case 4 : qFld = "qStr04"
            Case 5 : qFld = "qStr05"
            Case 6 : qFld = "qStr06"
            Case 7 : qFld = "qStr07"
            Case 8 : qFld = "qStr08"
            Case 9 : qFld = "qStr09"
            Case 10 : qFld = "qStr10"
            Case 11 : qFld = "qStr11"
            Case 12 : qFld = "qStr12"
            Case 13 : qFld = "qStr13"
            Case 14 : qFld = "qStr14"
            Case 15 : qFld = "qStr15"
            Case 16 : qFld = "qStr16"
            Case 17 : qFld = "qStr17"
            Case 18 : qFld = "qStr18"
            Case 19 : qFld = "qStr19"
            Case 20 : qFld = "qStr20"
            Case 21 : qFld = "qStr21"
            Case 22 : qFld = "qStr22"
            Case 23 : qFld = "qStr23"
            Case 24 : qFld = "qStr24"
            Case 25 : qFld = "qStr25"
            Case 26 : qFld = "qStr26"
            Case 27 : qFld = "qStr27"
            Case 28 : qFld = "qStr28"
            Case 29 : qFld = "qStr29"
            Case 30 : qFld = "qStr30"
            Case 31 : qFld = "qStr31"
            Case 32 : qFld = "qStr32"
            Case 33 : qFld = "qStr33"
            Case 34 : qFld = "qStr34"
            Case 35 : qFld = "qStr35"
            Case 36 : qFld = "qStr36"
            Case 37 : qFld = "nDte01"
            Case 38 : qFld = "nDte02"
            Case 39 : qFld = "nDte03"
            Case 40 : qFld = "nDte04"
            Case 41 : qFld = "nDte05"
            Case 42 : qFld = "nDte06"
            Case 43 : qFld = "nDte07"
            Case 44 : qFld = "nDte08"
            Case 45 : qFld = "nDte09"
            Case 46 : qFld = "nDte10"
            Case 47 : qFld = "nDte11"
            Case 48 : qFld = "nDte12"
            Case 49 : qFld = "dNum01"
            Case 50 : qFld = "dNum02"
            Case 51 : qFld = "dNum03"
            Case 52 : qFld = "dNum04"
            Case 53 : qFld = "dNum05"
            Case 54 : qFld = "dNum06"
            Case 55 : qFld = "dNum07"
            Case 56 : qFld = "dNum08"
            Case 57 : qFld = "dNum09"
            Case 58 : qFld = "dNum10"
            Case 59 : qFld = "dNum11"
            Case 60 : qFld = "dNum12"
            Case 61 : qFld = "bChk01"
            Case 62 : qFld = "bChk02"
            Case 63 : qFld = "bChk03"
            Case 64 : qFld = "bChk04"
            Case 65 : qFld = "bChk05"
            Case 66 : qFld = "bChk06"
            Case 67 : qFld = "bChk07"
            Case 68 : qFld = "bChk08"
            Case 69 : qFld = "bChk09"
            Case 70 : qFld = "bChk10"
            Case 71 : qFld = "bChk11"
            Case 72 : qFld = "bChk12"
            ' From 73 on, captions and attributes come from AccessRowExporter.Headers for the same
            ' class instead of from GetHeaderArrays.
            Case 73
                qFld = "nAahRowS"
                qRetNme = AccessRowExporter.Headers(nCla).qHstRowS
                ' Both count columns report zero digits with comma separation turned on.
                nRetKta = 0
                bRetCma = True
            Case 74
                qFld = "nAahChkS"
                qRetNme = AccessRowExporter.Headers(nCla).HistoryFlagCountText
                nRetKta = 0
                bRetCma = True
            Case 75
                '更新日
                qFld = "nAahDteLast"
                qRetNme = AccessRowExporter.Headers(nCla).qHstDteLast
            Case 76
                '累計
                qFld = "dAahSum"
                qRetNme = AccessRowExporter.Headers(nCla).qHstSum
                nRetKta = AccessRowExporter.Headers(nCla).SummaryTotalKey
                bRetCma = AccessRowExporter.Headers(nCla).SummaryTotalComma
            Case 77
                qFld = "qUpdDte"
                qRetNme = AccessRowExporter.Headers(nCla).UpdateText
            ' The two memo fields have fixed captions and always enable the IME, whatever the
            ' class.
            Case 78
                qFld = "qClpObo1"
                qRetNme = "覚書入力"
                bRetIme = True
            Case 79
                qFld = "qClpObo2"
                qRetNme = "覚書予備"
                bRetIme = True
            Case 80
                qFld = "qClpXpdStr"
                qRetNme = AccessRowExporter.Headers(nCla).qXpdStr
                bRetIme = AccessRowExporter.Headers(nCla).bImeXpdStr
            Case 81
                qFld = "qClpXpdDte"
                qRetNme = AccessRowExporter.Headers(nCla).ExpandDate
            Case 82
                qFld = "qClpAahDte"
                qRetNme = AccessRowExporter.Headers(nCla).SummaryDateText
            Case 83
                qFld = "qClpAahStr1"
                qRetNme = AccessRowExporter.Headers(nCla).SummaryText1
                bRetIme = AccessRowExporter.Headers(nCla).bImeAahStr1
            Case 84
                qFld = "qClpAahStr2"
                qRetNme = AccessRowExporter.Headers(nCla).SummaryText2
                bRetIme = AccessRowExporter.Headers(nCla).bImeAahStr2
            Case 85
                qFld = "qClpAahStr3"
                qRetNme = AccessRowExporter.Headers(nCla).SummaryText3
                bRetIme = AccessRowExporter.Headers(nCla).bImeAahStr3
            Case 86
                qFld = "qClpAahStr4"
                qRetNme = AccessRowExporter.Headers(nCla).SummaryText4
                bRetIme = AccessRowExporter.Headers(nCla).bImeAahStr4
        End Select

        GetHeaderInfo = qFld

    End Function

    ''' <summary>
    ''' Renders qBcd as an image by configuring the shared barcode control on MainWindow, so each
    ''' call changes that control's type, checksum setting and text. nKnd 1 to 6 and 8 select
    ''' specific symbologies; 7, 0 and any other value fall through to QR code. If reading the
    ''' checksum option throws, the exception is swallowed and CheckSumEnabled keeps the value left
    ''' by the previous call.
    ''' </summary>
    Public Function oZzc_BcdImg( _
      ByVal nKnd As Integer, _
      ByVal qBcd As String) As Image

        'バーコード画像
        Dim oRet As Image, o As C1.Win.BarCode.C1BarCode

        'オブジェクト生成
        oRet = Nothing
        o = MainWindow.BarCodeControl

        'バーコード種類
        Select Case nKnd
            Case 1 : o.CodeType = C1.BarCode.CodeType.EAN_8
            Case 2 : o.CodeType = C1.BarCode.CodeType.EAN_13
            Case 3 : o.CodeType = C1.BarCode.CodeType.Code39
            Case 4 : o.CodeType = C1.BarCode.CodeType.Code_128_A
            Case 5 : o.CodeType = C1.BarCode.CodeType.Code25intlv
            Case 6 : o.CodeType = C1.BarCode.CodeType.Codabar
            Case 8 : o.CodeType = C1.BarCode.CodeType.JapanesePostal
            Case Else : o.CodeType = C1.BarCode.CodeType.QRCode
        End Select

        'チェックデジットサポート
        Try
            o.CheckSumEnabled = AccessRowExporter.Ini.BarcodeCheckDigit
        Catch ex As Exception

        End Try

        'バーコード文字列設定
        o.Text = qBcd

        ' The image is read only after CodeType and Text are set, so it reflects this call's
        ' settings. Setting o to Nothing drops only the local reference; the control on MainWindow
        ' remains.
        oRet = o.Image
        o = Nothing

        Return oRet

    End Function

    '**********************************************************
    '   処理       : 入出力・受払入力エクスポート
    '**********************************************************
    Private Function bZzc_DioAahExp( _
      ByVal qMrkFld As String, _
      ByVal qMrkDat As String) As Boolean

        ' Writes rows nRowStt to nRowEnd (1-based, inclusive) of the history sheet's first eight
        ' columns as tab-separated lines, optionally preceded by a header line. Returns True once
        ' the file is written. If b_ErrRetry declines a retry it returns False, because Exit
        ' Function leaves the result at its default.
        Dim bRet As Boolean, nClp As Integer, nRow As Integer, nCol As Integer
        Dim qClp As String, qWrk As String
        Dim qDteDef As String, qClp1() As String
        Dim ctlSheetView As FarPoint.Win.Spread.SheetView
        Dim sb As New System.Text.StringBuilder

        bRet = False
        nClp = 0
        nRow = 0
        nCol = 0
        qClp = ""
        qWrk = ""
        ' This is the text of an unfilled date cell; a column-2 cell holding exactly this text is
        ' exported as an empty field.
        qDteDef = "____/__/__"

        ReDim qClp1(0)

        'シートオブジェクトの取得
        ctlSheetView = HistoryWindow.XssAah1.ActiveSheet

        '項目名出力
        If (AccessRowExporter.Local.bAddHed = True) Then
            qClp = ""

            For nCol = 1 To 8
                If (nCol = 1) Then
                    ' Only the first caption is passed through a_ClpAryRow, and only element 1 of
                    ' the result is kept. When nClp comes back below 1 that column is left out of
                    ' the header line, so every later caption moves one field left.
                    a_ClpAryRow(ctlSheetView.ColumnHeader.Cells(0, nCol - 1).Text, nClp, qClp1)
                    If (nClp >= 1) Then
                        qClp = qClp & qClp1(1) & vbTab
                    End If
                Else
                    qClp = qClp & ctlSheetView.ColumnHeader.Cells(0, nCol - 1).Text & vbTab
                End If
            Next nCol

            ' Each column appends a tab, so the final tab is swapped for CRLF to end the line;
            ' with eight columns a data line always ends in a tab at this point.
            If (q_StrRit(qClp, 1, 0) = vbTab) Then
                qClp = q_StrLft(qClp, qClp.Length - 1, 0) & vbCrLf
            End If

            sb.Append(qClp)
        End If

        ' Sheet indices are zero-based, hence nRow - 1 and nCol - 1 below.
        For nRow = DialogTexts.nRowStt To DialogTexts.nRowEnd
            qClp = ""
            '
            For nCol = 1 To 8
                ' Option Strict Off converts the cell's Object value to a string; an empty cell
                ' gives Nothing, which concatenates as an empty string.
                qWrk = ctlSheetView.Cells(nRow - 1, nCol - 1).Value
                Select Case nCol
                    Case 2
                        If (qWrk = qDteDef) Then
                            qClp = qClp & vbTab
                        Else
                            qClp = qClp & qWrk & vbTab
                        End If
                    Case Else
                        qClp = qClp & qWrk & vbTab
                End Select
            Next nCol
            '
            If (q_StrRit(qClp, 1, 0) = vbTab) Then
                qClp = q_StrLft(qClp, qClp.Length - 1, 0) & vbCrLf
            End If
            sb.Append(qClp)
        Next nRow

        ctlSheetView = Nothing

        ' If the write fails, for example because the file is locked, b_ErrRetry decides: True
        ' repeats the whole write from the start and False abandons the export.
        Do

            Try
                ' Append is False, so each attempt replaces the file's contents, and the text is
                ' encoded as Shift JIS.
                Using writer As New System.IO.StreamWriter(AccessRowExporter.Local.FilePath, _
                                                           False, _
                                                           System.Text.Encoding.GetEncoding("shift_jis"))

                    '文字列をShift JISとしてファイルに書き込む
                    writer.Write(sb.ToString())
                End Using
            Catch ex As Exception
                With MessageDialog
                    If (.b_ErrRetry(Err.Number, "ファイルエラー", Err.Description) = False) Then
                        Exit Function
                    End If
                End With
                Continue Do
            End Try
            Exit Do

        Loop

        bRet = True

        Return bRet

    End Function

    '**********************************************************
    '   処理       : 入出力・受払入力インポート
    '**********************************************************
    Private Function ImportAahData( _
      ByVal qMrkFld As String, _
      ByVal qMrkDat As String) As Boolean

        ' Reads a tab-separated Shift JIS file and writes its lines into the history sheet,
        ' starting after the row returned by nZzc_AahExiRowS. Only the first seven fields of each
        ' line are used: fields 1 to 6 as text and field 7 converted to a number by d_Cchg;
        ' further fields are ignored. Returns True after the sheet is filled and totalled, or
        ' False when the read is abandoned.
        Dim bRet As Boolean, nCtc As Integer, nClp As Integer, nCol As Integer, nRowE As Integer, nRow1 As Integer
        Dim dAhsRyo As Double, qClp As String
        Dim qAah1() As String, qAah2() As String
        Dim ctlSheetView As FarPoint.Win.Spread.SheetView
        Dim ctlSprFoc As FarPoint.Win.Spread.FpSpread

        '初期値
        bRet = False
        nCtc = 0
        nClp = 0
        nCol = 0
        nRowE = 0
        nRow1 = 0
        dAhsRyo = 0
        qClp = ""

        ReDim qAah1(0)
        ReDim qAah2(0)

        'ファイルの読み込み
        Do
            Try
                Using reader As New System.IO.StreamReader(AccessRowExporter.Local.FilePath, System.Text.Encoding.GetEncoding("shift_jis"))
                    '内容（文字列全体）を取得する
                    qClp = reader.ReadToEnd()
                End Using
            Catch ex As Exception
                With MessageDialog
                    If (.b_ErrRetry(Err.Number, "ファイルエラー", Err.Description) = False) Then
                        Exit Function
                    End If
                End With
                Continue Do
            End Try
            Exit Do
        Loop

        a_ClpAryRow(qClp, nClp, qAah2)
        ' A trailing line break leaves an empty last element after the split; dropping it from the
        ' count keeps a blank row from being imported.
        If (qAah2(nClp) = "") Then
            nClp = nClp - 1
        End If

        '開始セル番号取得
        nRowE = nZzc_AahExiRowS()

        'シートオブジェクトの取得
        ctlSprFoc = HistoryWindow.XssAah1

        ' Layout is suspended while cells are set and resumed only after aZzc_AahSum has run, so
        ' the sheet redraws once with the totals already updated.
        With ctlSprFoc
            'データセットスタート
            .SuspendLayout()

            'シートオブジェクトの取得
            ctlSheetView = .ActiveSheet

            ' Line nRow1 goes to 1-based sheet row nRowE + nRow1; for example, with nRowE = 3 the
            ' first two lines land in rows 4 and 5. The import stops when a row would go past
            ' o1Max.nAahRowS, and the remaining lines are discarded without notice.
            For nRow1 = 1 To nClp

                If ((nRowE + nRow1) > o1Max.nAahRowS) Then
                    Exit For
                End If

                a_ClpAryCol(qAah2(nRow1), nCtc, qAah1)

                For nCol = 1 To nCtc
                    Select Case nCol
                        Case 1 To 6
                            '日付以外の文字項目
                            ctlSheetView.SetValue((nRowE + nRow1) - 1, nCol - 1, qAah1(nCol))
                        Case 7
                            '数量
                            dAhsRyo = d_Cchg(qAah1(nCol))
                            ctlSheetView.SetValue((nRowE + nRow1) - 1, nCol - 1, dAhsRyo)
                    End Select
                Next nCol
            Next nRow1

            ctlSheetView = Nothing
            ' Runs after every row is written, so the totals include the imported quantities.
            aZzc_AahSum()

            '描画再開
            .ResumeLayout()
        End With

        ctlSprFoc = Nothing
        ' This is set only on success; an abandoned read leaves the flag untouched.
        AppSettings.Changed = True

        bRet = True

        Return bRet

    End Function


    Private Function bZzc_DioAasExp( _
      ByVal qMrkFld As String, _
      ByVal qMrkDat As String) As Boolean

        ' Exports list-sheet rows nRowStt to nRowEnd as tab-separated Shift JIS text, skipping
        ' column 1. Columns 2 to 73 are always written, 74 to 77 only when bExpHst is set, column
        ' 81 only when bExpUpd is set, and 78 to 80 never. The header line, if requested, uses the
        ' same column selection, so captions stay aligned with the data.
        Dim bRet As Boolean, nRow As Integer, nCol As Integer
        Dim qClp As String
        Dim ctlSheetView As FarPoint.Win.Spread.SheetView
        Dim sb As New System.Text.StringBuilder

        bRet = False
        nRow = 0
        nCol = 0
        qClp = ""

        'シートオブジェクトの取得
        ctlSheetView = ListWindow.ResultSpread.ActiveSheet

        '項目名出力
        If (AccessRowExporter.Local.bAddHed = True) Then
            qClp = ""

            For nCol = 2 To 81 Step 1
                Select Case nCol
                    Case 2 To 73  'コードから契約者カウンタデータまで
                        qClp = qClp & ctlSheetView.ColumnHeader.Cells(0, nCol - 1).Text & vbTab
                    Case 74 To 77  '締切数,履歴有無,更新者,最終更新日
                        If (AccessRowExporter.Local.bExpHst = True) Then
                            qClp = qClp & ctlSheetView.ColumnHeader.Cells(0, nCol - 1).Text & vbTab
                        End If
                    Case 81  'インポート更新フラグ
                        If (AccessRowExporter.Local.bExpUpd = True) Then
                            ' Column 81 is the last one visited, so it ends the line with CRLF
                            ' itself.
                            qClp = qClp & ctlSheetView.ColumnHeader.Cells(0, nCol - 1).Text & vbCrLf
                        End If
                End Select
            Next nCol

            ' When bExpUpd is off, the line still ends with the tab from column 73 or 77, and this
            ' replaces it with CRLF. When bExpUpd is on, the line already ends in CRLF and nothing
            ' changes.
            If (q_StrRit(qClp, 1, 0) = vbTab) Then
                qClp = q_StrLft(qClp, qClp.Length - 1, 0) & vbCrLf
            End If

            sb.Append(qClp)
        End If

        For nRow = DialogTexts.nRowStt To DialogTexts.nRowEnd
            qClp = ""
            '
            'セルデータ名出力
            For nCol = 2 To 81 Step 1
                Select Case nCol
                    Case 2 To 73  'コードから契約者カウンタデータまで
                        ' This uses the same selection as the header; for example, bExpHst on and
                        ' bExpUpd off gives 76 fields per line (72 + 4).
                        qClp &= ctlSheetView.Cells(nRow - 1, nCol - 1).Value & vbTab
                    Case 74 To 77  '締切数,履歴有無,更新者,最終更新日
                        If (AccessRowExporter.Local.bExpHst = True) Then
                            qClp &= ctlSheetView.Cells(nRow - 1, nCol - 1).Value & vbTab
                        End If
                    Case 81  'インポート更新フラグ
                        If (AccessRowExporter.Local.bExpUpd = True) Then
                            qClp &= ctlSheetView.Cells(nRow - 1, nCol - 1).Value & vbCrLf
                        End If
                End Select
            Next nCol
            '
            If (q_StrRit(qClp, 1, 0) = vbTab) Then
                qClp = q_StrLft(qClp, qClp.Length - 1, 0) & vbCrLf
            End If
            sb.Append(qClp)
        Next nRow

        ctlSheetView = Nothing

        ' This is the same retry-on-failure write as the history export, and a declined retry
        ' returns False.
        Do

            Try
                Using writer As New System.IO.StreamWriter(AccessRowExporter.Local.FilePath, _
                                                           False, _
                                                           System.Text.Encoding.GetEncoding("shift_jis"))

                    '文字列をShift JISとしてファイルに書き込む
                    writer.Write(sb.ToString())
                End Using
            Catch ex As Exception
                With MessageDialog
                    If (.b_ErrRetry(Err.Number, "ファイルエラー", Err.Description) = False) Then
                        Exit Function
                    End If
                End With
                Continue Do
            End Try
            Exit Do

        Loop

        bRet = True

        Return bRet

    End Function

    '**********************************************************
    '   処理       : 入出力・受払選択インポート
    '**********************************************************
    Private Function ImportAasData( _
      ByVal qMrkFld As String, _
      ByVal qMrkDat As String) As Boolean

        ' Reads the whole file as Shift JIS, retrying through b_ErrRetry, and passes the text
        ' unparsed to AccessRowExporter.ProcessDataFile in "imp" mode. The result is True only
        ' when that call returns True, and False if the read is abandoned.
        Dim bRet As Boolean, qClp As String

        '初期値
        bRet = False
        qClp = ""

        Do
            Try
                Using reader As New System.IO.StreamReader(AccessRowExporter.Local.FilePath, System.Text.Encoding.GetEncoding("shift_jis"))
                    '内容（文字列全体）を取得する
                    qClp = reader.ReadToEnd()
                End Using
            Catch ex As Exception
                With MessageDialog
                    If (.b_ErrRetry(Err.Number, "ファイルエラー", Err.Description) = False) Then
                        Exit Function
                    End If
                End With
                Continue Do
            End Try
            Exit Do
        Loop

        If (AccessRowExporter.ProcessDataFile("imp", 0, n0DmyA, 0, qClp) = True) Then
            bRet = True
        End If

        Return bRet

    End Function

    ''' <summary>
    ''' Switches the printer in two steps. With nOdr 1 it remembers the current default printer
    ''' name, then calls bSrt_PrtChgWMI and returns False if that fails. With nOdr 2 it restores the
    ''' remembered name through bSrt_PrtSetWMI. Any other nOdr does nothing and returns True.
    ''' </summary>
    Private Function ChangePrinter(ByVal nOdr As Integer) As Boolean

        ' Static, so the name saved by the call with 1 survives until the call with 2; calling 2
        ' first passes the initial value instead of a saved name.
        Static qPrt As String = ""

        ChangePrinter = False

        Select Case nOdr
            Case 1
                '現在のプリンタを取得
                With New System.Drawing.Printing.PrintDocument
                    ' A new PrintDocument starts with the system default printer, so this records
                    ' the default in effect before the switch.
                    qPrt = .PrinterSettings.PrinterName
                End With
                '対象プリンタでない場合切り換える
                If (bSrt_PrtChgWMI() = False) Then
                    Exit Function
                End If
            Case 2
                ' The restore result goes to b0Dmy and is not checked, so this branch reports True
                ' whatever the restore returns.
                b0Dmy = bSrt_PrtSetWMI(qPrt)
        End Select

        ChangePrinter = True

    End Function

    ''' <summary>
    ''' Finds the first row of the list sheet whose column index 84 holds qIdz and returns its
    ''' 1-based row number, or 0 when nothing matches. Any qIdz that is not exactly 16 characters
    ''' long returns 0 without a scan. The scan is linear over all rows, and Option Strict Off
    ''' converts each cell's Object value for the string comparison.
    ''' </summary>
    Private Function nZzc_RowIdz(ByVal qIdz As String) As Integer

        '指定されたidzの行番号を返す
        Dim nRet As Integer, nRow As Integer, nIdz As Integer

        nRet = 0
        nRow = 0
        ' Zero-based column index 84, which is the sheet's 85th column.
        nIdz = 84

        'idzの長さをチェック
        Const ConLen As Integer = 16
        If (qIdz.Length <> ConLen) Then
            Return nRet
        End If

        With ListWindow.ResultSpread.ActiveSheet
            '
            For nRow = 0 To .RowCount - 1
                '同じidz文字列があった場合
                If (.GetValue(nRow, nIdz) = qIdz) Then
                    ' Adding one to the zero-based row lets 0 mean "not found".
                    nRet = nRow + 1
                    Exit For
                End If
            Next nRow
        End With

        Return nRet

    End Function

    'アプリケーション情報
    Public Structure AcoStr

        Public HasPassword As Boolean      'パス情報作成済フラグ
        Public Kind As String              '種類（顧客番EVR、SKY）
        Public EvrFolder As String         'EVRファイルパス
        Public EvrUserCount As Integer     'EVRユーザー数
        Public EvrKind As Integer          '認証種類「１：コンタクト　２：パスワード」
        Public EvrEdition As String        'エディション
        Public EvrAppName As String        '承認番号
        Public SkyAppName As String        '承認番号
        Public SkyMemberIdFlag As Boolean  '機器固有ID使用フラグ
        Public SkyPcName As String
        Public SkyLimit As Integer         '期限日数
        Public SkyUserCount As Integer     'ユーザー数
        Public SkyUser As String           '制限ユーザー
        Public SkyMail As String           '制限メール送信
        Public SkyNumber As Integer        '制限帳票数
        Public SkyKind As Integer          '制限帳票種類
        Public SkyEdition As String        '通常版/スタンドアローン
        Public IsProEdition As Boolean
        Public BackupFolder As String      'バックアップフォルダ
        Public qFolImg As String           '画像フォルダ
        Public PdfFolder As String         'ＰＤＦファイル格納フォルダ
        Public SkeletonFolder As String
        Public SkiFolder As String
        Public qFolTmp As String           'テンポラリフォルダ
        Public qAppNme As String           'アプリケーション名
        ''' <summary>
        ''' GetHeaderInfo uses Account.nGrpNow as the index into o0GrpA when choosing the header
        ''' class.
        ''' </summary>
        Public nGrpNow As Integer          '現在処理中のグループ
        Public nMdiWin As Integer          'MDIウィンドウの状態
        Public MdiLeft As Integer          'MDIウィンドウ左
        Public nMdiTop As Integer          'MDIウィンドウ上
        Public MdiWidth As Integer         'MDIウィンドウ幅
        Public MdiHeight As Integer        'MDIウィンドウ高

    End Structure

    Public Structure DioStr

        Public Enabled As Boolean
        Public Kind As Integer
        ''' <summary>
        ''' The export routines loop from DialogTexts.nRowStt to DialogTexts.nRowEnd inclusive and
        ''' subtract 1 for the zero-based sheet, so these are 1-based row numbers; a start above the
        ''' end exports no data rows.
        ''' </summary>
        Public nRowStt As Integer   '開始行指定
        Public nRowEnd As Integer   '終了行指定

    End Structure

    Public Structure FncStr

        Public bAgeYearS As Boolean
        Public Barcode As Boolean        'バーコード表示
        Public Browse As Boolean
        Public Change As Boolean
        Public Exclude As Boolean
        Public InputFile As Boolean
        Public Mail As Boolean           'メール使用フラグ
        Public bMap As Boolean           'マップ有効
        Public MailList As Boolean
        Public MailLayout As Boolean
        Public Move As Boolean
        Public bNot As Boolean
        Public Password As Boolean       'パスワード使用
        Public SearchMagnify As Boolean  '拡張検索
        Public Signature As Boolean
        Public Schedule As Boolean
        Public Telephone As Boolean      '電話番号使用
        Public bZipAdr As Boolean        '郵便番号住所インポート

    End Structure

    Public Structure FndStr

        Public Enabled As Boolean      '検索時
        Public FindKey1 As String
        Public FindKey2 As String
        Public FindKey3 As String
        Public FindKey4 As String
        Public FindKey5 As String
        Public FindKey6 As String
        Public FindKey7 As String
        Public FindKey8 As String

    End Structure

    '上限管理
    Public Structure MaxStr

        ''' <summary>
        ''' ImportAahData stops filling the history sheet once a target row would exceed
        ''' o1Max.nAahRowS.
        ''' </summary>
        Public nAahRowS As Integer            '明細行数
        Public nAasRowS As Integer            '選択用データ行数
        Public ClaimLimit As Integer
        Public GroupLimit As Integer          'グループ数
        Public nImgS As Integer               '画像ファイル上限数
        Public JumpAasLimit As Integer        '選択ジャンプ行数
        Public JumpPreviousLimit As Integer   '一覧ジャンプ行数
        Public MasterLimit As Integer         'マスタ数
        Public nPdfS As Integer               'Pdfファイル上限数
        Public ProfileLimit As Integer
        Public ExpandLimit As Integer

    End Structure

    Public Structure PwdStr

        Public Enabled As Boolean        'パスワード設定時
        Public Kind As Integer
        Public PasswordText As String

    End Structure

    '行開始構造体
    Public Structure RowStr

        Public nClpRowS As Integer       '開始行
        Public ClipboardText As String   'クリップボードデータ

    End Structure

    '検索処理用構造体
    Public Structure SchStr

        Public Searching As Boolean                    '通常検索実行
        Public bAnd As Boolean                         'AND検索フラグ
        Public ClipboardHeader As String               'ヘッダークリップボードデータ
        Public ClipboardCondition As String
        Public ClipboardHiddenHeader As String
        Public ClipboardHiddenCondition1 As String
        Public ClipboardHiddenCondition2 As String
        Public ClipboardHiddenNumber As String
        Public bTmpEnt As Boolean
        Public nTmpHed As Integer
        Public qTmpCon1 As String
        Public qTmpCon2 As String
        Public nTmpNbr As Integer
        Public qTmpConDsp As String
        Public Sql As String                           '検索条件SQL文

    End Structure

    '選択情報
    Public Structure SelStr
        Public Enabled As Boolean          '条件指定実行
        Public Kind As String              '種類
        Public Display As String           '表示
        Public Selected As Integer         '選択条件
        Public SelectedText As String      '選択データ
        Public SelectionCount As Integer   '選択サイズ
        Public Clipboard As String         'クリップボードデータ
    End Structure

    Public Structure SkdStr

        Public Sql As String          '抽出用SQL文

    End Structure

    Public Structure SlaStr

        Public Enabled As Boolean            '一覧更新時フラグ
        Public Kind As String
        Public SelectionCount As Integer     '配列サイズ
        Public SelectionArray() As Integer   '顧客番号配列

    End Structure

End Module
