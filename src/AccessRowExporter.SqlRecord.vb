' Gathers one customer record from three forms into an AaxStr value c and turns it into one
' comma-separated list of bracketed column assignments. The id comes from MainWindow, the cell
' values and text boxes from EntryWindow, and the summary columns from HistoryWindow. All reads
' happen first and all emitting second, so each field of c goes from a form control to its
' matching [column] in one pass. Text values are wrapped in single quotes, numbers and flags are
' written bare, and a few columns are set to constants or to themselves. The id is also handed
' back through the ByRef argument, and the list ends with update stamps taken at call time.
Partial Module AccessRowExporter
    ''' <summary>
    ''' Builds the comma-separated "[column]=value" list for one customer row, not a whole
    ''' statement. The record id read from MainWindow.StatusIdLabel is handed back through qRetIdz, and
    ''' the same id is written as the first assignment.
    ''' </summary>
    Private Function qZzf_SetSqlAax(ByRef qRetIdz As String) As String
        ' The list is built up by appending, and every append after the first starts with a comma,
        ' so the returned text has no leading or trailing comma.
        Dim s As String = ""
        ' c starts from its default, and every field read from it below is assigned before it is
        ' emitted.
        Dim c As AaxStr = Nothing
        ' The id is assigned to the ByRef argument before any form is read, so the caller gets the
        ' same id that is written into [qIdz].
        qRetIdz = MainWindow.StatusIdLabel.Text
        ' Everything inside this block reads from EntryWindow, which means its controls must hold
        ' the record being saved when this method is called.
        With EntryWindow
            c.Name = .TxtMyn1.Text
            ' These 36 calls differ only in the last argument, which runs from 1 to 36 with the
            ' middle argument fixed at 2. For example, (2, 36) feeds qStr36. Each result passes
            ' through AppHelpers.q_RplApoDQ here rather than through the Replace call used for the
            ' other text columns further down.
            c.qStr01 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 1))
            c.qStr02 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 2))
            c.qStr03 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 3))
            c.qStr04 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 4))
            c.qStr05 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 5))
            c.qStr06 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 6))
            c.qStr07 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 7))
            c.qStr08 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 8))
            c.qStr09 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 9))
            c.qStr10 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 10))
            c.qStr11 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 11))
            c.qStr12 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 12))
            c.qStr13 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 13))
            c.qStr14 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 14))
            c.qStr15 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 15))
            c.qStr16 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 16))
            c.qStr17 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 17))
            c.qStr18 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 18))
            c.qStr19 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 19))
            c.qStr20 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 20))
            c.qStr21 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 21))
            c.qStr22 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 22))
            c.qStr23 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 23))
            c.qStr24 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 24))
            c.qStr25 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 25))
            c.qStr26 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 26))
            c.qStr27 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 27))
            c.qStr28 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 28))
            c.qStr29 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 29))
            c.qStr30 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 30))
            c.qStr31 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 31))
            c.qStr32 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 32))
            c.qStr33 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 33))
            c.qStr34 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 34))
            c.qStr35 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 35))
            c.qStr36 = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetTxt(.MainSpread, 2, 36))
            ' This reads the range from (2, 1) to (2, 36), which covers the same cells read one by
            ' one above, as a single text value for [qClpStr].
            c.qClpStr = AppHelpers.q_RplApoDQ(SpreadHelper.qXss_GetClp(.MainSpread, 2, 1, 2, 36, False))
            ' The date, number and check reads below all share the first index 8 and split the
            ' second into three blocks of twelve: 1 to 12 for dates, 13 to 24 for numbers and 25
            ' to 36 for checks. For example, (8, 13) becomes dNum01 and (8, 36) becomes Flag12.
            c.DateText01 = SpreadHelper.qXss_GetDte(.MainSpread, 8, 1)
            c.DateText02 = SpreadHelper.qXss_GetDte(.MainSpread, 8, 2)
            c.DateText03 = SpreadHelper.qXss_GetDte(.MainSpread, 8, 3)
            c.DateText04 = SpreadHelper.qXss_GetDte(.MainSpread, 8, 4)
            c.DateText05 = SpreadHelper.qXss_GetDte(.MainSpread, 8, 5)
            c.DateText06 = SpreadHelper.qXss_GetDte(.MainSpread, 8, 6)
            c.DateText07 = SpreadHelper.qXss_GetDte(.MainSpread, 8, 7)
            c.DateText08 = SpreadHelper.qXss_GetDte(.MainSpread, 8, 8)
            c.DateText09 = SpreadHelper.qXss_GetDte(.MainSpread, 8, 9)
            c.DateText10 = SpreadHelper.qXss_GetDte(.MainSpread, 8, 10)
            c.DateText11 = SpreadHelper.qXss_GetDte(.MainSpread, 8, 11)
            c.DateText12 = SpreadHelper.qXss_GetDte(.MainSpread, 8, 12)
            ' Each date is kept in two forms. The numeric code from AppHelpers.n_Dte goes to the
            ' nDte columns and the original text goes to the qDte columns, so both forms describe
            ' the same twelve cells.
            c.DateCode01 = AppHelpers.n_Dte(c.DateText01)
            c.DateCode02 = AppHelpers.n_Dte(c.DateText02)
            c.DateCode03 = AppHelpers.n_Dte(c.DateText03)
            c.DateCode04 = AppHelpers.n_Dte(c.DateText04)
            c.DateCode05 = AppHelpers.n_Dte(c.DateText05)
            c.DateCode06 = AppHelpers.n_Dte(c.DateText06)
            c.DateCode07 = AppHelpers.n_Dte(c.DateText07)
            c.DateCode08 = AppHelpers.n_Dte(c.DateText08)
            c.DateCode09 = AppHelpers.n_Dte(c.DateText09)
            c.DateCode10 = AppHelpers.n_Dte(c.DateText10)
            c.DateCode11 = AppHelpers.n_Dte(c.DateText11)
            c.DateCode12 = AppHelpers.n_Dte(c.DateText12)
            ' The clip ranges here and at the number and check blocks match the single-cell reads
            ' exactly: (8, 1) to (8, 12), (8, 13) to (8, 24) and (8, 25) to (8, 36).
            c.ClipDate = SpreadHelper.qXss_GetClp(.MainSpread, 8, 1, 8, 12, False)
            c.dNum01 = SpreadHelper.dXss_GetNum(.MainSpread, 8, 13)
            c.dNum02 = SpreadHelper.dXss_GetNum(.MainSpread, 8, 14)
            c.dNum03 = SpreadHelper.dXss_GetNum(.MainSpread, 8, 15)
            c.dNum04 = SpreadHelper.dXss_GetNum(.MainSpread, 8, 16)
            c.dNum05 = SpreadHelper.dXss_GetNum(.MainSpread, 8, 17)
            c.dNum06 = SpreadHelper.dXss_GetNum(.MainSpread, 8, 18)
            c.dNum07 = SpreadHelper.dXss_GetNum(.MainSpread, 8, 19)
            c.dNum08 = SpreadHelper.dXss_GetNum(.MainSpread, 8, 20)
            c.dNum09 = SpreadHelper.dXss_GetNum(.MainSpread, 8, 21)
            c.dNum10 = SpreadHelper.dXss_GetNum(.MainSpread, 8, 22)
            c.dNum11 = SpreadHelper.dXss_GetNum(.MainSpread, 8, 23)
            c.dNum12 = SpreadHelper.dXss_GetNum(.MainSpread, 8, 24)
            c.ClipAmount = SpreadHelper.qXss_GetClp(.MainSpread, 8, 13, 8, 24, False)
            c.Flag01 = SpreadHelper.bXss_GetChk(.MainSpread, 8, 25)
            c.Flag02 = SpreadHelper.bXss_GetChk(.MainSpread, 8, 26)
            c.Flag03 = SpreadHelper.bXss_GetChk(.MainSpread, 8, 27)
            c.Flag04 = SpreadHelper.bXss_GetChk(.MainSpread, 8, 28)
            c.Flag05 = SpreadHelper.bXss_GetChk(.MainSpread, 8, 29)
            c.Flag06 = SpreadHelper.bXss_GetChk(.MainSpread, 8, 30)
            c.Flag07 = SpreadHelper.bXss_GetChk(.MainSpread, 8, 31)
            c.Flag08 = SpreadHelper.bXss_GetChk(.MainSpread, 8, 32)
            c.Flag09 = SpreadHelper.bXss_GetChk(.MainSpread, 8, 33)
            c.Flag10 = SpreadHelper.bXss_GetChk(.MainSpread, 8, 34)
            c.Flag11 = SpreadHelper.bXss_GetChk(.MainSpread, 8, 35)
            c.Flag12 = SpreadHelper.bXss_GetChk(.MainSpread, 8, 36)
            c.ClipFlag = SpreadHelper.qXss_GetClp(.MainSpread, 8, 25, 8, 36, False)
            ' The two owner text boxes and the expand boxes below are copied as raw text. Their
            ' quotes are doubled only when they are appended to the list.
            c.ClipOwner1 = .TxtObo1.Text
            c.ClipOwner2 = .TxtObo2.Text
            ' The row count goes through AppHelpers.n_Cchg so that it can be written unquoted as a
            ' number in [nXpdRowS].
            c.nXpdRowS = AppHelpers.n_Cchg(.XpdRowS.Text)
            c.qClpXpdStr = .ExtTextBox.Text
            c.ClipExpandDate = .ExtDateBox.Text
            c.ClipExpandAmount = .ExtNumberBox.Text
            c.ClipExpandFlag = .ExtCheckBox.Text
        End With
        ' The five fields passed here are not set anywhere else in this method. Whatever they hold
        ' after this call is what appears in [nAahRowS], [nAahChkS], [nAahDteLast], [qAahDteLast]
        ' and [dAahSum].
        AppModule.GetHistoryInfo( _
        c.nAahRowS, c.SummaryFlagCount, c.nAahDteLast, c.qAahDteLast, c.dAahSum)
        With HistoryWindow
            ' Each of the eight history columns, from 1 to 8, is read as one clip running from row
            ' 1 to o1Max.nAahRowS. This bound comes from o1Max rather than from the c.nAahRowS
            ' value filled just above.
            c.ClipSummaryFlag = SpreadHelper.qXss_GetClp(.XssAah1, 1, 1, 1, o1Max.nAahRowS, False)
            c.ClipSummaryDate = SpreadHelper.qXss_GetClp(.XssAah1, 2, 1, 2, o1Max.nAahRowS, False)
            c.qClpAahStr1 = SpreadHelper.qXss_GetClp(.XssAah1, 3, 1, 3, o1Max.nAahRowS, False)
            c.qClpAahStr2 = SpreadHelper.qXss_GetClp(.XssAah1, 4, 1, 4, o1Max.nAahRowS, False)
            c.qClpAahStr3 = SpreadHelper.qXss_GetClp(.XssAah1, 5, 1, 5, o1Max.nAahRowS, False)
            c.qClpAahStr4 = SpreadHelper.qXss_GetClp(.XssAah1, 6, 1, 6, o1Max.nAahRowS, False)
            c.ClipSummaryAmount = SpreadHelper.qXss_GetClp(.XssAah1, 7, 1, 7, o1Max.nAahRowS, False)
            c.ClipSummaryTotal = SpreadHelper.qXss_GetClp(.XssAah1, 8, 1, 8, o1Max.nAahRowS, False)
        End With

        ' Single quotes are doubled inside quoted values, so an id of O'Neil is written as
        ' [qIdz]='O''Neil'. The list begins with this assignment and carries no SET or other
        ' keyword.
        s = "[qIdz]='" & Replace(qRetIdz, "'", "''") & "'"
        s += ",[qMyn]='" & Replace(c.Name, "'", "''") & "'"
        ' The columns set to '' here and in the later X columns are cleared on every call,
        ' whatever they held before.
        s += ",[qMynX]=''"

        ' These 36 values and qClpStr are placed between quotes as they came out of q_RplApoDQ,
        ' with no further Replace.
        s += ",[qStr01]='" & c.qStr01 & "'"
        s += ",[qStr02]='" & c.qStr02 & "'"
        s += ",[qStr03]='" & c.qStr03 & "'"
        s += ",[qStr04]='" & c.qStr04 & "'"
        s += ",[qStr05]='" & c.qStr05 & "'"
        s += ",[qStr06]='" & c.qStr06 & "'"
        s += ",[qStr07]='" & c.qStr07 & "'"
        s += ",[qStr08]='" & c.qStr08 & "'"
        s += ",[qStr09]='" & c.qStr09 & "'"
        s += ",[qStr10]='" & c.qStr10 & "'"
        s += ",[qStr11]='" & c.qStr11 & "'"
        s += ",[qStr12]='" & c.qStr12 & "'"
        s += ",[qStr13]='" & c.qStr13 & "'"
        s += ",[qStr14]='" & c.qStr14 & "'"
        s += ",[qStr15]='" & c.qStr15 & "'"
        s += ",[qStr16]='" & c.qStr16 & "'"
        s += ",[qStr17]='" & c.qStr17 & "'"
        s += ",[qStr18]='" & c.qStr18 & "'"
        s += ",[qStr19]='" & c.qStr19 & "'"
        s += ",[qStr20]='" & c.qStr20 & "'"
        s += ",[qStr21]='" & c.qStr21 & "'"
        s += ",[qStr22]='" & c.qStr22 & "'"
        s += ",[qStr23]='" & c.qStr23 & "'"
        s += ",[qStr24]='" & c.qStr24 & "'"
        s += ",[qStr25]='" & c.qStr25 & "'"
        s += ",[qStr26]='" & c.qStr26 & "'"
        s += ",[qStr27]='" & c.qStr27 & "'"
        s += ",[qStr28]='" & c.qStr28 & "'"
        s += ",[qStr29]='" & c.qStr29 & "'"
        s += ",[qStr30]='" & c.qStr30 & "'"
        s += ",[qStr31]='" & c.qStr31 & "'"
        s += ",[qStr32]='" & c.qStr32 & "'"
        s += ",[qStr33]='" & c.qStr33 & "'"
        s += ",[qStr34]='" & c.qStr34 & "'"
        s += ",[qStr35]='" & c.qStr35 & "'"
        s += ",[qStr36]='" & c.qStr36 & "'"
        s += ",[qClpStr]='" & c.qClpStr & "'"

        ' The numeric date codes are written bare, using ToString on whatever type n_Dte returned,
        ' so these columns take numbers rather than quoted text.
        s += ",[nDte01]=" & c.DateCode01.ToString()
        s += ",[nDte02]=" & c.DateCode02.ToString()
        s += ",[nDte03]=" & c.DateCode03.ToString()
        s += ",[nDte04]=" & c.DateCode04.ToString()
        s += ",[nDte05]=" & c.DateCode05.ToString()
        s += ",[nDte06]=" & c.DateCode06.ToString()
        s += ",[nDte07]=" & c.DateCode07.ToString()
        s += ",[nDte08]=" & c.DateCode08.ToString()
        s += ",[nDte09]=" & c.DateCode09.ToString()
        s += ",[nDte10]=" & c.DateCode10.ToString()
        s += ",[nDte11]=" & c.DateCode11.ToString()
        s += ",[nDte12]=" & c.DateCode12.ToString()
        ' The text form of each date gets the same quote doubling as the id, so a value containing
        ' ' stays inside its quotes.
        s += ",[qDte01]='" & Replace(c.DateText01, "'", "''") & "'"
        s += ",[qDte02]='" & Replace(c.DateText02, "'", "''") & "'"
        s += ",[qDte03]='" & Replace(c.DateText03, "'", "''") & "'"
        s += ",[qDte04]='" & Replace(c.DateText04, "'", "''") & "'"
        s += ",[qDte05]='" & Replace(c.DateText05, "'", "''") & "'"
        s += ",[qDte06]='" & Replace(c.DateText06, "'", "''") & "'"
        s += ",[qDte07]='" & Replace(c.DateText07, "'", "''") & "'"
        s += ",[qDte08]='" & Replace(c.DateText08, "'", "''") & "'"
        s += ",[qDte09]='" & Replace(c.DateText09, "'", "''") & "'"
        s += ",[qDte10]='" & Replace(c.DateText10, "'", "''") & "'"
        s += ",[qDte11]='" & Replace(c.DateText11, "'", "''") & "'"
        s += ",[qDte12]='" & Replace(c.DateText12, "'", "''") & "'"
        s += ",[qClpDte]='" & Replace(c.ClipDate, "'", "''") & "'"
        s += ",[qClpEra]=''"

        ' The amounts are written bare through ToString. Only the clip text [qClpNum] is quoted.
        s += ",[dNum01]=" & c.dNum01.ToString()
        s += ",[dNum02]=" & c.dNum02.ToString()
        s += ",[dNum03]=" & c.dNum03.ToString()
        s += ",[dNum04]=" & c.dNum04.ToString()
        s += ",[dNum05]=" & c.dNum05.ToString()
        s += ",[dNum06]=" & c.dNum06.ToString()
        s += ",[dNum07]=" & c.dNum07.ToString()
        s += ",[dNum08]=" & c.dNum08.ToString()
        s += ",[dNum09]=" & c.dNum09.ToString()
        s += ",[dNum10]=" & c.dNum10.ToString()
        s += ",[dNum11]=" & c.dNum11.ToString()
        s += ",[dNum12]=" & c.dNum12.ToString()
        s += ",[qClpNum]='" & Replace(c.ClipAmount, "'", "''") & "'"

        ' Boolean.ToString gives True or False, so each check column receives one of those two
        ' words unquoted. The constant [bExtX]=False further down uses the same form.
        s += ",[bChk01]=" & c.Flag01.ToString()
        s += ",[bChk02]=" & c.Flag02.ToString()
        s += ",[bChk03]=" & c.Flag03.ToString()
        s += ",[bChk04]=" & c.Flag04.ToString()
        s += ",[bChk05]=" & c.Flag05.ToString()
        s += ",[bChk06]=" & c.Flag06.ToString()
        s += ",[bChk07]=" & c.Flag07.ToString()
        s += ",[bChk08]=" & c.Flag08.ToString()
        s += ",[bChk09]=" & c.Flag09.ToString()
        s += ",[bChk10]=" & c.Flag10.ToString()
        s += ",[bChk11]=" & c.Flag11.ToString()
        s += ",[bChk12]=" & c.Flag12.ToString()
        s += ",[qClpChk]='" & Replace(c.ClipFlag, "'", "''") & "'"

        s += ",[qClpObo1]='" & Replace(c.ClipOwner1, "'", "''") & "'"
        s += ",[qClpObo2]='" & Replace(c.ClipOwner2, "'", "''") & "'"
        s += ",[qOboX]=''"

        ' [nXpdRowS] is the only number in the expand block. The four clips after it are quoted
        ' text taken directly from the extension boxes.
        s += ",[nXpdRowS]=" & c.nXpdRowS.ToString()
        s += ",[qClpXpdStr]='" & Replace(c.qClpXpdStr, "'", "''") & "'"
        s += ",[qClpXpdDte]='" & Replace(c.ClipExpandDate, "'", "''") & "'"
        s += ",[qClpXpdNum]='" & Replace(c.ClipExpandAmount, "'", "''") & "'"
        s += ",[qClpXpdChk]='" & Replace(c.ClipExpandFlag, "'", "''") & "'"
        s += ",[qXpdX]=''"

        ' No screen holds the image and PDF clips, so each keeps its stored value.
        s += ",[qClpImg]=[qClpImg]"
        s += ",[qClpPdf]=[qClpPdf]"
        ' These two columns are cleared like the other X columns, unlike the two clip columns
        ' above them, which keep their stored values.
        s += ",[qSpeTel]=''"
        s += ",[qAabX]=''"

        ' The counts, last-date code and sum from GetHistoryInfo are written bare. The last-date
        ' text and the eight history clips are quoted with their quotes doubled.
        s += ",[nAahRowS]=" & c.nAahRowS.ToString()
        s += ",[nAahChkS]=" & c.SummaryFlagCount.ToString()
        s += ",[nAahDteLast]=" & c.nAahDteLast.ToString()
        s += ",[qAahDteLast]='" & Replace(c.qAahDteLast, "'", "''") & "'"
        s += ",[dAahSum]=" & c.dAahSum.ToString()
        s += ",[qClpAahChk]='" & Replace(c.ClipSummaryFlag, "'", "''") & "'"
        s += ",[qClpAahDte]='" & Replace(c.ClipSummaryDate, "'", "''") & "'"
        s += ",[qClpAahStr1]='" & Replace(c.qClpAahStr1, "'", "''") & "'"
        s += ",[qClpAahStr2]='" & Replace(c.qClpAahStr2, "'", "''") & "'"
        s += ",[qClpAahStr3]='" & Replace(c.qClpAahStr3, "'", "''") & "'"
        s += ",[qClpAahStr4]='" & Replace(c.qClpAahStr4, "'", "''") & "'"
        s += ",[qClpAahNum]='" & Replace(c.ClipSummaryAmount, "'", "''") & "'"
        s += ",[qClpAahSum]='" & Replace(c.ClipSummaryTotal, "'", "''") & "'"
        s += ",[qAahX]=''"

        ' The four Ext columns and qExt are reset to fixed values on every call: False, 0, 0 and
        ' two empty strings.
        s += ",[bExtX]=False"
        s += ",[nExtX]=0"
        s += ",[jExtX]=0"
        s += ",[qExt]=''"
        s += ",[qExtX]=''"

        ' The update stamps are taken when the list is built, not when the caller runs it. n_Dte
        ' and n_Tme receive the text "now" instead of a form value.
        s += ",[nUpdDte]=" & AppHelpers.n_Dte("now").ToString()
        s += ",[nUpdTme]=" & AppHelpers.n_Tme("now").ToString()
        ' The result of q_Dte is placed inside quotes without the Replace doubling that is used
        ' elsewhere in this method.
        s += ",[qUpdDte]='" & AppHelpers.q_Dte(-1, False, 11) & "'"

        ' The caller receives only the assignment list and must supply the rest of the statement
        ' around it. The id for that statement is already in qRetIdz.
        Return s
    End Function
End Module
