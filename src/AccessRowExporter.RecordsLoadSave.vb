' Reads and writes rows of password-protected Access databases through OleDb, and moves the
' results into shared state such as Master, CurrentPrs, AppSettings.NewIdCopy and the spreads on
' the FormLauncher windows. Every function builds the database path from AppModule.Account.Kind,
' opens the connection with AccessDatabase.bMdb_Open, runs its commands and closes with
' bMdb_Close. It returns True only when all of that finished, and passes the error number and text
' back through nRetErr and qRetErr. TblMas, TblPrs and TblHed are in the file named by
' GetDatabaseFileName(0), while TblAax is in the file for the current group nGrpNow. The writing
' functions wrap their commands in one transaction, which is rolled back at the ExtFor label when
' the function fails.
Partial Module AccessRowExporter
    '------------------------------------------------------------------------------------------------------------------------------------------Mem
    '------------------------------------------------------------------------------------------------------------------------------------------Mas
    Private Function LoadMasterRecords( _
    Optional ByRef nRetErr As Integer = 0, _
    Optional ByRef qRetErr As String = "") As Boolean
        ' Loads the master rows for Master.Kind and adds their counts and clip text onto Master.
        ' The totals build on whatever Master already holds, because nothing here resets them.
        ' Returns False with the error filled in when opening, reading or closing fails.
        Dim bRetBol As Boolean = False
        Dim qSetFil As String = ""
        Dim qSql_Whe As String = ""
        Dim qDirMdb As String = ""
        Dim qFilMdb As String = ""
        Dim qSql_Sel As String = ""
        'FilMdb---------------------------
        qFilMdb = AppModule.GetDatabaseFileName(0)
        Select Case AppModule.Account.Kind
            Case Is = "evr"
                qDirMdb = AppModule.Account.EvrFolder & qFilMdb
            Case Is = "sky"
                qDirMdb = AppModule.Account.SkeletonFolder & qFilMdb
        End Select
        '-------------------------------
        qSetFil = " AND [nCla]=" & Master.[Class].ToString
        If AppModule.o1Max.ClaimLimit > 0 Then
            If Master.[Class] > AppModule.o1Max.ClaimLimit Then
                qSetFil = ""
            End If
        End If
        '-------------------------------
        Dim oOleCon As New OleDb.OleDbConnection
        Dim oOleDtr As OleDb.OleDbDataReader = Nothing
        Try
            ' Kind and Class are numbers turned into text, so the WHERE clause compares them
            ' without quotes.
            qSql_Sel = "SELECT * FROM TblMas WHERE [nKnd]=" & Master.Kind.ToString & qSetFil & ";"
            Dim oOleCmd As New OleDb.OleDbCommand
            '------------------------------- 
            If AccessDatabase.bMdb_Open(oOleCon, qDirMdb, AppSettings.PasswordDatabase, nRetErr, qRetErr) = False Then GoTo ExtFor
            '------------------------------- 
            With oOleCmd
                .Connection = oOleCon
                .CommandText = qSql_Sel
                .CommandType = CommandType.Text
                oOleDtr = .ExecuteReader()
                ' Each matching row adds its nRowS to the total and appends its trimmed qClp plus
                ' a line break, so three rows give three CRLF-terminated lines in Master.Clip in
                ' reader order. A DBNull in either column fails the CType and lands in Catch.
                While oOleDtr.Read()
                    Master.nRowS += CType(oOleDtr.Item("nRowS"), Integer)
                    Master.Clip += CType(oOleDtr.Item("qClp"), String).TrimEnd & vbCrLf
                End While
                ' The reader is closed before bMdb_Close so the connection is not closed with an
                ' open reader. If bMdb_Close reports failure, the function returns False even
                ' though Master has already been updated.
                oOleDtr.Close()
                .Dispose()
            End With
            If AccessDatabase.bMdb_Close(oOleCon, nRetErr, qRetErr) = False Then GoTo ExtFor
            '------------------------------- 
        Catch ex As Exception
            '------------------------------- 
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
            If oOleDtr IsNot Nothing Then oOleDtr.Close()
            oOleCon.Close()
            '------------------------------- 
            GoTo ExtFor
        End Try
        '------------------------------ 
        bRetBol = True
ExtFor:
        Return bRetBol
    End Function
    ''' <summary>
    ''' Fills the twenty preset clip strings of CurrentPrs from the single TblPrs row whose qIdz
    ''' equals the fixed key in the query. When no such row exists, CurrentPrs keeps its old values
    ''' and the function still returns True.
    ''' </summary>
    Private Function LoadPrsRecord( _
    Optional ByRef nRetErr As Integer = 0, _
    Optional ByRef qRetErr As String = "") As Boolean
        Dim bRetBol As Boolean = False
        Dim qFilMdb As String = ""
        Dim qSql_Sel As String = ""
        Dim qDirMdb As String = ""
        '------------------------------- 
        qFilMdb = AppModule.GetDatabaseFileName(0)
        Select Case AppModule.Account.Kind
            Case Is = "evr"
                qDirMdb = AppModule.Account.EvrFolder & qFilMdb
            Case Is = "sky"
                qDirMdb = AppModule.Account.SkeletonFolder & qFilMdb
        End Select
        '------------------------------- 
        Dim oOleCon As New OleDb.OleDbConnection
        Dim oOleDtr As OleDb.OleDbDataReader = Nothing
        Try
            qSql_Sel = "SELECT * FROM TblPrs WHERE [qIdz]='1000000000000000';"
            Dim oOleCmd As New OleDb.OleDbCommand
            '------------------------------- 
            If AccessDatabase.bMdb_Open(oOleCon, qDirMdb, AppSettings.PasswordDatabase, nRetErr, qRetErr) = False Then GoTo ExtFor
            '------------------------------- 
            With oOleCmd
                .Connection = oOleCon
                .CommandText = qSql_Sel
                .CommandType = CommandType.Text
                oOleDtr = .ExecuteReader()
                ' Only the first matching row is read. qClp01 to qClp20 map one to one onto
                ' PresetClip01 to PresetClip20, each trimmed at the end. A DBNull in any of them
                ' throws into Catch before the rest are set, and the earlier ones stay assigned.
                If oOleDtr.Read Then
                    With CurrentPrs
                        .PresetClip01 = CType(oOleDtr.Item("qClp01"), String).TrimEnd
                        .PresetClip02 = CType(oOleDtr.Item("qClp02"), String).TrimEnd
                        .PresetClip03 = CType(oOleDtr.Item("qClp03"), String).TrimEnd
                        .PresetClip04 = CType(oOleDtr.Item("qClp04"), String).TrimEnd
                        .PresetClip05 = CType(oOleDtr.Item("qClp05"), String).TrimEnd
                        .PresetClip06 = CType(oOleDtr.Item("qClp06"), String).TrimEnd
                        .PresetClip07 = CType(oOleDtr.Item("qClp07"), String).TrimEnd
                        .PresetClip08 = CType(oOleDtr.Item("qClp08"), String).TrimEnd
                        .PresetClip09 = CType(oOleDtr.Item("qClp09"), String).TrimEnd
                        .PresetClip10 = CType(oOleDtr.Item("qClp10"), String).TrimEnd
                        .PresetClip11 = CType(oOleDtr.Item("qClp11"), String).TrimEnd
                        .PresetClip12 = CType(oOleDtr.Item("qClp12"), String).TrimEnd
                        .PresetClip13 = CType(oOleDtr.Item("qClp13"), String).TrimEnd
                        .PresetClip14 = CType(oOleDtr.Item("qClp14"), String).TrimEnd
                        .PresetClip15 = CType(oOleDtr.Item("qClp15"), String).TrimEnd
                        .PresetClip16 = CType(oOleDtr.Item("qClp16"), String).TrimEnd
                        .PresetClip17 = CType(oOleDtr.Item("qClp17"), String).TrimEnd
                        .PresetClip18 = CType(oOleDtr.Item("qClp18"), String).TrimEnd
                        .PresetClip19 = CType(oOleDtr.Item("qClp19"), String).TrimEnd
                        .PresetClip20 = CType(oOleDtr.Item("qClp20"), String).TrimEnd
                    End With
                End If
                oOleDtr.Close()
                .Dispose()
            End With
            If AccessDatabase.bMdb_Close(oOleCon, nRetErr, qRetErr) = False Then GoTo ExtFor
            '------------------------------- 
        Catch ex As Exception
            '------------------------------- 
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
            If oOleDtr IsNot Nothing Then oOleDtr.Close()
            oOleCon.Close()
            '------------------------------- 
            GoTo ExtFor
        End Try
        '------------------------------- 
        bRetBol = True
ExtFor:
        Return bRetBol
    End Function
    ''' <summary>
    ''' Inserts a new blank row into TblAax and, on success, stores its generated key in
    ''' AppSettings.NewIdCopy. String columns get '', number columns 0 and check columns False; only
    ''' the three update stamp columns get live values.
    ''' </summary>
    Private Function bZzf_NewAax( _
    ByRef nRetErr As Integer, _
    ByRef qRetErr As String) As Boolean
        Dim bRetBol As Boolean = False
        Dim qFilMdb As String = ""
        Dim qDirMdb As String = ""
        '------------------------------- 
        Dim qInsIdz As String = ""
        Dim qInsFld As String = ""
        Dim qInsVal As String = ""
        Dim qSql_Ins As String = ""
        '------------------------------- 
        qFilMdb = AppModule.GetDatabaseFileName(AppModule.Account.nGrpNow)
        Select Case AppModule.Account.Kind
            Case Is = "evr"
                qDirMdb = AppModule.Account.EvrFolder & qFilMdb
            Case Is = "sky"
                qDirMdb = AppModule.Account.SkeletonFolder & qFilMdb
        End Select
        '------------------------------- 
        Dim oOleCur As OleDb.OleDbTransaction = Nothing
        '------------------------------- 
        Try
            ' qInsFld and qInsVal are built together, one field name and one literal per line.
            ' Every value starts with a comma because the first value, the new key, is put in
            ' front later when the VALUES list is assembled. Adding or removing a column means
            ' changing both halves of the same line so the lists keep equal length.
            qInsFld = "[qIdz]"
            qInsFld &= ",[qMyn]" : qInsVal &= ",''"
            qInsFld &= ",[qMynX]" : qInsVal &= ",''"
            qInsFld &= ",[qStr01]" : qInsVal &= ",''"
            qInsFld &= ",[qStr02]" : qInsVal &= ",''"
            qInsFld &= ",[qStr03]" : qInsVal &= ",''"
            qInsFld &= ",[qStr04]" : qInsVal &= ",''"
            qInsFld &= ",[qStr05]" : qInsVal &= ",''"
            qInsFld &= ",[qStr06]" : qInsVal &= ",''"
            qInsFld &= ",[qStr07]" : qInsVal &= ",''"
            qInsFld &= ",[qStr08]" : qInsVal &= ",''"
            qInsFld &= ",[qStr09]" : qInsVal &= ",''"
            qInsFld &= ",[qStr10]" : qInsVal &= ",''"
            qInsFld &= ",[qStr11]" : qInsVal &= ",''"
            qInsFld &= ",[qStr12]" : qInsVal &= ",''"
            qInsFld &= ",[qStr13]" : qInsVal &= ",''"
            qInsFld &= ",[qStr14]" : qInsVal &= ",''"
            qInsFld &= ",[qStr15]" : qInsVal &= ",''"
            qInsFld &= ",[qStr16]" : qInsVal &= ",''"
            qInsFld &= ",[qStr17]" : qInsVal &= ",''"
            qInsFld &= ",[qStr18]" : qInsVal &= ",''"
            qInsFld &= ",[qStr19]" : qInsVal &= ",''"
            qInsFld &= ",[qStr20]" : qInsVal &= ",''"
            qInsFld &= ",[qStr21]" : qInsVal &= ",''"
            qInsFld &= ",[qStr22]" : qInsVal &= ",''"
            qInsFld &= ",[qStr23]" : qInsVal &= ",''"
            qInsFld &= ",[qStr24]" : qInsVal &= ",''"
            qInsFld &= ",[qStr25]" : qInsVal &= ",''"
            qInsFld &= ",[qStr26]" : qInsVal &= ",''"
            qInsFld &= ",[qStr27]" : qInsVal &= ",''"
            qInsFld &= ",[qStr28]" : qInsVal &= ",''"
            qInsFld &= ",[qStr29]" : qInsVal &= ",''"
            qInsFld &= ",[qStr30]" : qInsVal &= ",''"
            qInsFld &= ",[qStr31]" : qInsVal &= ",''"
            qInsFld &= ",[qStr32]" : qInsVal &= ",''"
            qInsFld &= ",[qStr33]" : qInsVal &= ",''"
            qInsFld &= ",[qStr34]" : qInsVal &= ",''"
            qInsFld &= ",[qStr35]" : qInsVal &= ",''"
            qInsFld &= ",[qStr36]" : qInsVal &= ",''"
            qInsFld &= ",[qClpStr]" : qInsVal &= ",''"
            qInsFld &= ",[nDte01]" : qInsVal &= ",0"
            qInsFld &= ",[nDte02]" : qInsVal &= ",0"
            qInsFld &= ",[nDte03]" : qInsVal &= ",0"
            qInsFld &= ",[nDte04]" : qInsVal &= ",0"
            qInsFld &= ",[nDte05]" : qInsVal &= ",0"
            qInsFld &= ",[nDte06]" : qInsVal &= ",0"
            qInsFld &= ",[nDte07]" : qInsVal &= ",0"
            qInsFld &= ",[nDte08]" : qInsVal &= ",0"
            qInsFld &= ",[nDte09]" : qInsVal &= ",0"
            qInsFld &= ",[nDte10]" : qInsVal &= ",0"
            qInsFld &= ",[nDte11]" : qInsVal &= ",0"
            qInsFld &= ",[nDte12]" : qInsVal &= ",0"
            qInsFld &= ",[qDte01]" : qInsVal &= ",''"
            qInsFld &= ",[qDte02]" : qInsVal &= ",''"
            qInsFld &= ",[qDte03]" : qInsVal &= ",''"
            qInsFld &= ",[qDte04]" : qInsVal &= ",''"
            qInsFld &= ",[qDte05]" : qInsVal &= ",''"
            qInsFld &= ",[qDte06]" : qInsVal &= ",''"
            qInsFld &= ",[qDte07]" : qInsVal &= ",''"
            qInsFld &= ",[qDte08]" : qInsVal &= ",''"
            qInsFld &= ",[qDte09]" : qInsVal &= ",''"
            qInsFld &= ",[qDte10]" : qInsVal &= ",''"
            qInsFld &= ",[qDte11]" : qInsVal &= ",''"
            qInsFld &= ",[qDte12]" : qInsVal &= ",''"
            qInsFld &= ",[qClpDte]" : qInsVal &= ",''"
            qInsFld &= ",[qClpEra]" : qInsVal &= ",''"
            qInsFld &= ",[dNum01]" : qInsVal &= ",0"
            qInsFld &= ",[dNum02]" : qInsVal &= ",0"
            qInsFld &= ",[dNum03]" : qInsVal &= ",0"
            qInsFld &= ",[dNum04]" : qInsVal &= ",0"
            qInsFld &= ",[dNum05]" : qInsVal &= ",0"
            qInsFld &= ",[dNum06]" : qInsVal &= ",0"
            qInsFld &= ",[dNum07]" : qInsVal &= ",0"
            qInsFld &= ",[dNum08]" : qInsVal &= ",0"
            qInsFld &= ",[dNum09]" : qInsVal &= ",0"
            qInsFld &= ",[dNum10]" : qInsVal &= ",0"
            qInsFld &= ",[dNum11]" : qInsVal &= ",0"
            qInsFld &= ",[dNum12]" : qInsVal &= ",0"
            qInsFld &= ",[qClpNum]" : qInsVal &= ",''"
            qInsFld &= ",[bChk01]" : qInsVal &= ",False"
            qInsFld &= ",[bChk02]" : qInsVal &= ",False"
            qInsFld &= ",[bChk03]" : qInsVal &= ",False"
            qInsFld &= ",[bChk04]" : qInsVal &= ",False"
            qInsFld &= ",[bChk05]" : qInsVal &= ",False"
            qInsFld &= ",[bChk06]" : qInsVal &= ",False"
            qInsFld &= ",[bChk07]" : qInsVal &= ",False"
            qInsFld &= ",[bChk08]" : qInsVal &= ",False"
            qInsFld &= ",[bChk09]" : qInsVal &= ",False"
            qInsFld &= ",[bChk10]" : qInsVal &= ",False"
            qInsFld &= ",[bChk11]" : qInsVal &= ",False"
            qInsFld &= ",[bChk12]" : qInsVal &= ",False"
            qInsFld &= ",[qClpChk]" : qInsVal &= ",''"
            qInsFld &= ",[qClpObo1]" : qInsVal &= ",''"
            qInsFld &= ",[qClpObo2]" : qInsVal &= ",''"
            qInsFld &= ",[qOboX]" : qInsVal &= ",''"
            qInsFld &= ",[nXpdRowS]" : qInsVal &= ",0"
            qInsFld &= ",[qClpXpdStr]" : qInsVal &= ",''"
            qInsFld &= ",[qClpXpdDte]" : qInsVal &= ",''"
            qInsFld &= ",[qClpXpdNum]" : qInsVal &= ",''"
            qInsFld &= ",[qClpXpdChk]" : qInsVal &= ",''"
            qInsFld &= ",[qXpdX]" : qInsVal &= ",''"
            qInsFld &= ",[qClpImg]" : qInsVal &= ",''"
            qInsFld &= ",[qClpPdf]" : qInsVal &= ",''"
            qInsFld &= ",[qSpeTel]" : qInsVal &= ",''"
            qInsFld &= ",[qAabX]" : qInsVal &= ",''"
            qInsFld &= ",[nAahRowS]" : qInsVal &= ",0"
            qInsFld &= ",[nAahChkS]" : qInsVal &= ",0"
            qInsFld &= ",[nAahDteLast]" : qInsVal &= ",0"
            qInsFld &= ",[qAahDteLast]" : qInsVal &= ",''"
            qInsFld &= ",[dAahSum]" : qInsVal &= ",0"
            qInsFld &= ",[qClpAahChk]" : qInsVal &= ",''"
            qInsFld &= ",[qClpAahDte]" : qInsVal &= ",''"
            qInsFld &= ",[qClpAahStr1]" : qInsVal &= ",''"
            qInsFld &= ",[qClpAahStr2]" : qInsVal &= ",''"
            qInsFld &= ",[qClpAahStr3]" : qInsVal &= ",''"
            qInsFld &= ",[qClpAahStr4]" : qInsVal &= ",''"
            qInsFld &= ",[qClpAahNum]" : qInsVal &= ",''"
            qInsFld &= ",[qClpAahSum]" : qInsVal &= ",''"
            qInsFld &= ",[qAahX]" : qInsVal &= ",''"
            qInsFld &= ",[bExtX]" : qInsVal &= ",False"
            qInsFld &= ",[nExtX]" : qInsVal &= ",0"
            qInsFld &= ",[jExtX]" : qInsVal &= ",0"
            qInsFld &= ",[qExt]" : qInsVal &= ",''"
            qInsFld &= ",[qExtX]" : qInsVal &= ",''"
            ' The stamp is taken while the lists are built. The results of n_Dte and n_Tme called
            ' with "now" go in unquoted, while the q_Dte(-1, False, 11) text is quoted as a string
            ' literal.
            qInsFld &= ",[nUpdDte]" : qInsVal &= "," & AppHelpers.n_Dte("now").ToString
            qInsFld &= ",[nUpdTme]" : qInsVal &= "," & AppHelpers.n_Tme("now").ToString
            qInsFld &= ",[qUpdDte]" : qInsVal &= ",'" & AppHelpers.q_Dte(-1, False, 11) & "'"
            Dim oOleCon As New OleDb.OleDbConnection
            Dim oOleCmd As New OleDb.OleDbCommand
            '------------------------------- 
            If AccessDatabase.bMdb_Open(oOleCon, qDirMdb, AppSettings.PasswordDatabase, nRetErr, qRetErr) = False Then GoTo ExtFor
            '------------------------------- 
            If AccessDatabase.bMdb_Idz(oOleCon, "TblAax", "[qIdz]", qInsIdz, nRetErr, qRetErr) = False Then GoTo ExtFor
            '------------------------------- 
            qSql_Ins = "(" & qInsFld & ") VALUES ('" & qInsIdz & "'" & qInsVal & ")"
            '------------------------------- 
            With oOleCmd
                .Connection = oOleCon
                .CommandText = "INSERT INTO TblAax " & qSql_Ins & ";"
                .CommandType = CommandType.Text
                ' The single insert runs inside a transaction begun on the open connection. The
                ' command must be given that transaction explicitly, because OleDb refuses to run
                ' a command on a connection with a pending transaction otherwise.
                oOleCur = oOleCon.BeginTransaction
                .Transaction = oOleCur
                .ExecuteNonQuery()
                oOleCur.Commit()
                .Dispose()
            End With
            '------------------------------- 
            If AccessDatabase.bMdb_Close(oOleCon, nRetErr, qRetErr) = False Then GoTo ExtFor
            '------------------------------- SetNewIdCopy
            AppSettings.NewIdCopy = qInsIdz
        Catch ex As Exception
            '------------------------------- 
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
            '------------------------------- 
            GoTo ExtFor
        End Try
        '------------------------------- 
        bRetBol = True
ExtFor:
        ' On failure the pending transaction is rolled back, and in every case it is disposed.
        ' When the failure came before BeginTransaction, oOleCur is still Nothing, the member
        ' calls throw, and the empty Catch absorbs that.
        Try
            With oOleCur
                If bRetBol = False Then
                    .Rollback()
                End If
                .Dispose()
            End With
        Catch ex As Exception
        End Try
        '-------------------------------
        Return bRetBol
    End Function
    ''' <summary>
    ''' Checks whether any other TblAax row already holds the same value as the entry-window field
    ''' chosen by nHedNot, and returns that field's header and value text through qRetHed and
    ''' qRetSme. bRetSme is only ever set to True here, so the caller must pass it in False for a
    ''' False answer to mean anything. The Boolean result only says whether the lookup itself ran.
    ''' </summary>
    Private Function bZzf_NotChk( _
    ByVal nHedNot As Integer, _
    ByRef bRetSme As Boolean, _
    ByRef qRetHed As String, _
    ByRef qRetSme As String, _
    ByRef nRetErr As Integer, _
    ByRef qRetErr As String) As Boolean
        Dim bRetBol As Boolean = False
        Dim nCntNot As Double = 0
        Dim qFilMdb As String = ""
        Dim qSql_Sel As String = ""
        Dim qDirMdb As String = ""
        Dim qFldNam As String = ""
        Dim qSelIdz As String = ""
        Dim qSetWhe As String = ""
        Dim bPrmSme As Boolean = False
        Dim bNumSme As Boolean = False
        '------------------------------- 
        qFilMdb = AppModule.GetDatabaseFileName(AppModule.Account.nGrpNow)
        Select Case AppModule.Account.Kind
            Case Is = "evr"
                qDirMdb = AppModule.Account.EvrFolder & qFilMdb
            Case Is = "sky"
                qDirMdb = AppModule.Account.SkeletonFolder & qFilMdb
        End Select
        '------------------------------- 
        With FormLauncher.ListWindow
            ' The row to exclude is the active row of the list window's ResultSpread, with its key
            ' read from column 85. The zero-based ActiveRowIndex is passed plus one.
            qSelIdz = SpreadHelper.qXss_Idz(.ResultSpread, 85, .ResultSpread.ActiveSheet.ActiveRowIndex + 1)
        End With
        '------------------------------- 
        With FormLauncher.EntryWindow.MainSpread.ActiveSheet
            ' nHedNot selects the column family and the MainSpread cells. 37 to 48 select the qDte
            ' columns, with header and value in columns 6 and 7 of rows 0 to 11. 49 to 60 select
            ' the dNum columns in rows 12 to 23 of the same columns. Any other value selects a
            ' qStr column numbered from nHedNot itself, with header and value in columns 0 and 1
            ' of row nHedNot - 1.
            Select Case nHedNot
                Case 37 To 48
                    ' For nHedNot 40 the number passed to q_StrRit is 40 - 36 + 100 = 104, and
                    ' header and value come from sheet row 40 - 36 - 1 = 3. The dNum branch uses
                    ' 48 instead of 36 for the column number, but its cells still use 36, so 49
                    ' reads row 12.
                    qFldNam = "[qDte" & AppHelpers.q_StrRit((nHedNot - 36 + 100).ToString, 2, 0) & "]"
                    qRetHed = CType(.GetValue(nHedNot - 36 - 1, 6), String)
                    qRetSme = CType(.GetValue(nHedNot - 36 - 1, 7), String)
                    qSetWhe = qFldNam & "=?"
                    bPrmSme = True
                Case 49 To 60
                    qFldNam = "[dNum" & AppHelpers.q_StrRit((nHedNot - 48 + 100).ToString, 2, 0) & "]"
                    qRetHed = CStr(.GetValue(nHedNot - 36 - 1, 6))
                    qRetSme = CStr(.GetValue(nHedNot - 36 - 1, 7))
                    qSetWhe = qFldNam & "=?"
                    bNumSme = True
                Case Else
                    qFldNam = "[qStr" & AppHelpers.q_StrRit((nHedNot + 100).ToString, 2, 0) & "]"
                    ' String-column values are trimmed with q_Trim(3, ...) before the comparison,
                    ' while date and number values are used as read from the cell.
                    qRetHed = AppHelpers.q_Trim(3, CType(.GetValue(nHedNot - 1, 0), String))
                    qRetSme = AppHelpers.q_Trim(3, CType(.GetValue(nHedNot - 1, 1), String))
                    qSetWhe = qFldNam & "=?"
                    bPrmSme = True
            End Select
        End With
        '------------------------------- 
        qSql_Sel = "SELECT [qIdz] FROM TblAax WHERE " & qSetWhe & " AND [qIdz]<>?;"
        '------------------------------- 
        Dim oOleCon As New OleDb.OleDbConnection
        Dim oOleDtr As OleDb.OleDbDataReader = Nothing
        Try
            Dim oOleCmd As New OleDb.OleDbCommand
            '------------------------------- 
            If AccessDatabase.bMdb_Open(oOleCon, qDirMdb, AppSettings.PasswordDatabase, nRetErr, qRetErr) = False Then GoTo ExtFor
            '------------------------------- 
            With oOleCmd
                .Connection = oOleCon
                .CommandText = qSql_Sel
                .CommandType = CommandType.Text
                ' Text fields bind the value as a string, and number fields convert it with CDbl.
                ' An empty or non-numeric number cell therefore throws there, and the function
                ' returns False through Catch. A Nothing value or key is bound as an empty string.
                If bPrmSme = True Then .Parameters.AddWithValue("@qSme", If(qRetSme, ""))
                If bNumSme = True Then .Parameters.AddWithValue("@qSme", CDbl(qRetSme))
                .Parameters.AddWithValue("@qIdz", If(qSelIdz, ""))
                oOleDtr = .ExecuteReader()
                ' One row with the same value and a different key is enough to set bRetSme; the
                ' number of such rows is not counted.
                If oOleDtr.Read Then bRetSme = True
                oOleDtr.Close()
                .Dispose()
            End With
            If AccessDatabase.bMdb_Close(oOleCon, nRetErr, qRetErr) = False Then GoTo ExtFor
            '------------------------------- 
        Catch ex As Exception
            '------------------------------- 
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
            If oOleDtr IsNot Nothing Then oOleDtr.Close()
            oOleCon.Close()
            '------------------------------- 
            GoTo ExtFor
        End Try
        '------------------------------- 
        bRetBol = True
ExtFor:
        Return bRetBol
    End Function
    ''' <summary>
    ''' Writes the entry window's current record back to its TblAax row in one transaction and, on
    ''' success, shows the update date in the entry window's ActionSpread. qSelIdz is handed to
    ''' qZzf_SetSqlAax while the SET list is built, and whatever it holds afterwards is bound as the
    ''' key.
    ''' </summary>
    Private Function SaveAaxRecord( _
    ByRef nRetErr As Integer, _
    ByRef qRetErr As String) As Boolean
        Dim bRetBol As Boolean = False
        Dim qFilMdb As String = ""
        Dim qSelIdz As String = ""
        Dim qDirMdb As String = ""
        '------------------------------- 
        qFilMdb = AppModule.GetDatabaseFileName(AppModule.Account.nGrpNow)
        Select Case AppModule.Account.Kind
            Case Is = "evr"
                qDirMdb = AppModule.Account.EvrFolder & qFilMdb
            Case Is = "sky"
                qDirMdb = AppModule.Account.SkeletonFolder & qFilMdb
        End Select
        '------------------------------- 
        Dim oOleCur As OleDb.OleDbTransaction = Nothing
        '------------------------------- 
        Dim qSql_Set As String = ""
        Try
            Dim oOleCon As New OleDb.OleDbConnection
            Dim oOleCmd As New OleDb.OleDbCommand
            '------------------------------- 
            If AccessDatabase.bMdb_Open(oOleCon, qDirMdb, AppSettings.PasswordDatabase, nRetErr, qRetErr) = False Then GoTo ExtFor
            '------------------------------- 
            With oOleCmd
                .Connection = oOleCon
                '------------------------------- 
                FormLauncher.MainWindow.Focus()
                '------------------------------- 
                qSql_Set = qZzf_SetSqlAax(qSelIdz)
                ' The SET text is inlined and only the key is a parameter, so the single ?
                ' receives the @qIdz value added next. The affected-row count from ExecuteNonQuery
                ' is not checked, so an update that matches no row still counts as success.
                .CommandText = "UPDATE TblAax SET " & qSql_Set & " WHERE [qIdz]=?;"
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@qIdz", If(qSelIdz, ""))
                oOleCur = oOleCon.BeginTransaction
                .Transaction = oOleCur
                .ExecuteNonQuery()
                oOleCur.Commit()
                .Dispose()
            End With
            '------------------------------- 
            If AccessDatabase.bMdb_Close(oOleCon, nRetErr, qRetErr) = False Then GoTo ExtFor
            '------------------------------- 
        Catch ex As Exception
            ' The error is copied from Err and control goes to ExtFor, where the open transaction
            ' is rolled back.
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
            GoTo ExtFor
        End Try
        '------------------------------- 
        With FormLauncher.EntryWindow
            ' Reached only after the commit and close, so row 1, column 14 of ActionSpread gets
            ' the fixed label prefix plus the q_Dte(-1, False, 11) text only for a saved record.
            SpreadHelper.aXss_SetTxt(.ActionSpread, 1, 14, "更新日： " & AppHelpers.q_Dte(-1, False, 11))
        End With
        bRetBol = True
ExtFor:
        Try
            ' Same cleanup as in bZzf_NewAax: roll back on failure, always dispose, and let the
            ' empty Catch swallow the exception from a Nothing transaction.
            With oOleCur
                If bRetBol = False Then .Rollback()
                .Dispose()
            End With
        Catch ex As Exception
        End Try
        Return bRetBol
    End Function
    ''' <summary>
    ''' Saves every spread row whose check cell in column 86 is set, issuing one UPDATE per checked
    ''' row inside a single transaction. Either all checked rows are written or, on any error, none
    ''' are. With no checked rows the function commits an empty transaction and returns True.
    ''' </summary>
    Private Function SaveChangedRows( _
    ByRef oXss As FarPoint.Win.Spread.FpSpread, _
    ByRef nRetErr As Integer, _
    ByRef qRetErr As String) As Boolean
        Dim bRetBol As Boolean = False
        Dim r As Integer = 0
        Dim qFilMdb As String = ""
        Dim qDirMdb As String = ""
        Dim qSql_Set As String = ""
        Dim c As Integer = 86
        '------------------------------- 
        qFilMdb = AppModule.GetDatabaseFileName(AppModule.Account.nGrpNow)
        Select Case AppModule.Account.Kind
            Case Is = "evr"
                qDirMdb = AppModule.Account.EvrFolder & qFilMdb
            Case Is = "sky"
                qDirMdb = AppModule.Account.SkeletonFolder & qFilMdb
        End Select
        '------------------------------- 
        Dim oOleCur As OleDb.OleDbTransaction = Nothing
        '------------------------------- 
        Try
            Dim oOleCon As New OleDb.OleDbConnection
            Dim oOleCmd As New OleDb.OleDbCommand
            '------------------------------- 
            If AccessDatabase.bMdb_Open(oOleCon, qDirMdb, AppSettings.PasswordDatabase, nRetErr, qRetErr) = False Then GoTo ExtFor
            '------------------------------- 
            With oOleCmd
                .Connection = oOleCon
                '------------------------------- 
                oOleCur = oOleCon.BeginTransaction
                .Transaction = oOleCur
                '------------------------------- 
                Dim m As Integer = oXss.ActiveSheet.RowCount
                ' Rows are walked from 1 to RowCount in the indexing the SpreadHelper calls take;
                ' for RowCount 3 the rows 1, 2 and 3 are checked in order.
                For r = 1 To m
                    If SpreadHelper.bXss_GetChk(oXss, c, r) = True Then
                        ' qZzf_SetSqlChg builds the SET list from row r, and the key for the WHERE
                        ' comes from column 85 of the same row.
                        qSql_Set = qZzf_SetSqlChg(oXss, r)
                        .CommandText = "UPDATE TblAax SET " & qSql_Set & " WHERE [qIdz]=?;"
                        .CommandType = CommandType.Text
                        ' Parameters are cleared on each pass because the command is reused;
                        ' otherwise the second checked row would carry two @qIdz values for one
                        ' placeholder.
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@qIdz", If(SpreadHelper.qXss_GetTxt(oXss, 85, r), ""))
                        .ExecuteNonQuery()
                    End If
                Next
                ' Commit happens once, after all rows. An exception on any row skips it, and
                ' ExtFor then rolls back the earlier rows' updates as well.
                oOleCur.Commit()
                .Dispose()
            End With
            '------------------------------- 
            If AccessDatabase.bMdb_Close(oOleCon, nRetErr, qRetErr) = False Then GoTo ExtFor
            '------------------------------- 
        Catch ex As Exception
            '------------------------------- 
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
            '------------------------------- 
            GoTo ExtFor
        End Try
        '------------------------------- 
        bRetBol = True
ExtFor:
        Try
            With oOleCur
                If bRetBol = False Then
                    .Rollback()
                End If
                .Dispose()
            End With
        Catch ex As Exception
        End Try
        '-------------------------------
        Return bRetBol
    End Function
    ''' <summary>
    ''' Replaces the TblHed rows with the fixed qIdz in the delete by one freshly built row per
    ''' class, in a single transaction. bCnv only matters for "sky" accounts, where it switches the
    ''' target from SkeletonFolder to qFolTmp.
    ''' </summary>
    Private Function SaveHeaders( _
    ByVal bCnv As Boolean, _
    ByRef nRetErr As Integer, _
    ByRef qRetErr As String) As Boolean
        Dim bRetBol As Boolean = False
        Dim r As Integer = 0
        Dim nClaS As Integer = 0
        Dim qFilMdb As String = ""
        Dim qDirMdb As String = ""
        Dim qSql_Ins As String = ""
        '------------------------------- 
        nClaS = AppModule.o1Max.ClaimLimit
        If nClaS = 0 Then nClaS = 1
        '------------------------------- 
        qFilMdb = AppModule.GetDatabaseFileName(0)
        Select Case AppModule.Account.Kind
            Case Is = "evr"
                qDirMdb = AppModule.Account.EvrFolder & qFilMdb
            Case Is = "sky"
                Select Case bCnv
                    Case Is = True
                        qDirMdb = AppModule.Account.qFolTmp & qFilMdb
                    Case Else
                        qDirMdb = AppModule.Account.SkeletonFolder & qFilMdb
                End Select
        End Select
        '------------------------------- 
        Dim oOleCur As OleDb.OleDbTransaction = Nothing
        '------------------------------- 
        Try
            Dim oOleCon As New OleDb.OleDbConnection
            Dim oOleCmd As New OleDb.OleDbCommand
            '------------------------------- 
            If AccessDatabase.bMdb_Open(oOleCon, qDirMdb, AppSettings.PasswordDatabase, nRetErr, qRetErr) = False Then GoTo ExtFor
            '------------------------------- 
            With oOleCmd
                .Connection = oOleCon
                '------------------------------- 
                oOleCur = oOleCon.BeginTransaction
                .Transaction = oOleCur
                .CommandType = CommandType.Text
                '------------------------------- 
                .CommandText = "DELETE FROM TblHed WHERE [qIdz]='1000000000000000';"
                .ExecuteNonQuery()
                '------------------------------- 
                For r = 1 To nClaS
                    ' The text from qZzf_SetSqlHed(r) is appended directly after TblHed with no
                    ' space, so it must begin with something that can follow the table name, such
                    ' as an opening parenthesis.
                    qSql_Ins = qZzf_SetSqlHed(r)
                    .CommandText = "INSERT INTO TblHed" & qSql_Ins & ";"
                    .ExecuteNonQuery()
                Next
                '------------------------------- 
                oOleCur.Commit()
                .Dispose()
            End With
            '------------------------------- 
            If AccessDatabase.bMdb_Close(oOleCon, nRetErr, qRetErr) = False Then GoTo ExtFor
            '------------------------------- 
        Catch ex As Exception
            '------------------------------- 
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
            '------------------------------- 
            GoTo ExtFor
        End Try
        '------------------------------- 
        bRetBol = True
ExtFor:
        ' Same cleanup as the other writers: roll back while bRetBol is still False, always
        ' dispose, and let the empty Catch absorb calls on a transaction that was never begun.
        Try
            With oOleCur
                If bRetBol = False Then
                    .Rollback()
                End If
                .Dispose()
            End With
        Catch ex As Exception
        End Try
        '-------------------------------
        Return bRetBol
    End Function
End Module
