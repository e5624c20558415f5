' Converts customer data from version-4 or version-5 Access files in a chosen folder into the
' program's current database files and settings. RunConversion first downloads the current
' databases for "sky" accounts. It then hands off to aZzv_Cnv4 or aZzv_Cnv5, which run class,
' group, header and master steps on the shared source file and a row step on each group file.
' Every step adds to success, failure or partial-error counters passed ByRef. Rows are read into
' string arrays, turned into an INSERT by qZzv_SetSqlAax and written with increasing ids. The
' collected group data then goes back into AppHelpers.o0GrpA and is saved or uploaded.
Imports System.Data.OleDb
''' <summary>
''' Holds only constants. Every counter and result array moves between methods as ByRef parameters,
''' and the shared state read or written lives in AppModule, AppHelpers and AccessRowExporter.
''' </summary>
Module DataConverter
    Private Const z2Idu As String = "000000000001"
    ''' <summary>
    ''' Written as the Id of every header record built by both header steps; the version-5 TblIni
    ''' and TblHed queries filter on the same literal.
    ''' </summary>
    Private Const z2Idz As String = "1000000000000000"

    ''' <summary>
    ''' Password for every open of a version-4 source file; the destination files open with
    ''' AppSettings.PasswordDatabase instead.
    ''' </summary>
    Private Const z2PwdMdb4 As String = "<MDB4_PASSWORD>"
    ''' <summary>
    ''' Password for every open of a version-5 source database; the .msx master files are read as
    ''' text and do not use it.
    ''' </summary>
    Private Const z2PwdMdb5 As String = "<MDB5_PASSWORD>"
    ''' <summary>
    ''' Suffix of the version-5 master files that bZzv_Cnv5Mas lists in the source folder; each
    ''' listed file becomes one master record.
    ''' </summary>
    Private Const z2ExtMsx As String = ".msx"


    ''' <summary>
    ''' Runs one whole conversion from the old data in qFol, with nVer choosing the version-4 or
    ''' version-5 reader; oStaStr and oStaLbl only carry progress text. Any other nVer skips every
    ''' conversion step, but the group copy, the save or upload and the summary dialog still run
    ''' with the zeroed arrays. A failed download or a declined retry ends the Sub with no summary.
    ''' </summary>
    Public Sub RunConversion(ByRef oStaStr As ToolStrip,
          ByRef oStaLbl As ToolStripStatusLabel, ByVal nVer As Integer, ByVal qFol As String)
        ' Step counters shared with the version pipelines. O counts steps that returned True, X
        ' counts steps that returned False plus failed uploads, and V counts single rows or
        ' masters that could not be read or written.
        Dim nCnvCntO As Integer = 0
        Dim nCnvCntX As Integer = 0
        Dim nCnvCntV As Integer = 0
        ' Passed ByRef with qCshStr into every download, copy, upload and save helper below and
        ' handed to the retry dialog, so whichever helper ran last decides what that dialog
        ' receives.
        Dim nDwlCntO As Integer = 0
        ' Receives the row count that ProcessDataFile reports for a group after its upload; that
        ' count then replaces the group's file count.
        Dim nRowAahU As Integer = 0
        Dim nCnt As Integer = 0
        Dim qGrpTxt As String = ""
        Dim qCshStr As String = ""
        Dim qFilKob As String = ""
        ' Indexed by group number from 1 to GroupLimit, with one spare slot; element 0 stays
        ' unused. nClaA gets each group's class number, aGrpA the rows inserted into it and qGrpA
        ' its name.
        Dim nClaA(AppModule.o1Max.GroupLimit + 1) As Integer
        Dim aGrpA(AppModule.o1Max.GroupLimit + 1) As Integer
        Dim qGrpA(AppModule.o1Max.GroupLimit + 1) As String
        ' For "sky" the row steps write into qFolTmp, so every database from index 0 to GroupLimit
        ' is downloaded there first. The first failed download leaves the Sub before any
        ' conversion, with no message and no counts.
        Select Case AppModule.Account.Kind
            Case "sky"
                ' The account's ServerInfos entry supplies the FTP data path, login and password;
                ' the remote folder is that path plus SkyAppName and a slash, the same folder the
                ' uploads below use.
                With SkyManager.ServerInfos(AppModule.Account.SkyNumber)
                    For nCnt = 0 To AppModule.o1Max.GroupLimit
                        qFilKob = AppModule.GetDatabaseFileName(nCnt)
                        If (Not SkyManager.DownloadFile(String.Concat(.qFtpDat, AppModule.Account.SkyAppName, "/"), .FtpLogin, .FtpPassword, AppModule.Account.qFolTmp, qFilKob, nDwlCntO, qCshStr)) Then
                            Exit Sub
                        End If
                    Next
                End With
        End Select
        ' Each pipeline fills the three group arrays and all three counters passed to it.
        Select Case nVer
            Case 5
                aZzv_Cnv5(oStaStr, oStaLbl, qFol, nCnvCntO, nCnvCntX, nCnvCntV, aGrpA, nClaA, qGrpA)
            Case 4
                aZzv_Cnv4(oStaStr, oStaLbl, qFol, nCnvCntO, nCnvCntX, nCnvCntV, aGrpA, nClaA, qGrpA)
        End Select
        ' Status text for the final stage, which covers the group copy, the save or upload and the
        ' summary.
        oStaLbl.Text = "　最後のコンバージョン実行中です・・・"
        oStaStr.Refresh()
        ' The class number and group name collected by the group step are written into o0GrpA
        ' here, and each group's file count grows by the rows converted into it. The "evr" group
        ' file and the "sky" upload below both come after this copy.
        For nCnt = 1 To AppModule.o1Max.GroupLimit
            ' For "sky", the file count set here is replaced later by ProcessDataFile for each
            ' group whose copy and upload succeed.
            With AppHelpers.o0GrpA(nCnt)
                .nCla = nClaA(nCnt)
                .qGrp = qGrpA(nCnt)
                .nFilS = .nFilS + aGrpA(nCnt)
            End With
        Next
        Select Case AppModule.Account.Kind
            Case "evr"
                ' The class list is saved first and its result goes into b0Dmy, so a failed save
                ' does not stop the group file from being written.
                AppHelpers.b0Dmy = AppHelpers.b_ClaSve(String.Concat(AppModule.Account.EvrFolder, "kob6x.cla"), nDwlCntO, qCshStr)
                ' Builds one line per group over a fixed range of 1 to 999, independent of
                ' GroupLimit, so o0GrpA must have at least 1000 elements. Each line holds nCla,
                ' qCla, qGrp and nFilS, each followed by a tab, and ends with CRLF. A group with
                ' class 2, qCla "A", name "East" and 15 files gives 2, A, East and 15, each ended
                ' by a tab.
                For nCnt = 1 To 999
                    With AppHelpers.o0GrpA(nCnt)
                        qGrpTxt = String.Concat(qGrpTxt, _
                            .nCla.ToString & vbTab & _
                            .qCla & vbTab & _
                            .qGrp & vbTab & _
                            .nFilS.ToString & vbTab, vbCrLf)
                    End With
                Next
' The group file write retries with the same text for as long as the user asks for it. Declining
' in b_ErrRetry leaves the Sub before the summary dialog.
RetryGrp:
                If (Not AppHelpers.b_FilDioO(String.Concat(AppModule.Account.EvrFolder, "kob6x.grp"), qGrpTxt, nDwlCntO, qCshStr)) Then
                    If (Not MessageDialog.b_ErrRetry(nDwlCntO, "データエラー", qCshStr)) Then
                        Exit Sub
                    Else
                        GoTo RetryGrp
                    End If
                End If
            ' For "sky", each downloaded database is copied from qFolTmp to SkeletonFolder and uploaded
            ' from there. Every failed copy or upload adds one failure, so the failure count can
            ' exceed the number of conversion steps.
            Case "sky"
                With SkyManager.ServerInfos(AppModule.Account.SkyNumber)
                    ' A failed class-list upload adds one to the failure count but does not stop
                    ' the group uploads.
                    If (Not SkyManager.UploadClassList(String.Concat(.qFtpDat, AppModule.Account.SkyAppName, "/"), .FtpLogin, .FtpPassword, AppModule.Account.SkeletonFolder, "kob6x.cla", nDwlCntO, qCshStr)) Then
                        nCnvCntX = nCnvCntX + 1
                    End If
                    ' Each database, including index 0, is copied from qFolTmp into SkeletonFolder
                    ' and uploaded from there. A failed copy or upload adds one failure, and the
                    ' loop moves on to the next file.
                    For nCnt = 0 To AppModule.o1Max.GroupLimit
                        qFilKob = AppModule.GetDatabaseFileName(nCnt)
                        If (AppHelpers.b_FilCpy(True, String.Concat(AppModule.Account.qFolTmp, qFilKob), String.Concat(AppModule.Account.SkeletonFolder, qFilKob), nDwlCntO, qCshStr)) Then
                            If (SkyManager.UploadFile(False, AppModule.Account.SkyNumber, String.Concat(.qFtpDat, AppModule.Account.SkyAppName, "/"), .FtpLogin, .FtpPassword, qFilKob, AppModule.Account.SkeletonFolder, String.Concat(AppModule.Account.SkeletonFolder, qFilKob), 0, "", nDwlCntO, qCshStr)) Then
                                If (nCnt >= 1) Then
                                    ' Only for group files: the row count ProcessDataFile returns
                                    ' for "aas" replaces the file count. If it returns False, the
                                    ' summed count from the copy loop above stays.
                                    If (AccessRowExporter.ProcessDataFile("aas", nCnt, AppHelpers.n0DmyA, nRowAahU, "")) Then
                                        AppHelpers.o0GrpA(nCnt).nFilS = nRowAahU
                                    End If
                                End If
                            Else
                                nCnvCntX = nCnvCntX + 1
                            End If
                        Else
                            nCnvCntX = nCnvCntX + 1
                        End If
                    Next
                    ' The group list upload runs last, after all file counts are final; its
                    ' failure also counts as one failed step.
                    If (Not SkyManager.UploadGroupList(String.Concat(.qFtpDat, AppModule.Account.SkyAppName, "/"), .FtpLogin, .FtpPassword, AppModule.Account.SkeletonFolder, "kob6x.grp", 0, New AppHelpers.GrpStr, nDwlCntO, qCshStr)) Then
                        nCnvCntX = nCnvCntX + 1
                    End If
                End With
        End Select
        ' O and X print as plain integers. V uses a pattern that adds thousands separators and
        ' still prints a single 0, so 12345 shows as 12,345 and zero as 0. The closing lines ask
        ' the user to check items and masters.
        AppHelpers.q0Msg = "コンバージョンを完了しました。" & vbCrLf & vbCrLf & _
            "　○ コンバージョン成功数： " & nCnvCntO.ToString & vbCrLf & _
            "　× コンバージョン失敗数： " & nCnvCntX.ToString & vbCrLf & _
            "　△ 一部エラー数： " & Format(nCnvCntV, "###,###,###,###,##0") & vbCrLf & vbCrLf & _
            "コンバージョンは、バージョン間で整合性のとれる範囲で実行しました。" & vbCrLf & vbCrLf & vbCrLf & _
            "なお できる限りデータ有効化のため、強制変更部分もございますので、念のため 特に下記内容をご確認の程お願い申しあげます。" & vbCrLf & vbCrLf & _
            "・項目" & vbCrLf & _
            "・マスター"
        AppHelpers.q0Ttl = "■ コンバージョン ■"
        ' The dialog's return value goes into n0Dmy; the Sub ends once the dialog closes.
        AppHelpers.n0Dmy = MessageDialog.n_MsgBox(1, AppHelpers.q0Msg, AppHelpers.q0Ttl, 0, True)
    End Sub

    ''' <summary>
    ''' Version-4 pipeline. The class, group, header and master steps all read the shared
    ''' kob40x00.mdb, and then each group file that is found is converted row by row. Each step adds
    ''' one to the success or the failure counter, and a failing step never stops the next one.
    ''' </summary>
    Private Sub aZzv_Cnv4(ByRef oStaStr As ToolStrip,
            ByRef oStaLbl As ToolStripStatusLabel, qFol As String,
            ByRef nRetCntO As Integer, ByRef nRetCntX As Integer, ByRef nRetCntV As Integer,
            ByRef nRetGrpA() As Integer, ByRef nRetClaA() As Integer, ByRef qRetGrpA() As String)

        Dim bDir As Boolean = False
        Dim nGrp As Integer = 0
        Dim qGrp As String = ""
        Dim qNumU As String = ""
        Dim qFilSrc As String = ""

        qFilSrc = AppHelpers.q_AddYen(qFol) & "kob40x00.mdb"

        If (bZzv_Cnv4Cla(oStaStr, oStaLbl, qFilSrc)) Then
            nRetCntO = nRetCntO + 1
        Else
            nRetCntX = nRetCntX + 1
        End If
        ' The group step fills nRetClaA and qRetGrpA. RunConversion later copies both into o0GrpA
        ' whatever this step returns.
        If (bZzv_Cnv4Grp(oStaStr, oStaLbl, qFilSrc, nRetClaA, qRetGrpA)) Then
            nRetCntO = nRetCntO + 1
        Else
            nRetCntX = nRetCntX + 1
        End If
        If (bZzv_Cnv4Hed(oStaStr, oStaLbl, qFilSrc)) Then
            nRetCntO = nRetCntO + 1
        Else
            nRetCntX = nRetCntX + 1
        End If
        ' Masters that fail one by one raise nRetCntV, not the failure counter; only an error
        ' reading the master table makes this step count as failed.
        If (bZzv_Cnv4Mas(oStaStr, oStaLbl, qFilSrc, nRetCntV)) Then
            nRetCntO = nRetCntO + 1
        Else
            nRetCntX = nRetCntX + 1
        End If

        For nGrp = 1 To AppModule.o1Max.GroupLimit
            ' Pads the group number with zeros and keeps two characters through q_StrRit, so group
            ' 7 maps to kob40x07.mdb, the same pattern as the fixed kob40x00.mdb above.
            qGrp = AppHelpers.q_StrRit("00" & nGrp.ToString, 2, 0)
            qFilSrc = AppHelpers.q_AddYen(qFol) & "kob40x" & qGrp & ".mdb"
            ' A group file that b_Dir1 does not report through bDir is skipped silently and adds
            ' to neither counter.
            If (AppHelpers.b_Dir1(qFilSrc, bDir, 0, "")) Then
                If (bDir) Then
                    oStaLbl.Text = "　顧客グループ" & nGrp.ToString & " のコンバージョン実行中です・・・"
                    oStaStr.Refresh()
                    ' nRetGrpA(nGrp) is passed ByRef, so the rows inserted for this group add
                    ' straight into RunConversion's aGrpA slot.
                    If (bZzv_Cnv4Aax(nGrp, qFilSrc, nRetCntV, nRetGrpA(nGrp))) Then
                        nRetCntO = nRetCntO + 1
                    Else
                        nRetCntX = nRetCntX + 1
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Version-5 pipeline, parallel to aZzv_Cnv4 but with three-digit file numbers and the
    ''' version-5 password. The master step gets the folder rather than kob5x000.mdb, because
    ''' version-5 masters come from separate .msx files.
    ''' </summary>
    Private Sub aZzv_Cnv5(ByRef oStaStr As ToolStrip,
        ByRef oStaLbl As ToolStripStatusLabel, qFol As String,
        ByRef nRetCntO As Integer, ByRef nRetCntX As Integer, ByRef nRetCntV As Integer,
        ByRef nRetGrpA() As Integer, ByRef nRetClaA() As Integer, ByRef qRetGrpA() As String)

        Dim bDir As Boolean = False
        Dim nGrp As Integer = 0
        Dim qGrp As String = ""
        Dim qFilSrc As String = ""

        qFilSrc = AppHelpers.q_AddYen(qFol) & "kob5x000.mdb"

        If (bZzv_Cnv5Cla(oStaStr, oStaLbl, qFilSrc)) Then
            nRetCntO = nRetCntO + 1
        Else
            nRetCntX = nRetCntX + 1
        End If
        If (bZzv_Cnv5Grp(oStaStr, oStaLbl, qFilSrc, nRetClaA, qRetGrpA)) Then
            nRetCntO = nRetCntO + 1
        Else
            nRetCntX = nRetCntX + 1
        End If
        If (bZzv_Cnv5Hed(oStaStr, oStaLbl, qFilSrc)) Then
            nRetCntO = nRetCntO + 1
        Else
            nRetCntX = nRetCntX + 1
        End If
        If (bZzv_Cnv5Mas(oStaStr, oStaLbl, qFol, nRetCntV)) Then
            nRetCntO = nRetCntO + 1
        Else
            nRetCntX = nRetCntX + 1
        End If
        For nGrp = 1 To AppModule.o1Max.GroupLimit
            ' Keeps three characters through q_StrRit, as the two-character form does in the
            ' version-4 loop, so group 12 becomes 00012, then 012, giving kob5x012.mdb.
            qGrp = AppHelpers.q_StrRit("000" & nGrp.ToString, 3, 0)
            qFilSrc = AppHelpers.q_AddYen(qFol) & "kob5x" & qGrp & ".mdb"
            If (AppHelpers.b_Dir1(qFilSrc, bDir, 0, "")) Then
                If (bDir) Then
                    oStaLbl.Text = "　顧客グループ" & nGrp.ToString & " のコンバージョン実行中です・・・"
                    oStaStr.Refresh()
                    If (bZzv_Cnv5Aax(nGrp, qFilSrc, nRetCntV, nRetGrpA(nGrp))) Then
                        nRetCntO = nRetCntO + 1
                    Else
                        nRetCntX = nRetCntX + 1
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends every TblCst row of one version-4 group file to TblAax in the matching current
    ''' database, found in EvrFolder for "evr" and in qFolTmp for "sky". It returns True once the
    ''' loop has run, even if single rows failed, because those only raise nRetCntV; nRetGrpS grows
    ''' by one for each row actually inserted. An open failure or any exception outside the per-row
    ''' helpers returns False.
    ''' </summary>
    Private Function bZzv_Cnv4Aax(nGrp As Integer, qOldFil As String,
            ByRef nRetCntV As Integer, ByRef nRetGrpS As Integer) As Boolean
        Dim bRet As Boolean = False
        Dim nRow As Integer = 0

        Dim nAhrDte As Decimal = 0
        Dim qIdzLast As String = ""

        Dim qNewFil As String = ""
        Dim qSQL As String = ""
        Dim qTbl As String = "TblCst"

        Dim qStr() As String
        Dim qDte() As String
        Dim qNum() As String
        Dim qChk() As String
        Dim qAah() As String
        Dim qXpd() As String
        Dim qInf() As String

        ' Any account kind other than "evr" or "sky" leaves qNewFil empty.
        Select Case AppModule.Account.Kind
            Case "evr"
                qNewFil = AppModule.Account.EvrFolder & AppModule.GetDatabaseFileName(nGrp)
            Case "sky"
                qNewFil = AppModule.Account.qFolTmp & AppModule.GetDatabaseFileName(nGrp)
        End Select
        Try
            ' Version-4 customer rows are read in qIdu order, so converted rows receive their new
            ' ids in that order.
            qSQL = "SELECT * FROM " & qTbl & " ORDER BY [qIdu];"
            Dim oConOld As OleDbConnection = New OleDbConnection
            Dim oConNew As OleDbConnection = New OleDbConnection
            Dim oCmdOld As OleDbCommand = New OleDbCommand
            Dim oCmdNew As OleDbCommand = New OleDbCommand
            Dim oRdr As OleDbDataReader = Nothing
            With oConOld
                If (Not AccessDatabase.bMdb_Open(oConOld, qOldFil, z2PwdMdb4, 0, "")) Then
                    GoTo Finish
                End If
                If (Not AccessDatabase.bMdb_Open(oConNew, qNewFil, AppSettings.PasswordDatabase, 0, "")) Then
                    GoTo Finish
                End If
                ' bMdb_Idz fills qIdzLast from TblAax's [qIdz] column, and j_Cchg turns it into a
                ' number that is raised by one before each insert. If that value converts to 41,
                ' the converted rows get 42, 43 and so on.
                If (Not AccessDatabase.bMdb_Idz(oConNew, "TblAax", "[qIdz]", qIdzLast, 0, "")) Then
                    GoTo Finish
                End If
                nAhrDte = AppHelpers.j_Cchg(qIdzLast)
                With oCmdNew
                    .Connection = oConNew
                    .CommandType = CommandType.Text
                    ' nRow starts at the number of rows already in TblAax, so the nAasRowS cap
                    ' covers existing plus converted rows. With 990 existing rows and a cap of
                    ' 1000, ten old rows are converted and the eleventh read ends the loop. A row
                    ' that fails to read or insert still uses up a place.
                    .CommandText = "SELECT COUNT([qIdz]) FROM TblAax"
                    nRow = AppHelpers.n_Cchg(.ExecuteScalar.ToString)
                End With
                With oCmdOld
                    .Connection = oConOld
                    .CommandType = CommandType.Text
                    .CommandText = qSQL
                    oRdr = .ExecuteReader
                    With oRdr
                        While (.Read)
                            nRow = nRow + 1
                            If (nRow > AppModule.o1Max.nAasRowS) Then
                                Exit While
                            End If
                            ' Fresh arrays for every row, so nothing from the previous row carries
                            ' over; slots the reader leaves unset stay Nothing and enter the SQL
                            ' as empty text. The upper bounds cover every index qZzv_SetSqlAax
                            ' reads.
                            ReDim qStr(38)
                            ReDim qDte(27)
                            ReDim qNum(14)
                            ReDim qChk(14)
                            ReDim qAah(20)
                            ReDim qXpd(6)
                            ReDim qInf(16)
                            ' The id advances only for rows that were read successfully, and it
                            ' advances before the insert, so a row whose insert fails still uses
                            ' up its id.
                            If (bZzv_Cnv4AaxOld(oRdr, qStr, qDte, qNum, qChk, qAah, qXpd, qInf, nRetCntV)) Then
                                nAhrDte = nAhrDte + 1
                                If (bZzv_CnvAaxNew(oConNew, oCmdNew, nAhrDte.ToString, qStr, qDte, qNum, qChk, qAah, qXpd, qInf, nRetCntV)) Then
                                    nRetGrpS = nRetGrpS + 1
                                End If
                            End If
                        End While
                    End With
                    ' oConNew is disposed here and then passed to bMdb_Close below. Both close
                    ' results go into b0Dmy and never affect the return value.
                    oRdr.Close()
                    .Dispose()
                    oConNew.Dispose()
                End With
                AppHelpers.b0Dmy = AccessDatabase.bMdb_Close(oConOld, 0, "")
                AppHelpers.b0Dmy = AccessDatabase.bMdb_Close(oConNew, 0, "")
            End With
        Catch ex As Exception
            GoTo Finish
        End Try
        bRet = True
Finish:
        Return (bRet)
    End Function
    ''' <summary>
    ''' Copies the current version-4 row into the array layout that qZzv_SetSqlAax reads, building
    ''' the clip columns the old table lacks by joining single fields with CRLF. A missing column or
    ''' a DBNull value makes CStr throw; the row then counts once in nRetCntV and returns False, so
    ''' the caller skips it.
    ''' </summary>
    Private Function bZzv_Cnv4AaxOld(oRdr As OleDbDataReader,
            ByRef qRetStrA() As String, ByRef qRetDteA() As String,
            ByRef qRetNumA() As String, ByRef qRetChkA() As String,
            ByRef qRetAahA() As String, ByRef qRetXpdA() As String, ByRef qRetInfA() As String,
            ByRef nRetCntV As Integer) As Boolean

        Dim bRet As Boolean = False
        Dim nRow As Integer = 0
        Dim nCnt As Integer = 0
        Dim nPrT As Integer = 0
        Dim nPrV As Integer = 0
        Dim nPrU As Double = 0
        Dim qTmpA() As String = New String() {""}

        Try
            qRetStrA(1) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr01"))).TrimEnd
            qRetStrA(2) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr02"))).TrimEnd
            qRetStrA(3) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr03"))).TrimEnd
            qRetStrA(4) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr04"))).TrimEnd
            qRetStrA(5) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr05"))).TrimEnd
            qRetStrA(6) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr06"))).TrimEnd
            qRetStrA(7) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr07"))).TrimEnd
            qRetStrA(8) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr08"))).TrimEnd
            qRetStrA(9) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr09"))).TrimEnd
            qRetStrA(10) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr10"))).TrimEnd
            qRetStrA(11) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr11"))).TrimEnd
            qRetStrA(12) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr12"))).TrimEnd
            qRetStrA(13) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr13"))).TrimEnd
            qRetStrA(14) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr14"))).TrimEnd
            qRetStrA(15) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr15"))).TrimEnd
            qRetStrA(16) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr16"))).TrimEnd
            qRetStrA(17) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr17"))).TrimEnd
            qRetStrA(18) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr18"))).TrimEnd
            qRetStrA(19) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr19"))).TrimEnd
            qRetStrA(20) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr20"))).TrimEnd
            qRetStrA(21) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr21"))).TrimEnd
            qRetStrA(22) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr22"))).TrimEnd
            qRetStrA(23) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr23"))).TrimEnd
            qRetStrA(24) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr24"))).TrimEnd
            qRetStrA(25) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr25"))).TrimEnd
            qRetStrA(26) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr26"))).TrimEnd
            qRetStrA(27) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr27"))).TrimEnd
            qRetStrA(28) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr28"))).TrimEnd
            qRetStrA(29) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr29"))).TrimEnd
            qRetStrA(30) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr30"))).TrimEnd
            qRetStrA(31) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr31"))).TrimEnd
            qRetStrA(32) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr32"))).TrimEnd
            qRetStrA(33) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr33"))).TrimEnd
            qRetStrA(34) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr34"))).TrimEnd
            qRetStrA(35) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr35"))).TrimEnd
            qRetStrA(36) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr36"))).TrimEnd
            ' Index 37 joins all 36 strings with a CRLF after each, so it always holds 36 lines
            ' even when most are empty.
            qRetStrA(37) = ""
            For nCnt = 1 To 36
                qRetStrA(37) += qRetStrA(nCnt) & vbCrLf
            Next

            qRetDteA(1) = CStr(oRdr("lDte01"))
            qRetDteA(2) = CStr(oRdr("lDte02"))
            qRetDteA(3) = CStr(oRdr("lDte03"))
            qRetDteA(4) = CStr(oRdr("lDte04"))
            qRetDteA(5) = CStr(oRdr("lDte05"))
            qRetDteA(6) = CStr(oRdr("lDte06"))
            qRetDteA(7) = CStr(oRdr("lDte07"))
            qRetDteA(8) = CStr(oRdr("lDte08"))
            qRetDteA(9) = CStr(oRdr("lDte09"))
            qRetDteA(10) = CStr(oRdr("lDte10"))
            qRetDteA(11) = CStr(oRdr("lDte11"))
            qRetDteA(12) = CStr(oRdr("lDte12"))
            ' Indexes 13 to 24 hold the twelve raw date numbers formatted through q_Dte with style
            ' 11, and index 25 joins those twelve. Index 26 stays empty and later fills qClpEra.
            qRetDteA(13) = AppHelpers.q_Dte(AppHelpers.n_Cchg(qRetDteA(1)), False, 11)
            qRetDteA(14) = AppHelpers.q_Dte(AppHelpers.n_Cchg(qRetDteA(2)), False, 11)
            qRetDteA(15) = AppHelpers.q_Dte(AppHelpers.n_Cchg(qRetDteA(3)), False, 11)
            qRetDteA(16) = AppHelpers.q_Dte(AppHelpers.n_Cchg(qRetDteA(4)), False, 11)
            qRetDteA(17) = AppHelpers.q_Dte(AppHelpers.n_Cchg(qRetDteA(5)), False, 11)
            qRetDteA(18) = AppHelpers.q_Dte(AppHelpers.n_Cchg(qRetDteA(6)), False, 11)
            qRetDteA(19) = AppHelpers.q_Dte(AppHelpers.n_Cchg(qRetDteA(7)), False, 11)
            qRetDteA(20) = AppHelpers.q_Dte(AppHelpers.n_Cchg(qRetDteA(8)), False, 11)
            qRetDteA(21) = AppHelpers.q_Dte(AppHelpers.n_Cchg(qRetDteA(9)), False, 11)
            qRetDteA(22) = AppHelpers.q_Dte(AppHelpers.n_Cchg(qRetDteA(10)), False, 11)
            qRetDteA(23) = AppHelpers.q_Dte(AppHelpers.n_Cchg(qRetDteA(11)), False, 11)
            qRetDteA(24) = AppHelpers.q_Dte(AppHelpers.n_Cchg(qRetDteA(12)), False, 11)
            qRetDteA(25) = ""
            For nCnt = 13 To 24
                qRetDteA(25) += qRetDteA(nCnt) & vbCrLf
            Next
            qRetDteA(26) = ""

            qRetNumA(1) = CStr(oRdr("dNum01"))
            qRetNumA(2) = CStr(oRdr("dNum02"))
            qRetNumA(3) = CStr(oRdr("dNum03"))
            qRetNumA(4) = CStr(oRdr("dNum04"))
            qRetNumA(5) = CStr(oRdr("dNum05"))
            qRetNumA(6) = CStr(oRdr("dNum06"))
            qRetNumA(7) = CStr(oRdr("dNum07"))
            qRetNumA(8) = CStr(oRdr("dNum08"))
            qRetNumA(9) = CStr(oRdr("dNum09"))
            qRetNumA(10) = CStr(oRdr("dNum10"))
            qRetNumA(11) = CStr(oRdr("dNum11"))
            qRetNumA(12) = CStr(oRdr("dNum12"))
            qRetNumA(13) = ""
            For nCnt = 1 To 12
                qRetNumA(13) += qRetNumA(nCnt) & vbCrLf
            Next

            ' CStr of a Boolean column yields "True" or "False", which qZzv_SetSqlAax inserts
            ' unquoted into bChk01 to bChk12.
            qRetChkA(1) = CStr(oRdr("bChk01"))
            qRetChkA(2) = CStr(oRdr("bChk02"))
            qRetChkA(3) = CStr(oRdr("bChk03"))
            qRetChkA(4) = CStr(oRdr("bChk04"))
            qRetChkA(5) = CStr(oRdr("bChk05"))
            qRetChkA(6) = CStr(oRdr("bChk06"))
            qRetChkA(7) = CStr(oRdr("bChk07"))
            qRetChkA(8) = CStr(oRdr("bChk08"))
            qRetChkA(9) = CStr(oRdr("bChk09"))
            qRetChkA(10) = CStr(oRdr("bChk10"))
            qRetChkA(11) = CStr(oRdr("bChk11"))
            qRetChkA(12) = CStr(oRdr("bChk12"))
            qRetChkA(13) = ""
            For nCnt = 1 To 12
                qRetChkA(13) += qRetChkA(nCnt) & vbCrLf
            Next

            ' Info slots map to destination columns: 1 to qMyn, 2 and 3 to qClpObo1 and qClpObo2,
            ' 5 and 6 to qClpImg and qClpPdf, 7 to qAabX, 11 and 12 to qExt and qExtX, and 13 to
            ' 15 to the update columns. Here only slot 2 gets source data, from qOboe.
            qRetInfA(1) = ""
            qRetInfA(2) = AppHelpers.q_RplApoDQ(CStr(oRdr("qOboe"))).TrimEnd
            qRetInfA(3) = ""

            qRetXpdA(2) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAaeStr"))).TrimEnd
            qRetXpdA(3) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAaeDte"))).TrimEnd
            qRetXpdA(4) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAaeNum"))).TrimEnd
            qRetXpdA(5) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAaeChk"))).TrimEnd

            ' nXpdRowS takes the largest row count among the four expand clips: three string rows
            ' and five date rows give "5". a_ClpAryRow writes the rows themselves into the
            ' throwaway q0DmyA, and only the count is kept.
            nPrV = 0
            For nCnt = 2 To 5
                AppHelpers.a_ClpAryRow(qRetXpdA(nCnt), nPrT, AppHelpers.q0DmyA)
                If (nPrT > nPrV) Then
                    nPrV = nPrT
                End If
            Next
            qRetXpdA(1) = nPrV.ToString

            ' These four history values go out unquoted into nAahRowS, nAahChkS, nAahDteLast and
            ' dAahSum, so each must be numeric text.
            qRetAahA(1) = CStr(oRdr("lAahRowS"))
            qRetAahA(2) = CStr(oRdr("lAahChkS"))
            qRetAahA(3) = CStr(oRdr("lAahDteLast"))
            qRetAahA(4) = CStr(oRdr("cAahSum"))

            qRetAahA(11) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahChk"))).TrimEnd
            qRetAahA(12) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahDte"))).TrimEnd
            qRetAahA(13) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahS01"))).TrimEnd
            qRetAahA(14) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahS02"))).TrimEnd
            qRetAahA(15) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahS03"))).TrimEnd
            qRetAahA(16) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahS04"))).TrimEnd
            qRetAahA(17) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahNum"))).TrimEnd
            ' Index 18 becomes the running total of the number clip, one line per row: values 10,
            ' 5 and 2.5 give 10, 15 and 17.5, each followed by CRLF. When a_ClpAryRow reports zero
            ' or -1 rows, the loop does not run and the total clip stays empty.
            AppHelpers.a_ClpAryRow(qRetAahA(17), nPrT, qTmpA)
            nPrU = 0
            qRetAahA(18) = ""
            For nRow = 1 To nPrT
                nPrU = nPrU + AppHelpers.d_Cchg(qTmpA(nRow))
                qRetAahA(18) += nPrU.ToString & vbCrLf
            Next
            qRetAahA(19) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahExt"))).TrimEnd

            qRetInfA(5) = ""
            qRetInfA(6) = ""
            qRetInfA(7) = ""

            qRetInfA(11) = ""
            qRetInfA(12) = ""
            ' Only a date is read here, so the update time is fixed at "0" and index 15 holds the
            ' formatted date.
            qRetInfA(13) = CStr(oRdr("lDteUpd"))
            qRetInfA(14) = "0"
            qRetInfA(15) = AppHelpers.q_Dte(AppHelpers.n_Cchg(qRetInfA(13)), False, 11)
        Catch ex As Exception
            nRetCntV = nRetCntV + 1
            GoTo Finish
        End Try
        bRet = True
Finish:
        Return (bRet)
    End Function
    ''' <summary>
    ''' Reads class names from TblCla and writes them straight into AppHelpers.q0ClaA, keeping only
    ''' class numbers from 1 to ClaimLimit. Other numbers are skipped, and classes absent from the
    ''' table keep their current names. Returns True when the read and the close succeed, even if no
    ''' rows matched.
    ''' </summary>
    Private Function bZzv_Cnv4Cla(ByRef oStaStr As ToolStrip,
        ByRef oStaLbl As ToolStripStatusLabel, qOldFil As String) As Boolean

        Dim bRet As Boolean = False
        Dim nCla As Integer = 0
        Dim qSQL As String = ""
        Dim qTbl As String = "TblCla"

        oStaLbl.Text = "　クラスのコンバージョン実行中です・・・"
        oStaStr.Refresh()
        Try
            qSQL = "SELECT [lCla],[qCla] FROM " & qTbl & " WHERE [qIdu]='000000000001' ORDER BY [lCla];"
            Dim oCon As OleDbConnection = New OleDbConnection
            Dim oCmd As OleDbCommand = New OleDbCommand
            Dim oRdr As OleDbDataReader = Nothing
            With oCon
                If (Not AccessDatabase.bMdb_Open(oCon, qOldFil, z2PwdMdb4, 0, "")) Then
                    GoTo Finish
                End If
                With oCmd
                    .Connection = oCon
                    .CommandText = qSQL
                    .CommandType = CommandType.Text
                    oRdr = .ExecuteReader
                    With oRdr
                        While (.Read)
                            nCla = CInt(oRdr("lCla"))
                            Select Case nCla
                                Case 1 To AppModule.o1Max.ClaimLimit
                                    AppHelpers.q0ClaA(nCla) = oRdr("qCla").ToString.TrimEnd
                            End Select
                        End While
                    End With
                    oRdr.Close()
                    .Dispose()
                End With
                If (AccessDatabase.bMdb_Close(oCon, 0, "")) Then
                Else
                    GoTo Finish
                End If
            End With
        Catch ex As Exception
            GoTo Finish
        End Try
        bRet = True

Finish:
        Return (bRet)
    End Function

    ''' <summary>
    ''' Fills per-group class numbers and names from TblGrp, starting from the values already in
    ''' o0GrpA so that groups missing from the old file keep them. A class number outside 1 to
    ''' ClaimLimit becomes 1, so a group stored with class 0 lands in class 1. If the read throws
    ''' midway, the arrays keep what was filled so far and RunConversion still copies them.
    ''' </summary>
    Private Function bZzv_Cnv4Grp(ByRef oStaStr As ToolStrip,
        ByRef oStaLbl As ToolStripStatusLabel, qOldFil As String,
        ByRef nRetClaA() As Integer, ByRef qRetGrpA() As String) As Boolean

        Dim bRet As Boolean = False
        Dim nCla As Integer = 0
        Dim nGrp As Integer = 0
        Dim qSQL As String = ""
        Dim qTbl As String = "TblGrp"

        oStaLbl.Text = "　グループのコンバージョン実行中です・・・"
        oStaStr.Refresh()

        For nGrp = 1 To AppModule.o1Max.GroupLimit
            With AppHelpers.o0GrpA(nGrp)
                nRetClaA(nGrp) = .nCla
                qRetGrpA(nGrp) = .qGrp
            End With
        Next

        Try
            qSQL = "SELECT * FROM " & qTbl & " WHERE [qIdu]='000000000001' ORDER BY [lGrp];"
            Dim oCon As OleDbConnection = New OleDbConnection
            Dim oCmd As OleDbCommand = New OleDbCommand
            Dim oRdr As OleDbDataReader = Nothing
            With oCon
                If (Not AccessDatabase.bMdb_Open(oCon, qOldFil, z2PwdMdb4, 0, "")) Then
                    GoTo Finish
                End If
                With oCmd
                    .Connection = oCon
                    .CommandText = qSQL
                    .CommandType = CommandType.Text
                    oRdr = .ExecuteReader
                    With oRdr
                        While (.Read)
                            ' lCla goes through CInt, which throws on a null value and ends the
                            ' step; a group number outside 1 to GroupLimit only skips its row.
                            nGrp = AppHelpers.n_Cchg(oRdr("lGrp").ToString)
                            nCla = CInt(oRdr("lCla"))
                            Select Case nGrp
                                Case 1 To AppModule.o1Max.GroupLimit
                                    Select Case nCla
                                        Case 1 To AppModule.o1Max.ClaimLimit
                                            nRetClaA(nGrp) = nCla
                                        Case Else
                                            nRetClaA(nGrp) = 1
                                    End Select
                                    qRetGrpA(nGrp) = oRdr("qNme").ToString.TrimEnd
                            End Select
                        End While
                    End With
                    oRdr.Close()
                    .Dispose()
                End With
                If (AccessDatabase.bMdb_Close(oCon, 0, "")) Then
                Else
                    GoTo Finish
                End If
            End With
        Catch ex As Exception
            GoTo Finish
        End Try

        bRet = True
Finish:
        Return (bRet)
    End Function
    ''' <summary>
    ''' Builds one current header record per class from the version-4 TblHed row of that class, then
    ''' replaces every entry of AccessRowExporter.Headers and saves them with SaveData("hed").
    ''' Per-field flag and name lists become CRLF-joined clips, and settings not read from the row
    ''' get fixed values. A class with no row keeps a default HedStr, which still overwrites its
    ''' entry in Headers.
    ''' </summary>
    Private Function bZzv_Cnv4Hed(ByRef oStaStr As ToolStrip,
        ByRef oStaLbl As ToolStripStatusLabel, qOldFil As String) As Boolean

        Dim bRet As Boolean = False
        Dim nCla As Integer = 0
        Dim nCnt As Integer = 0
        Dim qSQL As String = ""
        Dim qTbl As String = "TblHed"
        Dim aHedNew(AppModule.o1Max.ClaimLimit + 1) As AccessRowExporter.HedStr

        oStaLbl.Text = "　項目のコンバージョン実行中です・・・"
        oStaStr.Refresh()

        Try
            Dim oCon As OleDbConnection = New OleDbConnection
            Dim oCmd As OleDbCommand = New OleDbCommand
            Dim oRdr As OleDbDataReader = Nothing
            With oCon
                If (Not AccessDatabase.bMdb_Open(oCon, qOldFil, z2PwdMdb4, 0, "")) Then
                    GoTo Finish
                End If
                With oCmd
                    .Connection = oCon
                    .CommandType = CommandType.Text
                    ' One query per class runs on the same command. The reader is closed at the
                    ' end of each pass because an OleDb connection allows only one open reader,
                    ' and the next ExecuteReader would fail otherwise.
                    For nCla = 1 To AppModule.o1Max.ClaimLimit
                        qSQL = "SELECT * FROM " & qTbl & " WHERE [qIdu]='000000000001' AND [lCla]=" & nCla.ToString & ";"
                        .CommandText = qSQL
                        oRdr = .ExecuteReader
                        If (oRdr.Read) Then
                            With aHedNew(nCla)
                                .Id = z2Idz
                                .Class = nCla
                                .Schema = "<!>"
                                '------------------------------------------------------------------------------------------------
                                .qClpStrUse = CBool(oRdr("bHedStr01")).ToString & vbCrLf & CBool(oRdr("bHedStr02")).ToString & vbCrLf & CBool(oRdr("bHedStr03")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedStr04")).ToString & vbCrLf & CBool(oRdr("bHedStr05")).ToString & vbCrLf & CBool(oRdr("bHedStr06")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedStr07")).ToString & vbCrLf & CBool(oRdr("bHedStr08")).ToString & vbCrLf & CBool(oRdr("bHedStr09")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedStr10")).ToString & vbCrLf & CBool(oRdr("bHedStr11")).ToString & vbCrLf & CBool(oRdr("bHedStr12")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedStr13")).ToString & vbCrLf & CBool(oRdr("bHedStr14")).ToString & vbCrLf & CBool(oRdr("bHedStr15")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedStr16")).ToString & vbCrLf & CBool(oRdr("bHedStr17")).ToString & vbCrLf & CBool(oRdr("bHedStr18")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedStr19")).ToString & vbCrLf & CBool(oRdr("bHedStr20")).ToString & vbCrLf & CBool(oRdr("bHedStr21")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedStr22")).ToString & vbCrLf & CBool(oRdr("bHedStr23")).ToString & vbCrLf & CBool(oRdr("bHedStr24")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedStr25")).ToString & vbCrLf & CBool(oRdr("bHedStr26")).ToString & vbCrLf & CBool(oRdr("bHedStr27")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedStr28")).ToString & vbCrLf & CBool(oRdr("bHedStr29")).ToString & vbCrLf & CBool(oRdr("bHedStr30")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedStr31")).ToString & vbCrLf & CBool(oRdr("bHedStr32")).ToString & vbCrLf & CBool(oRdr("bHedStr33")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedStr34")).ToString & vbCrLf & CBool(oRdr("bHedStr35")).ToString & vbCrLf & CBool(oRdr("bHedStr36")).ToString
                                '------------------------------------------------------------------------------------------------
                                .qClpStrNme = CStr(oRdr("qHedStr01")) & vbCrLf & CStr(oRdr("qHedStr02")) & vbCrLf & CStr(oRdr("qHedStr03")) & vbCrLf & _
                                    CStr(oRdr("qHedStr04")) & vbCrLf & CStr(oRdr("qHedStr05")) & vbCrLf & CStr(oRdr("qHedStr06")) & vbCrLf & _
                                    CStr(oRdr("qHedStr07")) & vbCrLf & CStr(oRdr("qHedStr08")) & vbCrLf & CStr(oRdr("qHedStr09")) & vbCrLf & _
                                    CStr(oRdr("qHedStr10")) & vbCrLf & CStr(oRdr("qHedStr11")) & vbCrLf & CStr(oRdr("qHedStr12")) & vbCrLf & _
                                    CStr(oRdr("qHedStr13")) & vbCrLf & CStr(oRdr("qHedStr14")) & vbCrLf & CStr(oRdr("qHedStr15")) & vbCrLf & _
                                    CStr(oRdr("qHedStr16")) & vbCrLf & CStr(oRdr("qHedStr17")) & vbCrLf & CStr(oRdr("qHedStr18")) & vbCrLf & _
                                    CStr(oRdr("qHedStr19")) & vbCrLf & CStr(oRdr("qHedStr20")) & vbCrLf & CStr(oRdr("qHedStr21")) & vbCrLf & _
                                    CStr(oRdr("qHedStr22")) & vbCrLf & CStr(oRdr("qHedStr23")) & vbCrLf & CStr(oRdr("qHedStr24")) & vbCrLf & _
                                    CStr(oRdr("qHedStr25")) & vbCrLf & CStr(oRdr("qHedStr26")) & vbCrLf & CStr(oRdr("qHedStr27")) & vbCrLf & _
                                    CStr(oRdr("qHedStr28")) & vbCrLf & CStr(oRdr("qHedStr29")) & vbCrLf & CStr(oRdr("qHedStr30")) & vbCrLf & _
                                    CStr(oRdr("qHedStr31")) & vbCrLf & CStr(oRdr("qHedStr32")) & vbCrLf & CStr(oRdr("qHedStr33")) & vbCrLf & _
                                    CStr(oRdr("qHedStr34")) & vbCrLf & CStr(oRdr("qHedStr35")) & vbCrLf & CStr(oRdr("qHedStr36"))
                                ' The flag clips join CBool(...).ToString values, so each entry
                                ' reads "True" or "False", the same words qZzv_ClpCma produces for
                                ' version 5. Here the last entry has no trailing CRLF.
                                .qClpStrIme = CBool(oRdr("bImeStr01")).ToString & vbCrLf & CBool(oRdr("bImeStr02")).ToString & vbCrLf & CBool(oRdr("bImeStr03")).ToString & vbCrLf & _
                                    CBool(oRdr("bImeStr04")).ToString & vbCrLf & CBool(oRdr("bImeStr05")).ToString & vbCrLf & CBool(oRdr("bImeStr06")).ToString & vbCrLf & _
                                    CBool(oRdr("bImeStr07")).ToString & vbCrLf & CBool(oRdr("bImeStr08")).ToString & vbCrLf & CBool(oRdr("bImeStr09")).ToString & vbCrLf & _
                                    CBool(oRdr("bImeStr10")).ToString & vbCrLf & CBool(oRdr("bImeStr11")).ToString & vbCrLf & CBool(oRdr("bImeStr12")).ToString & vbCrLf & _
                                    CBool(oRdr("bImeStr13")).ToString & vbCrLf & CBool(oRdr("bImeStr14")).ToString & vbCrLf & CBool(oRdr("bImeStr15")).ToString & vbCrLf & _
                                    CBool(oRdr("bImeStr16")).ToString & vbCrLf & CBool(oRdr("bImeStr17")).ToString & vbCrLf & CBool(oRdr("bImeStr18")).ToString & vbCrLf & _
                                    CBool(oRdr("bImeStr19")).ToString & vbCrLf & CBool(oRdr("bImeStr20")).ToString & vbCrLf & CBool(oRdr("bImeStr21")).ToString & vbCrLf & _
                                    CBool(oRdr("bImeStr22")).ToString & vbCrLf & CBool(oRdr("bImeStr23")).ToString & vbCrLf & CBool(oRdr("bImeStr24")).ToString & vbCrLf & _
                                    CBool(oRdr("bImeStr25")).ToString & vbCrLf & CBool(oRdr("bImeStr26")).ToString & vbCrLf & CBool(oRdr("bImeStr27")).ToString & vbCrLf & _
                                    CBool(oRdr("bImeStr28")).ToString & vbCrLf & CBool(oRdr("bImeStr29")).ToString & vbCrLf & CBool(oRdr("bImeStr30")).ToString & vbCrLf & _
                                    CBool(oRdr("bImeStr31")).ToString & vbCrLf & CBool(oRdr("bImeStr32")).ToString & vbCrLf & CBool(oRdr("bImeStr33")).ToString & vbCrLf & _
                                    CBool(oRdr("bImeStr34")).ToString & vbCrLf & CBool(oRdr("bImeStr35")).ToString & vbCrLf & CBool(oRdr("bImeStr36")).ToString
                                '------------------------------------------------------------------------------------------------
                                .qClpDteUse = CBool(oRdr("bHedDte01")).ToString & vbCrLf & CBool(oRdr("bHedDte02")).ToString & vbCrLf & CBool(oRdr("bHedDte03")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedDte04")).ToString & vbCrLf & CBool(oRdr("bHedDte05")).ToString & vbCrLf & CBool(oRdr("bHedDte06")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedDte07")).ToString & vbCrLf & CBool(oRdr("bHedDte08")).ToString & vbCrLf & CBool(oRdr("bHedDte09")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedDte10")).ToString & vbCrLf & CBool(oRdr("bHedDte11")).ToString & vbCrLf & CBool(oRdr("bHedDte12")).ToString
                                .ClipDateName = CStr(oRdr("qHedDte01")) & vbCrLf & CStr(oRdr("qHedDte02")) & vbCrLf & CStr(oRdr("qHedDte03")) & vbCrLf & _
                                    CStr(oRdr("qHedDte04")) & vbCrLf & CStr(oRdr("qHedDte05")) & vbCrLf & CStr(oRdr("qHedDte06")) & vbCrLf & _
                                    CStr(oRdr("qHedDte07")) & vbCrLf & CStr(oRdr("qHedDte08")) & vbCrLf & CStr(oRdr("qHedDte09")) & vbCrLf & _
                                    CStr(oRdr("qHedDte10")) & vbCrLf & CStr(oRdr("qHedDte11")) & vbCrLf & CStr(oRdr("qHedDte12"))
                                '------------------------------------------------------------------------------------------------
                                .qClpNumUse = CBool(oRdr("bHedNum01")).ToString & vbCrLf & CBool(oRdr("bHedNum02")).ToString & vbCrLf & CBool(oRdr("bHedNum03")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedNum04")).ToString & vbCrLf & CBool(oRdr("bHedNum05")).ToString & vbCrLf & CBool(oRdr("bHedNum06")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedNum07")).ToString & vbCrLf & CBool(oRdr("bHedNum08")).ToString & vbCrLf & CBool(oRdr("bHedNum09")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedNum10")).ToString & vbCrLf & CBool(oRdr("bHedNum11")).ToString & vbCrLf & CBool(oRdr("bHedNum12")).ToString
                                .ClipAmountName = CStr(oRdr("qHedNum01")) & vbCrLf & CStr(oRdr("qHedNum02")) & vbCrLf & CStr(oRdr("qHedNum03")) & vbCrLf & _
                                    CStr(oRdr("qHedNum04")) & vbCrLf & CStr(oRdr("qHedNum05")) & vbCrLf & CStr(oRdr("qHedNum06")) & vbCrLf & _
                                    CStr(oRdr("qHedNum07")) & vbCrLf & CStr(oRdr("qHedNum08")) & vbCrLf & CStr(oRdr("qHedNum09")) & vbCrLf & _
                                    CStr(oRdr("qHedNum10")) & vbCrLf & CStr(oRdr("qHedNum11")) & vbCrLf & CStr(oRdr("qHedNum12"))

                                ' Each digit setting is reduced by one on the way in: a stored 1
                                ' becomes "0" and a stored 3 becomes "2".
                                .ClipAmountKey = (CInt(oRdr("lKtaNum01")) - 1).ToString & vbCrLf & (CInt(oRdr("lKtaNum02")) - 1).ToString & vbCrLf & _
                                    (CInt(oRdr("lKtaNum03")) - 1).ToString & vbCrLf & (CInt(oRdr("lKtaNum04")) - 1).ToString & vbCrLf & _
                                    (CInt(oRdr("lKtaNum05")) - 1).ToString & vbCrLf & (CInt(oRdr("lKtaNum06")) - 1).ToString & vbCrLf & _
                                    (CInt(oRdr("lKtaNum07")) - 1).ToString & vbCrLf & (CInt(oRdr("lKtaNum08")) - 1).ToString & vbCrLf & _
                                    (CInt(oRdr("lKtaNum09")) - 1).ToString & vbCrLf & (CInt(oRdr("lKtaNum10")) - 1).ToString & vbCrLf & _
                                    (CInt(oRdr("lKtaNum11")) - 1).ToString & vbCrLf & (CInt(oRdr("lKtaNum12")) - 1).ToString
                                .ClipAmountComma = CBool(oRdr("bCmaNum01")).ToString & vbCrLf & CBool(oRdr("bCmaNum02")).ToString & vbCrLf & CBool(oRdr("bCmaNum03")).ToString & vbCrLf & _
                                    CBool(oRdr("bCmaNum04")).ToString & vbCrLf & CBool(oRdr("bCmaNum05")).ToString & vbCrLf & CBool(oRdr("bCmaNum06")).ToString & vbCrLf & _
                                    CBool(oRdr("bCmaNum07")).ToString & vbCrLf & CBool(oRdr("bCmaNum08")).ToString & vbCrLf & CBool(oRdr("bCmaNum09")).ToString & vbCrLf & _
                                    CBool(oRdr("bCmaNum10")).ToString & vbCrLf & CBool(oRdr("bCmaNum11")).ToString & vbCrLf & CBool(oRdr("bCmaNum12")).ToString
                                '------------------------------------------------------------------------------------------------
                                .qClpChkUse = CBool(oRdr("bHedChk01")).ToString & vbCrLf & CBool(oRdr("bHedChk02")).ToString & vbCrLf & CBool(oRdr("bHedChk03")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedChk04")).ToString & vbCrLf & CBool(oRdr("bHedChk05")).ToString & vbCrLf & CBool(oRdr("bHedChk06")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedChk07")).ToString & vbCrLf & CBool(oRdr("bHedChk08")).ToString & vbCrLf & CBool(oRdr("bHedChk09")).ToString & vbCrLf & _
                                    CBool(oRdr("bHedChk10")).ToString & vbCrLf & CBool(oRdr("bHedChk11")).ToString & vbCrLf & CBool(oRdr("bHedChk12")).ToString
                                .ClipFlagName = CStr(oRdr("qHedChk01")) & vbCrLf & CStr(oRdr("qHedChk02")) & vbCrLf & CStr(oRdr("qHedChk03")) & vbCrLf & _
                                    CStr(oRdr("qHedChk04")) & vbCrLf & CStr(oRdr("qHedChk05")) & vbCrLf & CStr(oRdr("qHedChk06")) & vbCrLf & _
                                    CStr(oRdr("qHedChk07")) & vbCrLf & CStr(oRdr("qHedChk08")) & vbCrLf & CStr(oRdr("qHedChk09")) & vbCrLf & _
                                    CStr(oRdr("qHedChk10")) & vbCrLf & CStr(oRdr("qHedChk11")) & vbCrLf & CStr(oRdr("qHedChk12"))
                                '------------------------------------------------------------------------------------------------
                                .bUseHstRowS = True
                                ' The history columns are not read from the old row; all four are
                                ' switched on with fixed captions.
                                .bUseHstChkS = True
                                .bUseHstDteLast = True
                                .bUseHstSum = True
                                .qHstRowS = "履歴行数"
                                .HistoryFlagCountText = "履歴チェック数"
                                .qHstDteLast = "履歴最後日付"
                                .qHstSum = "履歴累計数値"
                                .Extension1 = ""
                                .Extension2 = ""
                                .Extension3 = ""
                                .bUseUpd = True
                                .UpdateText = "更新日"
                                .Extension4 = ""
                                .Extension5 = ""
                                .Extension6 = ""
                                '------------------------------------------------------------------------------------------------
                                .bUseAahChk = CBool(CBool(oRdr("bHedAah1")).ToString)
                                ' Old summary columns map by number: 1 to the flag, 2 to the date,
                                ' 4 to 7 to the four text fields and 8 to the amount. Column 3 is
                                ' never read, and the total switch is forced on. The double CBool
                                ' turns the field into "True" or "False" and back, giving the same
                                ' value as a single CBool.
                                .bUseAahDte = CBool(CBool(oRdr("bHedAah2")).ToString)
                                .bUseAahStr1 = CBool(CBool(oRdr("bHedAah4")).ToString)
                                .bUseAahStr2 = CBool(CBool(oRdr("bHedAah5")).ToString)
                                .bUseAahStr3 = CBool(CBool(oRdr("bHedAah6")).ToString)
                                .bUseAahStr4 = CBool(CBool(oRdr("bHedAah7")).ToString)
                                .bUseAahNum = CBool(CBool(oRdr("bHedAah8")).ToString)
                                .bUseAahSum = True
                                .SummaryFlagText = CStr(oRdr("qHedAah1"))
                                .SummaryDateText = CStr(oRdr("qHedAah2"))
                                .SummaryText1 = CStr(oRdr("qHedAah4"))
                                .SummaryText2 = CStr(oRdr("qHedAah5"))
                                .SummaryText3 = CStr(oRdr("qHedAah6"))
                                .SummaryText4 = CStr(oRdr("qHedAah7"))
                                .SummaryAmountText = CStr(oRdr("qHedAah8"))
                                .SummaryTotalText = "累計数値"
                                '------------------------------------------------------------------------------------------------
                                .bImeAahStr1 = CBool(CBool(oRdr("bImeAah4")).ToString)
                                .bImeAahStr2 = CBool(CBool(oRdr("bImeAah5")).ToString)
                                .bImeAahStr3 = CBool(CBool(oRdr("bImeAah6")).ToString)
                                .bImeAahStr4 = CBool(CBool(oRdr("bImeAah7")).ToString)
                                ' Amount and total share one old digit setting and one comma
                                ' setting, with the digit again reduced by one.
                                .SummaryAmountKey = CInt((CInt(oRdr("lKtaAah")) - 1).ToString)
                                .SummaryTotalKey = CInt((CInt(oRdr("lKtaAah")) - 1).ToString)
                                .SummaryAmountComma = CBool(CBool(oRdr("bCmaAah")).ToString)
                                .SummaryTotalComma = CBool(CBool(oRdr("bCmaAah")).ToString)
                                '------------------------------------------------------------------------------------------------
                                .bUseXpdRow = True
                                ' Expand settings are fixed: all parts are on, and 999 labels from
                                ' 拡張1 to 拡張999 are built, each ended by CRLF.
                                .bUseXpdStr = True
                                .bUseXpdDte = True
                                .bUseXpdNum = True
                                .bUseXpdChk = True
                                .qXpdStr = "拡張文字"
                                .ExpandDate = "拡張日付"
                                .ExpandAmount = "拡張数値"
                                .ExpandFlagText = "拡張チェック"
                                .bImeXpdStr = True
                                .nKtaXpdNum = 0
                                .bCmaXpdNum = True
                                .ClipExpand = ""
                                For nCnt = 1 To 999
                                    .ClipExpand += ("拡張" & nCnt.ToString & vbCrLf)
                                Next
                                '------------------------------------------------------------------------------------------------
                                .nHedNot = 0
                                ' Header positions are fixed constants here rather than values
                                ' from the old file; the version-5 step reads the same fields from
                                ' its TblHed row.
                                .nHedNotX = 0
                                .HeaderBarcode = 0
                                .HeaderBarcodeExtra = 0
                                .HeaderZip1 = 4
                                .HeaderAddressZip1 = 5
                                .HeaderZip2 = 0
                                .HeaderAddressZip2 = 0
                                .HeaderAddress1 = 5
                                .HeaderAddress2 = 6
                                .HeaderAddress3 = 7
                                .HeaderName1 = 8
                                .HeaderName2 = 9
                                .HeaderName3 = 10
                                .HeaderPhone = 0
                                .HeaderMail = 15
                                .HeaderMailExtra = 0
                                .nHedUrl = 16
                                .HeaderSchedule = 0
                                .nHedAge = 1
                                .nHedYearS = 2
                                '------------------------------------------------------------------------------------------------
                                .ExtraFlag = False
                                .ExtraNumber = 0
                                .ExtraDecimal = 0
                                ' Only the extension text comes from the old row. The update stamp
                                ' is the conversion time from n_Dte and n_Tme.
                                .Extension = CStr(oRdr("qExtra"))
                                .ExtensionExtra = ""
                                .UpdateDate = AppHelpers.n_Dte("now")
                                .UpdateTime = AppHelpers.n_Tme("now")
                            End With
                        End If
                        oRdr.Close()
                    Next
                    .Dispose()
                End With
                If (AccessDatabase.bMdb_Close(oCon, 0, "")) Then
                Else
                    GoTo Finish
                End If
            End With
        Catch ex As Exception
            GoTo Finish
        End Try
        ' Reached only when the whole read finished without an exception. Every class from 1 to
        ' ClaimLimit is overwritten before the single save, and that save's result decides the
        ' return value.
        For nCla = 1 To AppModule.o1Max.ClaimLimit
            AccessRowExporter.Headers(nCla) = aHedNew(nCla)
        Next

        If (AccessRowExporter.SaveData("hed", True, Nothing)) Then
            bRet = True
        End If

Finish:
        Return (bRet)
    End Function
    ''' <summary>
    ''' Turns each version-4 TblMas row into one master record saved through bZzv_CnvMas. Each qClpD
    ''' row is prefixed with the class number and a tab, so class 3 with rows A and B gives 3-tab-A
    ''' and 3-tab-B, each ended by CRLF. A failed save adds to nRetCntV; only a failure reading the
    ''' table returns False.
    ''' </summary>
    Private Function bZzv_Cnv4Mas(oStaStr As ToolStrip,
        ByRef oStaLbl As ToolStripStatusLabel, qOldFil As String,
        ByRef nRetCntV As Integer) As Boolean
        Dim bRet As Boolean = False
        Dim nCla As Integer = 0
        Dim nCnt As Integer = 0
        Dim nKnd As Integer = 0
        Dim nRow As Integer = 0
        Dim qClp As String = ""
        Dim qSQL As String = ""
        Dim qTbl As String = "TblMas"
        Dim qAryMas() As String = New String() {""}

        oStaLbl.Text = "　マスターのコンバージョン実行中です・・・"
        oStaStr.Refresh()
        Try
            qSQL = "SELECT * FROM " & qTbl & " WHERE [qIdu]='000000000001' ORDER BY [lKnd],[lCla];"
            Dim oCon As OleDbConnection = New OleDbConnection
            Dim oCmd As OleDbCommand = New OleDbCommand
            Dim oRdr As OleDbDataReader = Nothing
            With oCon
                If (Not AccessDatabase.bMdb_Open(oCon, qOldFil, z2PwdMdb4, 0, "")) Then
                    GoTo Finish
                End If
                With oCmd
                    .Connection = oCon
                    .CommandText = qSQL
                    .CommandType = CommandType.Text
                    oRdr = .ExecuteReader
                    With oRdr
                        While (.Read)
                            nKnd = CInt(oRdr("lKnd"))
                            nCla = CInt(oRdr("lCla"))
                            qClp = CStr(oRdr("qClpD"))
                            ' When a_ClpAryRow reports -1, the prefix loop does not run, so an
                            ' empty clip and a row count of -1 go to bZzv_CnvMas.
                            AppHelpers.a_ClpAryRow(qClp, nRow, qAryMas)
                            qClp = ""
                            For nCnt = 1 To nRow
                                qClp += (nCla.ToString & vbTab & qAryMas(nCnt) & vbCrLf)
                            Next
                            If Not bZzv_CnvMas(nKnd, nCla, nRow, qClp) Then
                                nRetCntV = nRetCntV + 1
                            End If
                        End While
                    End With
                    oRdr.Close()
                    .Dispose()
                End With
                If (AccessDatabase.bMdb_Close(oCon, 0, "")) Then
                Else
                    GoTo Finish
                End If
            End With
        Catch ex As Exception
            GoTo Finish
        End Try
        bRet = True
Finish:
        Return (bRet)
    End Function
    ''' <summary>
    ''' Same flow as bZzv_Cnv4Aax, but it reads the version-5 TblAax with the version-5 password.
    ''' The destination id, the nAasRowS cap and the counters work exactly as in that method.
    ''' </summary>
    Private Function bZzv_Cnv5Aax(nGrp As Integer, qOldFil As String,
            ByRef nRetCntV As Integer, ByRef nRetGrpS As Integer) As Boolean
        Dim bRet As Boolean = False
        Dim nRow As Integer = 0

        Dim nAhrDte As Decimal = 0
        Dim qIdzLast As String = ""

        Dim qNewFil As String = ""
        Dim qSQL As String = ""
        Dim qTbl As String = "TblAax"

        Dim qStr() As String
        Dim qDte() As String
        Dim qNum() As String
        Dim qChk() As String
        Dim qAah() As String
        Dim qXpd() As String
        Dim qInf() As String

        Select Case AppModule.Account.Kind
            Case "evr"
                qNewFil = AppModule.Account.EvrFolder & AppModule.GetDatabaseFileName(nGrp)
            Case "sky"
                qNewFil = AppModule.Account.qFolTmp & AppModule.GetDatabaseFileName(nGrp)
        End Select
        Try
            ' Rows are read in their old qIdz order, so they keep their relative order under the
            ' new ids.
            qSQL = "SELECT * FROM " & qTbl & " ORDER BY [qIdz];"
            Dim oConOld As OleDbConnection = New OleDbConnection
            Dim oConNew As OleDbConnection = New OleDbConnection
            Dim oCmdOld As OleDbCommand = New OleDbCommand
            Dim oCmdNew As OleDbCommand = New OleDbCommand
            Dim oRdr As OleDbDataReader = Nothing
            With oConOld
                If (Not AccessDatabase.bMdb_Open(oConOld, qOldFil, z2PwdMdb5, 0, "")) Then
                    GoTo Finish
                End If
                If (Not AccessDatabase.bMdb_Open(oConNew, qNewFil, AppSettings.PasswordDatabase, 0, "")) Then
                    GoTo Finish
                End If
                If (Not AccessDatabase.bMdb_Idz(oConNew, "TblAax", "[qIdz]", qIdzLast, 0, "")) Then
                    GoTo Finish
                End If
                nAhrDte = AppHelpers.j_Cchg(qIdzLast)
                With oCmdNew
                    .Connection = oConNew
                    .CommandType = CommandType.Text
                    .CommandText = "SELECT COUNT([qIdz]) FROM TblAax"
                    nRow = AppHelpers.n_Cchg(.ExecuteScalar.ToString)
                End With
                With oCmdOld
                    .Connection = oConOld
                    .CommandType = CommandType.Text
                    .CommandText = qSQL
                    oRdr = .ExecuteReader
                    With oRdr
                        While (.Read)
                            nRow = nRow + 1
                            If (nRow > AppModule.o1Max.nAasRowS) Then
                                Exit While
                            End If
                            ReDim qStr(38)
                            ReDim qDte(27)
                            ReDim qNum(14)
                            ReDim qChk(14)
                            ReDim qAah(20)
                            ReDim qXpd(6)
                            ReDim qInf(16)
                            ' Both versions use bZzv_CnvAaxNew, so only the reader differs; the
                            ' destination row shape is the same for either source.
                            If (bZzv_Cnv5AaxOld(oRdr, qStr, qDte, qNum, qChk, qAah, qXpd, qInf, nRetCntV)) Then
                                nAhrDte = nAhrDte + 1
                                If (bZzv_CnvAaxNew(oConNew, oCmdNew, nAhrDte.ToString, qStr, qDte, qNum, qChk, qAah, qXpd, qInf, nRetCntV)) Then
                                    nRetGrpS = nRetGrpS + 1
                                End If
                            End If
                        End While
                    End With
                    oRdr.Close()
                    .Dispose()
                    oConNew.Dispose()
                End With
                AppHelpers.b0Dmy = AccessDatabase.bMdb_Close(oConOld, 0, "")
                AppHelpers.b0Dmy = AccessDatabase.bMdb_Close(oConNew, 0, "")
            End With
        Catch ex As Exception
            GoTo Finish
        End Try
        bRet = True
Finish:
        Return (bRet)
    End Function
    ''' <summary>
    ''' Version 5 already stores most clip columns, so they are copied as stored instead of being
    ''' rebuilt from single fields as in the version-4 reader. Info slots 5 and 6 stay Nothing and
    ''' reach qClpImg and qClpPdf as empty text. A missing column or a DBNull value counts once in
    ''' nRetCntV and returns False.
    ''' </summary>
    Private Function bZzv_Cnv5AaxOld(oRdr As OleDbDataReader,
            ByRef qRetStrA() As String, ByRef qRetDteA() As String,
            ByRef qRetNumA() As String, ByRef qRetChkA() As String,
            ByRef qRetAahA() As String, ByRef qRetXpdA() As String, ByRef qRetInfA() As String,
            ByRef nRetCntV As Integer) As Boolean

        Dim bRet As Boolean = False
        Dim nCnt As Integer = 0
        Try
            ' qAasX fills info slot 1, which qZzv_SetSqlAax writes to qMyn.
            qRetInfA(1) = AppHelpers.q_RplApoDQ(CStr(oRdr("qAasX"))).TrimEnd

            qRetStrA(1) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr01"))).TrimEnd
            qRetStrA(2) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr02"))).TrimEnd
            qRetStrA(3) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr03"))).TrimEnd
            qRetStrA(4) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr04"))).TrimEnd
            qRetStrA(5) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr05"))).TrimEnd
            qRetStrA(6) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr06"))).TrimEnd
            qRetStrA(7) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr07"))).TrimEnd
            qRetStrA(8) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr08"))).TrimEnd
            qRetStrA(9) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr09"))).TrimEnd
            qRetStrA(10) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr10"))).TrimEnd
            qRetStrA(11) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr11"))).TrimEnd
            qRetStrA(12) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr12"))).TrimEnd
            qRetStrA(13) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr13"))).TrimEnd
            qRetStrA(14) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr14"))).TrimEnd
            qRetStrA(15) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr15"))).TrimEnd
            qRetStrA(16) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr16"))).TrimEnd
            qRetStrA(17) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr17"))).TrimEnd
            qRetStrA(18) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr18"))).TrimEnd
            qRetStrA(19) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr19"))).TrimEnd
            qRetStrA(20) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr20"))).TrimEnd
            qRetStrA(21) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr21"))).TrimEnd
            qRetStrA(22) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr22"))).TrimEnd
            qRetStrA(23) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr23"))).TrimEnd
            qRetStrA(24) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr24"))).TrimEnd
            qRetStrA(25) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr25"))).TrimEnd
            qRetStrA(26) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr26"))).TrimEnd
            qRetStrA(27) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr27"))).TrimEnd
            qRetStrA(28) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr28"))).TrimEnd
            qRetStrA(29) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr29"))).TrimEnd
            qRetStrA(30) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr30"))).TrimEnd
            qRetStrA(31) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr31"))).TrimEnd
            qRetStrA(32) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr32"))).TrimEnd
            qRetStrA(33) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr33"))).TrimEnd
            qRetStrA(34) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr34"))).TrimEnd
            qRetStrA(35) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr35"))).TrimEnd
            qRetStrA(36) = AppHelpers.q_RplApoDQ(CStr(oRdr("qStr36"))).TrimEnd
            qRetStrA(37) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpStr"))).TrimEnd

            qRetDteA(1) = CStr(oRdr("nDte01"))
            qRetDteA(2) = CStr(oRdr("nDte02"))
            qRetDteA(3) = CStr(oRdr("nDte03"))
            qRetDteA(4) = CStr(oRdr("nDte04"))
            qRetDteA(5) = CStr(oRdr("nDte05"))
            qRetDteA(6) = CStr(oRdr("nDte06"))
            qRetDteA(7) = CStr(oRdr("nDte07"))
            qRetDteA(8) = CStr(oRdr("nDte08"))
            qRetDteA(9) = CStr(oRdr("nDte09"))
            qRetDteA(10) = CStr(oRdr("nDte10"))
            qRetDteA(11) = CStr(oRdr("nDte11"))
            qRetDteA(12) = CStr(oRdr("nDte12"))
            ' Index 25 starts as Nothing from the caller's ReDim and grows by concatenation, which
            ' treats Nothing as empty text. Each of the twelve formatted dates is followed by
            ' CRLF.
            For nCnt = 1 To 12
                qRetDteA(12 + nCnt) = AppHelpers.q_Dte(AppHelpers.n_Cchg(qRetDteA(nCnt)), False, 11)
                qRetDteA(25) += qRetDteA(12 + nCnt) & vbCrLf
            Next
            qRetDteA(26) = ""

            qRetNumA(1) = CStr(oRdr("dNum01"))
            qRetNumA(2) = CStr(oRdr("dNum02"))
            qRetNumA(3) = CStr(oRdr("dNum03"))
            qRetNumA(4) = CStr(oRdr("dNum04"))
            qRetNumA(5) = CStr(oRdr("dNum05"))
            qRetNumA(6) = CStr(oRdr("dNum06"))
            qRetNumA(7) = CStr(oRdr("dNum07"))
            qRetNumA(8) = CStr(oRdr("dNum08"))
            qRetNumA(9) = CStr(oRdr("dNum09"))
            qRetNumA(10) = CStr(oRdr("dNum10"))
            qRetNumA(11) = CStr(oRdr("dNum11"))
            qRetNumA(12) = CStr(oRdr("dNum12"))
            qRetNumA(13) = CStr(oRdr("qClpNum"))

            qRetChkA(1) = CStr(oRdr("bChk01"))
            qRetChkA(2) = CStr(oRdr("bChk02"))
            qRetChkA(3) = CStr(oRdr("bChk03"))
            qRetChkA(4) = CStr(oRdr("bChk04"))
            qRetChkA(5) = CStr(oRdr("bChk05"))
            qRetChkA(6) = CStr(oRdr("bChk06"))
            qRetChkA(7) = CStr(oRdr("bChk07"))
            qRetChkA(8) = CStr(oRdr("bChk08"))
            qRetChkA(9) = CStr(oRdr("bChk09"))
            qRetChkA(10) = CStr(oRdr("bChk10"))
            qRetChkA(11) = CStr(oRdr("bChk11"))
            qRetChkA(12) = CStr(oRdr("bChk12"))
            qRetChkA(13) = CStr(oRdr("qClpChk"))

            ' The two memo clips go to slots 2 and 3, which become qClpObo1 and qClpObo2.
            qRetInfA(2) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpOboNor"))).TrimEnd
            qRetInfA(3) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpOboCld"))).TrimEnd

            qRetXpdA(1) = CStr(oRdr("nXpdRowS"))
            qRetXpdA(2) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpXpdStr"))).TrimEnd
            qRetXpdA(3) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpXpdDte"))).TrimEnd
            qRetXpdA(4) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpXpdNum"))).TrimEnd
            qRetXpdA(5) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpXpdChk"))).TrimEnd
            ' qAabX goes into info slot 7 and is written unchanged to the destination qAabX
            ' column.
            qRetInfA(7) = AppHelpers.q_RplApoDQ(CStr(oRdr("qAabX"))).TrimEnd

            qRetAahA(1) = CStr(oRdr("nAahRowS"))
            qRetAahA(2) = CStr(oRdr("nAahChkS"))
            qRetAahA(3) = CStr(oRdr("nAahDteLast"))
            ' dAahNum2 goes into slot 4 and so into dAahSum. The two number clips go to slots 17
            ' and 18, which the insert writes to qClpAahNum and qClpAahSum.
            qRetAahA(4) = CStr(oRdr("dAahNum2"))
            qRetAahA(11) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahChk"))).TrimEnd
            qRetAahA(12) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahDte"))).TrimEnd
            qRetAahA(13) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahStr1"))).TrimEnd
            qRetAahA(14) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahStr2"))).TrimEnd
            qRetAahA(15) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahStr3"))).TrimEnd
            qRetAahA(16) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahStr4"))).TrimEnd
            qRetAahA(17) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahNum1"))).TrimEnd
            qRetAahA(18) = AppHelpers.q_RplApoDQ(CStr(oRdr("qClpAahNum2"))).TrimEnd
            qRetAahA(19) = AppHelpers.q_RplApoDQ(CStr(oRdr("qAahX"))).TrimEnd

            qRetInfA(11) = AppHelpers.q_RplApoDQ(CStr(oRdr("qExt"))).TrimEnd
            qRetInfA(12) = AppHelpers.q_RplApoDQ(CStr(oRdr("qExtX"))).TrimEnd
            ' Both the update date and the update time come from the source row; slot 15 is the
            ' date formatted for qUpdDte.
            qRetInfA(13) = CStr(oRdr("nUpdDte"))
            qRetInfA(14) = CStr(oRdr("nUpdTme"))
            qRetInfA(15) = AppHelpers.q_Dte(AppHelpers.n_Cchg(qRetInfA(13)), False, 11)
        Catch ex As Exception
            nRetCntV = nRetCntV + 1
            GoTo Finish
        End Try
        bRet = True
Finish:
        Return (bRet)
    End Function
    ''' <summary>
    ''' Reads the single clip of class names from TblIni and copies its rows into AppHelpers.q0ClaA
    ''' by position, stopping at ClaimLimit. The copy sits after Finish, so it runs whenever the
    ''' value was read, even if closing the file then failed and the step reports False.
    ''' </summary>
    Private Function bZzv_Cnv5Cla(ByRef oStaStr As ToolStrip,
        ByRef oStaLbl As ToolStripStatusLabel, qOldFil As String) As Boolean

        Dim bRet As Boolean = False
        Dim nCnt As Integer = 0
        Dim nRowU As Integer = 0
        Dim qClaG As String = ""
        Dim qSQL As String = ""
        Dim qTbl As String = "TblIni"

        Dim qClaA() As String = New String() {""}

        oStaLbl.Text = "　クラスのコンバージョン実行中です・・・"
        oStaStr.Refresh()
        Try
            qSQL = "SELECT [qClpCla] FROM " & qTbl & " WHERE [qIdz]='1000000000000000';"
            Dim oCon As OleDbConnection = New OleDbConnection
            Dim oCmd As OleDbCommand = New OleDbCommand
            Dim oRdr As OleDbDataReader = Nothing
            With oCon
                If (Not AccessDatabase.bMdb_Open(oCon, qOldFil, z2PwdMdb5, 0, "")) Then
                    GoTo Finish
                End If
                With oCmd
                    .Connection = oCon
                    .CommandText = qSQL
                    .CommandType = CommandType.Text
                    oRdr = .ExecuteReader
                    If (oRdr.Read) Then
                        qClaG = oRdr("qClpCla").ToString
                    End If
                    oRdr.Close()
                    .Dispose()
                End With
                If (AccessDatabase.bMdb_Close(oCon, 0, "")) Then
                Else
                    GoTo Finish
                End If
            End With
        Catch ex As Exception
            GoTo Finish
        End Try
        bRet = True

Finish:
        ' An empty or unread value changes nothing. With rows A, B and C and a ClaimLimit of 2,
        ' classes 1 and 2 become A and B, and the third row is ignored.
        If (qClaG <> "") Then
            AppHelpers.a_ClpAryRow(qClaG, nRowU, qClaA)
            If Not (nRowU = -1) Then
                For nCnt = 1 To nRowU
                    Select Case nCnt
                        Case 1 To AppModule.o1Max.ClaimLimit
                            AppHelpers.q0ClaA(nCnt) = qClaA(nCnt)
                        Case Else
                            Exit For
                    End Select
                Next
            End If
        End If
        Return (bRet)
    End Function

    ''' <summary>
    ''' Reads two clips from TblIni, one holding a class number per group and one holding a group
    ''' name per group, and applies them by row position. Both arrays are first reset from o0GrpA
    ''' after Finish, so even a failed read leaves RunConversion a complete set of current values.
    ''' </summary>
    Private Function bZzv_Cnv5Grp(ByRef oStaStr As ToolStrip,
        ByRef oStaLbl As ToolStripStatusLabel, qOldFil As String,
        ByRef nRetClaA() As Integer, ByRef qRetGrpA() As String) As Boolean

        Dim bRet As Boolean = False
        Dim nCnt As Integer = 0
        Dim nClaU As Integer = 0
        Dim qClaG As String = ""
        Dim qGrpG As String = ""
        Dim qSQL As String = ""
        Dim qTbl As String = "TblIni"

        Dim qCshA() As String = New String() {""}

        oStaLbl.Text = "　グループのコンバージョン実行中です・・・"
        oStaStr.Refresh()
        Try
            qSQL = "SELECT [qClpGrpCla],[qClpGrpNme] FROM " & qTbl & " WHERE [qIdz]='1000000000000000';"
            Dim oCon As OleDbConnection = New OleDbConnection
            Dim oCmd As OleDbCommand = New OleDbCommand
            Dim oRdr As OleDbDataReader = Nothing
            With oCon
                If (Not AccessDatabase.bMdb_Open(oCon, qOldFil, z2PwdMdb5, 0, "")) Then
                    GoTo Finish
                End If
                With oCmd
                    .Connection = oCon
                    .CommandText = qSQL
                    .CommandType = CommandType.Text
                    oRdr = .ExecuteReader
                    If (oRdr.Read) Then
                        qClaG = oRdr("qClpGrpCla").ToString
                        qGrpG = oRdr("qClpGrpNme").ToString
                    End If
                    oRdr.Close()
                    .Dispose()
                End With
                If (AccessDatabase.bMdb_Close(oCon, 0, "")) Then
                Else
                    GoTo Finish
                End If
            End With
        Catch ex As Exception
            GoTo Finish
        End Try

        bRet = True
Finish:
        For nCnt = 1 To AppModule.o1Max.GroupLimit
            With AppHelpers.o0GrpA(nCnt)
                nRetClaA(nCnt) = .nCla
                qRetGrpA(nCnt) = .qGrp
            End With
        Next
        ' Both clips are applied only when the name clip is non-empty. With class rows 2 and 1 and
        ' name rows East and West, group 1 gets class 2 and the name East, and group 2 gets class
        ' 1 and West. Class numbers are taken as n_Cchg returns them, without the 1 to ClaimLimit
        ' check of the version-4 step.
        If (qGrpG <> "") Then
            AppHelpers.a_ClpAryRow(qClaG, nClaU, qCshA)
            If Not (nClaU = -1) Then
                For nCnt = 1 To nClaU
                    Select Case nCnt
                        Case 1 To AppModule.o1Max.GroupLimit
                            nRetClaA(nCnt) = AppHelpers.n_Cchg(qCshA(nCnt))
                        Case Else
                            Exit For
                    End Select
                Next
            End If

            ' nClaU and qCshA are reused for the name clip; rows beyond GroupLimit are ignored.
            AppHelpers.a_ClpAryRow(qGrpG, nClaU, qCshA)
            If Not (nClaU = -1) Then
                For nCnt = 1 To nClaU
                    Select Case nCnt
                        Case 1 To AppModule.o1Max.GroupLimit
                            qRetGrpA(nCnt) = qCshA(nCnt)
                        Case Else
                            Exit For
                    End Select
                Next
            End If
        End If
        Return (bRet)
    End Function
    ''' <summary>
    ''' Builds one header record per class from the version-5 TblHed row, splitting combined clips
    ''' into the separate use and name lists that the current record keeps. Flag clips are
    ''' normalised through qZzv_ClpCma. Every Headers entry from 1 to ClaimLimit is replaced and
    ''' saved once, and classes with no row get a default HedStr.
    ''' </summary>
    Private Function bZzv_Cnv5Hed(ByRef oStaStr As ToolStrip,
        ByRef oStaLbl As ToolStripStatusLabel, qOldFil As String) As Boolean

        ' bRet gets no initial value and so starts False; it turns True only after a successful
        ' save.
        Dim bRet, bWrk, bHst As Boolean
        Dim nCla, nCnt As Integer
        Dim nKtaNum, nRow As Integer
        Dim nRowN, nRowX, nRowHedAah As Integer
        Dim qCma As String = ""
        Dim qWrk As String = ""
        Dim qSQL As String = ""
        Dim qTbl As String = "TblHed"
        Dim qHedNme() As String = New String() {""}
        Dim qHedUse() As String = New String() {""}
        Dim qHedAah() As String = New String() {""}
        Dim qHedKta() As String = New String() {""}
        Dim qNmeA() As String = New String() {""}
        Dim qUseA() As String = New String() {""}
        Dim aHedNew(AppModule.o1Max.ClaimLimit + 1) As AccessRowExporter.HedStr

        oStaLbl.Text = "　項目のコンバージョン実行中です・・・"
        oStaStr.Refresh()
        Try
            Dim oCon As OleDbConnection = New OleDbConnection
            Dim oCmd As OleDbCommand = New OleDbCommand
            Dim oRdr As OleDbDataReader = Nothing
            With oCon
                If (Not AccessDatabase.bMdb_Open(oCon, qOldFil, z2PwdMdb5, 0, "")) Then
                    GoTo Finish
                End If
                With oCmd
                    .Connection = oCon
                    .CommandType = CommandType.Text
                    For nCla = 1 To AppModule.o1Max.ClaimLimit
                        qSQL = "SELECT * FROM " & qTbl & " WHERE [qIdz]='1000000000000000' AND [nCla]=" & nCla.ToString & ";"
                        .CommandText = qSQL
                        oRdr = .ExecuteReader
                        If (oRdr.Read) Then
                            ' Slots 1 to 3 start as Nothing for each class and are built by
                            ' concatenation, so each list ends with a CRLF after its last entry.
                            ReDim qHedNme(4)
                            ReDim qHedUse(4)
                            'Hed
                            qCma = qZzv_ClpCma(CStr(oRdr("qClpAas2")))
                            ' The combined use and name clips carry 36 rows: rows 1 to 12 go to
                            ' the date list, 13 to 24 to the number list and 25 to 36 to the check
                            ' list. Anything past row 36 is dropped, and row 14, for example,
                            ' becomes the second number entry.
                            AppHelpers.a_ClpAryRow(qCma, nRow, qUseA)
                            AppHelpers.a_ClpAryRow(CStr(oRdr("qClpHed2")), nRowN, qNmeA)
                            For nCnt = 1 To nRow
                                Select Case nCnt
                                    Case 1 To 12
                                        qHedUse(1) += (qUseA(nCnt) & vbCrLf)
                                    Case 13 To 24
                                        qHedUse(2) += (qUseA(nCnt) & vbCrLf)
                                    Case 25 To 36
                                        qHedUse(3) += (qUseA(nCnt) & vbCrLf)
                                End Select
                            Next
                            For nCnt = 1 To nRowN
                                Select Case nCnt
                                    Case 1 To 12
                                        qHedNme(1) += (qNmeA(nCnt) & vbCrLf)
                                    Case 13 To 24
                                        qHedNme(2) += (qNmeA(nCnt) & vbCrLf)
                                    Case 25 To 36
                                        qHedNme(3) += (qNmeA(nCnt) & vbCrLf)
                                End Select
                            Next

                            ' Each digit row is judged by its last character. Full-width １ to ４
                            ' become 1 to 4, and any other ending, or an error from q_StrRit,
                            ' becomes 0, so the key list always has one line per row.
                            AppHelpers.a_ClpAryRow(CStr(oRdr("qClpNumKta")), nRowX, qHedKta)
                            qWrk = ""
                            For nCnt = 1 To nRowX
                                Try
                                    Select Case AppHelpers.q_StrRit(qHedKta(nCnt), 1, 0)
                                        Case "１" : qWrk += ("1" & vbCrLf)
                                        Case "２" : qWrk += ("2" & vbCrLf)
                                        Case "３" : qWrk += ("3" & vbCrLf)
                                        Case "４" : qWrk += ("4" & vbCrLf)
                                        Case Else : qWrk += ("0" & vbCrLf)
                                    End Select
                                Catch ex As Exception
                                    qWrk += ("0" & vbCrLf)
                                End Try
                            Next

                            With aHedNew(nCla)
                                .Id = z2Idz
                                .Class = nCla
                                .Schema = "<!>"
                                '------------------------------------------------------------------------------------------------
                                qCma = qZzv_ClpCma(CStr(oRdr("qClpAas1")))
                                .qClpStrUse = qCma
                                .qClpStrNme = CStr(oRdr("qClpHed1"))
                                qCma = qZzv_ClpCma(CStr(oRdr("qClpIme")))
                                .qClpStrIme = qCma
                                .qClpDteUse = qHedUse(1)
                                .ClipDateName = qHedNme(1)
                                .qClpNumUse = qHedUse(2)
                                .ClipAmountName = qHedNme(2)
                                .ClipAmountKey = qWrk
                                qCma = qZzv_ClpCma(CStr(oRdr("qClpNumCma")))
                                .ClipAmountComma = qCma
                                .qClpChkUse = qHedUse(3)
                                .ClipFlagName = qHedNme(3)

                                ' One source flag drives all four history switches, whereas the
                                ' version-4 step always switches them on.
                                bHst = CBool(oRdr("bAahAas"))
                                .bUseHstRowS = bHst
                                .bUseHstChkS = bHst
                                .bUseHstDteLast = bHst
                                .bUseHstSum = bHst
                                .qHstRowS = "履歴行数"
                                .HistoryFlagCountText = "履歴チェック数"
                                .qHstDteLast = "履歴最後日付"
                                .qHstSum = "履歴累計数値"
                                .Extension1 = ""
                                .Extension2 = ""
                                .Extension3 = ""
                                .bUseUpd = True
                                .UpdateText = "更新日"
                                .Extension4 = ""
                                .Extension5 = ""
                                .Extension6 = ""

                                '------------------------------------------------------------------------------------------------
                                qCma = qZzv_ClpCma(CStr(oRdr("qClpAahDsp")))
                                ' Rows 1 to 8 of the display clip map in order to the flag, date,
                                ' four text, amount and total switches. A clip with fewer rows
                                ' leaves the later switches at their HedStr defaults.
                                AppHelpers.a_ClpAryRow(qCma, nRowHedAah, qHedAah)
                                For nCnt = 1 To nRowHedAah
                                    Select Case nCnt
                                        Case 1 : .bUseAahChk = AppHelpers.b_Cchg(qHedAah(nCnt))
                                        Case 2 : .bUseAahDte = AppHelpers.b_Cchg(qHedAah(nCnt))
                                        Case 3 : .bUseAahStr1 = AppHelpers.b_Cchg(qHedAah(nCnt))
                                        Case 4 : .bUseAahStr2 = AppHelpers.b_Cchg(qHedAah(nCnt))
                                        Case 5 : .bUseAahStr3 = AppHelpers.b_Cchg(qHedAah(nCnt))
                                        Case 6 : .bUseAahStr4 = AppHelpers.b_Cchg(qHedAah(nCnt))
                                        Case 7 : .bUseAahNum = AppHelpers.b_Cchg(qHedAah(nCnt))
                                        Case 8 : .bUseAahSum = AppHelpers.b_Cchg(qHedAah(nCnt))
                                    End Select
                                Next

                                ' The summary caption clip follows the same row order as the
                                ' switches above.
                                AppHelpers.a_ClpAryRow(CStr(oRdr("qClpAahHed")), nRowHedAah, qHedAah)
                                For nCnt = 1 To nRowHedAah
                                    Select Case nCnt
                                        Case 1 : .SummaryFlagText = qHedAah(nCnt)
                                        Case 2 : .SummaryDateText = qHedAah(nCnt)
                                        Case 3 : .SummaryText1 = qHedAah(nCnt)
                                        Case 4 : .SummaryText2 = qHedAah(nCnt)
                                        Case 5 : .SummaryText3 = qHedAah(nCnt)
                                        Case 6 : .SummaryText4 = qHedAah(nCnt)
                                        Case 7 : .SummaryAmountText = qHedAah(nCnt)
                                        Case 8 : .SummaryTotalText = qHedAah(nCnt)
                                    End Select
                                Next

                                '------------------------------------------------------------------------------------------------
                                qCma = qZzv_ClpCma(CStr(oRdr("qClpAahIme")))
                                ' Only rows 3 to 6, the four text fields, carry IME settings;
                                ' other rows are ignored.
                                AppHelpers.a_ClpAryRow(qCma, nRowHedAah, qHedAah)
                                For nCnt = 1 To nRowHedAah
                                    Select Case nCnt
                                        Case 3 : .bImeAahStr1 = AppHelpers.b_Cchg(qHedAah(nCnt))
                                        Case 4 : .bImeAahStr2 = AppHelpers.b_Cchg(qHedAah(nCnt))
                                        Case 5 : .bImeAahStr3 = AppHelpers.b_Cchg(qHedAah(nCnt))
                                        Case 6 : .bImeAahStr4 = AppHelpers.b_Cchg(qHedAah(nCnt))
                                    End Select
                                Next

                                ' Only rows 7 and 8, for amount and total, are used: a full-width
                                ' １ to ４ at the end gives 1 to 4, and anything else gives 0.
                                ' nKtaNum is reset before each of these rows, so an error inside
                                ' the Try leaves 0.
                                AppHelpers.a_ClpAryRow(CStr(oRdr("qClpAahKta")), nRowHedAah, qHedAah)
                                For nCnt = 1 To nRowHedAah
                                    Select Case nCnt
                                        Case 7, 8
                                            nKtaNum = 0
                                            Try
                                                Select Case AppHelpers.q_StrRit(qHedAah(nCnt), 1, 0)
                                                    Case "１" : nKtaNum = 1
                                                    Case "２" : nKtaNum = 2
                                                    Case "３" : nKtaNum = 3
                                                    Case "４" : nKtaNum = 4
                                                    Case Else : nKtaNum = 0
                                                End Select
                                            Catch ex As Exception
                                            End Try
                                    End Select
                                    Select Case nCnt
                                        Case 7 : .SummaryAmountKey = nKtaNum
                                        Case 8 : .SummaryTotalKey = nKtaNum
                                    End Select
                                Next

                                ' Rows 7 and 8 of the comma clip become the amount and total comma
                                ' flags, which are False when b_Cchg throws.
                                qCma = qZzv_ClpCma(CStr(oRdr("qClpAahCma")))
                                AppHelpers.a_ClpAryRow(qCma, nRowHedAah, qHedAah)
                                For nCnt = 1 To nRowHedAah
                                    Select Case nCnt
                                        Case 7, 8
                                            bWrk = False
                                            Try
                                                bWrk = AppHelpers.b_Cchg(qHedAah(nCnt))
                                            Catch ex As Exception
                                            End Try
                                    End Select
                                    Select Case nCnt
                                        Case 7 : .SummaryAmountComma = bWrk
                                        Case 8 : .SummaryTotalComma = bWrk
                                    End Select
                                Next

                                '------------------------------------------------------------------------------------------------
                                .bUseXpdRow = True
                                .bUseXpdStr = True
                                .bUseXpdDte = True
                                .bUseXpdNum = True
                                .bUseXpdChk = True
                                ' Expand parts are always switched on. Only their four captions
                                ' come from the clip, in string, date, amount and flag order.
                                AppHelpers.a_ClpAryRow(CStr(oRdr("qClpXpdHed")), nRowHedAah, qHedAah)
                                For nCnt = 1 To nRowHedAah
                                    Select Case nCnt
                                        Case 1 : .qXpdStr = qHedAah(nCnt)
                                        Case 2 : .ExpandDate = qHedAah(nCnt)
                                        Case 3 : .ExpandAmount = qHedAah(nCnt)
                                        Case 4 : .ExpandFlagText = qHedAah(nCnt)
                                    End Select
                                Next

                                .bImeXpdStr = AppHelpers.b_Cchg(CBool(oRdr("bXpdIme")).ToString)
                                .nKtaXpdNum = CInt(oRdr("nXpdKta"))
                                .bCmaXpdNum = AppHelpers.b_Cchg(CBool(oRdr("bXpdCma")).ToString)
                                .ClipExpand = ""
                                ' Labels run up to ExpandLimit instead of the fixed 999 in the
                                ' version-4 step.
                                For nCnt = 1 To AppModule.o1Max.ExpandLimit
                                    .ClipExpand += ("拡張" & nCnt.ToString & vbCrLf)
                                Next

                                '------------------------------------------------------------------------------------------------
                                .nHedNot = CInt(oRdr("nHedNot"))
                                .nHedNotX = CInt(oRdr("nHedNotX"))
                                .HeaderBarcode = CInt(oRdr("nHedBcd"))
                                .HeaderBarcodeExtra = CInt(oRdr("nHedBcdX"))
                                .HeaderZip1 = CInt(oRdr("nHedZip"))
                                .HeaderAddressZip1 = CInt(oRdr("nHedAdr"))
                                .HeaderZip2 = 0
                                .HeaderAddressZip2 = 0
                                .HeaderAddress1 = CInt(oRdr("nHedAdr1"))
                                .HeaderAddress2 = CInt(oRdr("nHedAdr2"))
                                .HeaderAddress3 = CInt(oRdr("nHedAdr3"))
                                .HeaderName1 = CInt(oRdr("nHedSir1"))
                                .HeaderName2 = CInt(oRdr("nHedSir2"))
                                .HeaderName3 = CInt(oRdr("nHedSir3"))
                                .HeaderPhone = CInt(oRdr("nHedCti"))
                                .HeaderMail = CInt(oRdr("nHedMal"))
                                .HeaderMailExtra = CInt(oRdr("nHedMalX"))
                                .nHedUrl = CInt(oRdr("nHedUrl"))
                                .HeaderSchedule = 0
                                .nHedAge = CInt(oRdr("nHedAge"))
                                .nHedYearS = CInt(oRdr("nHedYearS"))
                                '------------------------------------------------------------------------------------------------
                                .ExtraFlag = False
                                .ExtraNumber = 0
                                .ExtraDecimal = 0
                                .Extension = CStr(oRdr("qExt"))
                                .ExtensionExtra = CStr(oRdr("qExtX"))
                                ' The update stamp is kept from the source row rather than set to
                                ' the conversion time.
                                .UpdateDate = CInt(oRdr("nUpdDte"))
                                .UpdateTime = CInt(oRdr("nUpdTme"))
                            End With
                        End If
                        oRdr.Close()
                    Next
                    .Dispose()
                End With
                If (AccessDatabase.bMdb_Close(oCon, 0, "")) Then
                Else
                    GoTo Finish
                End If
            End With
        Catch ex As Exception
            GoTo Finish
        End Try
        ' Reached only when the read finished without an exception; the single SaveData call
        ' decides the result.
        For nCla = 1 To AppModule.o1Max.ClaimLimit
            AccessRowExporter.Headers(nCla) = aHedNew(nCla)
        Next

        If (AccessRowExporter.SaveData("hed", True, Nothing)) Then
            bRet = True
        End If

Finish:
        Return (bRet)
    End Function

    ''' <summary>
    ''' Converts each .msx file in the source folder into one master record. The file content passes
    ''' through qZzv_Cnv5MasClp, one trailing CRLF is removed, and the kind and class are cut from
    ''' fixed positions of the file name. A text whose row count comes back as -1, or a failed save,
    ''' counts in nRetCntV; only a failed listing or an exception returns False.
    ''' </summary>
    Private Function bZzv_Cnv5Mas(oStaStr As ToolStrip,
        ByRef oStaLbl As ToolStripStatusLabel, qFol As String,
        ByRef nRetCntV As Integer) As Boolean

        Dim bRet As Boolean = False
        Dim nCla As Integer = 0
        Dim nCnt As Integer = 0
        Dim nFilU As Integer = 0
        Dim nKnd As Integer = 0
        Dim nRow As Integer = 0
        Dim qClp As String = ""
        Dim qFilNme As String = ""
        Dim qMas() As String = New String() {""}

        oStaLbl.Text = "　マスターのコンバージョン実行中です・・・"
        oStaStr.Refresh()
        ' When b_Dir3 fails, the step returns False without touching any master.
        If Not AppHelpers.b_Dir3(AppHelpers.q_AddYen(qFol) & "*" & z2ExtMsx, nFilU, qMas, 0, "") Then
            GoTo Finish
        End If
        Try
            For nCnt = 1 To nFilU
                ' A path that b_FilDiv cannot split is skipped without being counted.
                If (AppHelpers.b_FilDiv(qMas(nCnt), "", qFilNme, "", "", 0, "")) Then
                    qClp = qZzv_Cnv5MasClp(qMas(nCnt), 0, "")
                    ' Only one final CRLF is removed, and text without one is used as read. The
                    ' trimmed text is the one both counted and saved.
                    If (AppHelpers.q_StrRit(qClp, 2, 0) = vbCrLf) Then
                        qClp = AppHelpers.q_StrLft(qClp, qClp.Length - 2, 0)
                    End If
                    AppHelpers.a_ClpAryRow(qClp, nRow, AppHelpers.q0DmyA)
                    If (nRow = -1) Then
                        nRetCntV = nRetCntV + 1
                    Else
                        ' The kind is the four characters q_StrMid takes from position 7 of the
                        ' file name, and the class is the two from position 11, each converted by
                        ' n_Cchg. The clip is saved as read, without the class prefix on each row
                        ' that the version-4 step adds.
                        nKnd = AppHelpers.n_Cchg(AppHelpers.q_StrMid(qFilNme, 7, 4, 0))
                        nCla = AppHelpers.n_Cchg(AppHelpers.q_StrMid(qFilNme, 11, 2, 0))
                        If Not bZzv_CnvMas(nKnd, nCla, nRow, qClp) Then
                            nRetCntV = nRetCntV + 1
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            GoTo Finish
        End Try
        bRet = True
Finish:
        Return (bRet)
    End Function
    ''' <summary>
    ''' Inserts one converted row into TblAax inside its own transaction on the shared destination
    ''' connection and command, so one failing row never undoes earlier ones. On any exception, the
    ''' row counts once in nRetCntV, the transaction is rolled back and False is returned.
    ''' </summary>
    Private Function bZzv_CnvAaxNew(ByRef oCon As OleDbConnection, ByRef oCmd As OleDbCommand,
            qIdz As String, qStrA() As String, qDteA() As String,
            qNumA() As String, qChkA() As String, qAahA() As String, qXpdA() As String, qInfA() As String,
            ByRef nRetCntV As Integer) As Boolean

        Dim bRet As Boolean = False
        Dim qSql As String = ""
        Dim oTrn As OleDbTransaction = Nothing
        Try
            With oCmd
                .Connection = oCon
                ' The command is reused for every row, so each new transaction must be attached to
                ' it before executing.
                oTrn = oCon.BeginTransaction
                .Transaction = oTrn
                .CommandType = CommandType.Text

                qSql = qZzv_SetSqlAax(qIdz, qStrA, qDteA, qNumA, qChkA, qAahA, qXpdA, qInfA)
                .CommandText = "INSERT INTO TblAax" & qSql & ";"

                .ExecuteNonQuery()
                oTrn.Commit()
            End With
        Catch ex As Exception
            nRetCntV = nRetCntV + 1
            GoTo Finish
        End Try
        bRet = True
Finish:
        ' The empty Catch also absorbs the rollback call when BeginTransaction itself threw and
        ' oTrn is still Nothing.
        Try
            If Not (bRet) Then
                oTrn.Rollback()
            End If
        Catch ex As Exception
        End Try
        Return (bRet)
    End Function

    ''' <summary>
    ''' Saves one master through the shared AccessRowExporter.Master record. ResetMasterState runs
    ''' on every call before kind, class, row count and clip are set, and SaveData("mas") decides
    ''' the result.
    ''' </summary>
    Private Function bZzv_CnvMas(nKnd As Integer, nCla As Integer, nRowS As Integer, qClp As String) As Boolean
        Dim bRet As Boolean = False
        AppModule.ResetMasterState()
        With AccessRowExporter.Master
            .Kind = nKnd
            .Class = nCla
            .nRowS = nRowS
            .Clip = qClp
        End With
        If (AccessRowExporter.SaveData("mas", True, Nothing)) Then
            bRet = True
        End If
        Return (bRet)
    End Function

    ''' <summary>
    ''' Normalises a clip of flag values to one "True" or "False" per row, each followed by CRLF.
    ''' Only True, true, 1, -1, Checked and checked count as set; anything else, including TRUE or
    ''' an empty row, becomes False. Rows 1, no and checked give True, False, True; a count of -1
    ''' gives an empty string.
    ''' </summary>
    Private Function qZzv_ClpCma(qClpCma As String) As String
        Dim nCnt, nRowU As Integer
        Dim qClpCma2 As String = ""
        Dim qAryCma() As String = New String() {""}
        AppHelpers.a_ClpAryRow(qClpCma, nRowU, qAryCma)
        If Not (nRowU = -1) Then
            For nCnt = 1 To nRowU
                Select Case qAryCma(nCnt)
                    Case "True", "true", "1", "-1", "Checked", "checked"
                        qClpCma2 += "True" & vbCrLf
                    Case Else
                        qClpCma2 += "False" & vbCrLf
                End Select
            Next
        End If
        qZzv_ClpCma = qClpCma2
    End Function

    ''' <summary>
    ''' Reads a whole master file and returns its text after q_PwdDec with mode 1. When bDec comes
    ''' back True, nRetErr becomes -1 with a fixed message, yet the text is still returned. If
    ''' reading throws, Err supplies the number and description and the result stays empty.
    ''' bZzv_Cnv5Mas passes no variables for the error outputs, so it judges the result only by the
    ''' text.
    ''' </summary>
    Private Function qZzv_Cnv5MasClp(qFilMas As String, Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") As String
        Dim bDec As Boolean = False
        Dim qWk As String = ""
        Try
            ' A StreamReader built from a path with no encoding given reads UTF-8 unless a
            ' byte-order mark says otherwise.
            Dim oSR As System.IO.StreamReader = New System.IO.StreamReader(qFilMas)
            With oSR
                qWk = AppHelpers.q_PwdDec(1, .ReadToEnd, bDec)
                .Close()
                .Dispose()
            End With
            If (bDec) Then
                nRetErr = -1
                qRetErr = "独自セキュリティエラーが発生しました。"
            End If
        Catch ex As Exception
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
        End Try
        Return (qWk)
    End Function

    ''' <summary>
    ''' Builds the "(columns) VALUES (values)" tail of the TblAax INSERT by growing a column list
    ''' and a value list side by side, so each pair must stay in step. Text columns are wrapped in
    ''' single quotes. Date numbers, amounts, flags and history counts go in unquoted, so an empty
    ''' unquoted value leaves two commas in a row and makes that row's INSERT fail.
    ''' </summary>
    Private Function qZzv_SetSqlAax(qIdz As String, qStrA() As String, qDteA() As String,
            qNumA() As String, qChkA() As String, qAahA() As String, qXpdA() As String, qInfA() As String) As String
        Dim qWD, qWV As String

        qWD = ""
        qWV = ""
        'ID
        qWD = "[qIdz]"
        ' qIdz goes in as quoted text, so an id of 42 is stored as '42'.
        qWV = "'" & qIdz & "'"
        'マイナンバー
        qWD = qWD & ",[qMyn]"
        qWV = qWV & ",'" & qInfA(1) & "'"
        qWD = qWD & ",[qMynX]"
        ' Columns with no source value get fixed empties: qMynX here and, further down, qOboX,
        ' qXpdX and qSpeTel, plus False and 0 for the three ExtX columns.
        qWV = qWV & ",''"

        '文字列
        qWD = qWD & ",[qStr01]"
        qWV = qWV & ",'" & qStrA(1) & "'"
        qWD = qWD & ",[qStr02]"
        qWV = qWV & ",'" & qStrA(2) & "'"
        qWD = qWD & ",[qStr03]"
        qWV = qWV & ",'" & qStrA(3) & "'"
        qWD = qWD & ",[qStr04]"
        qWV = qWV & ",'" & qStrA(4) & "'"
        qWD = qWD & ",[qStr05]"
        qWV = qWV & ",'" & qStrA(5) & "'"
        qWD = qWD & ",[qStr06]"
        qWV = qWV & ",'" & qStrA(6) & "'"
        qWD = qWD & ",[qStr07]"
        qWV = qWV & ",'" & qStrA(7) & "'"
        qWD = qWD & ",[qStr08]"
        qWV = qWV & ",'" & qStrA(8) & "'"
        qWD = qWD & ",[qStr09]"
        qWV = qWV & ",'" & qStrA(9) & "'"
        qWD = qWD & ",[qStr10]"
        qWV = qWV & ",'" & qStrA(10) & "'"
        qWD = qWD & ",[qStr11]"
        qWV = qWV & ",'" & qStrA(11) & "'"
        qWD = qWD & ",[qStr12]"
        qWV = qWV & ",'" & qStrA(12) & "'"
        qWD = qWD & ",[qStr13]"
        qWV = qWV & ",'" & qStrA(13) & "'"
        qWD = qWD & ",[qStr14]"
        qWV = qWV & ",'" & qStrA(14) & "'"
        qWD = qWD & ",[qStr15]"
        qWV = qWV & ",'" & qStrA(15) & "'"
        qWD = qWD & ",[qStr16]"
        qWV = qWV & ",'" & qStrA(16) & "'"
        qWD = qWD & ",[qStr17]"
        qWV = qWV & ",'" & qStrA(17) & "'"
        qWD = qWD & ",[qStr18]"
        qWV = qWV & ",'" & qStrA(18) & "'"
        qWD = qWD & ",[qStr19]"
        qWV = qWV & ",'" & qStrA(19) & "'"
        qWD = qWD & ",[qStr20]"
        qWV = qWV & ",'" & qStrA(20) & "'"
        qWD = qWD & ",[qStr21]"
        qWV = qWV & ",'" & qStrA(21) & "'"
        qWD = qWD & ",[qStr22]"
        qWV = qWV & ",'" & qStrA(22) & "'"
        qWD = qWD & ",[qStr23]"
        qWV = qWV & ",'" & qStrA(23) & "'"
        qWD = qWD & ",[qStr24]"
        qWV = qWV & ",'" & qStrA(24) & "'"
        qWD = qWD & ",[qStr25]"
        qWV = qWV & ",'" & qStrA(25) & "'"
        qWD = qWD & ",[qStr26]"
        qWV = qWV & ",'" & qStrA(26) & "'"
        qWD = qWD & ",[qStr27]"
        qWV = qWV & ",'" & qStrA(27) & "'"
        qWD = qWD & ",[qStr28]"
        qWV = qWV & ",'" & qStrA(28) & "'"
        qWD = qWD & ",[qStr29]"
        qWV = qWV & ",'" & qStrA(29) & "'"
        qWD = qWD & ",[qStr30]"
        qWV = qWV & ",'" & qStrA(30) & "'"
        qWD = qWD & ",[qStr31]"
        qWV = qWV & ",'" & qStrA(31) & "'"
        qWD = qWD & ",[qStr32]"
        qWV = qWV & ",'" & qStrA(32) & "'"
        qWD = qWD & ",[qStr33]"
        qWV = qWV & ",'" & qStrA(33) & "'"
        qWD = qWD & ",[qStr34]"
        qWV = qWV & ",'" & qStrA(34) & "'"
        qWD = qWD & ",[qStr35]"
        qWV = qWV & ",'" & qStrA(35) & "'"
        qWD = qWD & ",[qStr36]"
        qWV = qWV & ",'" & qStrA(36) & "'"
        qWD = qWD & ",[qClpStr]"
        qWV = qWV & ",'" & qStrA(37) & "'"

        '日付
        qWD = qWD & ",[nDte01]"
        qWV = qWV & "," & qDteA(1)
        qWD = qWD & ",[nDte02]"
        qWV = qWV & "," & qDteA(2)
        qWD = qWD & ",[nDte03]"
        qWV = qWV & "," & qDteA(3)
        qWD = qWD & ",[nDte04]"
        qWV = qWV & "," & qDteA(4)
        qWD = qWD & ",[nDte05]"
        qWV = qWV & "," & qDteA(5)
        qWD = qWD & ",[nDte06]"
        qWV = qWV & "," & qDteA(6)
        qWD = qWD & ",[nDte07]"
        qWV = qWV & "," & qDteA(7)
        qWD = qWD & ",[nDte08]"
        qWV = qWV & "," & qDteA(8)
        qWD = qWD & ",[nDte09]"
        qWV = qWV & "," & qDteA(9)
        qWD = qWD & ",[nDte10]"
        qWV = qWV & "," & qDteA(10)
        qWD = qWD & ",[nDte11]"
        qWV = qWV & "," & qDteA(11)
        qWD = qWD & ",[nDte12]"
        qWV = qWV & "," & qDteA(12)
        qWD = qWD & ",[qDte01]"
        qWV = qWV & ",'" & qDteA(13) & "'"
        qWD = qWD & ",[qDte02]"
        qWV = qWV & ",'" & qDteA(14) & "'"
        qWD = qWD & ",[qDte03]"
        qWV = qWV & ",'" & qDteA(15) & "'"
        qWD = qWD & ",[qDte04]"
        qWV = qWV & ",'" & qDteA(16) & "'"
        qWD = qWD & ",[qDte05]"
        qWV = qWV & ",'" & qDteA(17) & "'"
        qWD = qWD & ",[qDte06]"
        qWV = qWV & ",'" & qDteA(18) & "'"
        qWD = qWD & ",[qDte07]"
        qWV = qWV & ",'" & qDteA(19) & "'"
        qWD = qWD & ",[qDte08]"
        qWV = qWV & ",'" & qDteA(20) & "'"
        qWD = qWD & ",[qDte09]"
        qWV = qWV & ",'" & qDteA(21) & "'"
        qWD = qWD & ",[qDte10]"
        qWV = qWV & ",'" & qDteA(22) & "'"
        qWD = qWD & ",[qDte11]"
        qWV = qWV & ",'" & qDteA(23) & "'"
        qWD = qWD & ",[qDte12]"
        qWV = qWV & ",'" & qDteA(24) & "'"
        qWD = qWD & ",[qClpDte]"
        ' qClpDte takes the joined formatted dates, and qClpEra takes the slot that both readers
        ' leave empty.
        qWV = qWV & ",'" & qDteA(25) & "'"
        qWD = qWD & ",[qClpEra]"
        qWV = qWV & ",'" & qDteA(26) & "'"

        '数値
        qWD = qWD & ",[dNum01]"
        qWV = qWV & "," & qNumA(1)
        qWD = qWD & ",[dNum02]"
        qWV = qWV & "," & qNumA(2)
        qWD = qWD & ",[dNum03]"
        qWV = qWV & "," & qNumA(3)
        qWD = qWD & ",[dNum04]"
        qWV = qWV & "," & qNumA(4)
        qWD = qWD & ",[dNum05]"
        qWV = qWV & "," & qNumA(5)
        qWD = qWD & ",[dNum06]"
        qWV = qWV & "," & qNumA(6)
        qWD = qWD & ",[dNum07]"
        qWV = qWV & "," & qNumA(7)
        qWD = qWD & ",[dNum08]"
        qWV = qWV & "," & qNumA(8)
        qWD = qWD & ",[dNum09]"
        qWV = qWV & "," & qNumA(9)
        qWD = qWD & ",[dNum10]"
        qWV = qWV & "," & qNumA(10)
        qWD = qWD & ",[dNum11]"
        qWV = qWV & "," & qNumA(11)
        qWD = qWD & ",[dNum12]"
        qWV = qWV & "," & qNumA(12)
        qWD = qWD & ",[qClpNum]"
        qWV = qWV & ",'" & qNumA(13) & "'"

        'インラインチェック
        qWD = qWD & ",[bChk01]"
        qWV = qWV & "," & qChkA(1)
        qWD = qWD & ",[bChk02]"
        qWV = qWV & "," & qChkA(2)
        qWD = qWD & ",[bChk03]"
        qWV = qWV & "," & qChkA(3)
        qWD = qWD & ",[bChk04]"
        qWV = qWV & "," & qChkA(4)
        qWD = qWD & ",[bChk05]"
        qWV = qWV & "," & qChkA(5)
        qWD = qWD & ",[bChk06]"
        qWV = qWV & "," & qChkA(6)
        qWD = qWD & ",[bChk07]"
        qWV = qWV & "," & qChkA(7)
        qWD = qWD & ",[bChk08]"
        qWV = qWV & "," & qChkA(8)
        qWD = qWD & ",[bChk09]"
        qWV = qWV & "," & qChkA(9)
        qWD = qWD & ",[bChk10]"
        qWV = qWV & "," & qChkA(10)
        qWD = qWD & ",[bChk11]"
        qWV = qWV & "," & qChkA(11)
        qWD = qWD & ",[bChk12]"
        qWV = qWV & "," & qChkA(12)
        qWD = qWD & ",[qClpChk]"
        qWV = qWV & ",'" & qChkA(13) & "'"

        'レイアウト関連
        qWD = qWD & ",[qClpObo1]"
        qWV = qWV & ",'" & qInfA(2) & "'"
        qWD = qWD & ",[qClpObo2]"
        qWV = qWV & ",'" & qInfA(3) & "'"
        qWD = qWD & ",[qOboX]"
        qWV = qWV & ",''"

        '拡張項目
        qWD = qWD & ",[nXpdRowS]"
        ' nXpdRowS goes in unquoted, so it relies on the reader storing a number: the largest clip
        ' row count for version 4, or the stored value for version 5.
        qWV = qWV & "," & qXpdA(1)
        qWD = qWD & ",[qClpXpdStr]"
        qWV = qWV & ",'" & qXpdA(2) & "'"
        qWD = qWD & ",[qClpXpdDte]"
        qWV = qWV & ",'" & qXpdA(3) & "'"
        qWD = qWD & ",[qClpXpdNum]"
        qWV = qWV & ",'" & qXpdA(4) & "'"
        qWD = qWD & ",[qClpXpdChk]"
        qWV = qWV & ",'" & qXpdA(5) & "'"
        qWD = qWD & ",[qXpdX]"
        qWV = qWV & ",''"

        '画像・PDF・特殊項目
        qWD = qWD & ",[qClpImg]"
        qWV = qWV & ",'" & qInfA(5) & "'"
        qWD = qWD & ",[qClpPdf]"
        qWV = qWV & ",'" & qInfA(6) & "'"
        qWD = qWD & ",[qSpeTel]"
        qWV = qWV & ",''"

        '集計関連
        qWD = qWD & ",[qAabX]"
        qWV = qWV & ",'" & qInfA(7) & "'"
        qWD = qWD & ",[nAahRowS]"
        qWV = qWV & "," & qAahA(1)
        qWD = qWD & ",[nAahChkS]"
        qWV = qWV & "," & qAahA(2)
        qWD = qWD & ",[nAahDteLast]"
        qWV = qWV & "," & qAahA(3)
        qWD = qWD & ",[qAahDteLast]"
        ' The only value formatted here rather than by a reader: slot 3's date number goes through
        ' q_Dte with style 11, as the readers do for the other dates.
        qWV = qWV & ",'" & AppHelpers.q_Dte(AppHelpers.n_Cchg(qAahA(3)), False, 11) & "'"

        qWD = qWD & ",[dAahSum]"
        qWV = qWV & "," & qAahA(4)
        qWD = qWD & ",[qClpAahChk]"
        qWV = qWV & ",'" & qAahA(11) & "'"
        qWD = qWD & ",[qClpAahDte]"
        qWV = qWV & ",'" & qAahA(12) & "'"
        qWD = qWD & ",[qClpAahStr1]"
        qWV = qWV & ",'" & qAahA(13) & "'"
        qWD = qWD & ",[qClpAahStr2]"
        qWV = qWV & ",'" & qAahA(14) & "'"
        qWD = qWD & ",[qClpAahStr3]"
        qWV = qWV & ",'" & qAahA(15) & "'"
        qWD = qWD & ",[qClpAahStr4]"
        qWV = qWV & ",'" & qAahA(16) & "'"
        qWD = qWD & ",[qClpAahNum]"
        qWV = qWV & ",'" & qAahA(17) & "'"
        qWD = qWD & ",[qClpAahSum]"
        ' Slot 18 fills qClpAahSum with the running totals for version 4, or with the second
        ' number clip for version 5.
        qWV = qWV & ",'" & qAahA(18) & "'"
        qWD = qWD & ",[qAahX]"
        qWV = qWV & ",'" & qAahA(19) & "'"

        '拡張項目
        qWD = qWD & ",[bExtX]"
        qWV = qWV & ",False"
        qWD = qWD & ",[nExtX]"
        qWV = qWV & ",0"
        qWD = qWD & ",[jExtX]"
        qWV = qWV & ",0"
        qWD = qWD & ",[qExt]"
        qWV = qWV & ",'" & qInfA(11) & "'"
        qWD = qWD & ",[qExtX]"
        qWV = qWV & ",'" & qInfA(12) & "'"

        qWD = qWD & ",[nUpdDte]"
        ' nUpdTme gets "0" for version-4 rows and the stored time for version-5 rows.
        qWV = qWV & "," & qInfA(13)
        qWD = qWD & ",[nUpdTme]"
        qWV = qWV & "," & qInfA(14)
        qWD = qWD & ",[qUpdDte]"
        qWV = qWV & ",'" & qInfA(15) & "'"

        ' The result starts with a space; the caller prefixes "INSERT INTO TblAax" and appends the
        ' semicolon.
        qZzv_SetSqlAax = " (" & qWD & ") VALUES (" & qWV & ")"
    End Function

End Module
