' Copies spreadsheet rows into an Access table, one INSERT per row, inside a single OleDb
' transaction. ExportRowToDatabase picks the database file from the account's kind and group and
' opens it through AccessDatabase.bMdb_Open. It then walks the list window's result sheet from a
' caller-given row to the last row. Each INSERT mixes positional "?" parameters with literal
' values written straight into the SQL text, so the order of the AddWithValue calls must match the
' order of the "?" marks in the VALUES list. All rows are committed together, and any exception
' rolls every one of them back.
Imports System.Data.OleDb

Partial Module AccessRowExporter
    ''' <summary>
    ''' Returns True only after every sheet row from zero-based index nRowNowS through the last row
    ''' has been inserted, the transaction committed and the connection closed. Otherwise it returns
    ''' False, with nRetErr and qRetErr as set by the open or close helper or taken from the caught
    ''' exception. Example: with nRowNowS = 2 and RowCount = 5, zero-based sheet rows 2, 3 and 4 are
    ''' inserted. When nRowNowS equals RowCount, no rows are inserted, but the transaction is still
    ''' committed and the function returns True.
    ''' </summary>
    Private Function ExportRowToDatabase(ByVal nRowNowS As Integer, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean

        ' Defaulting to False makes every GoTo L1 exit report failure, since only the statement
        ' just before L1 sets True.
        ExportRowToDatabase = False

        Dim w As Integer
        Dim c As Integer
        Dim qCen As String = ""
        Dim qVal As String = ""
        Dim qClp As String = ""
        Dim qGrp As String = ""
        Dim qSrc As String = ""

        '★DB.INSERT用文字列編集☆
        qGrp = AppModule.GetDatabaseFileName(AppModule.Account.nGrpNow)

        ' The folder comes from the account kind and the file name from the current group. For any
        ' other Kind value, qSrc keeps its initial value and is passed to the open call as it is.
        Select Case AppModule.Account.Kind
            Case "evr" : qSrc = AppModule.Account.EvrFolder + qGrp
            Case "sky" : qSrc = AppModule.Account.SkeletonFolder + qGrp
        End Select

        ' The connection, transaction and command are declared outside the Try so that the Catch
        ' block can roll back, dispose and close them.
        Dim m_Conn As New OleDbConnection
        Dim m_Tran As OleDbTransaction = Nothing
        Dim m_Cmmd As New OleDbCommand
        Dim m_Read As OleDbDataReader = Nothing

        Try

            ' A failed open jumps past the True assignment and leaves the error number and text as
            ' the open helper set them through the ByRef arguments.
            If (Not AccessDatabase.bMdb_Open(m_Conn, qSrc, AppSettings.PasswordDatabase, nRetErr, qRetErr)) Then GoTo L1

            With m_Cmmd
                .Connection = m_Conn
                .CommandType = CommandType.Text
                ' One transaction spans the whole row loop, so the table ends up with either all
                ' the rows or, after a rollback, none of them.
                m_Tran = m_Conn.BeginTransaction
                .Transaction = m_Tran

                With FormLauncher.ListWindow.ResultSpread.ActiveSheet

                    ' w is 1-based, and each GetValue uses w - 1 as the zero-based row index, so
                    ' the loop covers zero-based rows nRowNowS to RowCount - 1.
                    For w = nRowNowS + 1 To .RowCount

                        ' The same command object is reused for every row, so the previous row's
                        ' parameters must be cleared first. Without this, the parameter count
                        ' would no longer match the number of "?" marks in the new statement text.
                        m_Cmmd.Parameters.Clear()

                        ' qCen collects the bracketed column names and qVal the matching VALUES
                        ' entries, built in lockstep so the nth name lines up with the nth value.
                        ' The id comes from sheet column 84. The "" & prefix turns a Nothing cell
                        ' into an empty string, so these string parameters are never Nothing.
                        qCen = "[qIdz]"
                        qVal = "?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 84))

                        ' These columns receive empty-string literals written into the SQL text,
                        ' so they take no parameter.
                        qCen = qCen + ",[qMyn]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qMynX]"
                        qVal = qVal + ",''"

                        ' Sheet columns 1 to 36 map one-to-one onto qStr01 to qStr36, each bound
                        ' as a text parameter.
                        qCen = qCen + ",[qStr01]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 1))
                        qCen = qCen + ",[qStr02]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 2))
                        qCen = qCen + ",[qStr03]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 3))
                        qCen = qCen + ",[qStr04]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 4))
                        qCen = qCen + ",[qStr05]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 5))
                        qCen = qCen + ",[qStr06]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 6))
                        qCen = qCen + ",[qStr07]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 7))
                        qCen = qCen + ",[qStr08]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 8))
                        qCen = qCen + ",[qStr09]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 9))

                        qCen = qCen + ",[qStr10]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 10))
                        qCen = qCen + ",[qStr11]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 11))
                        qCen = qCen + ",[qStr12]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 12))
                        qCen = qCen + ",[qStr13]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 13))
                        qCen = qCen + ",[qStr14]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 14))
                        qCen = qCen + ",[qStr15]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 15))
                        qCen = qCen + ",[qStr16]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 16))
                        qCen = qCen + ",[qStr17]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 17))
                        qCen = qCen + ",[qStr18]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 18))
                        qCen = qCen + ",[qStr19]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 19))

                        qCen = qCen + ",[qStr20]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 20))
                        qCen = qCen + ",[qStr21]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 21))
                        qCen = qCen + ",[qStr22]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 22))
                        qCen = qCen + ",[qStr23]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 23))
                        qCen = qCen + ",[qStr24]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 24))
                        qCen = qCen + ",[qStr25]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 25))
                        qCen = qCen + ",[qStr26]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 26))
                        qCen = qCen + ",[qStr27]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 27))
                        qCen = qCen + ",[qStr28]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 28))
                        qCen = qCen + ",[qStr29]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 29))

                        qCen = qCen + ",[qStr30]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 30))
                        qCen = qCen + ",[qStr31]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 31))
                        qCen = qCen + ",[qStr32]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 32))
                        qCen = qCen + ",[qStr33]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 33))
                        qCen = qCen + ",[qStr34]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 34))
                        qCen = qCen + ",[qStr35]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 35))
                        qCen = qCen + ",[qStr36]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 36))

                        ' c runs from 2 to 37 and reads column c - 1, so this joins sheet columns
                        ' 1 to 36, the same cells as qStr01 to qStr36, with a CRLF after each
                        ' value.
                        qClp = ""
                        For c = 2 To 37
                            qClp = qClp & .GetValue(w - 1, c - 1) & vbCrLf
                        Next
                        ' Cutting the last two characters when the text ends in CRLF drops the
                        ' final separator, leaving 35 separators between the 36 entries. For
                        ' example, a row with only "A" and "B" in its first two cells gives "A",
                        ' CRLF, "B", then 34 more CRLFs for the empty cells.
                        If (AppHelpers.q_StrRit(qClp, 2, 0) = vbCrLf) Then qClp = AppHelpers.q_StrLft(qClp, qClp.Length - 2, 0)
                        qCen = qCen + ",[qClpStr]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", qClp)

                        ' nDte01 to nDte12 take sheet columns 37 to 48 as converted by
                        ' AppHelpers.n_Dte and are concatenated into the SQL text as literals.
                        ' Because they are not parameters, they add nothing to the parameter list
                        ' and do not shift the positional binding of the "?" marks around them.
                        qCen = qCen + ",[nDte01]"
                        qVal = qVal + "," & AppHelpers.n_Dte(.GetValue(w - 1, 37))
                        qCen = qCen + ",[nDte02]"
                        qVal = qVal + "," & AppHelpers.n_Dte(.GetValue(w - 1, 38))
                        qCen = qCen + ",[nDte03]"
                        qVal = qVal + "," & AppHelpers.n_Dte(.GetValue(w - 1, 39))
                        qCen = qCen + ",[nDte04]"
                        qVal = qVal + "," & AppHelpers.n_Dte(.GetValue(w - 1, 40))
                        qCen = qCen + ",[nDte05]"
                        qVal = qVal + "," & AppHelpers.n_Dte(.GetValue(w - 1, 41))
                        qCen = qCen + ",[nDte06]"
                        qVal = qVal + "," & AppHelpers.n_Dte(.GetValue(w - 1, 42))
                        qCen = qCen + ",[nDte07]"
                        qVal = qVal + "," & AppHelpers.n_Dte(.GetValue(w - 1, 43))
                        qCen = qCen + ",[nDte08]"
                        qVal = qVal + "," & AppHelpers.n_Dte(.GetValue(w - 1, 44))
                        qCen = qCen + ",[nDte09]"
                        qVal = qVal + "," & AppHelpers.n_Dte(.GetValue(w - 1, 45))
                        qCen = qCen + ",[nDte10]"
                        qVal = qVal + "," & AppHelpers.n_Dte(.GetValue(w - 1, 46))
                        qCen = qCen + ",[nDte11]"
                        qVal = qVal + "," & AppHelpers.n_Dte(.GetValue(w - 1, 47))
                        qCen = qCen + ",[nDte12]"
                        qVal = qVal + "," & AppHelpers.n_Dte(.GetValue(w - 1, 48))

                        ' The same columns 37 to 48 are also stored unconverted, as text
                        ' parameters in qDte01 to qDte12.
                        qCen = qCen + ",[qDte01]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 37))
                        qCen = qCen + ",[qDte02]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 38))
                        qCen = qCen + ",[qDte03]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 39))
                        qCen = qCen + ",[qDte04]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 40))
                        qCen = qCen + ",[qDte05]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 41))
                        qCen = qCen + ",[qDte06]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 42))
                        qCen = qCen + ",[qDte07]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 43))
                        qCen = qCen + ",[qDte08]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 44))
                        qCen = qCen + ",[qDte09]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 45))
                        qCen = qCen + ",[qDte10]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 46))
                        qCen = qCen + ",[qDte11]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 47))
                        qCen = qCen + ",[qDte12]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 48))

                        ' The loop from 38 to 49 with c - 1 joins the date cells, columns 37 to
                        ' 48, into the qClpDte block. The trim below then removes the final CRLF,
                        ' as for the string block.
                        qClp = ""
                        For c = 38 To 49
                            qClp = qClp & .GetValue(w - 1, c - 1) & vbCrLf
                        Next
                        If (AppHelpers.q_StrRit(qClp, 2, 0) = vbCrLf) Then qClp = AppHelpers.q_StrLft(qClp, qClp.Length - 2, 0)
                        qCen = qCen + ",[qClpDte]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", qClp)

                        qCen = qCen + ",[qClpEra]"
                        qVal = qVal + ",''"

                        ' The numeric cells, columns 49 to 60, are passed as raw cell values
                        ' without the "" & prefix. Each parameter's type therefore follows the
                        ' cell's value, and an empty cell can yield Nothing, which the loop before
                        ' the INSERT replaces with DBNull.
                        qCen = qCen + ",[dNum01]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 49))
                        qCen = qCen + ",[dNum02]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 50))
                        qCen = qCen + ",[dNum03]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 51))
                        qCen = qCen + ",[dNum04]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 52))
                        qCen = qCen + ",[dNum05]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 53))
                        qCen = qCen + ",[dNum06]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 54))
                        qCen = qCen + ",[dNum07]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 55))
                        qCen = qCen + ",[dNum08]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 56))
                        qCen = qCen + ",[dNum09]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 57))
                        qCen = qCen + ",[dNum10]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 58))
                        qCen = qCen + ",[dNum11]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 59))
                        qCen = qCen + ",[dNum12]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 60))

                        ' Joins columns 49 to 60 as text into qClpNum, in the same way as the
                        ' string block.
                        qClp = ""
                        For c = 50 To 61
                            qClp = qClp & .GetValue(w - 1, c - 1) & vbCrLf
                        Next
                        If (AppHelpers.q_StrRit(qClp, 2, 0) = vbCrLf) Then qClp = AppHelpers.q_StrLft(qClp, qClp.Length - 2, 0)
                        qCen = qCen + ",[qClpNum]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", qClp)

                        ' Columns 61 to 72 go to bChk01 to bChk12 as raw values, so Nothing can
                        ' occur here too. The loop from 62 to 73 below then joins the same columns
                        ' into qClpChk.
                        qCen = qCen + ",[bChk01]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 61))
                        qCen = qCen + ",[bChk02]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 62))
                        qCen = qCen + ",[bChk03]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 63))
                        qCen = qCen + ",[bChk04]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 64))
                        qCen = qCen + ",[bChk05]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 65))
                        qCen = qCen + ",[bChk06]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 66))
                        qCen = qCen + ",[bChk07]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 67))
                        qCen = qCen + ",[bChk08]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 68))
                        qCen = qCen + ",[bChk09]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 69))
                        qCen = qCen + ",[bChk10]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 70))
                        qCen = qCen + ",[bChk11]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 71))
                        qCen = qCen + ",[bChk12]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", .GetValue(w - 1, 72))

                        qClp = ""
                        For c = 62 To 73
                            qClp = qClp & .GetValue(w - 1, c - 1) & vbCrLf
                        Next
                        If (AppHelpers.q_StrRit(qClp, 2, 0) = vbCrLf) Then qClp = AppHelpers.q_StrLft(qClp, qClp.Length - 2, 0)
                        qCen = qCen + ",[qClpChk]"
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", qClp)

                        ' From here up to nUpdDte, the columns get fixed defaults (empty strings,
                        ' 0 or False) written as SQL literals, with no parameters.
                        qCen = qCen + ",[qClpObo1]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qClpObo2]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qOboX]"
                        qVal = qVal + ",''"

                        qCen = qCen + ",[nXpdRowS]"
                        qVal = qVal + ",0"
                        qCen = qCen + ",[qClpXpdStr]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qClpXpdDte]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qClpXpdNum]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qClpXpdChk]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qXpdX]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qClpImg]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qClpPdf]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qSpeTel]"
                        qVal = qVal + ",''"

                        qCen = qCen + ",[qAabX]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[nAahRowS]"
                        qVal = qVal + ",0"
                        qCen = qCen + ",[nAahChkS]"
                        qVal = qVal + ",0"

                        qCen = qCen + ",[nAahDteLast]"
                        qVal = qVal + ",0"
                        qCen = qCen + ",[qAahDteLast]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[dAahSum]"
                        qVal = qVal + ",0"

                        qCen = qCen + ",[qClpAahChk]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qClpAahDte]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qClpAahStr1]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qClpAahStr2]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qClpAahStr3]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qClpAahStr4]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qClpAahNum]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qClpAahSum]"
                        qVal = qVal + ",''"

                        qCen = qCen + ",[qAahX]"
                        qVal = qVal + ",''"

                        qCen = qCen + ",[bExtX]"
                        qVal = qVal + ",False"
                        qCen = qCen + ",[nExtX]"
                        qVal = qVal + ",0"
                        qCen = qCen + ",[jExtX]"
                        qVal = qVal + ",0"
                        qCen = qCen + ",[qExt]"
                        qVal = qVal + ",''"
                        qCen = qCen + ",[qExtX]"
                        qVal = qVal + ",''"

                        ' The update date and time come from n_Dte and n_Tme called with "now" and
                        ' are embedded as literals. Each row gets the values from its own call at
                        ' the moment that row's statement is built.
                        qCen = qCen + ",[nUpdDte]" : qVal = qVal + "," & AppHelpers.n_Dte("now").ToString()
                        qCen = qCen + ",[nUpdTme]" : qVal = qVal + "," & AppHelpers.n_Tme("now").ToString()
                        qCen = qCen + ",[qUpdDte]"
                        ' qUpdDte is the last parameter and reads sheet column 80. Counting every
                        ' "?" mark, each row binds 78 parameters: the id, 36 strings, 12 date
                        ' texts, 12 numbers, 12 checks, the four joined blocks and this one.
                        qVal = qVal + ",?" : m_Cmmd.Parameters.AddWithValue("?", "" & .GetValue(w - 1, 80))

                        ' Any parameter still holding Nothing is given DBNull.Value so it is sent
                        ' as a database NULL. Only the raw number and check cells can produce
                        ' Nothing here.
                        For Each p As OleDbParameter In m_Cmmd.Parameters
                            If (p.Value Is Nothing) Then p.Value = DBNull.Value
                        Next
                        ' The statement text is rebuilt for each row. Only column names and
                        ' literals, including the helper-produced date values, are spliced into
                        ' it; cell values for the "?" marks travel as parameters bound by
                        ' position, because every parameter is named "?".
                        m_Cmmd.CommandText = "INSERT INTO TblAax(" & qCen & ") VALUES (" & qVal & ");"
                        ' An exception from any row lands in the Catch block, which rolls back the
                        ' rows already inserted in this run.
                        m_Cmmd.ExecuteNonQuery()

                    Next

                End With

                ' The commit runs only after the last row succeeds. The command is then disposed
                ' inside the With block, before the connection is closed.
                m_Tran.Commit()
                .Dispose()

            End With

            ' A close failure still returns False, even though the rows are already committed at
            ' this point.
            If (Not AccessDatabase.bMdb_Close(m_Conn, nRetErr, qRetErr)) Then GoTo L1

        Catch ex As Exception
            ' The error number and text are read from the VB Err object, which is filled from the
            ' caught exception, and are returned through the ByRef arguments.
            With Err() : nRetErr = .Number : qRetErr = .Description : End With
            Try
                ' A failure during rollback is swallowed so that the original error stays in
                ' nRetErr and qRetErr and cleanup continues.
                If (m_Tran IsNot Nothing) Then m_Tran.Rollback()
            Catch
            End Try
            ' The command and connection are released here because the exception skipped the
            ' dispose and close on the normal path.
            m_Cmmd.Dispose()
            m_Conn.Close()
            GoTo L1
        End Try

        ' Reached only when the open, every insert, the commit and the close have all succeeded.
        ExportRowToDatabase = True
' Every failure path jumps here, past the True assignment, so the function returns the False set
' at the start.
L1:

    End Function

End Module
