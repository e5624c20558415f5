' Turns one grid row, and one header record, into SQL text fragments for a database table.
' qZzf_SetSqlChg reads one row of the active sheet of a FarPoint spread by fixed column positions.
' It returns a comma-separated list of [column]=value pairs: text is escaped by
' AppHelpers.q_RplApoDQ and wrapped in apostrophes, numbers and flags go in unquoted, and the list
' also holds newline-joined summary columns and update stamps. qZzf_SqlNum and qZzf_SqlBool format
' the number and flag cells for that list. qZzf_SetSqlHed builds a "(columns) VALUES (values)"
' pair from the Headers entry at a given index. Neither function adds a statement keyword or table
' name, and nothing here runs the SQL.
Option Strict Off
Option Explicit On

Imports System.Math
Imports FarPoint.Win

Partial Module AccessRowExporter

    ''' <summary>
    ''' Builds the assignment list for one grid row. Cells come from oXss.ActiveSheet, so the row is
    ''' read from whichever sheet is active when this is called. The column positions below are
    ''' fixed, and a cell that cannot be converted stops the build with an exception.
    ''' </summary>
    Private Function qZzf_SetSqlChg(ByRef oXss As FarPoint.Win.Spread.FpSpread, ByVal nRow As Integer) As String
        Dim ii As Integer
        Dim jj As Integer
        Dim oXsr As FarPoint.Win.Spread.SheetView
        Dim qClp As String
        Dim sSql As String
        ' Sized 0 to 13 so that slots 1 to 12 line up with the field numbers nDte01 to nDte12 and
        ' qDte01 to qDte12. Slots 0 and 13 are never filled.
        Dim qDteN_(13) As String
        Dim nRow0 As Integer

        ' GetValue takes zero-based indexes while nRow is one-based. For nRow = 3, every cell
        ' below is read from sheet row index 2.
        nRow0 = nRow - 1
        oXsr = oXss.ActiveSheet
        '  1:Set
        sSql = ""
        '  2:Add Sql
        sSql = "[qIdz]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 84))) & "'"
        ' Columns 1 to 36 map one-to-one onto qStr01 to qStr36, each escaped and quoted on its
        ' own.
        sSql += ",[qStr01]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 1))) & "'"
        sSql += ",[qStr02]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 2))) & "'"
        sSql += ",[qStr03]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 3))) & "'"
        sSql += ",[qStr04]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 4))) & "'"
        sSql += ",[qStr05]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 5))) & "'"
        sSql += ",[qStr06]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 6))) & "'"
        sSql += ",[qStr07]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 7))) & "'"
        sSql += ",[qStr08]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 8))) & "'"
        sSql += ",[qStr09]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 9))) & "'"
        sSql += ",[qStr10]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 10))) & "'"
        sSql += ",[qStr11]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 11))) & "'"
        sSql += ",[qStr12]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 12))) & "'"
        sSql += ",[qStr13]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 13))) & "'"
        sSql += ",[qStr14]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 14))) & "'"
        sSql += ",[qStr15]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 15))) & "'"
        sSql += ",[qStr16]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 16))) & "'"
        sSql += ",[qStr17]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 17))) & "'"
        sSql += ",[qStr18]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 18))) & "'"
        sSql += ",[qStr19]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 19))) & "'"
        sSql += ",[qStr20]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 20))) & "'"
        sSql += ",[qStr21]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 21))) & "'"
        sSql += ",[qStr22]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 22))) & "'"
        sSql += ",[qStr23]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 23))) & "'"
        sSql += ",[qStr24]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 24))) & "'"
        sSql += ",[qStr25]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 25))) & "'"
        sSql += ",[qStr26]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 26))) & "'"
        sSql += ",[qStr27]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 27))) & "'"
        sSql += ",[qStr28]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 28))) & "'"
        sSql += ",[qStr29]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 29))) & "'"
        sSql += ",[qStr30]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 30))) & "'"
        sSql += ",[qStr31]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 31))) & "'"
        sSql += ",[qStr32]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 32))) & "'"
        sSql += ",[qStr33]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 33))) & "'"
        sSql += ",[qStr34]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 34))) & "'"
        sSql += ",[qStr35]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 35))) & "'"
        sSql += ",[qStr36]=" & "'" & AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, 36))) & "'"
        qClp = ""
        ' ii runs from 2 to 37 and reads column ii - 1, which covers columns 1 to 36, the same
        ' cells as qStr01 to qStr36. Every value but the last gets a trailing vbCrLf, so the
        ' result has 36 lines, 35 separators and no trailing newline.
        For ii = 2 To 37
            Select Case ii
                Case 37
                    qClp += AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, ii - 1)))
                Case Else
                    qClp += AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, ii - 1))) & vbCrLf
            End Select
        Next ii
        ' Each piece was already escaped inside the loop, so the joined text is only wrapped in
        ' apostrophes here and is not passed through q_RplApoDQ again.
        sSql += ",[qClpStr]=" & "'" & qClp & "'"
        ' Columns 37 to 48 are read once into qDteN_(1) to qDteN_(12). Each value is then reused
        ' for three outputs: nDteNN, qDteNN and qClpDte.
        qDteN_(1) = CStr(oXsr.GetValue(nRow0, 37))
        qDteN_(2) = CStr(oXsr.GetValue(nRow0, 38))
        qDteN_(3) = CStr(oXsr.GetValue(nRow0, 39))
        qDteN_(4) = CStr(oXsr.GetValue(nRow0, 40))
        qDteN_(5) = CStr(oXsr.GetValue(nRow0, 41))
        qDteN_(6) = CStr(oXsr.GetValue(nRow0, 42))
        qDteN_(7) = CStr(oXsr.GetValue(nRow0, 43))
        qDteN_(8) = CStr(oXsr.GetValue(nRow0, 44))
        qDteN_(9) = CStr(oXsr.GetValue(nRow0, 45))
        qDteN_(10) = CStr(oXsr.GetValue(nRow0, 46))
        qDteN_(11) = CStr(oXsr.GetValue(nRow0, 47))
        qDteN_(12) = CStr(oXsr.GetValue(nRow0, 48))
        ' The nDte values go in without apostrophes, as whatever AppHelpers.n_Dte returns, turned
        ' to text by the concatenation.
        sSql += ",[nDte01]=" & AppHelpers.n_Dte(qDteN_(1))
        sSql += ",[nDte02]=" & AppHelpers.n_Dte(qDteN_(2))
        sSql += ",[nDte03]=" & AppHelpers.n_Dte(qDteN_(3))
        sSql += ",[nDte04]=" & AppHelpers.n_Dte(qDteN_(4))
        sSql += ",[nDte05]=" & AppHelpers.n_Dte(qDteN_(5))
        sSql += ",[nDte06]=" & AppHelpers.n_Dte(qDteN_(6))
        sSql += ",[nDte07]=" & AppHelpers.n_Dte(qDteN_(7))
        sSql += ",[nDte08]=" & AppHelpers.n_Dte(qDteN_(8))
        sSql += ",[nDte09]=" & AppHelpers.n_Dte(qDteN_(9))
        sSql += ",[nDte10]=" & AppHelpers.n_Dte(qDteN_(10))
        sSql += ",[nDte11]=" & AppHelpers.n_Dte(qDteN_(11))
        sSql += ",[nDte12]=" & AppHelpers.n_Dte(qDteN_(12))
        ' The qDte pairs store the raw cell text, escaped and quoted, alongside the converted nDte
        ' value of the same cell.
        sSql += ",[qDte01]=" & "'" & AppHelpers.q_RplApoDQ(qDteN_(1)) & "'"
        sSql += ",[qDte02]=" & "'" & AppHelpers.q_RplApoDQ(qDteN_(2)) & "'"
        sSql += ",[qDte03]=" & "'" & AppHelpers.q_RplApoDQ(qDteN_(3)) & "'"
        sSql += ",[qDte04]=" & "'" & AppHelpers.q_RplApoDQ(qDteN_(4)) & "'"
        sSql += ",[qDte05]=" & "'" & AppHelpers.q_RplApoDQ(qDteN_(5)) & "'"
        sSql += ",[qDte06]=" & "'" & AppHelpers.q_RplApoDQ(qDteN_(6)) & "'"
        sSql += ",[qDte07]=" & "'" & AppHelpers.q_RplApoDQ(qDteN_(7)) & "'"
        sSql += ",[qDte08]=" & "'" & AppHelpers.q_RplApoDQ(qDteN_(8)) & "'"
        sSql += ",[qDte09]=" & "'" & AppHelpers.q_RplApoDQ(qDteN_(9)) & "'"
        sSql += ",[qDte10]=" & "'" & AppHelpers.q_RplApoDQ(qDteN_(10)) & "'"
        sSql += ",[qDte11]=" & "'" & AppHelpers.q_RplApoDQ(qDteN_(11)) & "'"
        sSql += ",[qDte12]=" & "'" & AppHelpers.q_RplApoDQ(qDteN_(12)) & "'"
        ' Joins qDteN_(1) to qDteN_(12) with vbCrLf between them and none after the last, giving
        ' 12 lines and 11 separators.
        qClp = ""
        For jj = 1 To 12
            Select Case jj
                Case 12
                    qClp += AppHelpers.q_RplApoDQ(qDteN_(jj))
                Case Else
                    qClp += AppHelpers.q_RplApoDQ(qDteN_(jj)) & vbCrLf
            End Select
        Next jj
        sSql += ",[qClpDte]=" & "'" & qClp & "'"
        ' Columns 49 to 60 feed dNum01 to dNum12 unquoted. A cell that CDec cannot convert, such
        ' as non-numeric text, raises an exception inside qZzf_SqlNum, and no string is returned
        ' for the row.
        sSql &= ",[dNum01]=" & qZzf_SqlNum(oXsr.GetValue(nRow0, 49))
        sSql &= ",[dNum02]=" & qZzf_SqlNum(oXsr.GetValue(nRow0, 50))
        sSql &= ",[dNum03]=" & qZzf_SqlNum(oXsr.GetValue(nRow0, 51))
        sSql &= ",[dNum04]=" & qZzf_SqlNum(oXsr.GetValue(nRow0, 52))
        sSql &= ",[dNum05]=" & qZzf_SqlNum(oXsr.GetValue(nRow0, 53))
        sSql &= ",[dNum06]=" & qZzf_SqlNum(oXsr.GetValue(nRow0, 54))
        sSql &= ",[dNum07]=" & qZzf_SqlNum(oXsr.GetValue(nRow0, 55))
        sSql &= ",[dNum08]=" & qZzf_SqlNum(oXsr.GetValue(nRow0, 56))
        sSql &= ",[dNum09]=" & qZzf_SqlNum(oXsr.GetValue(nRow0, 57))
        sSql &= ",[dNum10]=" & qZzf_SqlNum(oXsr.GetValue(nRow0, 58))
        sSql &= ",[dNum11]=" & qZzf_SqlNum(oXsr.GetValue(nRow0, 59))
        sSql &= ",[dNum12]=" & qZzf_SqlNum(oXsr.GetValue(nRow0, 60))
        qClp = ""
        ' This list uses each cell's CStr text rather than qZzf_SqlNum, so it keeps the cell's own
        ' formatting instead of the invariant form written to dNum01 to dNum12.
        For ii = 50 To 61
            ' ii runs from 50 to 61 and reads column ii - 1, that is columns 49 to 60, the same
            ' cells as dNum01 to dNum12.
            Select Case ii
                Case 61
                    qClp += AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, ii - 1)))
                Case Else
                    qClp += AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, ii - 1))) & vbCrLf
            End Select
        Next ii
        sSql += ",[qClpNum]=" & "'" & qClp & "'"
        ' Columns 61 to 72 feed bChk01 to bChk12 as the unquoted words True or False produced by
        ' qZzf_SqlBool.
        sSql &= ",[bChk01]=" & qZzf_SqlBool(oXsr.GetValue(nRow0, 61))
        sSql &= ",[bChk02]=" & qZzf_SqlBool(oXsr.GetValue(nRow0, 62))
        sSql &= ",[bChk03]=" & qZzf_SqlBool(oXsr.GetValue(nRow0, 63))
        sSql &= ",[bChk04]=" & qZzf_SqlBool(oXsr.GetValue(nRow0, 64))
        sSql &= ",[bChk05]=" & qZzf_SqlBool(oXsr.GetValue(nRow0, 65))
        sSql &= ",[bChk06]=" & qZzf_SqlBool(oXsr.GetValue(nRow0, 66))
        sSql &= ",[bChk07]=" & qZzf_SqlBool(oXsr.GetValue(nRow0, 67))
        sSql &= ",[bChk08]=" & qZzf_SqlBool(oXsr.GetValue(nRow0, 68))
        sSql &= ",[bChk09]=" & qZzf_SqlBool(oXsr.GetValue(nRow0, 69))
        sSql &= ",[bChk10]=" & qZzf_SqlBool(oXsr.GetValue(nRow0, 70))
        sSql &= ",[bChk11]=" & qZzf_SqlBool(oXsr.GetValue(nRow0, 71))
        sSql &= ",[bChk12]=" & qZzf_SqlBool(oXsr.GetValue(nRow0, 72))
        qClp = ""
        ' Uses the same join pattern over columns 61 to 72. It takes each cell's CStr text rather
        ' than the qZzf_SqlBool form, so the list shows the cells as their values convert to text.
        For ii = 62 To 73
            Select Case ii
                Case 73
                    qClp += AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, ii - 1)))
                Case Else
                    qClp += AppHelpers.q_RplApoDQ(CStr(oXsr.GetValue(nRow0, ii - 1))) & vbCrLf
            End Select
        Next ii
        sSql += ",[qClpChk]=" & "'" & qClp & "'"
        '  3:Add Update
        sSql += ",[nUpdDte]=" & AppHelpers.n_Dte("now").ToString
        sSql += ",[nUpdTme]=" & AppHelpers.n_Tme("now").ToString
        sSql += ",[qUpdDte]=" & "'" & AppHelpers.q_Dte(-1, False, 11) & "'"
        oXsr = Nothing
        ' The returned text starts with the [qIdz]= pair and ends with the [qUpdDte] pair. It
        ' carries no SET keyword and no WHERE clause.
        Return sSql
    End Function
    ''' <summary>
    ''' Formats with InvariantCulture, so the decimal separator is always a period whatever the
    ''' machine culture is; a cell holding 1234.5 gives 1234.5 even where the local culture writes a
    ''' comma. CDec itself parses string cells with the current culture, and an empty cell returning
    ''' Nothing becomes 0.
    ''' </summary>
    Private Function qZzf_SqlNum(ByVal oVal As Object) As String
        Return CDec(oVal).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' Boolean.ToString gives True or False, which go into the SQL unquoted. CBool turns Nothing
    ''' into False and any nonzero number into True. A string that is neither a boolean nor a number
    ''' raises an exception.
    ''' </summary>
    Private Function qZzf_SqlBool(ByVal oVal As Object) As String
        Return CBool(oVal).ToString
    End Function
    ''' <summary>
    ''' Builds the column list and the value list for one header record taken from Headers(nCla).
    ''' The two lists are returned as one string, ready to follow an INSERT target.
    ''' </summary>
    Private Function qZzf_SetSqlHed(ByVal nCla As Integer) As String
        Dim sRslt As String
        Dim sKey As String
        Dim sVal As String

        sRslt = ""
        sKey = ""
        sVal = ""

        sKey = "[qIdz]"
        ' qIdz always gets this same fixed literal, so every header record built here carries one
        ' qIdz value whatever nCla is.
        sVal = "'" & "1000000000000000" & "'"

        ' Each statement appends one column name to sKey and its value to sVal on the same line,
        ' so the nth name pairs with the nth value. Adding, removing or reordering a field needs
        ' both halves changed together, or the VALUES list shifts against the columns.
        ' Headers(nCla) must exist, because the index is used directly.
        With Headers(nCla)
            ' nCla is stored from the argument itself, not read from the header record.
            sKey += ",[nCla]" : sVal += "," & nCla.ToString

            ' String fields are escaped by q_RplApoDQ and wrapped in apostrophes. The flag and
            ' number fields below are appended bare through ToString.
            sKey += ",[qSch]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.Schema) & "'"

            sKey += ",[qClpStrUse]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.qClpStrUse) & "'"
            sKey += ",[qClpStrNme]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.qClpStrNme) & "'"
            sKey += ",[qClpStrIme]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.qClpStrIme) & "'"
            sKey += ",[qClpDteUse]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.qClpDteUse) & "'"
            sKey += ",[qClpDteNme]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.ClipDateName) & "'"
            sKey += ",[qClpNumUse]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.qClpNumUse) & "'"
            sKey += ",[qClpNumNme]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.ClipAmountName) & "'"
            sKey += ",[qClpNumKta]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.ClipAmountKey) & "'"
            sKey += ",[qClpNumCma]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.ClipAmountComma) & "'"
            sKey += ",[qClpChkUse]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.qClpChkUse) & "'"
            sKey += ",[qClpChkNme]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.ClipFlagName) & "'"

            ' Boolean fields become True or False through ToString, unquoted, the same form
            ' qZzf_SqlBool gives the row list.
            sKey += ",[bUseHstRowS]" : sVal += "," & .bUseHstRowS.ToString
            sKey += ",[bUseHstChkS]" : sVal += "," & .bUseHstChkS.ToString
            sKey += ",[bUseHstDteLast]" : sVal += "," & .bUseHstDteLast.ToString
            sKey += ",[bUseHstSum]" : sVal += "," & .bUseHstSum.ToString
            sKey += ",[qHstRowS]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.qHstRowS) & "'"
            sKey += ",[qHstChkS]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.HistoryFlagCountText) & "'"
            sKey += ",[qHstDteLast]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.qHstDteLast) & "'"
            sKey += ",[qHstSum]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.qHstSum) & "'"
            sKey += ",[qExt1]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.Extension1) & "'"
            sKey += ",[qExt2]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.Extension2) & "'"
            sKey += ",[qExt3]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.Extension3) & "'"

            sKey += ",[bUseUpd]" : sVal += "," & .bUseUpd.ToString
            sKey += ",[qUpd]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.UpdateText) & "'"
            sKey += ",[qExt4]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.Extension4) & "'"
            sKey += ",[qExt5]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.Extension5) & "'"
            sKey += ",[qExt6]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.Extension6) & "'"

            sKey += ",[bUseAahChk]" : sVal += "," & .bUseAahChk.ToString
            sKey += ",[bUseAahDte]" : sVal += "," & .bUseAahDte.ToString
            sKey += ",[bUseAahStr1]" : sVal += "," & .bUseAahStr1.ToString
            sKey += ",[bUseAahStr2]" : sVal += "," & .bUseAahStr2.ToString
            sKey += ",[bUseAahStr3]" : sVal += "," & .bUseAahStr3.ToString
            sKey += ",[bUseAahStr4]" : sVal += "," & .bUseAahStr4.ToString
            sKey += ",[bUseAahNum]" : sVal += "," & .bUseAahNum.ToString
            sKey += ",[bUseAahSum]" : sVal += "," & .bUseAahSum.ToString
            sKey += ",[qAahChk]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.SummaryFlagText) & "'"
            sKey += ",[qAahDte]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.SummaryDateText) & "'"
            sKey += ",[qAahStr1]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.SummaryText1) & "'"
            sKey += ",[qAahStr2]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.SummaryText2) & "'"
            sKey += ",[qAahStr3]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.SummaryText3) & "'"
            sKey += ",[qAahStr4]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.SummaryText4) & "'"
            sKey += ",[qAahNum]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.SummaryAmountText) & "'"
            sKey += ",[qAahSum]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.SummaryTotalText) & "'"

            sKey += ",[bImeAahStr1]" : sVal += "," & .bImeAahStr1.ToString
            sKey += ",[bImeAahStr2]" : sVal += "," & .bImeAahStr2.ToString
            sKey += ",[bImeAahStr3]" : sVal += "," & .bImeAahStr3.ToString
            sKey += ",[bImeAahStr4]" : sVal += "," & .bImeAahStr4.ToString
            sKey += ",[nKtaAahNum]" : sVal += "," & .SummaryAmountKey.ToString
            sKey += ",[nKtaAahSum]" : sVal += "," & .SummaryTotalKey.ToString
            sKey += ",[bCmaAahNum]" : sVal += "," & .SummaryAmountComma.ToString
            sKey += ",[bCmaAahSum]" : sVal += "," & .SummaryTotalComma.ToString

            sKey += ",[bUseXpdRow]" : sVal += "," & .bUseXpdRow.ToString
            sKey += ",[bUseXpdStr]" : sVal += "," & .bUseXpdStr.ToString
            sKey += ",[bUseXpdDte]" : sVal += "," & .bUseXpdDte.ToString
            sKey += ",[bUseXpdNum]" : sVal += "," & .bUseXpdNum.ToString
            sKey += ",[bUseXpdChk]" : sVal += "," & .bUseXpdChk.ToString
            sKey += ",[qXpdStr]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.qXpdStr) & "'"
            sKey += ",[qXpdDte]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.ExpandDate) & "'"
            sKey += ",[qXpdNum]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.ExpandAmount) & "'"
            sKey += ",[qXpdChk]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.ExpandFlagText) & "'"
            sKey += ",[bImeXpdStr]" : sVal += "," & .bImeXpdStr.ToString
            sKey += ",[nKtaXpdNum]" : sVal += "," & .nKtaXpdNum.ToString
            sKey += ",[bCmaXpdNum]" : sVal += "," & .bCmaXpdNum.ToString
            sKey += ",[qClpXpd]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.ClipExpand) & "'"

            sKey += ",[nHedNot]" : sVal += "," & .nHedNot.ToString
            sKey += ",[nHedNotX]" : sVal += "," & .nHedNotX.ToString
            sKey += ",[nHedBcd]" : sVal += "," & .HeaderBarcode.ToString
            sKey += ",[nHedBcdX]" : sVal += "," & .HeaderBarcodeExtra.ToString
            sKey += ",[nHedZipZ1]" : sVal += "," & .HeaderZip1.ToString
            sKey += ",[nHedAdrZ1]" : sVal += "," & .HeaderAddressZip1.ToString
            sKey += ",[nHedZipZ2]" : sVal += "," & .HeaderZip2.ToString
            sKey += ",[nHedAdrZ2]" : sVal += "," & .HeaderAddressZip2.ToString
            sKey += ",[nHedAdr1]" : sVal += "," & .HeaderAddress1.ToString
            sKey += ",[nHedAdr2]" : sVal += "," & .HeaderAddress2.ToString
            sKey += ",[nHedAdr3]" : sVal += "," & .HeaderAddress3.ToString
            sKey += ",[nHedNme1]" : sVal += "," & .HeaderName1.ToString
            sKey += ",[nHedNme2]" : sVal += "," & .HeaderName2.ToString
            sKey += ",[nHedNme3]" : sVal += "," & .HeaderName3.ToString
            sKey += ",[nHedTel]" : sVal += "," & .HeaderPhone.ToString
            sKey += ",[nHedMal]" : sVal += "," & .HeaderMail.ToString
            sKey += ",[nHedMalX]" : sVal += "," & .HeaderMailExtra.ToString
            sKey += ",[nHedUrl]" : sVal += "," & .nHedUrl.ToString
            sKey += ",[nHedSkd]" : sVal += "," & .HeaderSchedule.ToString
            sKey += ",[nHedAge]" : sVal += "," & .nHedAge.ToString
            sKey += ",[nHedYearS]" : sVal += "," & .nHedYearS.ToString

            sKey += ",[bExtX]" : sVal += "," & .ExtraFlag.ToString
            sKey += ",[nExtX]" : sVal += "," & .ExtraNumber.ToString
            ' Only jExtX is formatted with InvariantCulture, so its decimal separator is a period
            ' on any machine. The other numeric fields use plain ToString, which follows the
            ' current culture for any type whose text depends on it.
            sKey += ",[jExtX]" : sVal += "," & .ExtraDecimal.ToString(System.Globalization.CultureInfo.InvariantCulture)
            sKey += ",[qExt]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.Extension) & "'"
            sKey += ",[qExtX]" : sVal += ",'" & AppHelpers.q_RplApoDQ(.ExtensionExtra) & "'"

            ' These update stamps are copied from the header record. qZzf_SetSqlChg instead takes
            ' fresh stamps from AppHelpers.
            sKey += ",[nUpdDte]" : sVal += "," & .UpdateDate.ToString
            sKey += ",[nUpdTme]" : sVal += "," & .UpdateTime.ToString
        End With

        ' Wraps both lists as (names) VALUES (values). With only the first two pairs and nCla = 5,
        ' the result would read ([qIdz],[nCla]) VALUES ('1000000000000000',5).
        sRslt = "(" + sKey + ") VALUES (" + sVal + ")"

        Return sRslt
    End Function
End Module
