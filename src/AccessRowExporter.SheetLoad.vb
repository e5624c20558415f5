' Loads records from the current group's password-protected Access database, through the Jet OLE
' DB provider, into the application's windows. LoadSheetData fills the list window's result grid
' with the TblAax rows that match the current search and schedule SQL, binds fixed grid columns to
' named fields and applies number formats. LoadClipRecord reads a key from that grid through
' qXss_Idz, loads the matching row, and spreads its stored text blocks over the entry window and
' the history grid. Both methods pick the database folder from the account kind. Both report
' failure by returning False, with the error number and text in their optional ByRef arguments.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports C1.Win.C1Ribbon
Imports C1.Win.BarCode
Imports C1.C1Zip
Imports C1.C1Preview
Imports GrapeCity.Win.Input
Partial Module AccessRowExporter

    ''' <summary>
    ''' Returns True only after the grid is bound and formatted. Any exception goes to the Catch,
    ''' which leaves the result False.
    ''' </summary>
    Private Function LoadSheetData(Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") As Boolean
        LoadSheetData = False

        Dim nCla As Integer = 0
        Dim nCol As Integer = 0
        Dim nIdx As Integer = 0
        Dim qCnn As String = ""
        Dim qMdb As String = ""
        Dim qFilMdb As String = ""
        Dim qSQL As String = ""
        Dim qSrt As String = ""
        Dim bFixCol() As Boolean = New Boolean(0) {}
        Dim nColWid() As Integer = New Integer(0) {}

        ' A zero class from the group table falls back to 1, so Headers(nCla) and GetHeaderArrays
        ' below never receive 0.
        nCla = AppHelpers.o0GrpA(AppModule.Account.nGrpNow).nCla
        If nCla = 0 Then nCla = 1

        qMdb = AppModule.GetDatabaseFileName(AppModule.Account.nGrpNow)
        ' Only the kinds evr and sky set a path. For any other kind qFilMdb stays empty, the
        ' connection string has a blank data source, and Fill fails into the Catch.
        Select Case AppModule.Account.Kind
            Case "evr" : qFilMdb = AppModule.Account.EvrFolder & qMdb
            Case "sky" : qFilMdb = AppModule.Account.SkeletonFolder & qMdb
        End Select

        ' The sort text is placed straight after ORDER BY, so it must be a non-empty column list
        ' or the query fails.
        qSrt = qZzf_SrtStr()

        qCnn = "Provider=Microsoft.JET.OLEDB.4.0;" &
                "data source=" & qFilMdb & ";" &
                "Jet OLEDB:Database Password=" & AppSettings.PasswordDatabase & ";"

        ' The search and schedule SQL fragments are joined directly after the table name and
        ' before ORDER BY. Each must therefore be empty or text that forms valid SQL in that
        ' position.
        qSQL = "SELECT * FROM TblAax" & AppModule.SearchCurrent.Sql & AppModule.ScheduleCurrent.Sql &
                " ORDER BY " & qSrt & ";"

        Try
            Dim o1Cnn As New OleDbConnection(qCnn)

            Dim o1Dst As New DataSet
            Dim o1Ada As New OleDbDataAdapter(qSQL, o1Cnn)
            ' Fill opens the closed connection itself and closes it again when done, so the later
            ' Close finds it already closed.
            o1Ada.Fill(o1Dst, "TblAax")

            Dim o1Xss As FpSpread = FormLauncher.ListWindow.ResultSpread
            o1Xss.SuspendLayout()
            With o1Xss.ActiveSheet
                ' Turning off automatic columns before setting DataSource limits the grid to the
                ' bindings below. Columns 1 to 36 hold text, 37 to 48 dates, 49 to 60 numbers, 61
                ' to 72 check fields and 73 to 76 summary fields, with 80 and 84 also bound.
                ' Column 0 and the remaining columns stay unbound.
                .AutoGenerateColumns = False
                .DataSource = o1Dst
                .BindDataColumn(1, "qStr01")
                .BindDataColumn(2, "qStr02")
                .BindDataColumn(3, "qStr03")
                .BindDataColumn(4, "qStr04")
                .BindDataColumn(5, "qStr05")
                .BindDataColumn(6, "qStr06")
                .BindDataColumn(7, "qStr07")
                .BindDataColumn(8, "qStr08")
                .BindDataColumn(9, "qStr09")
                .BindDataColumn(10, "qStr10")
                .BindDataColumn(11, "qStr11")
                .BindDataColumn(12, "qStr12")
                .BindDataColumn(13, "qStr13")
                .BindDataColumn(14, "qStr14")
                .BindDataColumn(15, "qStr15")
                .BindDataColumn(16, "qStr16")
                .BindDataColumn(17, "qStr17")
                .BindDataColumn(18, "qStr18")
                .BindDataColumn(19, "qStr19")
                .BindDataColumn(20, "qStr20")
                .BindDataColumn(21, "qStr21")
                .BindDataColumn(22, "qStr22")
                .BindDataColumn(23, "qStr23")
                .BindDataColumn(24, "qStr24")
                .BindDataColumn(25, "qStr25")
                .BindDataColumn(26, "qStr26")
                .BindDataColumn(27, "qStr27")
                .BindDataColumn(28, "qStr28")
                .BindDataColumn(29, "qStr29")
                .BindDataColumn(30, "qStr30")
                .BindDataColumn(31, "qStr31")
                .BindDataColumn(32, "qStr32")
                .BindDataColumn(33, "qStr33")
                .BindDataColumn(34, "qStr34")
                .BindDataColumn(35, "qStr35")
                .BindDataColumn(36, "qStr36")
                .BindDataColumn(37, "qDte01")
                .BindDataColumn(38, "qDte02")
                .BindDataColumn(39, "qDte03")
                .BindDataColumn(40, "qDte04")
                .BindDataColumn(41, "qDte05")
                .BindDataColumn(42, "qDte06")
                .BindDataColumn(43, "qDte07")
                .BindDataColumn(44, "qDte08")
                .BindDataColumn(45, "qDte09")
                .BindDataColumn(46, "qDte10")
                .BindDataColumn(47, "qDte11")
                .BindDataColumn(48, "qDte12")
                .BindDataColumn(49, "dNum01")
                .BindDataColumn(50, "dNum02")
                .BindDataColumn(51, "dNum03")
                .BindDataColumn(52, "dNum04")
                .BindDataColumn(53, "dNum05")
                .BindDataColumn(54, "dNum06")
                .BindDataColumn(55, "dNum07")
                .BindDataColumn(56, "dNum08")
                .BindDataColumn(57, "dNum09")
                .BindDataColumn(58, "dNum10")
                .BindDataColumn(59, "dNum11")
                .BindDataColumn(60, "dNum12")
                .BindDataColumn(61, "bChk01")
                .BindDataColumn(62, "bChk02")
                .BindDataColumn(63, "bChk03")
                .BindDataColumn(64, "bChk04")
                .BindDataColumn(65, "bChk05")
                .BindDataColumn(66, "bChk06")
                .BindDataColumn(67, "bChk07")
                .BindDataColumn(68, "bChk08")
                .BindDataColumn(69, "bChk09")
                .BindDataColumn(70, "bChk10")
                .BindDataColumn(71, "bChk11")
                .BindDataColumn(72, "bChk12")
                .BindDataColumn(73, "nAahRowS")
                .BindDataColumn(74, "nAahChkS")
                .BindDataColumn(75, "qAahDteLast")
                .BindDataColumn(76, "dAahSum")
                .BindDataColumn(80, "qUpdDte")
                .BindDataColumn(84, "qIdz")
            End With

            ' Fetches per-column widths and fixed-format flags for class nCla. The dummy arrays
            ' fill argument slots whose results this method does not read.
            Call AppModule.GetHeaderArrays(3, 45, nCla,
                            AppHelpers.b0DmyA, AppHelpers.q0DmyA, AppHelpers.b0DmyA,
                            nColWid, bFixCol)

            With FormLauncher.ListWindow
                ' Formats twelve grid columns from the header arrays: nCol 50 uses nIdx 1 and nCol
                ' 61 uses nIdx 12. Both arrays must therefore hold at least 13 entries after
                ' GetHeaderArrays.
                For nCol = 50 To 61
                    nIdx = nCol - 50 + 1
                    Call SpreadHelper.aXss_FmtNum(.ResultSpread, nCol, -1,
                                            bFixCol(nIdx), True, True, True,
                                            nColWid(nIdx), False, 0, 0, False)
                Next nCol
                ' Columns 74 and 75 use fixed settings plus the global zero-decimal option. Column
                ' 77 takes its comma flag, and the value passed in the width slot, from
                ' Headers(nCla).
                Call SpreadHelper.aXss_FmtNum(.ResultSpread, 74, -1,
                                        True, Ini.bChkDecZero, True, True,
                                        0, False, 0, 0, False)
                Call SpreadHelper.aXss_FmtNum(.ResultSpread, 75, -1,
                                        True, Ini.bChkDecZero, True, True,
                                        0, False, 0, 0, False)
                Call SpreadHelper.aXss_FmtNum(.ResultSpread, 77, -1,
                                        Headers(nCla).SummaryTotalComma, Ini.bChkDecZero, True, True,
                                        Headers(nCla).SummaryTotalKey, False, 0, 0, False)

            End With
            o1Xss.ResumeLayout()

            o1Cnn.Close()

        Catch exc As Exception
            ' In VB the caught exception also populates Err, so its number and description are
            ' what the caller receives.
            nRetErr = Err.Number
            qRetErr = Err.Description
            Exit Function
        End Try

        LoadSheetData = True
    End Function

    ''' <summary>
    ''' Fills the entry and history windows from one TblAax row found by key. Returns True only when
    ''' every step succeeds, including both database helpers.
    ''' </summary>
    Private Function LoadClipRecord(Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") As Boolean
        LoadClipRecord = False

        Dim bDirExi As Boolean = False
        Dim nAahRowS As Integer = 0
        Dim nRS As Integer = 0
        Dim nCS As Integer = 0
        Dim nRowMax As Integer = 0
        Dim qImgFil As String = ""
        Dim qMdb As String = ""
        Dim qFilMdb As String = ""
        Dim qIdz As String = ""
        Dim qSQL As String = ""
        ' Timestamped temp path built from the current date and time. The stored image is copied
        ' here before display, so the grid does not load the file from the image folder.
        Dim qFilTmp As String = AppModule.Account.qFolTmp & AppHelpers.n_Dte("now") & AppHelpers.n_Tme("now") & ".png"
        Dim o1Axs As AaxStr = Nothing

        qMdb = AppModule.GetDatabaseFileName(AppModule.Account.nGrpNow)
        Select Case AppModule.Account.Kind
            Case "evr" : qFilMdb = AppModule.Account.EvrFolder & qMdb
            Case "sky" : qFilMdb = AppModule.Account.SkeletonFolder & qMdb
        End Select

        ' The key is echoed to the main window's status label before the query runs.
        qIdz = SpreadHelper.qXss_Idz(FormLauncher.ListWindow.ResultSpread, 0, 0)
        FormLauncher.MainWindow.StatusIdLabel.Text = qIdz

        ' OleDb binds ? placeholders by position, so the name given to AddWithValue below plays no
        ' part in matching; only its order counts.
        qSQL = "SELECT * FROM TblAax WHERE [qIdz]=?;"

        Dim o1Cnn As New OleDbConnection
        Dim o1Cmd As New OleDbCommand
        Dim o1Rds As OleDbDataReader = Nothing
        Try

            'データベースを開く
            If AccessDatabase.bMdb_Open(o1Cnn, qFilMdb, AppSettings.PasswordDatabase, nRetErr, qRetErr) = False Then
                ' A failed open returns False, leaving the error details the helper wrote into
                ' nRetErr and qRetErr.
                Exit Function
            End If

            With o1Cmd
                .Connection = o1Cnn
                .CommandText = qSQL
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("qIdz", qIdz)

                o1Rds = .ExecuteReader
                ' Only the first matching row is read. When none matches, no field is assigned and
                ' the windows below are filled from o1Axs as initialised.
                If o1Rds.Read Then
                    '読取り値取得
                    o1Axs.Name = CStr(o1Rds.Item("qMyn")).TrimEnd
                    ' CStr on a DBNull value throws, as do CInt and CDbl, so any null field aborts
                    ' the whole load through the Catch. TrimEnd removes trailing padding from
                    ' stored text.
                    o1Axs.qClpStr = CStr(o1Rds.Item("qClpStr")).TrimEnd
                    o1Axs.ClipDate = CStr(o1Rds.Item("qClpDte")).TrimEnd
                    o1Axs.ClipAmount = CStr(o1Rds.Item("qClpNum")).TrimEnd
                    o1Axs.ClipFlag = CStr(o1Rds.Item("qClpChk")).TrimEnd
                    o1Axs.ClipOwner1 = CStr(o1Rds.Item("qClpObo1")).TrimEnd
                    o1Axs.ClipOwner2 = CStr(o1Rds.Item("qClpObo2")).TrimEnd
                    o1Axs.nXpdRowS = CInt(o1Rds.Item("nXpdRowS"))
                    o1Axs.qClpXpdStr = CStr(o1Rds.Item("qClpXpdStr")).TrimEnd
                    o1Axs.ClipExpandDate = CStr(o1Rds.Item("qClpXpdDte")).TrimEnd
                    o1Axs.ClipExpandAmount = CStr(o1Rds.Item("qClpXpdNum")).TrimEnd
                    o1Axs.ClipExpandFlag = CStr(o1Rds.Item("qClpXpdChk")).TrimEnd
                    o1Axs.qClpImg = CStr(o1Rds.Item("qClpImg")).TrimEnd
                    o1Axs.nAahRowS = CInt(o1Rds.Item("nAahRowS"))
                    o1Axs.SummaryFlagCount = CInt(o1Rds.Item("nAahChkS"))
                    o1Axs.nAahDteLast = CInt(o1Rds.Item("nAahDteLast"))
                    o1Axs.qAahDteLast = CStr(o1Rds.Item("qAahDteLast")).TrimEnd
                    o1Axs.dAahSum = CDbl(o1Rds.Item("dAahSum"))
                    o1Axs.ClipSummaryFlag = CStr(o1Rds.Item("qClpAahChk")).TrimEnd
                    o1Axs.ClipSummaryDate = CStr(o1Rds.Item("qClpAahDte")).TrimEnd
                    o1Axs.qClpAahStr1 = CStr(o1Rds.Item("qClpAahStr1")).TrimEnd
                    o1Axs.qClpAahStr2 = CStr(o1Rds.Item("qClpAahStr2")).TrimEnd
                    o1Axs.qClpAahStr3 = CStr(o1Rds.Item("qClpAahStr3")).TrimEnd
                    o1Axs.qClpAahStr4 = CStr(o1Rds.Item("qClpAahStr4")).TrimEnd
                    o1Axs.ClipSummaryAmount = CStr(o1Rds.Item("qClpAahNum")).TrimEnd
                    o1Axs.ClipSummaryTotal = CStr(o1Rds.Item("qClpAahSum")).TrimEnd
                    o1Axs.UpdateDateText = CStr(o1Rds.Item("qUpdDte")).TrimEnd
                End If
                o1Rds.Close()
                ' Disposes the command once its reader is closed; the connection is closed
                ' separately through the helper.
                .Dispose()
            End With
            'データベースを閉じる
            If AccessDatabase.bMdb_Close(o1Cnn, nRetErr, qRetErr) = False Then
                Exit Function
            End If

            With FormLauncher.EntryWindow
                .MainSpread.SuspendLayout()
                ' Read as column, row, column, row, like the history calls below, column 2 rows 1
                ' to 36 receive the text block. Column 8 is split into three 12-row blocks for
                ' dates, amounts and flags.
                Call SpreadHelper.aXss_SetClpFst(.MainSpread, 2, 1, 2, 36, o1Axs.qClpStr, False, True)
                Call SpreadHelper.aXss_SetClp(.MainSpread, 8, 1, 8, 12, o1Axs.ClipDate, False, True)
                Call SpreadHelper.aXss_SetClp(.MainSpread, 8, 13, 8, 24, o1Axs.ClipAmount, False, True)
                Call SpreadHelper.aXss_SetClp(.MainSpread, 8, 25, 8, 36, o1Axs.ClipFlag, False, True)
                .MainSpread.ResumeLayout()

                ' The image name is the key plus _00.png. When the file exists and copies to the
                ' temp path, the copy is shown; otherwise the first ActionSpread cell is cleared,
                ' so an earlier picture does not stay visible.
                qImgFil = AppModule.Account.qFolImg & qIdz & "_00" & ".png"
                If AppHelpers.b_Dir1(qImgFil, bDirExi, 0, "") Then
                    If bDirExi Then
                        If AppHelpers.b_FilCpy(True, qImgFil, qFilTmp, 0, "") Then
                            Call SpreadHelper.aXss_SetImgFil(.ActionSpread, 1, 1, qFilTmp, 2)
                        Else
                            bDirExi = False
                        End If
                    End If
                End If
                If bDirExi = False Then .ActionSpread.ActiveSheet.SetValue(0, 0, Nothing)

                .TxtMyn1.Text = o1Axs.Name
                .TxtObo1.Text = o1Axs.ClipOwner1
                .TxtObo2.Text = o1Axs.ClipOwner2
                .XpdRowS.Text = o1Axs.nXpdRowS.ToString
                .ExtTextBox.Text = o1Axs.qClpXpdStr
                .ExtDateBox.Text = o1Axs.ClipExpandDate
                .ExtNumberBox.Text = o1Axs.ClipExpandAmount
                .ExtCheckBox.Text = o1Axs.ClipExpandFlag

                ' The age calculation runs only when its feature flag is on, after the entry
                ' fields are filled.
                If AppModule.FeatureFlags.bAgeYearS Then Call AppModule.aZzc_AgeYearS()

                Call SpreadHelper.aXss_SetTxt(.ActionSpread, 1, 14, "更新日： " & o1Axs.UpdateDateText)
            End With
            With FormLauncher.HistoryWindow

                .XssAah1.SuspendLayout()

                ' Saves the current cell and clears every row by setting the count to 0. It then
                ' restores the row count to o1Max.nAahRowS and moves back to the saved cell.
                Call SpreadHelper.aXss_CelNow(.XssAah1, nRS, nCS)
                With .XssAah1.ActiveSheet
                    .RowCount = 0
                    .RowCount = AppModule.o1Max.nAahRowS
                End With
                Call SpreadHelper.aXss_CelMve(.XssAah1, nRS, nCS, True, False, False)
                ' The record's own row count bounds each of the eight columns filled below. Rows
                ' from nAahRowS+1 up to the row count stay empty after the clear above.
                nAahRowS = o1Axs.nAahRowS
                Call SpreadHelper.aXss_SetClp(.XssAah1, 1, 1, 1, nAahRowS, o1Axs.ClipSummaryFlag, False, True)
                Call SpreadHelper.aXss_SetClp(.XssAah1, 2, 1, 2, nAahRowS, o1Axs.ClipSummaryDate, False, True)
                Call SpreadHelper.aXss_SetClp(.XssAah1, 3, 1, 3, nAahRowS, o1Axs.qClpAahStr1, False, True)
                Call SpreadHelper.aXss_SetClp(.XssAah1, 4, 1, 4, nAahRowS, o1Axs.qClpAahStr2, False, True)
                Call SpreadHelper.aXss_SetClp(.XssAah1, 5, 1, 5, nAahRowS, o1Axs.qClpAahStr3, False, True)
                Call SpreadHelper.aXss_SetClp(.XssAah1, 6, 1, 6, nAahRowS, o1Axs.qClpAahStr4, False, True)
                Call SpreadHelper.aXss_SetClp(.XssAah1, 7, 1, 7, nAahRowS, o1Axs.ClipSummaryAmount, False, True)
                Call SpreadHelper.aXss_SetClp(.XssAah1, 8, 1, 8, nAahRowS, o1Axs.ClipSummaryTotal, False, True)

                Call SpreadHelper.aXss_CelLok(.XssAah1, 8, -1, Nothing)
                Call AppModule.UpdateHeaderCheck(0)
                ' Captures column 2 over all o1Max.nAahRowS rows after the lock and header update,
                ' so it holds the dates as loaded from the record.
                AppSettings.ClipAahDateChanged = SpreadHelper.qXss_GetClp(.XssAah1, 2, 1, 2, AppModule.o1Max.nAahRowS, False)

                '最終行の次へ移動
                nRowMax = AppModule.nZzc_AahExiRowS()
                If nRowMax < AppModule.o1Max.nAahRowS Then
                    nRowMax = nRowMax + 1
                End If
                Call SpreadHelper.aXss_CelMve(.XssAah1, 1, nRowMax, False, False, False)

                ' The sum is recalculated only after all eight columns are filled.
                Call AppModule.aZzc_AahSum()

                .XssAah1.ResumeLayout()

            End With

        Catch exc As Exception
            ' The reader and connection are closed here because the normal Close calls in the Try
            ' may have been skipped.
            nRetErr = Err.Number
            qRetErr = Err.Description
            If o1Rds IsNot Nothing Then o1Rds.Close()
            o1Cnn.Close()
            Exit Function
        End Try

        LoadClipRecord = True
    End Function

End Module
