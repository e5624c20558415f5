' Shared helpers that apply per-class header settings to several spread grids, build print-layout
' defaults, and reset module-level state records. FormatHeaders and aZzc_HedUseA both take the
' current class from o0GrpA(Account.nGrpNow).nCla, treat 0 as 1, and read that entry of Headers.
' FormatHeaders uses its kind argument to choose which windows' grids it updates, and it can
' reload group files, closing MainWindow if that fails. ShowHelp maps a screen key to a page in a
' compiled help file. SetPrintLabels and BuildPrintSettings produce a row-label list and a default
' settings text whose group sizes line up, and the Reset routines put shared structures back to
' starting values.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Module AppModule
    ''' <summary>
    ''' The routing follows nKnd. -1 and 1 touch only the result list, and 1 also reloads group
    ''' files. 2 touches only the entry sheet, 3 only the history sheet, and 11 only the caller's
    ''' oXss. 0 does the list, the reload, the entry sheet and the history sheet, in that order. Any
    ''' other value changes nothing, but b0Evt is still toggled.
    ''' </summary>
    Public Sub FormatHeaders(ByVal nKnd As Integer, Optional ByRef oXss As FpSpread = Nothing)            '列テキスト及び書式設定
        ' b0Evt stays False while headers and formats change, and it is set True again on both the
        ' normal exit and the early exit.
        b0Evt = False
        Dim nCla As Integer = 0
        Dim nCol As Integer = 0
        Dim nRet As Integer = 0
        Dim nRow As Integer = 0
        Dim bRow(0) As Boolean
        Dim bCol(0) As Boolean
        Dim bDmy(0) As Boolean
        Dim nDmy(0) As Integer
        Dim qText(0) As String
        Dim oXss1 As FpSpread = Nothing
        Dim oSht1 As SheetView = Nothing
        ' A class of 0 falls back to class 1, so Headers(1) is read in that case.
        nCla = o0GrpA(Account.nGrpNow).nCla
        If nCla = 0 Then
            nCla = 1
        End If
        Select Case nKnd
            Case -1, 0, 1
                oXss1 = ListWindow.ResultSpread
                oXss1.SuspendLayout()
                oSht1 = oXss1.ActiveSheet
                With oSht1.ColumnHeader
                    ' Each GetHeaderArrays call refills bCol and qText for one field group. Entry
                    ' k of the group goes to zero-based column start+k, so text entries 1-36 land
                    ' in columns 1-36 (nRet 1 makes nCol 2, giving column 1), and column 0 is left
                    ' as it is.
                    GetHeaderArrays(1, 12, nCla, bCol, qText, b0DmyA, n0DmyA, b0DmyA)
                    nCol = 1
                    nRow = 0
                    For nRet = 1 To 36
                        nCol = nCol + 1
                        .Columns(nCol - 1).Visible = bCol(nRet)
                        ' Every header caption set in this routine gets a trailing space appended.
                        .Cells(0, nCol - 1).Text = qText(nRet) & " "
                    Next nRet
                    GetHeaderArrays(2, 12, nCla, bCol, qText, b0DmyA, n0DmyA, b0DmyA)
                    ' Group 2 fills columns 37-48. nCol starts at 37, so entry 1 gets column 38-1
                    ' = 37.
                    nCol = 37
                    For nRet = 1 To 12
                        nCol = nCol + 1
                        .Columns(nCol - 1).Visible = bCol(nRet)
                        .Cells(0, nCol - 1).Text = qText(nRet) & " "
                    Next nRet
                    GetHeaderArrays(3, 12, nCla, bCol, qText, b0DmyA, n0DmyA, b0DmyA)
                    ' Group 3 fills columns 49-60.
                    nCol = 49
                    For nRet = 1 To 12
                        nCol = nCol + 1
                        .Columns(nCol - 1).Visible = bCol(nRet)
                        .Cells(0, nCol - 1).Text = qText(nRet) & " "
                    Next nRet
                    GetHeaderArrays(4, 12, nCla, bCol, qText, b0DmyA, n0DmyA, b0DmyA)
                    ' Group 4 fills columns 61-72, the last of the four 12-wide blocks that follow
                    ' the 36 text columns.
                    nCol = 61
                    For nRet = 1 To 12
                        nCol = nCol + 1
                        .Columns(nCol - 1).Visible = bCol(nRet)
                        .Cells(0, nCol - 1).Text = qText(nRet) & " "
                    Next nRet
                    ' Columns 73-84 come straight from the class record. Columns 77-79 and 81-84
                    ' get caption text only, so their visibility stays whatever the sheet already
                    ' has.
                    .Columns(73).Visible = Headers(nCla).bUseHstRowS
                    .Columns(74).Visible = Headers(nCla).bUseHstChkS
                    .Columns(75).Visible = Headers(nCla).bUseHstDteLast
                    .Columns(76).Visible = Headers(nCla).bUseHstSum
                    .Cells(0, 73).Text = Headers(nCla).qHstRowS & " "
                    .Cells(0, 74).Text = Headers(nCla).HistoryFlagCountText & " "
                    .Cells(0, 75).Text = Headers(nCla).qHstDteLast & " "
                    .Cells(0, 76).Text = Headers(nCla).qHstSum & " "
                    .Cells(0, 77).Text = Headers(nCla).Extension1 & " "
                    .Cells(0, 78).Text = Headers(nCla).Extension2 & " "
                    .Cells(0, 79).Text = Headers(nCla).Extension3 & " "
                    .Columns(80).Visible = Headers(nCla).bUseUpd
                    .Cells(0, 80).Text = Headers(nCla).UpdateText & " "
                    .Cells(0, 81).Text = Headers(nCla).Extension4 & " "
                    .Cells(0, 82).Text = Headers(nCla).Extension5 & " "
                    .Cells(0, 83).Text = Headers(nCla).Extension6 & " "
                    .Cells(0, 84).Text = Headers(nCla).Id & " "
                End With
                oSht1 = Nothing
                oXss1.ResumeLayout()
                oXss1 = Nothing
                ' Kind -1 only refreshes the list headers. The other list kinds reload group files
                ' for the active row, passed 1-based, so active row index 0 is sent as 1.
                If nKnd <> -1 Then
                    If LoadGroupFiles(ListWindow.ResultSpread.ActiveSheet.ActiveRowIndex + 1, 0, 0) = False Then
                        ' If the load fails, the flow is marked and the main window is closed. The
                        ' routine then returns before the entry and history blocks, so kind 0 does
                        ' neither of them in that case.
                        FlowState = "abt"
                        MainWindow.Close()
                        b0Evt = True
                        Exit Sub
                    End If
                End If
        End Select
        '   ＣＳＶ条件付き書き込み時の項目選択画面（名称＆クリップボードの見出しつきデータを変更）
        Select Case nKnd
            Case 0, 2
                ' The clipboard names are written over whole blocks first. The first four numeric
                ' arguments give 1,1-1,36 for the text names, then 7,1-7,12, 7,13-7,24 and
                ' 7,25-7,36 for the three 12-entry groups side by side.
                With EntryWindow
                    .MainSpread.SuspendLayout()
                    'ｸﾘｯﾌﾟボードの名称（まず全体に書いておく）
                    aXss_SetClp(.MainSpread,
                                1, 1, 1, 36, Headers(nCla).qClpStrNme, False, True)
                    aXss_SetClp(.MainSpread,
                                7, 1, 7, 12, Headers(nCla).ClipDateName, False, True)
                    aXss_SetClp(.MainSpread,
                                7, 13, 7, 24, Headers(nCla).ClipAmountName, False, True)
                    aXss_SetClp(.MainSpread,
                                7, 25, 7, 36, Headers(nCla).ClipFlagName, False, True)
                    ' GetHeaderArrays kind 3 fills bRow with one flag per text field, and each
                    ' flag is applied to one of positions 1-36 under argument 2. The fixed 60 is
                    ' the same value ResetMasterState gives Master.nLen.
                    GetHeaderArrays(1, 3, nCla, b0DmyA, q0DmyA, bRow, n0DmyA, b0DmyA)
                    For nRet = 1 To 36
                        aXss_FmtTxt(.MainSpread, 2, nRet, bRow(nRet), 60, False, "", False)
                    Next nRet
                    ' The 12 settings held in bDmy and nDmy go to positions 13-24 under argument
                    ' 8. nRet counts 1-12 alongside nRow, so position 13 takes entry 1 and
                    ' position 24 takes entry 12.
                    GetHeaderArrays(3, 45, nCla, b0DmyA, q0DmyA, b0DmyA, nDmy, bDmy)
                    nRet = 0
                    For nRow = 13 To 24
                        nRet = nRet + 1
                        aXss_FmtNum(.MainSpread, 8, nRow, bDmy(nRet), True, True, True, nDmy(nRet), False, 0, 0, True)
                    Next nRow
                    .MainSpread.ResumeLayout()
                End With
        End Select
        Select Case nKnd
            Case 0, 3
                ' The history header check is refreshed before this sheet's columns are shown or
                ' hidden below.
                Call UpdateHeaderCheck(0)
                ' All eight columns 0-7 take visibility flags, but column 0 gets no caption here.
                With HistoryWindow.XssAah1.ActiveSheet.ColumnHeader
                    .Columns(0).Visible = Headers(nCla).bUseAahChk
                    .Columns(1).Visible = Headers(nCla).bUseAahDte
                    .Columns(2).Visible = Headers(nCla).bUseAahStr1
                    .Columns(3).Visible = Headers(nCla).bUseAahStr2
                    .Columns(4).Visible = Headers(nCla).bUseAahStr3
                    .Columns(5).Visible = Headers(nCla).bUseAahStr4
                    .Columns(6).Visible = Headers(nCla).bUseAahNum
                    .Columns(7).Visible = Headers(nCla).bUseAahSum
                    .Cells(0, 1).Text = Headers(nCla).SummaryDateText & " "
                    .Cells(0, 2).Text = Headers(nCla).SummaryText1 & " "
                    .Cells(0, 3).Text = Headers(nCla).SummaryText2 & " "
                    .Cells(0, 4).Text = Headers(nCla).SummaryText3 & " "
                    .Cells(0, 5).Text = Headers(nCla).SummaryText4 & " "
                    .Cells(0, 6).Text = Headers(nCla).SummaryAmountText & " "
                    .Cells(0, 7).Text = Headers(nCla).SummaryTotalText & " "
                End With
                With HistoryWindow
                    .XssAah1.SuspendLayout()
                    ' The column arguments here sit one above the zero-based header columns set
                    ' just before. Str1 is header column 2 and argument 3; the amount is header
                    ' column 6 and argument 7. Every call on this sheet passes -1 as the second
                    ' argument.
                    aXss_FmtTxt(.XssAah1, 3, -1, Headers(nCla).bImeAahStr1, 0, False, "", False)
                    aXss_FmtTxt(.XssAah1, 4, -1, Headers(nCla).bImeAahStr2, 0, False, "", False)
                    aXss_FmtTxt(.XssAah1, 5, -1, Headers(nCla).bImeAahStr3, 0, False, "", False)
                    aXss_FmtTxt(.XssAah1, 6, -1, Headers(nCla).bImeAahStr4, 0, False, "", False)
                    aXss_FmtNum(.XssAah1, 7, -1, Headers(nCla).SummaryAmountComma, True, True, True, Headers(nCla).SummaryAmountKey, False, 0, 0, True)
                    aXss_FmtNum(.XssAah1, 8, -1, Headers(nCla).SummaryTotalComma, True, True, True, Headers(nCla).SummaryTotalKey, False, 0, 0, True)
                    .XssAah1.ResumeLayout()
                End With
        End Select

        Select Case nKnd
            Case 11
                ' Kind 11 is the only case that reads oXss, so callers must pass a spread for it
                ' rather than rely on the Nothing default. Columns 2-4 are not touched here.
                With oXss.ActiveSheet.ColumnHeader
                    .Columns(0).Visible = Headers(nCla).bUseXpdRow
                    .Columns(1).Visible = Headers(nCla).bUseXpdStr
                    .Columns(5).Visible = Headers(nCla).bUseXpdDte
                    .Columns(6).Visible = Headers(nCla).bUseXpdNum
                    .Columns(7).Visible = Headers(nCla).bUseXpdChk
                    .Cells(0, 1).Text = Headers(nCla).qXpdStr & " "
                    .Cells(0, 5).Text = Headers(nCla).ExpandDate & " "
                    .Cells(0, 6).Text = Headers(nCla).ExpandAmount & " "
                    .Cells(0, 7).Text = Headers(nCla).ExpandFlagText & " "
                End With
                With Headers(nCla)
                    ' The clipboard name spans rows 1 to the sheet's row count at the moment of
                    ' the call, so rows added later are not covered.
                    aXss_SetClp(oXss, 1, 1, 1, oXss.ActiveSheet.RowCount, .ClipExpand, False, True)
                    aXss_FmtTxt(oXss, 2, -1, .bImeXpdStr, 60, False, "", False)
                    ' As on the history sheet, argument 7 pairs with header column 6 and argument
                    ' 2 with header column 1.
                    aXss_FmtNum(oXss, 7, -1, .bCmaXpdNum, True, True, True, .nKtaXpdNum, False, 0, 0, True)
                End With
        End Select
        b0Evt = True
    End Sub

    ''' <summary>
    ''' Builds 1-based use flags for 36 text fields and 12 each for date, numeric and check fields,
    ''' taken from the class's clipboard-style strings. Because the arrays are re-created on every
    ''' call, slots past the rows a string supplies stay False, and rows beyond 36 or 12 are dropped
    ''' by the Exit For guards. For example, 40 text rows set only slots 1-36, while 5 rows set
    ''' slots 1-5 and leave 6-36 False.
    ''' </summary>
    Public Sub aZzc_HedUseA(ByRef bRetUseStrA() As Boolean,
                            ByRef bRetUseDteA() As Boolean, ByRef bRetUseNumA() As Boolean, ByRef bRetUseChkA() As Boolean)     '各項目を使うかどうかの配列
        Dim nCla As Integer = 0
        Dim nRow As Integer = 0
        Dim nRet As Integer = 0
        Dim qClp(0) As String
        nCla = o0GrpA(Account.nGrpNow).nCla
        If nCla = 0 Then
            nCla = 1
        End If
        ' Upper bounds 37 and 13 leave index 0 and the top index untouched by the loops below.
        ReDim bRetUseStrA(37)
        ReDim bRetUseDteA(13)
        ReDim bRetUseNumA(13)
        ReDim bRetUseChkA(13)
        ' After each a_ClpAryRow call the loop reads qClp(1) to qClp(nRow). The same qClp and nRow
        ' are reused for all four strings, so each call's results replace the previous ones.
        Call a_ClpAryRow(Headers(nCla).qClpStrUse, nRow, qClp)           'エクセルのクリップボード値を行別にした配列にする
        For nRet = 1 To nRow
            If nRet > 36 Then
                Exit For
            End If
            bRetUseStrA(nRet) = b_Cchg(qClp(nRet))
        Next nRet
        Call a_ClpAryRow(Headers(nCla).qClpDteUse, nRow, qClp)           'エクセルのクリップボード値を行別にした配列にする
        For nRet = 1 To nRow
            If nRet > 12 Then
                Exit For
            End If
            bRetUseDteA(nRet) = b_Cchg(qClp(nRet))
        Next nRet
        Call a_ClpAryRow(Headers(nCla).qClpNumUse, nRow, qClp)           'エクセルのクリップボード値を行別にした配列にする
        For nRet = 1 To nRow
            If nRet > 12 Then
                Exit For
            End If
            bRetUseNumA(nRet) = b_Cchg(qClp(nRet))
        Next nRet
        Call a_ClpAryRow(Headers(nCla).qClpChkUse, nRow, qClp)           'エクセルのクリップボード値を行別にした配列にする
        For nRet = 1 To nRow
            If nRet > 12 Then
                Exit For
            End If
            bRetUseChkA(nRet) = b_Cchg(qClp(nRet))
        Next nRet
    End Sub

    '   HelpをＣＨＭリンクにする

    Public Sub ShowHelp(ByRef oFrm As Form, ByVal qKnd As String)
        Dim qVal As String = ""
        ' Each known key selects one page. An unknown key returns before Help.ShowHelp, so no help
        ' opens.
        Select Case qKnd
            Case "PersonInfoForm"
                qVal = "kob6aab.html"
            Case "aah1"
                qVal = "kob6aah.html"
            Case "ItemLookupForm"
                qVal = "kob6aas.html"
            Case "bcd1"
                qVal = "kob6bcd.html"
            Case "chg1"
                qVal = "kob6chg.html"
            Case "dio1"
                qVal = "kob6dio.html"
            Case "flx1"
                qVal = "kob6flx.html"
            Case "fnd1"
                qVal = "kob6fnd.html"
            Case "fst0"
                qVal = "kob6fst0.html"
            Case "fst1"
                qVal = "kob6fst1.html"
            Case "fst2"
                qVal = "kob6fst2.html"
            Case "fste"
                qVal = "kob6fste.html"
            Case "fsts1"
                qVal = "kob6fsts1.html"
            Case "fsts2"
                qVal = "kob6fsts2.html"
            Case "grj1"
                qVal = "kob6grj.html"
            Case "hed1"
                qVal = "kob6hed.html"
            Case "img1"
                qVal = "kob6img.html"
            Case "ini1"
                qVal = "kob6ini.html"
            Case "mas1"
                qVal = "kob6mas.html"
            Case "mlx1"
                qVal = "kob6mlx.html"
            Case "mly1"
                qVal = "kob6mly.html"
            Case "mvh1"
                qVal = "kob6mvh.html"
            Case "mvm1"
                qVal = "kob6mvm.html"
            Case "pdf1"
                qVal = "kob6pdf.html"
            Case "pra1"
                qVal = "kob6pra.html"
            Case "prs1"
                qVal = "kob6prs.html"
            Case "prv1"
                qVal = "kob6prv.html"
            Case "pwd1"
                qVal = "kob6pwd.html"
            Case "sch1"
                qVal = "kob6sch1.html"
            Case "sch2"
                qVal = "kob6sch2.html"
            Case "sht1"
                qVal = "kob6sht.html"
            Case "spd1"
                qVal = "kob6spd.html"
            Case "srt1"
                qVal = "kob6srt.html"
            Case Else
                Exit Sub
        End Select
        ' The chosen page is opened inside kob6.chm, with oFrm as the parent window.
        Help.ShowHelp(oFrm, "kob6.chm", qVal)
    End Sub

    '   選択されている名称配列を採用する

    Private Sub GetIdentifiers(ByVal nSelS As Integer, ByVal nSelA() As Integer, ByRef qRetIdzA() As String)
        Dim nRet As Integer = 0
        ' The array is sized nSelS+1 and filled at 1..nSelS, leaving index 0 and the top slot as
        ' Nothing. nSelA needs entries 1..nSelS. For example, nSelS 2 gives four slots with values
        ' in 1 and 2, and nSelS 0 gives two empty slots.
        ReDim qRetIdzA(nSelS + 1)
        With ListWindow
            For nRet = 1 To nSelS
                ' Column 85 is the one right after column 84, the last header column FormatHeaders
                ' sets.
                qRetIdzA(nRet) = qXss_Idz(.ResultSpread, 85, nSelA(nRet))         'ＩＤＺの取得
            Next nRet
        End With
    End Sub

    '   ダイヤグラム初期化

    Public Sub ResetDioState()
        ' The dialog text state goes back to disabled and kind 0, with nRowStt 1 and nRowEnd 0, so
        ' the end sits below the start.
        With DialogTexts
            .Enabled = False
            .Kind = 0
            .nRowStt = 1
            .nRowEnd = 0
        End With
    End Sub

    '   マスター設定初期化

    Public Sub ResetMasterState()
        ' nLen returns to 60, the length FormatHeaders passes for text cells. Every other field
        ' goes to zero, empty or False.
        With Master
            .Price = 0
            .Kind = 0
            .[Class] = 0
            .nRowS = 0
            .Clip = ""
            .KindText = ""
            .ImeEnabled = False
            .nLen = 60
            .EntryEnabled = False
            .Selection = ""
        End With
    End Sub

    '   書式一覧の行ラベル：bXss_PrfGet が探す名前（PrintLayout.aZzp_Prf・aZzp_Dat の読む順）

    Public Sub SetPrintLabels(ByVal oSheet As FarPoint.Win.Spread.SheetView)
        ' qTop holds exactly 18 labels, one each for rows 1-18.
        Dim qTop() As String = {"共通フォント名", "書式名", "型式", "用紙", "タック横数（枚）", "タック縦数（枚）", "タック1枚幅（mm）", "タック1枚高（mm）", _
                                "タック間横隙間（mm）", "タック間縦隙間（mm）", "印刷開始座標", "タック枠", "郵便切手／郵便番号枠", "郵便番号配置", "余白無", _
                                "郵便番号前3桁枠", "郵便番号後4桁枠", "行"}
        Dim qEnd() As String = {"出力バーコード", "", "履歴行数", "履歴チェック数", "履歴最後日付", "履歴累計数値", "更新日"}
        ' The loop covers rows 1 to AppSettings.z1PrfRowS, and sheet rows are zero-based. Each
        ' numbered group restarts at 1, so row 60 gets date label 6 (60-54) and row 79 gets check
        ' label 1.
        For nRow As Integer = 1 To AppSettings.z1PrfRowS
            Select Case nRow
                Case 1 To 18 : oSheet.Rows(nRow - 1).Label = qTop(nRow - 1)
                Case 19 To 54 : oSheet.Rows(nRow - 1).Label = "<文字" & (nRow - 18).ToString & ">"
                Case 55 To 66 : oSheet.Rows(nRow - 1).Label = "<日付" & (nRow - 54).ToString & ">"
                Case 67 To 78 : oSheet.Rows(nRow - 1).Label = "<数値" & (nRow - 66).ToString & ">"
                Case 79 To 90 : oSheet.Rows(nRow - 1).Label = "<チェック" & (nRow - 78).ToString & ">"
                ' Rows from 91 on take qEnd(nRow-91). Row 91 gets the barcode label, row 92 an
                ' empty label, and rows 93-97 the history and update labels. qEnd has no entry
                ' beyond row 97.
                Case Else : oSheet.Rows(nRow - 1).Label = qEnd(nRow - 91)
            End Select
        Next
    End Sub

    '   書式設定の初期化

    Public Sub BuildPrintSettings(ByVal nPrf As Integer, ByRef qRetClp As String)
        ' tab8 is 2+3+3 = 8 tabs. qFMT joins a nine-zero value, two tabs and a 9, and it closes
        ' most field lines.
        Dim tab3 As String = Chr(9) & Chr(9) & Chr(9)
        Dim tab4 As String = Chr(9) & Chr(9) & Chr(9) & Chr(9)
        Dim tab8 As String = Chr(9) & Chr(9) & tab3 & tab3
        Dim qFMT As String = "000000000" & Chr(9) & Chr(9) & "9"
        Dim nRow As Integer = 0
        ' The Select has only Case Else, so every nPrf gets the same defaults. nPrf appears only
        ' in the title line; for example, 3 yields ＜印刷書式－3＞.
        Select Case nPrf
            Case Else
                '印刷書式設定一覧
                qRetClp = "ＭＳ Ｐゴシック" & vbCrLf
                ' The output is tab-separated cells in CRLF-ended lines: 18 head lines, then 36
                ' text, 12 date, 12 numeric and 12 check lines, then a cut line, a blank line and
                ' 5 hole lines. That is 97 lines in the same group sizes as the labels
                ' SetPrintLabels writes.
                qRetClp = qRetClp & "＜印刷書式－" & nPrf.ToString & "＞" & vbCrLf
                qRetClp = qRetClp & vbCrLf
                qRetClp = qRetClp & "A4縦" & vbCrLf   '用紙
                qRetClp = qRetClp & "2" & vbCrLf      '段組数
                qRetClp = qRetClp & "6" & vbCrLf      '段数
                '長さ・幅　（こちらのみ0.5cm単位　⇒　0.5単位可能）
                qRetClp = qRetClp & "84.0" & vbCrLf       '段枠 縦
                qRetClp = qRetClp & "38.0" & vbCrLf       '段枠 横
                qRetClp = qRetClp & "5.0" & vbCrLf        '段間隔（縦）
                qRetClp = qRetClp & "4.0" & vbCrLf        '段間隔（横）
                '余白
                qRetClp = qRetClp & tab3
                ' The margin line has three empty cells, then two 5.0 values, each followed by a
                ' tab.
                qRetClp = qRetClp & "5.0" & Chr(9)
                qRetClp = qRetClp & "5.0" & Chr(9)
                qRetClp = qRetClp & vbCrLf
                ' This head line holds False, eight empty cells, and the nine-zero value.
                qRetClp = qRetClp & "False" & tab8
                qRetClp = qRetClp & "000000000" & vbCrLf    '書式
                qRetClp = qRetClp & "False" & vbCrLf        '反転
                qRetClp = qRetClp & "False" & vbCrLf        '白
                qRetClp = qRetClp & "False" & vbCrLf        '下線
                qRetClp = qRetClp & "False" & tab3
                ' Each BOX line carries six cells after three leading tabs, ending with 255000000.
                qRetClp = qRetClp & "45.0" & Chr(9) & "11.0" & Chr(9) & "64.8" & Chr(9) & "20.0" & Chr(9) & "0.5" & Chr(9) & "255000000" & vbCrLf       'BOX1
                qRetClp = qRetClp & tab3
                qRetClp = qRetClp & "66.2" & Chr(9) & "11.2" & Chr(9) & "93.0" & Chr(9) & "19.8" & Chr(9) & "0.4" & Chr(9) & "255000000" & vbCrLf       'BOX2
                qRetClp = qRetClp & "False" & tab4 & "0.0" & Chr(9) & "0.0" & tab3 & qFMT & vbCrLf          'BOX3
                '文字設定　1～36
                qRetClp = qRetClp & "0" & tab3 & "0.0" & Chr(9) & "0.0" & tab4 & qFMT & vbCrLf
                qRetClp = qRetClp & "0" & tab3 & "0.0" & Chr(9) & "0.0" & tab4 & qFMT & vbCrLf
                qRetClp = qRetClp & "0" & tab3 & "0.0" & Chr(9) & "0.0" & tab4 & qFMT & vbCrLf
                ' Text fields 4-10 start with True. Their first value is 5.0, and the second runs
                ' from 3.0 to 27.0 in steps of 4.0 (3.0 + 6 × 4.0 = 27.0).
                qRetClp = qRetClp & "True" & tab3 & "5.0" & Chr(9) & "3.0" & tab4 & qFMT & vbCrLf
                qRetClp = qRetClp & "True" & tab3 & "5.0" & Chr(9) & "7.0" & tab4 & qFMT & vbCrLf
                qRetClp = qRetClp & "True" & tab3 & "5.0" & Chr(9) & "11.0" & tab4 & qFMT & vbCrLf
                qRetClp = qRetClp & "True" & tab3 & "5.0" & Chr(9) & "15.0" & tab4 & qFMT & vbCrLf
                qRetClp = qRetClp & "True" & tab3 & "5.0" & Chr(9) & "19.0" & tab4 & qFMT & vbCrLf
                qRetClp = qRetClp & "True" & tab3 & "5.0" & Chr(9) & "23.0" & tab4 & qFMT & vbCrLf
                qRetClp = qRetClp & "True" & tab3 & "5.0" & Chr(9) & "27.0" & tab4 & qFMT & vbCrLf
                'ここから文字列
                '     以下の処理は、最初の全ての文字がbDsp=True....に該当する部分
                '     文字コードが0の時(usekosuu=1,nspace=0)は、初期設定段組に対し文字が存在しない場合
                '     そこで、文字コード０はダミーとしbdspから下の行はbdsp=falseとする
                For nRow = 11 To 36
                    qRetClp = qRetClp & "False" & tab3 & "0.0" & Chr(9) & "0.0" & tab4 & qFMT & vbCrLf    '文字①
                Next nRow
                '     文字数
                '     文字コードが0の時(usekosuu=1,nspace=0)は、初期設定段組に対し文字が存在しない場合
                '     そこで、文字コード０はダミーとしbdspから下の行はbdsp=falseとする
                For nRow = 1 To 12
                    qRetClp = qRetClp & "False" & tab3 & "0.0" & Chr(9) & "0.0" & tab4 & qFMT & vbCrLf    '文字②
                Next nRow
                'ここから数字
                For nRow = 1 To 12
                    ' Numeric lines put four tabs before the two values and three after, the
                    ' reverse of the text, date and check lines. Their values therefore sit one
                    ' cell further right while the line keeps the same cell count.
                    qRetClp = qRetClp & "False" & tab4 & "0.0" & Chr(9) & "0.0" & tab3 & qFMT & vbCrLf    '文字②
                Next nRow
                'ここからチェック
                For nRow = 1 To 12
                    qRetClp = qRetClp & "False" & tab3 & "0.0" & Chr(9) & "0.0" & tab4 & qFMT & vbCrLf    '文字②
                Next nRow
                'キリトリ線
                qRetClp = qRetClp & "False" & tab3 & "0.0" & Chr(9) & "0.0" & Chr(9) & "0.0" & Chr(9) & "0.0" & vbCrLf
                'HOLE設定
                qRetClp = qRetClp & vbCrLf
                ' The blank line written just before keeps the hole lines as the final five. Holes
                ' 1, 2 and 4 use the four-then-three tab spacing, and holes 3 and 5 use
                ' three-then-four.
                qRetClp = qRetClp & "False" & tab4 & "0.0" & Chr(9) & "0.0" & tab3 & qFMT & vbCrLf   'ホール① 左上
                qRetClp = qRetClp & "False" & tab4 & "0.0" & Chr(9) & "0.0" & tab3 & qFMT & vbCrLf   'ホール② 左中
                qRetClp = qRetClp & "False" & tab3 & "0.0" & Chr(9) & "0.0" & tab4 & qFMT & vbCrLf   'ホール③ 左下
                qRetClp = qRetClp & "False" & tab4 & "0.0" & Chr(9) & "0.0" & tab3 & qFMT & vbCrLf   'ホール④ 右上
                qRetClp = qRetClp & "False" & tab3 & "0.0" & Chr(9) & "0.0" & tab4 & qFMT & vbCrLf   'ホール⑤ 右中
        End Select
    End Sub

    '   プリント（ＣＳＶ書込み）初期化

    Public Sub ResetPrintState()
        ' The range goes back to not executed and kind 0, with start page, copy start and nPos at
        ' 1 and nEnd at 99999.
        With CurrentRange
            .IsExecuted = False
            .FlowKind = 0
            .StartPage = 1
            .nEnd = 99999
            .CopyStart = 1
            .nPos = 1
        End With
    End Sub

    '   検索情報の初期化

    Public Sub ResetSearchState()
        ' The search returns to idle with bAnd True. Every clipboard, temporary and Sql field is
        ' emptied, zeroed or set False.
        With SearchCurrent
            .Searching = False
            .bAnd = True
            .ClipboardHeader = ""
            .ClipboardCondition = ""
            .ClipboardHiddenHeader = ""
            .ClipboardHiddenCondition1 = ""
            .ClipboardHiddenCondition2 = ""
            .ClipboardHiddenNumber = ""
            .bTmpEnt = False
            .nTmpHed = 0
            .qTmpCon1 = ""
            .qTmpCon2 = ""
            .nTmpNbr = 0
            .qTmpConDsp = ""
            .Sql = ""
        End With
    End Sub

    '   選択情報の初期値

    Public Sub ResetSelectionState()
        ' Every selection field goes back to False, an empty string or zero.
        With Selection
            .Enabled = False            '選択中
            .Kind = ""                  '列キー値
            .Display = ""               '表示されている名称
            .Selected = 0               '＜キー＞選択されているフィールド
            .SelectedText = ""          '＜キー＞選択されているキー値
            .SelectionCount = 0         '＜キー＞選択レコードの数
            .Clipboard = ""             '上記の選択レコードのＩＤＺをクリップボードに入れたもの
        End With
    End Sub

    '   スケジュール情報の初期化

    Public Sub ResetScheduleState()
        ' Only the Sql text is cleared here.
        With ScheduleCurrent
            .Sql = ""
        End With
    End Sub

    '   選択情報の初期値

    Public Sub ResetSlabState()
        With PendingAction
            .Enabled = False            '選択中
            .Kind = ""                  '列キー値
            .SelectionCount = 0         '＜キー＞選択レコードの数
            ' ReDim without Preserve discards earlier entries and leaves a single slot at index 0,
            ' in step with SelectionCount 0.
            ReDim .SelectionArray(0)    '＜キー＞選択されているスパンレコード№配列
        End With
    End Sub

End Module
