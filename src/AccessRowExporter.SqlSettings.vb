' Builds the column-and-values part of SQL insert statements for three settings tables, builds a
' sort list for row queries, and declares the structures those settings and rows are held in. Each
' qZzf_SetSql function reads one shared value (Ini, Master or CurrentPrs) and grows a column list
' and a value list in lockstep, one bracketed column name and one literal per step. It returns
' "(columns) VALUES (values)", which fits after INSERT INTO and a table name. All three write the
' same fixed qIdz literal and end with the same fixed extension columns and an update date and
' time stamp. qZzf_SrtStr reads the three sort field and order pairs in Local and turns numeric
' field codes into a comma-separated list of bracketed columns, each followed by ASC or DESC,
' suited to an ORDER BY clause.
Partial Module AccessRowExporter

    ''' <summary>
    ''' Turns every persisted member of Ini into one column/value pair, in a fixed order that the
    ''' two lists must share. Adding a setting means appending to qFld and qDat on the same line, or
    ''' the columns and values drift apart.
    ''' </summary>
    Private Function qZzf_SetSqlIni() As String

        ' Gives the function a defined empty result until the final assignment replaces it with
        ' the full fragment.
        qZzf_SetSqlIni = ""

        Dim qFld As String = ""
        Dim qDat As String = ""

        ' Reads the shared Ini value; each member is read at call time, so the string reflects Ini
        ' as it stands when this runs.
        With Ini
            ' The first pair sets both strings with = rather than &=. Every later pair starts with
            ' a comma, so the lists never begin or end with a stray separator.
            qFld = "[qIdz]" : qDat = "'1000000000000000'"
            ' Integer values are inserted bare via ToString, so an index of 3 becomes ",3" in the
            ' value list.
            qFld &= ",[nCboSttAax]" : qDat &= "," & .StartComboIndex.ToString
            qFld &= ",[nJumpAas]" : qDat &= "," & .nJumpAas.ToString
            qFld &= ",[nJumpPrv]" : qDat &= "," & .nJumpPrv.ToString
            qFld &= ",[nAasFixColS]" : qDat &= "," & .nAasFixColS.ToString
            ' Boolean members are written through ToString, giving the words True or False
            ' unquoted, for example ",True" when FindImeEnabled is set.
            qFld &= ",[bChkFndIme]" : qDat &= "," & .FindImeEnabled.ToString
            qFld &= ",[bChkFndFzy]" : qDat &= "," & .FindFuzzyEnabled.ToString
            qFld &= ",[bChkIpfFzy]" : qDat &= "," & .ImportFuzzyEnabled.ToString
            qFld &= ",[bChkIpfAab]" : qDat &= "," & .ImportGroupEnabled.ToString
            qFld &= ",[nCboBcd]" : qDat &= "," & .BarcodeComboIndex.ToString
            qFld &= ",[nBcfLen]" : qDat &= "," & .nBcfLen.ToString
            qFld &= ",[bChkBcdCD]" : qDat &= "," & .BarcodeCheckDigit.ToString
            qFld &= ",[nCboBcfEdt]" : qDat &= "," & .BarcodeEditIndex.ToString
            qFld &= ",[bChkBcfAab]" : qDat &= "," & .BarcodeGroupEnabled.ToString
            qFld &= ",[bChkAasHis]" : qDat &= "," & .HistoryEnabled.ToString
            qFld &= ",[bChkAasUpd]" : qDat &= "," & .UpdateEnabled.ToString
            qFld &= ",[bChkZipPrf]" : qDat &= "," & .bChkZipPrf.ToString
            qFld &= ",[bChkZipWid]" : qDat &= "," & .bChkZipWid.ToString
            qFld &= ",[bChkMovTab]" : qDat &= "," & .bChkMovTab.ToString
            qFld &= ",[bChkMovEnt]" : qDat &= "," & .MoveEntryEnabled.ToString
            qFld &= ",[nSkdDayS]" : qDat &= "," & .nSkdDayS.ToString
            qFld &= ",[nCboImgMod]" : qDat &= "," & .nCboImgMod.ToString
            ' Text values are passed through q_RplApoDQ and then wrapped in single quotes, so each
            ' one lands in the value list as a quoted SQL string literal.
            qFld &= ",[qSirCop1]" : qDat &= ",'" & q_RplApoDQ(.CopyTitle1) & "'"
            qFld &= ",[qSirCop2]" : qDat &= ",'" & q_RplApoDQ(.CopyTitle2) & "'"
            qFld &= ",[qSirCop3]" : qDat &= ",'" & q_RplApoDQ(.CopyTitle3) & "'"
            qFld &= ",[qSirPer1]" : qDat &= ",'" & q_RplApoDQ(.PersonTitle1) & "'"
            qFld &= ",[qSirPer2]" : qDat &= ",'" & q_RplApoDQ(.PersonTitle2) & "'"
            qFld &= ",[qSirPer3]" : qDat &= ",'" & q_RplApoDQ(.PersonTitle3) & "'"
            qFld &= ",[bChkDiaFin]" : qDat &= "," & .DialogFinishEnabled.ToString
            qFld &= ",[bChkCnfDel]" : qDat &= "," & .ConfirmDeleteEnabled.ToString
            qFld &= ",[bChkDecZero]" : qDat &= "," & .bChkDecZero.ToString
            qFld &= ",[bChkPdfDetail]" : qDat &= "," & .bChkPdfDetail.ToString
            qFld &= ",[qMlxMal]" : qDat &= ",'" & q_RplApoDQ(.MailAddress) & "'"
            qFld &= ",[qMlxNme]" : qDat &= ",'" & q_RplApoDQ(.MailName) & "'"
            qFld &= ",[qMlxTtl]" : qDat &= ",'" & q_RplApoDQ(.MailTitle) & "'"
            qFld &= ",[bChkMlxNme]" : qDat &= "," & .MailNameEnabled.ToString
            qFld &= ",[qMlxSmtp]" : qDat &= ",'" & q_RplApoDQ(.MailSmtpServer) & "'"
            ' qMlxPort is held as a String, so it is written as a quoted literal like the other
            ' text settings, not as a bare number.
            qFld &= ",[qMlxPort]" : qDat &= ",'" & q_RplApoDQ(.qMlxPort) & "'"
            qFld &= ",[qMlxUsr]" : qDat &= ",'" & q_RplApoDQ(.MailUser) & "'"
            ' The password goes through q_RplApoDQ first and then through q_PwdEnc with arguments
            ' 2 and False. The column receives whatever q_PwdEnc returns, not the raw MailPassword
            ' text.
            qFld &= ",[qMlxPwd]" : qDat &= ",'" & q_PwdEnc(2, q_RplApoDQ(.MailPassword), False) & "'"
            qFld &= ",[bChkMlxBcc]" : qDat &= "," & .MailBccEnabled.ToString
            qFld &= ",[qMlxBdy]" : qDat &= ",'" & q_RplApoDQ(.MailBody) & "'"
            ' These five columns are filled with constant literals (False, 0, 0 and two empty
            ' strings) rather than Ini members. The same block appears in the master and preset
            ' builders.
            qFld &= ",[bExtX]" : qDat &= ",False"
            qFld &= ",[nExtX]" : qDat &= ",0"
            qFld &= ",[jExtX]" : qDat &= ",0"
            qFld &= ",[qExt]" : qDat &= ",''"
            qFld &= ",[qExtX]" : qDat &= ",''"
            ' The date and the time each come from a separate call with "now", and both results
            ' are written as unquoted numbers.
            qFld &= ",[nUpdDte]" : qDat &= "," & n_Dte("now").ToString
            qFld &= ",[nUpdTme]" : qDat &= "," & n_Tme("now").ToString
        End With

        ' Wraps both lists in parentheses around the VALUES keyword. For example, with only the
        ' first two pairs it would read ([qIdz],[nCboSttAax]) VALUES ('1000000000000000',0) when
        ' StartComboIndex is 0.
        qZzf_SetSqlIni = "(" & qFld & ") VALUES (" & qDat & ")"
    End Function

    ''' <summary>
    ''' Same pattern as the Ini builder, but it reads the shared Master value directly without a
    ''' With block. It writes only Kind, Class, nRowS and Clip from MasStr.
    ''' </summary>
    Private Function qZzf_SetSqlMas() As String

        qZzf_SetSqlMas = ""

        Dim qFld As String = ""
        Dim qDat As String = ""

        ' Uses the same fixed qIdz literal as the other builders, so each call produces a row with
        ' that same identifier.
        qFld = "[qIdz]" : qDat = "'1000000000000000'"
        qFld &= ",[nKnd]" : qDat &= "," & Master.Kind.ToString
        ' Class is bracketed in VB because it is a reserved word; the SQL column it feeds is nCla.
        qFld &= ",[nCla]" : qDat &= "," & Master.[Class].ToString
        qFld &= ",[nRowS]" : qDat &= "," & Master.nRowS.ToString
        ' Clip is the only text value here, so it is the only one that goes through q_RplApoDQ and
        ' single quotes.
        qFld &= ",[qClp]" : qDat &= ",'" & q_RplApoDQ(Master.Clip) & "'"
        qFld &= ",[bExtX]" : qDat &= ",False"
        qFld &= ",[nExtX]" : qDat &= ",0"
        qFld &= ",[jExtX]" : qDat &= ",0"
        qFld &= ",[qExt]" : qDat &= ",''"
        qFld &= ",[qExtX]" : qDat &= ",''"
        qFld &= ",[nUpdDte]" : qDat &= "," & n_Dte("now").ToString
        qFld &= ",[nUpdTme]" : qDat &= "," & n_Tme("now").ToString

        ' Returns "(columns) VALUES (values)" in the same shape as the Ini builder, so a caller
        ' can treat all three results alike.
        qZzf_SetSqlMas = "(" & qFld & ") VALUES (" & qDat & ")"
    End Function

    ''' <summary>
    ''' Writes the twenty preset clips of CurrentPrs to columns qClp01 to qClp20 in numeric order,
    ''' then the shared extension and timestamp columns.
    ''' </summary>
    Private Function qZzf_SetSqlPrs() As String

        qZzf_SetSqlPrs = ""

        Dim qFld As String = ""
        Dim qDat As String = ""

        With CurrentPrs
            qFld = "[qIdz]" : qDat = "'1000000000000000'"
            ' Each PresetClipNN pairs with column qClpNN of the same number. Renumbering one side
            ' without the other would store presets in the wrong slots.
            qFld &= ",[qClp01]" : qDat &= ",'" & q_RplApoDQ(.PresetClip01) & "'"
            qFld &= ",[qClp02]" : qDat &= ",'" & q_RplApoDQ(.PresetClip02) & "'"
            qFld &= ",[qClp03]" : qDat &= ",'" & q_RplApoDQ(.PresetClip03) & "'"
            qFld &= ",[qClp04]" : qDat &= ",'" & q_RplApoDQ(.PresetClip04) & "'"
            qFld &= ",[qClp05]" : qDat &= ",'" & q_RplApoDQ(.PresetClip05) & "'"
            qFld &= ",[qClp06]" : qDat &= ",'" & q_RplApoDQ(.PresetClip06) & "'"
            qFld &= ",[qClp07]" : qDat &= ",'" & q_RplApoDQ(.PresetClip07) & "'"
            qFld &= ",[qClp08]" : qDat &= ",'" & q_RplApoDQ(.PresetClip08) & "'"
            qFld &= ",[qClp09]" : qDat &= ",'" & q_RplApoDQ(.PresetClip09) & "'"
            qFld &= ",[qClp10]" : qDat &= ",'" & q_RplApoDQ(.PresetClip10) & "'"
            qFld &= ",[qClp11]" : qDat &= ",'" & q_RplApoDQ(.PresetClip11) & "'"
            qFld &= ",[qClp12]" : qDat &= ",'" & q_RplApoDQ(.PresetClip12) & "'"
            qFld &= ",[qClp13]" : qDat &= ",'" & q_RplApoDQ(.PresetClip13) & "'"
            qFld &= ",[qClp14]" : qDat &= ",'" & q_RplApoDQ(.PresetClip14) & "'"
            qFld &= ",[qClp15]" : qDat &= ",'" & q_RplApoDQ(.PresetClip15) & "'"
            qFld &= ",[qClp16]" : qDat &= ",'" & q_RplApoDQ(.PresetClip16) & "'"
            qFld &= ",[qClp17]" : qDat &= ",'" & q_RplApoDQ(.PresetClip17) & "'"
            qFld &= ",[qClp18]" : qDat &= ",'" & q_RplApoDQ(.PresetClip18) & "'"
            qFld &= ",[qClp19]" : qDat &= ",'" & q_RplApoDQ(.PresetClip19) & "'"
            qFld &= ",[qClp20]" : qDat &= ",'" & q_RplApoDQ(.PresetClip20) & "'"
            ' Same constant extension block as the Ini and master builders.
            qFld &= ",[bExtX]" : qDat &= ",False"
            qFld &= ",[nExtX]" : qDat &= ",0"
            qFld &= ",[jExtX]" : qDat &= ",0"
            qFld &= ",[qExt]" : qDat &= ",''"
            qFld &= ",[qExtX]" : qDat &= ",''"
            qFld &= ",[nUpdDte]" : qDat &= "," & n_Dte("now").ToString
            qFld &= ",[nUpdTme]" : qDat &= "," & n_Tme("now").ToString
        End With

        ' Combines the two lists into the same "(columns) VALUES (values)" shape as the other
        ' builders.
        qZzf_SetSqlPrs = "(" & qFld & ") VALUES (" & qDat & ")"
    End Function

    ''' <summary>
    ''' Builds the sort list from up to three field/order pairs in Local. Each pair contributes
    ''' "[column]ASC" or "[column]DESC", and the parts are joined by commas in priority order 1, 2,
    ''' 3.
    ''' </summary>
    Private Function qZzf_SrtStr() As String
        ' The empty start value matters here: the loop tests the function result against "" to
        ' decide whether a comma is needed before the next part.
        qZzf_SrtStr = ""

        Dim nSrtStr As Integer = 0
        Dim nSrtFld As Integer = 0
        Dim nSrtOdr As Integer = 0

        Dim j As Integer = 0
        Dim qFldNme As String = ""
        Dim qSrtStr1 As String = ""

        ' Field code 78 maps to the [qUpdDte] column in the Select Case below.
        Dim nDefIdm As Integer = 78
        ' Field code 79 means no field for that slot; it has no Case below, so a slot holding 79
        ' adds nothing.
        Dim nDefNon As Integer = 79

        With Local
            ' When all three slots hold 79 the result falls back to "[qIdz]ASC", so a caller never
            ' gets an empty list in that case.
            If .SortField1 = nDefNon AndAlso
                    .SortField2 = nDefNon AndAlso
                    .SortField3 = nDefNon Then
                qZzf_SrtStr = "[qIdz]ASC"
                Exit Function
            End If
            ' Walks slots 1 to 3 in order, so slot 1 is the primary sort key and later slots break
            ' ties.
            For j = 1 To 3
                Select Case j
                    Case 1 : nSrtFld = .SortField1 : nSrtOdr = .SortOrder1
                    Case 2 : nSrtFld = .SortField2 : nSrtOdr = .SortOrder2
                    Case 3 : nSrtFld = .SortField3 : nSrtOdr = .SortOrder3
                End Select
                ' Cleared for each slot, so a code with no matching Case leaves it empty instead
                ' of carrying over the previous slot's column.
                qFldNme = ""
                ' Maps codes 1 to 78 to columns: 1 is qIdz, 2 to 37 are qStr01 to qStr36, 38 to 49
                ' are qDte01 to qDte12, 50 to 61 are dNum01 to dNum12, and 62 to 73 are bChk01 to
                ' bChk12. Codes 74 to 77 are summary columns and 78 is qUpdDte. Any other value,
                ' including 0 and 79, matches nothing.
                Select Case nSrtFld
                    Case 1 : qFldNme = "[qIdz]"
                    Case 2 : qFldNme = "[qStr01]"
                    Case 3 : qFldNme = "[qStr02]"
                    Case 4 : qFldNme = "[qStr03]"
                    Case 5 : qFldNme = "[qStr04]"
                    Case 6 : qFldNme = "[qStr05]"
                    Case 7 : qFldNme = "[qStr06]"
                    Case 8 : qFldNme = "[qStr07]"
                    Case 9 : qFldNme = "[qStr08]"
                    Case 10 : qFldNme = "[qStr09]"
                    Case 11 : qFldNme = "[qStr10]"
                    Case 12 : qFldNme = "[qStr11]"
                    Case 13 : qFldNme = "[qStr12]"
                    Case 14 : qFldNme = "[qStr13]"
                    Case 15 : qFldNme = "[qStr14]"
                    Case 16 : qFldNme = "[qStr15]"
                    Case 17 : qFldNme = "[qStr16]"
                    Case 18 : qFldNme = "[qStr17]"
                    Case 19 : qFldNme = "[qStr18]"
                    Case 20 : qFldNme = "[qStr19]"
                    Case 21 : qFldNme = "[qStr20]"
                    Case 22 : qFldNme = "[qStr21]"
                    Case 23 : qFldNme = "[qStr22]"
                    Case 24 : qFldNme = "[qStr23]"
                    Case 25 : qFldNme = "[qStr24]"
                    Case 26 : qFldNme = "[qStr25]"
                    Case 27 : qFldNme = "[qStr26]"
                    Case 28 : qFldNme = "[qStr27]"
                    Case 29 : qFldNme = "[qStr28]"
                    Case 30 : qFldNme = "[qStr29]"
                    Case 31 : qFldNme = "[qStr30]"
                    Case 32 : qFldNme = "[qStr31]"
                    Case 33 : qFldNme = "[qStr32]"
                    Case 34 : qFldNme = "[qStr33]"
                    Case 35 : qFldNme = "[qStr34]"
                    Case 36 : qFldNme = "[qStr35]"
                    Case 37 : qFldNme = "[qStr36]"
                    Case 38 : qFldNme = "[qDte01]"
                    Case 39 : qFldNme = "[qDte02]"
                    Case 40 : qFldNme = "[qDte03]"
                    Case 41 : qFldNme = "[qDte04]"
                    Case 42 : qFldNme = "[qDte05]"
                    Case 43 : qFldNme = "[qDte06]"
                    Case 44 : qFldNme = "[qDte07]"
                    Case 45 : qFldNme = "[qDte08]"
                    Case 46 : qFldNme = "[qDte09]"
                    Case 47 : qFldNme = "[qDte10]"
                    Case 48 : qFldNme = "[qDte11]"
                    Case 49 : qFldNme = "[qDte12]"
                    Case 50 : qFldNme = "[dNum01]"
                    Case 51 : qFldNme = "[dNum02]"
                    Case 52 : qFldNme = "[dNum03]"
                    Case 53 : qFldNme = "[dNum04]"
                    Case 54 : qFldNme = "[dNum05]"
                    Case 55 : qFldNme = "[dNum06]"
                    Case 56 : qFldNme = "[dNum07]"
                    Case 57 : qFldNme = "[dNum08]"
                    Case 58 : qFldNme = "[dNum09]"
                    Case 59 : qFldNme = "[dNum10]"
                    Case 60 : qFldNme = "[dNum11]"
                    Case 61 : qFldNme = "[dNum12]"
                    Case 62 : qFldNme = "[bChk01]"
                    Case 63 : qFldNme = "[bChk02]"
                    Case 64 : qFldNme = "[bChk03]"
                    Case 65 : qFldNme = "[bChk04]"
                    Case 66 : qFldNme = "[bChk05]"
                    Case 67 : qFldNme = "[bChk06]"
                    Case 68 : qFldNme = "[bChk07]"
                    Case 69 : qFldNme = "[bChk08]"
                    Case 70 : qFldNme = "[bChk09]"
                    Case 71 : qFldNme = "[bChk10]"
                    Case 72 : qFldNme = "[bChk11]"
                    Case 73 : qFldNme = "[bChk12]"
                    Case 74 : qFldNme = "[nAahRowS]"
                    Case 75 : qFldNme = "[nAahChkS]"
                    Case 76 : qFldNme = "[qAahDteLast]"
                    Case 77 : qFldNme = "[dAahSum]"
                    Case nDefIdm : qFldNme = "[qUpdDte]"
                End Select

                ' A slot whose code matched no column contributes nothing. If every slot is
                ' unmatched and not all are 79 (for example all 0), the function returns an empty
                ' string.
                qSrtStr1 = ""
                If qFldNme <> "" Then
                    qSrtStr1 = qFldNme
                    ' Only order value 2 gives DESC; 1, 0 or any other value gives ASC. No space
                    ' is added, so the text reads like "[qStr01]DESC".
                    If nSrtOdr = 2 Then qSrtStr1 &= "DESC" Else qSrtStr1 &= "ASC"
                    ' The first matched slot starts the string and later ones are appended after a
                    ' comma. Example: SortField1=2 with SortOrder1=2, SortField2=79, and
                    ' SortField3=38 with SortOrder3=1 gives "[qStr01]DESC,[qDte01]ASC". Duplicate
                    ' codes are not filtered, so the same column can appear twice.
                    If qZzf_SrtStr = "" Then
                        qZzf_SrtStr = qSrtStr1
                    Else
                        qZzf_SrtStr &= "," & qSrtStr1
                    End If
                End If
            Next
        End With
    End Function

    ''' <summary>
    ''' Holds the settings that qZzf_SetSqlIni reads through Ini. Each member written there has its
    ''' own column, and members of type String are written as quoted literals.
    ''' </summary>
    Public Structure IniStr
        Public StartComboIndex As Integer
        Public nJumpAas As Integer
        Public nJumpPrv As Integer
        Public nAasFixColS As Integer
        Public FindImeEnabled As Boolean
        Public FindFuzzyEnabled As Boolean
        Public ImportFuzzyEnabled As Boolean
        Public ImportGroupEnabled As Boolean
        Public BarcodeComboIndex As Integer
        Public nBcfLen As Integer
        Public BarcodeCheckDigit As Boolean
        Public BarcodeEditIndex As Integer
        Public BarcodeGroupEnabled As Boolean
        Public HistoryEnabled As Boolean
        Public UpdateEnabled As Boolean
        Public bChkZipPrf As Boolean
        Public bChkZipWid As Boolean
        Public bChkMovTab As Boolean
        Public MoveEntryEnabled As Boolean
        Public nSkdDayS As Integer
        Public nCboImgMod As Integer
        Public CopyTitle1 As String
        Public CopyTitle2 As String
        Public CopyTitle3 As String
        Public PersonTitle1 As String
        Public PersonTitle2 As String
        Public PersonTitle3 As String
        Public bChkPaper As Boolean
        Public DialogFinishEnabled As Boolean
        Public ConfirmDeleteEnabled As Boolean
        Public bChkDecZero As Boolean
        Public bChkPdfDetail As Boolean
        Public MailAddress As String
        Public MailName As String
        Public MailTitle As String
        Public MailNameEnabled As Boolean
        Public MailSmtpServer As String
        ''' <summary>
        ''' Kept as a String, so it is stored as quoted text, unlike the integer settings.
        ''' </summary>
        Public qMlxPort As String
        Public MailUser As String
        ''' <summary>
        ''' Stored here as entered. qZzf_SetSqlIni passes it through q_PwdEnc before it reaches the
        ''' value list.
        ''' </summary>
        Public MailPassword As String
        Public MailBccEnabled As Boolean
        Public MailBody As String
    End Structure

    ''' <summary>
    ''' Holds local settings. The shown code reads only the three SortField/SortOrder pairs, through
    ''' Local in qZzf_SrtStr.
    ''' </summary>
    Public Structure LclStr
        Public FolderPath As String
        Public FilePath As String
        Public CopyTitleEnabled As Boolean
        Public bChkPaper As Boolean
        Public bChkPassive As Boolean
        Public ClipGroupWidth As String
        Public ClipBarcodeWidth As String
        Public ClipSummaryWidth As String
        Public ClipExpandWidth As String
        Public ClipMasterWidth As String
        Public ImportHeaderIndex As Integer
        Public MasterFuzzy As Boolean
        Public MasterLearn As Boolean
        Public bMasDel As Boolean
        Public MarkFieldIndex As Integer
        Public MarkDataIndex As Integer
        Public bDelCma As Boolean
        Public bAddHed As Boolean
        Public bExpHst As Boolean
        Public bExpUpd As Boolean
        ''' <summary>
        ''' SortField values use the codes mapped in qZzf_SrtStr: 1 to 78 name a column and 79 means
        ''' unused. SortOrder value 2 means descending and any other value ascending.
        ''' </summary>
        Public SortField1 As Integer
        Public SortOrder1 As Integer
        Public SortField2 As Integer
        Public SortOrder2 As Integer
        Public SortField3 As Integer
        Public SortOrder3 As Integer
        ''' <summary>
        ''' This header pair is not read by qZzf_SrtStr, so changing it does not affect the sort
        ''' list built there.
        ''' </summary>
        Public SortFieldHeader As Integer
        Public SortOrderHeader As Integer
        Public bPrnMono As Boolean
        Public bPrvCustom As Boolean
        Public dPrvZoom As Double
        Public PreviewSmooth As Boolean
        Public bPrvMono As Boolean
        Public PrintChanged As Boolean
        Public ProfileKind As Integer
    End Structure

    ''' <summary>
    ''' Holds one master record. qZzf_SetSqlMas writes only Kind, Class, nRowS and Clip from it,
    ''' through the shared Master value.
    ''' </summary>
    Public Structure MasStr
        Public Price As Integer
        Public Kind As Integer
        ''' <summary>
        ''' Bracketed because Class is a reserved word in VB; code refers to it as Master.[Class].
        ''' </summary>
        Public [Class] As Integer
        Public nRowS As Integer
        Public Clip As String
        Public KindText As String
        Public ImeEnabled As Boolean
        Public nLen As Integer
        Public EntryEnabled As Boolean
        Public Selection As String
    End Structure

    ''' <summary>
    ''' Holds the twenty preset clip strings. qZzf_SetSqlPrs writes them to columns qClp01 to qClp20
    ''' through CurrentPrs.
    ''' </summary>
    Public Structure PrsStr
        Public PresetClip01 As String
        Public PresetClip02 As String
        Public PresetClip03 As String
        Public PresetClip04 As String
        Public PresetClip05 As String
        Public PresetClip06 As String
        Public PresetClip07 As String
        Public PresetClip08 As String
        Public PresetClip09 As String
        Public PresetClip10 As String
        Public PresetClip11 As String
        Public PresetClip12 As String
        Public PresetClip13 As String
        Public PresetClip14 As String
        Public PresetClip15 As String
        Public PresetClip16 As String
        Public PresetClip17 As String
        Public PresetClip18 As String
        Public PresetClip19 As String
        Public PresetClip20 As String
    End Structure

    ''' <summary>
    ''' Holds header data. Its members are not read by any function shown here, so none of the
    ''' insert builders depend on its layout.
    ''' </summary>
    Public Structure HedStr
        Public Id As String
        Public [Class] As Integer
        Public Schema As String
        Public qClpStrUse As String
        Public qClpStrNme As String
        Public qClpStrIme As String
        Public qClpDteUse As String
        Public ClipDateName As String
        Public qClpNumUse As String
        Public ClipAmountName As String
        Public ClipAmountKey As String
        Public ClipAmountComma As String
        Public qClpChkUse As String
        Public ClipFlagName As String
        Public bUseHstRowS As Boolean
        Public bUseHstChkS As Boolean
        Public bUseHstDteLast As Boolean
        Public bUseHstSum As Boolean
        Public qHstRowS As String
        Public HistoryFlagCountText As String
        Public qHstDteLast As String
        Public qHstSum As String
        Public Extension1 As String
        Public Extension2 As String
        Public Extension3 As String
        Public bUseUpd As Boolean
        Public UpdateText As String
        Public Extension4 As String
        Public Extension5 As String
        Public Extension6 As String
        Public bUseAahChk As Boolean
        Public bUseAahDte As Boolean
        Public bUseAahStr1 As Boolean
        Public bUseAahStr2 As Boolean
        Public bUseAahStr3 As Boolean
        Public bUseAahStr4 As Boolean
        Public bUseAahNum As Boolean
        Public bUseAahSum As Boolean
        Public SummaryFlagText As String
        Public SummaryDateText As String
        Public SummaryText1 As String
        Public SummaryText2 As String
        Public SummaryText3 As String
        Public SummaryText4 As String
        Public SummaryAmountText As String
        Public SummaryTotalText As String
        Public bImeAahStr1 As Boolean
        Public bImeAahStr2 As Boolean
        Public bImeAahStr3 As Boolean
        Public bImeAahStr4 As Boolean
        Public SummaryAmountKey As Integer
        Public SummaryTotalKey As Integer
        Public SummaryAmountComma As Boolean
        Public SummaryTotalComma As Boolean
        Public bUseXpdRow As Boolean
        Public bUseXpdStr As Boolean
        Public bUseXpdDte As Boolean
        Public bUseXpdNum As Boolean
        Public bUseXpdChk As Boolean
        Public qXpdStr As String
        Public ExpandDate As String
        Public ExpandAmount As String
        Public ExpandFlagText As String
        Public bImeXpdStr As Boolean
        Public nKtaXpdNum As Integer
        Public bCmaXpdNum As Boolean
        Public ClipExpand As String
        Public nHedNot As Integer
        Public nHedNotX As Integer
        Public HeaderBarcode As Integer
        Public HeaderBarcodeExtra As Integer
        Public HeaderZip1 As Integer
        Public HeaderAddressZip1 As Integer
        Public HeaderZip2 As Integer
        Public HeaderAddressZip2 As Integer
        Public HeaderAddress1 As Integer
        Public HeaderAddress2 As Integer
        Public HeaderAddress3 As Integer
        Public HeaderName1 As Integer
        Public HeaderName2 As Integer
        Public HeaderName3 As Integer
        Public HeaderPhone As Integer
        Public HeaderMail As Integer
        Public HeaderMailExtra As Integer
        Public nHedUrl As Integer
        Public HeaderSchedule As Integer
        Public nHedAge As Integer
        Public nHedYearS As Integer
        Public ExtraFlag As Boolean
        Public ExtraNumber As Integer
        Public ExtraDecimal As Decimal
        Public Extension As String
        Public ExtensionExtra As String
        Public UpdateDate As Integer
        Public UpdateTime As Integer
    End Structure

    ''' <summary>
    ''' Holds one data row, with numbered text, date, amount and flag groups of 36, 12, 12 and 12
    ''' members.
    ''' </summary>
    Public Structure AaxStr
        Public Id As String
        Public Name As String
        Public NameExtra As String
        ''' <summary>
        ''' qStr01 to qStr36 share their names with the columns that qZzf_SrtStr maps from sort
        ''' codes 2 to 37.
        ''' </summary>
        Public qStr01 As String
        Public qStr02 As String
        Public qStr03 As String
        Public qStr04 As String
        Public qStr05 As String
        Public qStr06 As String
        Public qStr07 As String
        Public qStr08 As String
        Public qStr09 As String
        Public qStr10 As String
        Public qStr11 As String
        Public qStr12 As String
        Public qStr13 As String
        Public qStr14 As String
        Public qStr15 As String
        Public qStr16 As String
        Public qStr17 As String
        Public qStr18 As String
        Public qStr19 As String
        Public qStr20 As String
        Public qStr21 As String
        Public qStr22 As String
        Public qStr23 As String
        Public qStr24 As String
        Public qStr25 As String
        Public qStr26 As String
        Public qStr27 As String
        Public qStr28 As String
        Public qStr29 As String
        Public qStr30 As String
        Public qStr31 As String
        Public qStr32 As String
        Public qStr33 As String
        Public qStr34 As String
        Public qStr35 As String
        Public qStr36 As String
        Public qClpStr As String
        ''' <summary>
        ''' The twelve date members come in two sets, an Integer DateCode and a String DateText for
        ''' each number.
        ''' </summary>
        Public DateCode01 As Integer
        Public DateCode02 As Integer
        Public DateCode03 As Integer
        Public DateCode04 As Integer
        Public DateCode05 As Integer
        Public DateCode06 As Integer
        Public DateCode07 As Integer
        Public DateCode08 As Integer
        Public DateCode09 As Integer
        Public DateCode10 As Integer
        Public DateCode11 As Integer
        Public DateCode12 As Integer
        Public DateText01 As String
        Public DateText02 As String
        Public DateText03 As String
        Public DateText04 As String
        Public DateText05 As String
        Public DateText06 As String
        Public DateText07 As String
        Public DateText08 As String
        Public DateText09 As String
        Public DateText10 As String
        Public DateText11 As String
        Public DateText12 As String
        Public ClipDate As String
        Public ClipEra As String
        ''' <summary>
        ''' dNum01 to dNum12 share their names with the columns that qZzf_SrtStr maps from sort
        ''' codes 50 to 61.
        ''' </summary>
        Public dNum01 As Double
        Public dNum02 As Double
        Public dNum03 As Double
        Public dNum04 As Double
        Public dNum05 As Double
        Public dNum06 As Double
        Public dNum07 As Double
        Public dNum08 As Double
        Public dNum09 As Double
        Public dNum10 As Double
        Public dNum11 As Double
        Public dNum12 As Double
        Public ClipAmount As String
        Public Flag01 As Boolean
        Public Flag02 As Boolean
        Public Flag03 As Boolean
        Public Flag04 As Boolean
        Public Flag05 As Boolean
        Public Flag06 As Boolean
        Public Flag07 As Boolean
        Public Flag08 As Boolean
        Public Flag09 As Boolean
        Public Flag10 As Boolean
        Public Flag11 As Boolean
        Public Flag12 As Boolean
        Public ClipFlag As String
        Public ClipOwner1 As String
        Public ClipOwner2 As String
        Public OwnerExtra As String
        Public nXpdRowS As Integer
        Public qClpXpdStr As String
        Public ClipExpandDate As String
        Public ClipExpandAmount As String
        Public ClipExpandFlag As String
        Public ExpandExtra As String
        Public qClpImg As String
        Public ClipPdf As String
        Public SpecialPhone As String
        Public GroupExtra As String
        ''' <summary>
        ''' nAahRowS, qAahDteLast and dAahSum share names with the columns for sort codes 74, 76 and
        ''' 77.
        ''' </summary>
        Public nAahRowS As Integer
        Public SummaryFlagCount As Integer
        Public nAahDteLast As Integer
        Public qAahDteLast As String
        Public dAahSum As Double
        Public ClipSummaryFlag As String
        Public ClipSummaryDate As String
        Public qClpAahStr1 As String
        Public qClpAahStr2 As String
        Public qClpAahStr3 As String
        Public qClpAahStr4 As String
        Public ClipSummaryAmount As String
        Public ClipSummaryTotal As String
        Public SummaryExtra As String
        Public ExtraFlag As Boolean
        Public ExtraNumber As Integer
        Public ExtraDecimal As Decimal
        Public Extension As String
        Public ExtensionExtra As String
        Public UpdateDate As Integer
        Public UpdateTime As Integer
        Public UpdateDateText As String
    End Structure
End Module
