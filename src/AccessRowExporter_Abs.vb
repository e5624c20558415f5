Partial Module AccessRowExporter
    ''' <summary>
    ''' Turns one row from oRdr into the two comma lists of an INSERT: qRetSqlFld holds the
    ''' bracketed column names and qRetSqlVal holds the matching values, in the same order. OleDb
    ''' ignores parameter names and binds by position. So when a column is added or moved, its name,
    ''' its "?" and its AddWithValue must change together and in the same order. Altogether the
    ''' lists hold 127 columns: 81 are bound as parameters and 46 are written into the text.
    ''' </summary>
    Private Sub BuildCopyInsertSql(ByVal oRdr As System.Data.OleDb.OleDbDataReader, ByVal qIdz As String _
                                                                               , ByVal qUpd As String _
                                                                               , ByRef qRetSqlFld As String _
                                                                               , ByRef qRetSqlVal As String _
                                                                               , ByVal oPrm As System.Data.OleDb.OleDbParameterCollection)

        'oRdrから、レコードのフィールドと値をセット
        ' Each text value is a "?" whose value goes into oPrm (emptied first) in the same order;
        ' numbers and truth values are written into the text.
        oPrm.Clear()
        ' Plain assignment, not appending, so whatever the ByRef outputs held before is thrown
        ' away. The key column takes the caller's qIdz rather than the source row's own qIdz,
        ' which lets the copy get a new id. After the next line the lists read "[qIdz],[qMyn]" and
        ' "?,?".
        qRetSqlFld = "[qIdz]" : qRetSqlVal = "?" : oPrm.AddWithValue("@qIdz", qIdz)
        ' Every text column goes through ToString, so a DBNull in the source row becomes an empty
        ' string parameter, not a NULL.
        qRetSqlFld = qRetSqlFld & ",[qMyn]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qMyn", oRdr("qMyn").ToString())

        qRetSqlFld = qRetSqlFld & ",[qMynX]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qMynX", oRdr("qMynX").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr01]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr01", oRdr("qStr01").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr02]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr02", oRdr("qStr02").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr03]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr03", oRdr("qStr03").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr04]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr04", oRdr("qStr04").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr05]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr05", oRdr("qStr05").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr06]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr06", oRdr("qStr06").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr07]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr07", oRdr("qStr07").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr08]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr08", oRdr("qStr08").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr09]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr09", oRdr("qStr09").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr10]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr10", oRdr("qStr10").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr11]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr11", oRdr("qStr11").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr12]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr12", oRdr("qStr12").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr13]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr13", oRdr("qStr13").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr14]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr14", oRdr("qStr14").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr15]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr15", oRdr("qStr15").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr16]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr16", oRdr("qStr16").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr17]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr17", oRdr("qStr17").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr18]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr18", oRdr("qStr18").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr19]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr19", oRdr("qStr19").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr20]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr20", oRdr("qStr20").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr21]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr21", oRdr("qStr21").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr22]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr22", oRdr("qStr22").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr23]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr23", oRdr("qStr23").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr24]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr24", oRdr("qStr24").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr25]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr25", oRdr("qStr25").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr26]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr26", oRdr("qStr26").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr27]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr27", oRdr("qStr27").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr28]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr28", oRdr("qStr28").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr29]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr29", oRdr("qStr29").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr30]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr30", oRdr("qStr30").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr31]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr31", oRdr("qStr31").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr32]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr32", oRdr("qStr32").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr33]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr33", oRdr("qStr33").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr34]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr34", oRdr("qStr34").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr35]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr35", oRdr("qStr35").ToString())
        qRetSqlFld = qRetSqlFld & ",[qStr36]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qStr36", oRdr("qStr36").ToString())
        qRetSqlFld = qRetSqlFld & ",[qClpStr]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpStr", oRdr("qClpStr").ToString())

        ' From here the column's ToString text is appended directly after a comma, with no quotes
        ' and no parameter. A value of 5 adds ",5" to qRetSqlVal, and oPrm is not touched, so the
        ' count of "?" stays equal to the count of parameters.
        qRetSqlFld = qRetSqlFld & ",[nDte01]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nDte01").ToString()
        qRetSqlFld = qRetSqlFld & ",[nDte02]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nDte02").ToString()
        qRetSqlFld = qRetSqlFld & ",[nDte03]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nDte03").ToString()
        qRetSqlFld = qRetSqlFld & ",[nDte04]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nDte04").ToString()
        qRetSqlFld = qRetSqlFld & ",[nDte05]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nDte05").ToString()
        qRetSqlFld = qRetSqlFld & ",[nDte06]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nDte06").ToString()
        qRetSqlFld = qRetSqlFld & ",[nDte07]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nDte07").ToString()
        qRetSqlFld = qRetSqlFld & ",[nDte08]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nDte08").ToString()
        qRetSqlFld = qRetSqlFld & ",[nDte09]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nDte09").ToString()
        qRetSqlFld = qRetSqlFld & ",[nDte10]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nDte10").ToString()
        qRetSqlFld = qRetSqlFld & ",[nDte11]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nDte11").ToString()
        qRetSqlFld = qRetSqlFld & ",[nDte12]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nDte12").ToString()

        ' The qDte columns are bound as parameters like the earlier text columns, so their text
        ' goes in unchanged, whatever format it has.
        qRetSqlFld = qRetSqlFld & ",[qDte01]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qDte01", oRdr("qDte01").ToString())
        qRetSqlFld = qRetSqlFld & ",[qDte02]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qDte02", oRdr("qDte02").ToString())
        qRetSqlFld = qRetSqlFld & ",[qDte03]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qDte03", oRdr("qDte03").ToString())
        qRetSqlFld = qRetSqlFld & ",[qDte04]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qDte04", oRdr("qDte04").ToString())
        qRetSqlFld = qRetSqlFld & ",[qDte05]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qDte05", oRdr("qDte05").ToString())
        qRetSqlFld = qRetSqlFld & ",[qDte06]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qDte06", oRdr("qDte06").ToString())
        qRetSqlFld = qRetSqlFld & ",[qDte07]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qDte07", oRdr("qDte07").ToString())
        qRetSqlFld = qRetSqlFld & ",[qDte08]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qDte08", oRdr("qDte08").ToString())
        qRetSqlFld = qRetSqlFld & ",[qDte09]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qDte09", oRdr("qDte09").ToString())
        qRetSqlFld = qRetSqlFld & ",[qDte10]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qDte10", oRdr("qDte10").ToString())
        qRetSqlFld = qRetSqlFld & ",[qDte11]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qDte11", oRdr("qDte11").ToString())
        qRetSqlFld = qRetSqlFld & ",[qDte12]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qDte12", oRdr("qDte12").ToString())
        qRetSqlFld = qRetSqlFld & ",[qClpDte]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpDte", oRdr("qClpDte").ToString())
        qRetSqlFld = qRetSqlFld & ",[qClpEra]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpEra", oRdr("qClpEra").ToString())

        ' Same inline handling as the nDte block: the number's ToString text becomes part of the
        ' SQL.
        qRetSqlFld = qRetSqlFld & ",[dNum01]" : qRetSqlVal = qRetSqlVal & "," & oRdr("dNum01").ToString()
        qRetSqlFld = qRetSqlFld & ",[dNum02]" : qRetSqlVal = qRetSqlVal & "," & oRdr("dNum02").ToString()
        qRetSqlFld = qRetSqlFld & ",[dNum03]" : qRetSqlVal = qRetSqlVal & "," & oRdr("dNum03").ToString()
        qRetSqlFld = qRetSqlFld & ",[dNum04]" : qRetSqlVal = qRetSqlVal & "," & oRdr("dNum04").ToString()
        qRetSqlFld = qRetSqlFld & ",[dNum05]" : qRetSqlVal = qRetSqlVal & "," & oRdr("dNum05").ToString()
        qRetSqlFld = qRetSqlFld & ",[dNum06]" : qRetSqlVal = qRetSqlVal & "," & oRdr("dNum06").ToString()
        qRetSqlFld = qRetSqlFld & ",[dNum07]" : qRetSqlVal = qRetSqlVal & "," & oRdr("dNum07").ToString()
        qRetSqlFld = qRetSqlFld & ",[dNum08]" : qRetSqlVal = qRetSqlVal & "," & oRdr("dNum08").ToString()
        qRetSqlFld = qRetSqlFld & ",[dNum09]" : qRetSqlVal = qRetSqlVal & "," & oRdr("dNum09").ToString()
        qRetSqlFld = qRetSqlFld & ",[dNum10]" : qRetSqlVal = qRetSqlVal & "," & oRdr("dNum10").ToString()
        qRetSqlFld = qRetSqlFld & ",[dNum11]" : qRetSqlVal = qRetSqlVal & "," & oRdr("dNum11").ToString()
        qRetSqlFld = qRetSqlFld & ",[dNum12]" : qRetSqlVal = qRetSqlVal & "," & oRdr("dNum12").ToString()
        ' Although it sits among the numeric columns, qClpNum is bound as a parameter. Its "?"
        ' therefore falls between the dNum12 and bChk01 literals, and its parameter keeps its
        ' place in oPrm.
        qRetSqlFld = qRetSqlFld & ",[qClpNum]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpNum", oRdr("qClpNum").ToString())

        ' Truth values are appended inline. If the column reads as a Boolean, ToString gives the
        ' word True or False, and that word lands in the SQL text.
        qRetSqlFld = qRetSqlFld & ",[bChk01]" : qRetSqlVal = qRetSqlVal & "," & oRdr("bChk01").ToString()
        qRetSqlFld = qRetSqlFld & ",[bChk02]" : qRetSqlVal = qRetSqlVal & "," & oRdr("bChk02").ToString()
        qRetSqlFld = qRetSqlFld & ",[bChk03]" : qRetSqlVal = qRetSqlVal & "," & oRdr("bChk03").ToString()
        qRetSqlFld = qRetSqlFld & ",[bChk04]" : qRetSqlVal = qRetSqlVal & "," & oRdr("bChk04").ToString()
        qRetSqlFld = qRetSqlFld & ",[bChk05]" : qRetSqlVal = qRetSqlVal & "," & oRdr("bChk05").ToString()
        qRetSqlFld = qRetSqlFld & ",[bChk06]" : qRetSqlVal = qRetSqlVal & "," & oRdr("bChk06").ToString()
        qRetSqlFld = qRetSqlFld & ",[bChk07]" : qRetSqlVal = qRetSqlVal & "," & oRdr("bChk07").ToString()
        qRetSqlFld = qRetSqlFld & ",[bChk08]" : qRetSqlVal = qRetSqlVal & "," & oRdr("bChk08").ToString()
        qRetSqlFld = qRetSqlFld & ",[bChk09]" : qRetSqlVal = qRetSqlVal & "," & oRdr("bChk09").ToString()
        qRetSqlFld = qRetSqlFld & ",[bChk10]" : qRetSqlVal = qRetSqlVal & "," & oRdr("bChk10").ToString()
        qRetSqlFld = qRetSqlFld & ",[bChk11]" : qRetSqlVal = qRetSqlVal & "," & oRdr("bChk11").ToString()
        qRetSqlFld = qRetSqlFld & ",[bChk12]" : qRetSqlVal = qRetSqlVal & "," & oRdr("bChk12").ToString()
        qRetSqlFld = qRetSqlFld & ",[qClpChk]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpChk", oRdr("qClpChk").ToString())

        qRetSqlFld = qRetSqlFld & ",[qClpObo1]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpObo1", oRdr("qClpObo1").ToString())
        qRetSqlFld = qRetSqlFld & ",[qClpObo2]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpObo2", oRdr("qClpObo2").ToString())

        qRetSqlFld = qRetSqlFld & ",[qOboX]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qOboX", oRdr("qOboX").ToString())
        ' Inline between two parameter columns, so oPrm is unaffected here and the next parameter,
        ' qClpXpdStr, still lines up with the next "?".
        qRetSqlFld = qRetSqlFld & ",[nXpdRowS]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nXpdRowS").ToString()

        qRetSqlFld = qRetSqlFld & ",[qClpXpdStr]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpXpdStr", oRdr("qClpXpdStr").ToString())
        qRetSqlFld = qRetSqlFld & ",[qClpXpdDte]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpXpdDte", oRdr("qClpXpdDte").ToString())
        qRetSqlFld = qRetSqlFld & ",[qClpXpdNum]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpXpdNum", oRdr("qClpXpdNum").ToString())
        qRetSqlFld = qRetSqlFld & ",[qClpXpdChk]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpXpdChk", oRdr("qClpXpdChk").ToString())
        qRetSqlFld = qRetSqlFld & ",[qXpdX]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qXpdX", oRdr("qXpdX").ToString())

        qRetSqlFld = qRetSqlFld & ",[qClpImg]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpImg", oRdr("qClpImg").ToString())
        qRetSqlFld = qRetSqlFld & ",[qClpPdf]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpPdf", oRdr("qClpPdf").ToString())
        qRetSqlFld = qRetSqlFld & ",[qSpeTel]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qSpeTel", oRdr("qSpeTel").ToString())

        qRetSqlFld = qRetSqlFld & ",[qAabX]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qAabX", oRdr("qAabX").ToString())
        ' These three counters and the sum on the later line are inline literals, while
        ' qAahDteLast between them is bound.
        qRetSqlFld = qRetSqlFld & ",[nAahRowS]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nAahRowS").ToString()
        qRetSqlFld = qRetSqlFld & ",[nAahChkS]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nAahChkS").ToString()
        qRetSqlFld = qRetSqlFld & ",[nAahDteLast]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nAahDteLast").ToString()
        qRetSqlFld = qRetSqlFld & ",[qAahDteLast]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qAahDteLast", oRdr("qAahDteLast").ToString())
        qRetSqlFld = qRetSqlFld & ",[dAahSum]" : qRetSqlVal = qRetSqlVal & "," & oRdr("dAahSum").ToString()

        qRetSqlFld = qRetSqlFld & ",[qClpAahChk]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpAahChk", oRdr("qClpAahChk").ToString())
        qRetSqlFld = qRetSqlFld & ",[qClpAahDte]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpAahDte", oRdr("qClpAahDte").ToString())
        qRetSqlFld = qRetSqlFld & ",[qClpAahStr1]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpAahStr1", oRdr("qClpAahStr1").ToString())
        qRetSqlFld = qRetSqlFld & ",[qClpAahStr2]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpAahStr2", oRdr("qClpAahStr2").ToString())
        qRetSqlFld = qRetSqlFld & ",[qClpAahStr3]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpAahStr3", oRdr("qClpAahStr3").ToString())
        qRetSqlFld = qRetSqlFld & ",[qClpAahStr4]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpAahStr4", oRdr("qClpAahStr4").ToString())
        qRetSqlFld = qRetSqlFld & ",[qClpAahNum]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpAahNum", oRdr("qClpAahNum").ToString())
        qRetSqlFld = qRetSqlFld & ",[qClpAahSum]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qClpAahSum", oRdr("qClpAahSum").ToString())
        qRetSqlFld = qRetSqlFld & ",[qAahX]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qAahX", oRdr("qAahX").ToString())

        ' The bExtX, nExtX and jExtX columns are appended as literals, the same as the other
        ' inline blocks.
        qRetSqlFld = qRetSqlFld & ",[bExtX]" : qRetSqlVal = qRetSqlVal & "," & oRdr("bExtX").ToString()
        qRetSqlFld = qRetSqlFld & ",[nExtX]" : qRetSqlVal = qRetSqlVal & "," & oRdr("nExtX").ToString()
        qRetSqlFld = qRetSqlFld & ",[jExtX]" : qRetSqlVal = qRetSqlVal & "," & oRdr("jExtX").ToString()

        qRetSqlFld = qRetSqlFld & ",[qExt]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qExt", oRdr("qExt").ToString())
        qRetSqlFld = qRetSqlFld & ",[qExtX]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qExtX", oRdr("qExtX").ToString())
        ' The two update stamps are not copied from the source row; they come from n_Dte and n_Tme
        ' called with "now" at the moment of the build.
        qRetSqlFld = qRetSqlFld & ",[nUpdDte]" : qRetSqlVal = qRetSqlVal & "," & (n_Dte("now").ToString())
        qRetSqlFld = qRetSqlFld & ",[nUpdTme]" : qRetSqlVal = qRetSqlVal & "," & (n_Tme("now").ToString())
        ' The last parameter is the caller's qUpd, making it the 81st entry in oPrm for the 81st
        ' "?".
        qRetSqlFld = qRetSqlFld & ",[qUpdDte]" : qRetSqlVal = qRetSqlVal & ",?" : oPrm.AddWithValue("@qUpdDte", qUpd)

    End Sub

#Region "データ処理"
    ''' <summary>
    ''' For each group from 1 to o1Max.GroupLimit, opens that group's database in Account.EvrFolder,
    ''' counts the non-null qIdz values in TblAax and stores the count in o0GrpA(nFil).nFilS. It
    ''' always uses EvrFolder, whatever Account.Kind is. If a group fails, the function stops with
    ''' False. Groups before it keep their new counts, and later groups keep the counts they had
    ''' before.
    ''' </summary>
    Private Function CountRowsPerGroup(ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        CountRowsPerGroup = False

        Dim qSql As String = "" : Dim qMdb As String = ""
        Try
            qSql = "SELECT COUNT([qIdz]) FROM TblAax"
            Dim cC As New System.Data.OleDb.OleDbConnection
            Dim cCmd As New System.Data.OleDb.OleDbCommand
            With cCmd
                ' One connection object and one command object are reused for every group. Each
                ' file is opened, counted and closed before the next file is opened.
                For nFil As Integer = 1 To o1Max.GroupLimit
                    qMdb = Account.EvrFolder & GetDatabaseFileName(nFil)
                    If bMdb_Open(cC, qMdb, AppSettings.PasswordDatabase, nRetErr, qRetErr) Then
                        .Connection = cC : .CommandText = qSql : .CommandType = System.Data.CommandType.Text
                        ' ExecuteScalar returns the single COUNT value. Its text is passed through
                        ' n_Cchg before it is stored for group nFil.
                        o0GrpA(nFil).nFilS = n_Cchg(cCmd.ExecuteScalar().ToString())
                        .Dispose()
                        cC.Close()
                    Else
                        ' A failed open leaves the loop with the function still False. nRetErr and
                        ' qRetErr hold whatever bMdb_Open put there.
                        GoTo push_Exception
                    End If
                Next
            End With
            cC.Dispose()

        Catch ex As Exception
            ' Inside the Catch, Err() carries the caught exception, so the caller gets its number
            ' and description.
            With Err()
                nRetErr = .Number : qRetErr = .Description
            End With
            GoTo push_Exception
        End Try
        ' Reached only when every group from 1 to GroupLimit was counted without an error.
        CountRowsPerGroup = True

push_Exception:

    End Function
    ''' <summary>
    ''' Counts the non-null qIdz values in TblAax for the single group nGrp and returns the count in
    ''' nRetRowS. The folder is chosen from Account.Kind, and only "evr" and "sky" are mapped.
    ''' Returns False if the open, the query or the close fails.
    ''' </summary>
    Private Function GetGroupRowCount(ByVal nGrp As Integer, ByRef nRetRowS As Integer, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        GetGroupRowCount = False

        Dim qFil As String = "" : Dim qMdb As String = "" : Dim qSql As String = ""
        qFil = GetDatabaseFileName(nGrp)
        ' Folder
        Select Case Account.Kind
            Case "evr" : qMdb = Account.EvrFolder & qFil
            Case "sky" : qMdb = Account.SkeletonFolder & qFil
        End Select
        Try
            qSql = "SELECT COUNT([qIdz]) FROM TblAax"
            Dim cC As New System.Data.OleDb.OleDbConnection
            Dim cCmd As New System.Data.OleDb.OleDbCommand
            ' The command is built only after the open succeeds. A failed open skips the query,
            ' and the function returns False.
            If bMdb_Open(cC, qMdb, AppSettings.PasswordDatabase, nRetErr, qRetErr) Then
                With cCmd
                    .Connection = cC : .CommandText = qSql : .CommandType = System.Data.CommandType.Text
                    nRetRowS = n_Cchg(.ExecuteScalar().ToString())
                    .Dispose()
                End With
                ' Closing goes through bMdb_Close, which can fail on its own. In that case the
                ' function returns False even though nRetRowS already holds the count.
                If Not bMdb_Close(cC, nRetErr, qRetErr) Then GoTo push_Exception
            Else
                GoTo push_Exception
            End If
        Catch ex As Exception
            With Err()
                nRetErr = .Number : qRetErr = .Description
            End With
            GoTo push_Exception
        End Try
        GetGroupRowCount = True

push_Exception:

    End Function
    ''' <summary>
    ''' Pastes the clipboard text into the result grid and then writes the pasted rows to the
    ''' database. The nRowS passed to ExportRowToDatabase is the grid's row count before the paste,
    ''' which is also the 0-based index of the first pasted row.
    ''' </summary>
    Private Function ImportClipboardData(ByVal qClp As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        ImportClipboardData = False
        ' クリップボードの内容を、データグリッドへ取り込み
        Dim nRowS As Integer = 0
        If Not PasteClipboardRows(qClp, nRowS, nRetErr, qRetErr) Then GoTo push_Exception
        ' If the export fails, RowCount is set back to the count from before the paste, which
        ' removes the pasted rows from the grid. For example, a grid with 10 rows grows to 15
        ' after pasting 5, and goes back to 10 on failure.
        If Not ExportRowToDatabase(nRowS, nRetErr, qRetErr) Then
            ListWindow.ResultSpread.ActiveSheet.RowCount = nRowS
            GoTo push_Exception
        End If
        ImportClipboardData = True

push_Exception:

    End Function
    ''' <summary>
    ''' Splits qClp into rows and columns and appends them to the active sheet of
    ''' ListWindow.ResultSpread. The rows are capped at o1Max.nAasRowS. Each new row gets an update
    ''' value in column 80 and a new id in column 84. nRetRowS returns the row count before the
    ''' paste, not the number of rows pasted.
    ''' </summary>
    Private Function PasteClipboardRows(ByVal qClp As String, ByRef nRetRowS As Integer, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        PasteClipboardRows = False
        ' クリップボードの内容を、データグリッドへ取り込み
        Dim nRowS As Integer = 0 : Dim nColS As Integer = 0 : Dim nCol As Integer = 0 : Dim nRow As Integer = 0
        Dim dRetIdz As Decimal = 0D
        Dim qId() As String = New String(0) {} : Dim qRow() As String = New String(0) {}
        ' The id base is fetched for the current group before the grid is touched, so a failure
        ' here leaves the sheet unchanged.
        If Not GetNextIdBase(Account.nGrpNow, dRetIdz, nRetErr, qRetErr) Then GoTo push_Exception
        a_ClpAryRow(qClp, nRowS, qRow) ' nRowS = コピー行数
        ' Only the last element is checked. An empty line in the middle of the clipboard text is
        ' still pasted as a blank row.
        If qRow(nRowS) = "" Then nRowS -= 1 ' 最終行の（""の場合、対象行数を１つマイナス
        With ListWindow.ResultSpread : .SuspendLayout() : With .ActiveSheet
            ' The old count is saved before growing. It is the 0-based index of the first new row
            ' and is also the value handed back to the caller.
            nRetRowS = .RowCount
            .RowCount += nRowS
            ' 最大行数を超える場合
            If .RowCount > o1Max.nAasRowS Then
                ' Worked example: with a limit of 100, 90 existing rows and 15 copied rows,
                ' RowCount first becomes 105, is cut to 100, and nRowS becomes 10. The last 5
                ' copied rows are dropped.
                .RowCount = o1Max.nAasRowS : nRowS = o1Max.nAasRowS - nRetRowS
            End If
            For nRow = 1 To nRowS
                ' qId is refilled for each row. nColS is that row's own column count, so rows with
                ' different widths are each handled by their own count.
                a_ClpAryCol(qRow(nRow), nColS, qId) ' nColS = コピー列数
                For nCol = 1 To nColS
                    ' The loop already starts at 1, so only the upper bound acts here. Clipboard
                    ' columns beyond 72 are ignored.
                    If nCol >= 1 AndAlso nCol <= 72 Then
                        ' The column index 1 + nCol - 1 equals nCol. Clipboard column 1 goes to
                        ' sheet column 1, so sheet column 0 is never written by a paste.
                        .SetValue(nRetRowS + nRow - 1, 1 + nCol - 1, qId(nCol))
                    End If
                Next
                ' q_Dte is called again for every pasted row, and its result is written to column
                ' 80.
                .SetValue(nRetRowS + nRow - 1, 80, q_Dte(-1, False, 11))
                ' Ids run on from the fetched base. With dRetIdz = 500 and three rows, column 84
                ' gets "501", "502" and "503" at sheet rows nRetRowS, nRetRowS + 1 and nRetRowS +
                ' 2.
                .SetValue(nRetRowS + nRow - 1, 84, (dRetIdz + nRow).ToString())
            Next
        End With : .ResumeLayout() : End With
        ' Success is reported only after every row is written and the layout is resumed.
        PasteClipboardRows = True

push_Exception:

    End Function
#End Region

End Module
