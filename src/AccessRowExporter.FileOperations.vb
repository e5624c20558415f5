Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports System.Data.OleDb
Partial Module AccessRowExporter
    '========================================================= 本体４
    Private Function SaveNormalizedRows(ByVal nHedTel As Integer, _
                            ByRef nRetErr As Integer, _
                            ByRef qRetErr As String) As Boolean
        '       *******************************************************************
        '       *  処理          : 指定列の数字を半角に揃えて保存する
        '       *******************************************************************
        SaveNormalizedRows = False ' ネガティブ

        ' Goes through every row of the active result sheet and keeps only the digits, half- or
        ' full-width, of the column at index nHedTel. It writes them back as ASCII to the sheet
        ' and to the matching TblAax column, together with the row's joined text in qClpStr. All
        ' updates share one transaction, so a failure on any row leaves none of them saved.
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0

        Dim qSavClp As String = ""
        Dim qSavNum As String = ""
        Dim qSql As String = ""
        Dim qColHed As String = ""
        Dim qFilMdb As String = ""
        Dim qFilMdb1 As String = ""
        Dim qTgtIdz As String = ""
        Dim qTgtDis As String = ""

        ' Adding 100 keeps a leading zero for one-digit values, so 7 gives 107 before the column
        ' name is cut from it.
        qColHed = "qStr" & AppHelpers.q_StrRit(CStr(nHedTel + 100), 2, 0) ' 列名

        qFilMdb = GetDatabaseFileName(Account.nGrpNow)

        ' Only the kinds "evr" and "sky" set a path; for any other kind qFilMdb1 stays empty.
        Select Case (Account.Kind)
            Case "evr"
                qFilMdb1 = Account.EvrFolder & qFilMdb
            Case "sky"
                qFilMdb1 = Account.SkeletonFolder & qFilMdb
        End Select

        ' Declared outside the Try so the SubExit block can reach it. It stays Nothing if the open
        ' fails, and the calls there then raise inside that block's empty Catch.
        Dim trnUpd As OleDbTransaction = Nothing
        Try
            Dim cnnUpd As New OleDbConnection
            Dim cmdUpd As New OleDbCommand

            If (Not bMdb_Open(cnnUpd, qFilMdb1, AppSettings.PasswordDatabase, nRetErr, qRetErr)) Then GoTo SubExit

            With cmdUpd
                .Connection = cnnUpd
                ' Every UPDATE below runs in this one transaction, which is committed only after
                ' the last row.
                trnUpd = cnnUpd.BeginTransaction()
                .Transaction = trnUpd
                .CommandType = CommandType.Text

                Dim ssCli As SheetView = ListWindow.ResultSpread.ActiveSheet
                Dim nRowC As Integer = ssCli.RowCount

                For k = 1 To nRowC
                    ' k counts rows from 1 and the sheet counts from 0, hence k - 1. GetValue
                    ' returns an Object, which is assigned to a String under Option Strict Off.
                    qTgtIdz = ssCli.GetValue(k - 1, 84) 'ファイル通番
                    ' 1 + nHedTel - 1 is just nHedTel, so nHedTel is the 0-based sheet column as
                    ' well as the source of the TblAax column name.
                    qTgtDis = ssCli.GetValue(k - 1, 1 + nHedTel - 1)

                    qSavNum = ""
                    ' Each character is checked and only digits pass, so "０３-1234 " becomes
                    ' "031234", and a cell without digits becomes an empty string.
                    For j = 1 To Len(qTgtDis)

                        Select Case (AppHelpers.q_StrMid(qTgtDis, j, 1, 0))
                            Case "1", "１"
                                qSavNum = qSavNum & "1"
                            Case "2", "２"
                                qSavNum = qSavNum & "2"
                            Case "3", "３"
                                qSavNum = qSavNum & "3"
                            Case "4", "４"
                                qSavNum = qSavNum & "4"
                            Case "5", "５"
                                qSavNum = qSavNum & "5"
                            Case "6", "６"
                                qSavNum = qSavNum & "6"
                            Case "7", "７"
                                qSavNum = qSavNum & "7"
                            Case "8", "８"
                                qSavNum = qSavNum & "8"
                            Case "9", "９"
                                qSavNum = qSavNum & "9"
                            Case "0", "０"
                                qSavNum = qSavNum & "0"
                        End Select
                    Next j

                    ' The cell is overwritten before the loop below reads the row, so qClpStr
                    ' already holds the normalized digits.
                    ssCli.SetValue(k - 1, 1 + nHedTel - 1, qSavNum) ' 上書き

                    qSavClp = ""
                    ' Sheet columns 1 to 36 (0-based) are joined, each followed by CRLF, so the
                    ' text ends with a CRLF.
                    For i = 2 To 37 ' TblAaxのStr35番目まで。余分に
                        qSavClp = qSavClp & (ssCli.GetValue(k - 1, i - 1) & vbCrLf)
                    Next i

                    ' Only the column name goes into the SQL text. OleDb binds ? placeholders by
                    ' position, not by name, so the three AddWithValue calls must keep the order
                    ' number, text, id.
                    qSql = "UPDATE TblAax SET " & qColHed & "=?,[qClpStr]=? WHERE [qIdz]=?;"
                    cmdUpd.CommandText = qSql
                    cmdUpd.Parameters.Clear()
                    cmdUpd.Parameters.AddWithValue("@qNum", qSavNum)
                    cmdUpd.Parameters.AddWithValue("@qClp", qSavClp)
                    ' Concatenating "" turns a Nothing id into an empty string.
                    cmdUpd.Parameters.AddWithValue("@qIdz", qTgtIdz & "")
                    cmdUpd.ExecuteNonQuery()

                Next k
                ssCli = Nothing

                trnUpd.Commit() ' コミット

                .Dispose()
            End With

            ' Closing comes after the commit, so a failed close makes the function False while the
            ' updates stay committed.
            If (Not bMdb_Close(cnnUpd, nRetErr, qRetErr)) Then GoTo SubExit

        Catch ex As Exception
            With Err
                nRetErr = .Number
                qRetErr = .Description
            End With

            GoTo SubExit
        End Try
        SaveNormalizedRows = True ' ポジティブ

' Both paths reach this block. The transaction is rolled back only while the function is still
' False, it is always disposed, and any error raised here is swallowed.
SubExit:
        Try
            With trnUpd
                If (Not SaveNormalizedRows) Then .Rollback()

                .Dispose()
            End With

        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Copies the nIdzS selected records within one group's database under new ids, or moves them
    ''' when bMve is set, and keeps the sheet in step. qIdzA and nRowA are read from index 1. The
    ''' order is: find the id base, append the copied rows to the sheet, then write the database. If
    ''' the database step fails, the appended rows are cut off again before False is returned.
    ''' </summary>
    Private Function CopyOrMoveFiles(ByVal bMve As Boolean, _
                                ByVal nGrpNow As Integer, _
                                ByVal nIdzS As Integer, _
                                ByVal qIdzA() As String, _
                                ByVal nRowA() As Integer, _
                                ByRef nRetErr As Integer, _
                                ByRef qRetErr As String) As Boolean
        CopyOrMoveFiles = False

        Dim nRowP As Integer = 0

        Dim jRow As Integer = 0
        Dim jIdzBas As Decimal = 0

        ' Taken once, so the sheet rows and the database records receive the same text.
        Dim qUpd As String = AppHelpers.q_Dte(-1, False, 11) ' 現在日付

        ' New ids run from jIdzBas + 1 to jIdzBas + nIdzS and are computed the same way for the
        ' sheet and the database, so both agree.
        If (Not GetNextIdBase(nGrpNow, jIdzBas, _
                                nRetErr, qRetErr)) Then GoTo SubExit

        If (Not AppendCopiedRowsToSheet(nIdzS, jIdzBas, qUpd, _
                        nRowA, nRowP, _
                                nRetErr, qRetErr)) Then GoTo SubExit

        If (Not CopyRecordsInDb(bMve, _
                                nGrpNow, nIdzS, jIdzBas, _
                                        qUpd, qIdzA, _
                nRetErr, qRetErr)) Then
            ' nRowP is the row count from before the append, so restoring it drops exactly the
            ' rows just added.
            ListWindow.ResultSpread.ActiveSheet.RowCount = nRowP

            GoTo SubExit
        End If
        '///////////////////////////////////////////////////////////////////////

        If (bMve) Then
            With ListWindow
                .ResultSpread.SuspendLayout()

                ' Deleting from the last selected row upward keeps the rows still to be deleted in
                ' place, as long as nRowA lists rows in ascending order.
                For jRow = nIdzS To 1 Step -1
                    SpreadHelper.aXss_RowEdt(.ResultSpread, "del", nRowA(jRow), 1, Nothing)
                Next jRow

                .ResultSpread.ResumeLayout()
            End With
        End If

        ' With one record copied, the new row is the last row. Its column 85 text, the new id, is
        ' kept in AppSettings.NewIdCopy, and the focus moves to that row.
        If (nIdzS = 1) Then
            With ListWindow
                Dim nRowF As Integer = .ResultSpread.ActiveSheet.RowCount

                AppSettings.NewIdCopy = SpreadHelper.qXss_GetTxt(.ResultSpread, 85, nRowF)
                SpreadHelper.aXss_SelFoc(.ResultSpread, 2, nRowF)
            End With
        End If

        '///////////////////////////////////////////////////////////////////////
        CopyOrMoveFiles = True ' ポジティブ
        ' Exit Function skips SubExit, which holds no code; failures reach it with the function
        ' still False.
        Exit Function

SubExit:

    End Function
    ''' <summary>
    ''' nRetRowS returns the row count before the append, which the caller uses to undo it. Each new
    ''' row gets the source row's first 84 columns plus the new id in column 85, and column 81 gets
    ''' qUpd. The function always returns True and never sets the error values.
    ''' </summary>
    Private Function AppendCopiedRowsToSheet(ByVal nIdzS As Integer, _
                                ByVal jIdzBas As Decimal, _
                                ByVal qUpd As String, _
                                ByVal nRowA() As Integer, _
                                ByRef nRetRowS As Integer, _
                                ByRef nRetErr As Integer, _
                                ByRef qRetErr As String) As Boolean
        '       *******************************************************************
        '       *       処理   コピー元の行を新しい番号で一覧の末尾に追加する
        '       ******************************************************************
        AppendCopiedRowsToSheet = False

        Dim jRow As Integer = 0
        Dim qSavTxt As String = ""

        With ListWindow
            .ResultSpread.SuspendLayout()

            Dim ssCli As SheetView = .ResultSpread.ActiveSheet
            nRetRowS = ssCli.RowCount

            ' Rows are added first so that the paste targets below exist. The SpreadHelper calls
            ' here count positions from 1, so row nRetRowS + 1 is the first new row.
            ssCli.RowCount += nIdzS
            ssCli = Nothing

            For jRow = 1 To nIdzS

                ' The row is taken as tab-separated text, so appending vbTab and the id makes an
                ' 85-column line for the paste.
                qSavTxt = SpreadHelper.qXss_GetClp(.ResultSpread, 1, nRowA(jRow), 84, nRowA(jRow), False)

                ' With jIdzBas at 1000000000000010, the second row gets "1000000000000012".
                qSavTxt = qSavTxt & vbTab & (jIdzBas + jRow).ToString

                SpreadHelper.aXss_SetClp(.ResultSpread, 1, nRetRowS + jRow, 85, nRetRowS + jRow, qSavTxt, False, True)
                '//////////////////////////////////////////////////////////起票状態
                SpreadHelper.aXss_SetTxt(.ResultSpread, 81, nRetRowS + jRow, qUpd)
            Next jRow

            .ResultSpread.ResumeLayout()
        End With

        AppendCopiedRowsToSheet = True ' ポジティブ
    End Function
    ''' <summary>
    ''' Duplicates each selected TblAax record in the same file under the ids jIdzBas + 1 onward.
    ''' All inserts, and the deletes of a move, share one transaction, so a missing record or any
    ''' error undoes every copy made so far.
    ''' </summary>
    Private Function CopyRecordsInDb(ByVal bMve As Boolean, _
                                ByVal nGrpNow As Integer, _
                                ByVal nIdzS As Integer, _
                                ByVal jIdzBas As Decimal, _
                                ByVal qUpd As String, _
                                ByVal qIdzA() As String, _
                                ByRef nRetErr As Integer, _
                                ByRef qRetErr As String) As Boolean
        '       *******************************************************************
        '       *       処理   レコードを新しい番号で同じファイルに複製する（移動時は元を削除）
        '       ******************************************************************
        CopyRecordsInDb = False

        Dim bOK As Boolean = False
        Dim i As Integer = 0

        Dim qFilMdb As String = ""
        Dim qSavIdz As String = ""
        Dim qFilMdb1 As String = ""
        Dim qColHed As String = ""
        Dim qColDat As String = ""

        qFilMdb = GetDatabaseFileName(nGrpNow)

        Select Case (Account.Kind)
            Case "evr"
                qFilMdb1 = Account.EvrFolder & qFilMdb
            Case "sky"
                qFilMdb1 = Account.SkeletonFolder & qFilMdb
        End Select

        '///////////////////////////////////////////////////////////////////////
        Dim trn As OleDbTransaction = Nothing
        Try

            Dim cnn As New OleDbConnection
            Dim cmd As New OleDbCommand
            Dim rea As OleDbDataReader = Nothing

            If (Not bMdb_Open(cnn, qFilMdb1, AppSettings.PasswordDatabase, nRetErr, qRetErr)) Then GoTo SubExit

            With cmd
                .Connection = cnn

                .CommandType = CommandType.Text

                trn = cnn.BeginTransaction()
                .Transaction = trn

                ' qIdzA(i) is the source record and jIdzBas + i is its new id, the same pairing
                ' that AppendCopiedRowsToSheet used for the sheet.
                For i = 1 To nIdzS
                    qSavIdz = (jIdzBas + i).ToString
                    .CommandText = "SELECT * FROM TblAax WHERE [qIdz]=?;"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@qIdz", qIdzA(i) & "")
                    rea = .ExecuteReader()

                    bOK = False
                    If (rea.Read()) Then
                        bOK = True
                        ' qColHed, qColDat and the command's parameters are passed to this call
                        ' along with the row, the new id and qUpd. The INSERT below is built from
                        ' qColHed and qColDat.
                        BuildCopyInsertSql(rea, qSavIdz, qUpd, qColHed, qColDat, .Parameters)
                    End If
                    ' The reader is closed before the same command runs the INSERT, because an
                    ' open reader keeps the connection busy.
                    rea.Close()

                    If (bOK) Then
                        .CommandText = "INSERT INTO TblAax(" & qColHed & ")" & _
                                            " VALUES (" & qColDat & ");"
                        .ExecuteNonQuery()

                        If (bMve) Then
                            .CommandText = "DELETE FROM TblAax WHERE [qIdz]=?;"
                            ' The parameters are cleared because the INSERT's parameters are still
                            ' on the command.
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@qIdz", qIdzA(i) & "")

                            .ExecuteNonQuery()
                        End If
                    Else
                        ' A source id with no record stops the loop with error -1, and the
                        ' rollback in SubExit removes the copies already inserted.
                        nRetErr = -1
                        qRetErr = "ファイルコピーの読込エラーです。"

                        GoTo SubExit
                    End If

                Next i
                trn.Commit()

                .Dispose()
            End With

            If (Not bMdb_Close(cnn, nRetErr, qRetErr)) Then GoTo SubExit
        Catch ex As Exception
            With Err
                nRetErr = .Number
                qRetErr = .Description
            End With

            GoTo SubExit
        End Try
        CopyRecordsInDb = True ' ポジティブ
        '///////////////////////////////////////////////////////////////////////

SubExit:
        ' Rolls back only while the function is still False and always disposes; any error here,
        ' including one from a transaction that was never begun, is swallowed.
        Try
            With trn
                If (Not CopyRecordsInDb) Then .Rollback()

                .Dispose()
            End With

        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Copies the selected records from group nGrpNow's database into group nGrpPrc's database, or
    ''' moves them when bMve is set. New ids continue above the target table's own highest id. Each
    ''' file has its own transaction, inserts on the target and deletes on the source, and both are
    ''' committed only after every record has succeeded. Copied rows are not added to the sheet.
    ''' </summary>
    Private Function CopyRecordsBetweenGroups(ByVal bMve As Boolean, _
                                ByVal nGrpNow As Integer, _
                                ByVal nGrpPrc As Integer, _
                                ByVal nIdzS As Integer, _
                                ByVal qIdzA() As String, _
                                ByVal nRowA() As Integer, _
                                ByRef nRetErr As Integer, _
                                ByRef qRetErr As String) As Boolean
        CopyRecordsBetweenGroups = False

        Dim bOK As Boolean = False
        Dim i As Integer = 0
        Dim jLaxBas As Decimal = 0
        Dim qFilMdbGrp As String = ""
        Dim qFilMdbPrc As String = ""
        Dim qSavIdz As String = ""
        Dim qDat As String = ""
        Dim qFilMdb1Grp As String = ""
        Dim qFilMdb1Prc As String = ""
        Dim qColHed As String = ""
        Dim qColDat As String = ""

        qFilMdbGrp = GetDatabaseFileName(nGrpNow)
        qFilMdbPrc = GetDatabaseFileName(nGrpPrc)

        Select Case (Account.Kind)
            Case "evr"
                qFilMdb1Grp = Account.EvrFolder & qFilMdbGrp
                qFilMdb1Prc = Account.EvrFolder & qFilMdbPrc
            Case "sky"
                qFilMdb1Grp = Account.SkeletonFolder & qFilMdbGrp
                qFilMdb1Prc = Account.SkeletonFolder & qFilMdbPrc
        End Select

        '///////////////////////////////////////////////////////////////////////

        Dim trn As OleDbTransaction = Nothing
        Dim trnGrp As OleDbTransaction = Nothing
        Try

            Dim cnnGrp As New OleDbConnection
            Dim cnnPrc As New OleDbConnection
            Dim cmdGrp As New OleDbCommand
            Dim cmdPrc As New OleDbCommand
            Dim rea As OleDbDataReader = Nothing

            ' Both files stay open for the whole loop: records are read from one and written to
            ' the other.
            If (Not bMdb_Open(cnnGrp, qFilMdb1Grp, AppSettings.PasswordDatabase, _
                                        nRetErr, qRetErr)) Then GoTo SubExit
            If (Not bMdb_Open(cnnPrc, qFilMdb1Prc, AppSettings.PasswordDatabase, _
                                        nRetErr, qRetErr)) Then GoTo SubExit

            ' jLaxBas comes from the target file, and record i gets jLaxBas + i.
            If (Not bMdb_Idz(cnnPrc, "TblAax", "[qIdz]", _
                    qDat, nRetErr, qRetErr)) Then GoTo SubExit

            jLaxBas = AppHelpers.j_Cchg(qDat)

            '///////////////////////////////////////////////////////////////////

            cmdGrp.Connection = cnnGrp
            cmdPrc.Connection = cnnPrc

            cmdGrp.CommandType = CommandType.Text
            cmdPrc.CommandType = CommandType.Text

            trn = cnnPrc.BeginTransaction()
            cmdPrc.Transaction = trn
            ' The deletes of a move are kept with the inserts: both are committed at the end.
            trnGrp = cnnGrp.BeginTransaction()
            cmdGrp.Transaction = trnGrp

            For i = 1 To nIdzS
                qSavIdz = (jLaxBas + i).ToString
                cmdGrp.CommandText = _
                        "SELECT * FROM TblAax WHERE [qIdz]=?;"
                cmdGrp.Parameters.Clear()
                cmdGrp.Parameters.AddWithValue("@qIdz", qIdzA(i) & "")
                rea = cmdGrp.ExecuteReader()

                bOK = False
                If (rea.Read()) Then
                    bOK = True
                    ' The date text is taken anew for each record rather than once for the batch.
                    BuildCopyInsertSql(rea, qSavIdz, AppHelpers.q_Dte(-1, False, 11), _
                                                        qColHed, qColDat, cmdPrc.Parameters)
                End If
                rea.Close()

                If (bOK) Then
                    cmdPrc.CommandText = _
                            "INSERT INTO TblAax(" & qColHed & ")" & _
                            " VALUES (" & qColDat & ");"
                    cmdPrc.ExecuteNonQuery()

                    If (bMve) Then
                        cmdGrp.CommandText = _
                                "DELETE FROM TblAax WHERE [qIdz]=?;"
                        cmdGrp.Parameters.Clear()
                        cmdGrp.Parameters.AddWithValue("@qIdz", qIdzA(i) & "")
                        cmdGrp.ExecuteNonQuery()
                    End If
                Else
                    nRetErr = -1
                    qRetErr = "ファイルコピーの読込エラーです。"

                    GoTo SubExit
                End If

            Next i

            ' The target's inserts are committed before the source's deletes.
            trn.Commit()
            trnGrp.Commit()

            cmdPrc.Dispose()
            cmdGrp.Dispose()
            If (Not bMdb_Close(cnnPrc, _
                        nRetErr, qRetErr)) Then GoTo SubExit
            If (Not bMdb_Close(cnnGrp, _
                        nRetErr, qRetErr)) Then GoTo SubExit

        Catch ex As Exception
            With Err
                nRetErr = .Number
                qRetErr = .Description
            End With

            GoTo SubExit
        End Try

        ' Rows leave the sheet bottom-up, only for a move and only after both commits and closes;
        ' a plain copy leaves the sheet as it was.
        If (bMve) Then
            With ListWindow
                .ResultSpread.SuspendLayout()

                For i = nIdzS To 1 Step -1
                    SpreadHelper.aXss_RowEdt(.ResultSpread, "del", nRowA(i), 1, Nothing)
                Next i

                .ResultSpread.ResumeLayout()
            End With
        End If

        CopyRecordsBetweenGroups = True ' ポジティブ

SubExit:
        ' Each transaction is rolled back while the function is still False and is then disposed;
        ' errors here are swallowed.
        Try
            With trn
                If (Not CopyRecordsBetweenGroups) Then .Rollback()

                .Dispose()
            End With
            With trnGrp
                If (Not CopyRecordsBetweenGroups) Then .Rollback()

                .Dispose()
            End With

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Deletes the selected records from the file chosen by Account.nGrpNow in one transaction,
    ''' then removes their sheet rows from the bottom up. An id with no record deletes nothing and
    ''' raises no error. The sheet is touched only after both the commit and the close have
    ''' succeeded.
    ''' </summary>
    Private Function bZzf_FilDel(ByVal nGrpNow As Integer, _
                                ByVal nIdzS As Integer, _
                                ByVal qIdzA() As String, _
                                ByVal nRowA() As Integer, _
                                ByRef nRetErr As Integer, _
                                ByRef qRetErr As String) As Boolean
        '       *******************************************************************
        '       *       処理   選択したレコードを削除し、一覧から行を除く
        '       ******************************************************************
        bZzf_FilDel = False

        Dim i As Integer = 0

        Dim qFilMdb As String = ""
        Dim qFilMdb1 As String = ""

        qFilMdb = GetDatabaseFileName(Account.nGrpNow)

        Select Case (Account.Kind)
            Case "evr"
                qFilMdb1 = Account.EvrFolder & qFilMdb
            Case "sky"
                qFilMdb1 = Account.SkeletonFolder & qFilMdb
        End Select

        Dim trn As OleDbTransaction = Nothing
        Try
            Dim cnn As New OleDbConnection
            Dim cmd As New OleDbCommand

            If (Not bMdb_Open(cnn, qFilMdb1, _
                        AppSettings.PasswordDatabase, nRetErr, qRetErr)) Then GoTo SubExit

            With cmd
                .Connection = cnn

                trn = cnn.BeginTransaction()
                .Transaction = trn

                .CommandType = CommandType.Text

                For i = 1 To nIdzS
                    .CommandText = "DELETE FROM TblAax WHERE [qIdz]=?;"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@qIdz", qIdzA(i) & "")
                    .ExecuteNonQuery()
                Next i

                trn.Commit()
                .Dispose()
            End With

            If (Not bMdb_Close(cnn, _
                        nRetErr, qRetErr)) Then GoTo SubExit

        Catch ex As Exception
            With Err
                nRetErr = .Number
                qRetErr = .Description
            End With

            GoTo SubExit
        End Try

        With ListWindow
            .ResultSpread.SuspendLayout()

            For i = nIdzS To 1 Step -1
                SpreadHelper.aXss_RowEdt(.ResultSpread, "del", nRowA(i), 1, Nothing)
            Next i

            .ResultSpread.ResumeLayout()
        End With

        bZzf_FilDel = True ' ポジティブ

SubExit:
        Try
            With trn
                If (Not bZzf_FilDel) Then .Rollback()

                .Dispose()
            End With

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Opens the group's file, reads the next free id through bMdb_Idz, passes that string through
    ''' j_Cchg into jRetIdz, and closes the file. Callers add 1 onward to jRetIdz for each new
    ''' record.
    ''' </summary>
    Private Function GetNextIdBase(nGrpNow As Integer, ByRef jRetIdz As Decimal, _
               ByRef nRetErr As Integer, _
               ByRef qRetErr As String) As Boolean
        GetNextIdBase = False

        Dim qFilMdb As String = ""
        Dim qTblIdx As String = ""
        Dim qFilMdb2 As String = ""

        qFilMdb = GetDatabaseFileName(nGrpNow)
        Select Case (Account.Kind)
            Case "evr"
                qFilMdb2 = Account.EvrFolder & qFilMdb
            Case "sky"
                qFilMdb2 = Account.SkeletonFolder & qFilMdb
        End Select

        Try
            Dim cnn As New OleDbConnection
            If (Not bMdb_Open(cnn, qFilMdb2, AppSettings.PasswordDatabase, nRetErr, qRetErr)) Then GoTo SubExit

            If (Not bMdb_Idz(cnn, "TblAax", "[qIdz]", qTblIdx, nRetErr, qRetErr)) Then GoTo SubExit
            jRetIdz = AppHelpers.j_Cchg(qTblIdx)

            If (Not bMdb_Close(cnn, nRetErr, qRetErr)) Then GoTo SubExit

        Catch ex As Exception
            With Err
                nRetErr = .Number
                qRetErr = .Description
            End With

            GoTo SubExit
        End Try
        GetNextIdBase = True

SubExit:
    End Function
End Module
