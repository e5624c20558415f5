'===============================================================================
' AppHelpers : 共通ヘルパー（変換・文字列・日付・ファイル・レジストリ・画面・ネット・メール）
' b_ functions return True on success and never throw; on failure they fill the trailing ByRef
' nRetErr/qRetErr pair.
'===============================================================================
Public Module AppHelpers

#Region "共有変数・構造体"
    ''' <summary>
    ''' Scratch text for message boxes: q0Msg and q0Ttl are filled just before each call to
    ''' MessageDialog.n_MsgBox, so every dialog raised here (duplicate start, version, update)
    ''' overwrites them.
    ''' </summary>
    Public q0Msg As String = ""
    Public q0Ttl As String = ""
    ''' <summary>
    ''' Discard targets for results nobody reads, such as the first deletion in n_XsvReg and the
    ''' answers of information dialogs; their values mean nothing between calls.
    ''' </summary>
    Public b0Dmy As Boolean
    Public n0Dmy As Integer
    Public q0Dmy As String = ""
    Public b0DmyA() As Boolean
    Public n0DmyA() As Integer
    Public q0DmyA() As String
    Public b0Evt As Boolean = True

    ' グループ情報（kob6x.grp の1行）
    Public Structure GrpStr
        Public nCla As Integer
        Public qCla As String
        Public qGrp As String
        ''' <summary>
        ''' Number of files in the group; b_GrpSve sets it for one group before rewriting the whole
        ''' table.
        ''' </summary>
        Public nFilS As Integer
        Public qExt As String
    End Structure
    ''' <summary>
    ''' Used 1-based: b_GrpSve reads indexes 1 to 999, so the array must reach index 999, and
    ''' element 0 is never written to the file.
    ''' </summary>
    Public o0GrpA() As GrpStr
    ''' <summary>
    ''' Used 1-based: b_ClaSve writes indexes 1 to 99, one per line.
    ''' </summary>
    Public q0ClaA() As String
    Public q0ClpGrpCla As String = ""
    Public q0ClpGrpNme As String = ""

    ' 排他管理（kob6x.exc の1行）
    Public Structure ExcStr
        ''' <summary>
        ''' Filled by n_Exc only when another PC holds the group: that PC's machine name, and its
        ''' date (yyyymmdd) and time (hhmmss) as integers.
        ''' </summary>
        Public qPcNme As String
        Public nDte As Integer
        Public nTme As Integer
    End Structure

    ' サービスコード（登録済みのもの）
    Public Structure XsvStr
        ''' <summary>
        ''' Each Idx/Lmt/Dsp triple is filled by LicenseValidator in n_XsvReg and blanked when the
        ''' code does not check out, so an empty Idx means no valid code of that kind; n_XsvReg and
        ''' b_XsvPayExi test exactly that.
        ''' </summary>
        Public qCstIdx As String
        Public nCstLmt As Integer
        Public qCstDsp As String
        Public qPayIdx As String
        Public nPayLmt As Integer
        Public qPayDsp As String
    End Structure
    ''' <summary>
    ''' b_XsvPayExi reads only qPayIdx from here, so it reflects whatever result was last assigned
    ''' to o0Xsv.
    ''' </summary>
    Public o0Xsv As XsvStr
    Public q0XsvPayA() As String
    Public q0XsvPaySubA() As String
    Public n0XsvPayS As Integer

    ' MasterMoveForm の整数定数（c1 は名前空間 C1 を隠すため、ここには置かない）
    Public Const cZ0 As Integer = 0, c0 As Integer = 0, c2 As Integer = 2, c3 As Integer = 3, c4 As Integer = 4,
        c5 As Integer = 5, c6 As Integer = 6, c12 As Integer = 12, c36 As Integer = 36

    ''' <summary>
    ''' b_Reg prefixes every app and section with this root under HKEY_CURRENT_USER.
    ''' </summary>
    Private Const z1RegRoot As String = "Software\VB and VBA Program Settings\"
    ''' <summary>
    ''' The open handle of b_AppOne's lock file; it must stay referenced while the instance runs,
    ''' because disposing it releases the lock.
    ''' </summary>
    Private o1LckFil As IO.FileStream = Nothing
#End Region

#Region "変換"
    ''' <summary>
    ''' Parses with the invariant culture and NumberStyles.Any, so "1,234" gives 1234 and " -7 "
    ''' gives -7. Nothing, text that doesn't parse, and values out of range give 0. CInt rounds
    ''' halves to even: "2.5" gives 2 and "3.5" gives 4.
    ''' </summary>
    Public Function n_Cchg(ByVal q As String) As Integer
        Dim d As Double
        ' The check |d| <= Integer.MaxValue also rejects Integer.MinValue itself, which therefore
        ' comes back as 0.
        If Double.TryParse(q, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, d) AndAlso Math.Abs(d) <= Integer.MaxValue Then Return CInt(d)
        Return 0
    End Function

    ''' <summary>
    ''' Trimmed and case-insensitive; only the four spellings below count as True, so "yes", "2", ""
    ''' or Nothing give False.
    ''' </summary>
    Public Function b_Cchg(ByVal q As String) As Boolean
        Select Case LCase(Trim(q))
            Case "true", "1", "-1", "checked" : Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Same parsing as n_Cchg, without the range check or rounding; failure gives 0, so a genuine 0
    ''' cannot be told apart from invalid input.
    ''' </summary>
    Public Function d_Cchg(ByVal q As String) As Double
        Dim d As Double
        If Double.TryParse(q, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, d) Then Return d
        Return 0
    End Function

    ''' <summary>
    ''' Decimal parsing keeps decimal digits exactly (for example "0.1" stays 0.1), which Double
    ''' does not; values beyond the Decimal range fail and give 0.
    ''' </summary>
    Public Function j_Cchg(ByVal q As String) As Decimal
        Dim j As Decimal
        If Decimal.TryParse(q, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, j) Then Return j
        Return 0D
    End Function

    ''' <summary>
    ''' Goes through d_Cchg, so it accepts the same inputs; narrowing to Single can drop digits, for
    ''' example 16777217 becomes 16777216.
    ''' </summary>
    Public Function s_Cchg(ByVal q As String) As Single
        Return CSng(d_Cchg(q))
    End Function
#End Region

#Region "文字列"
    ' nMode 0 = characters (the only mode used)
    Public Function q_StrLft(ByVal q As String, ByVal nLen As Integer, ByVal nMode As Integer) As String
        ' nMode is not consulted. A length beyond the text returns it whole: ("abc", 5) gives
        ' "abc".
        If q Is Nothing OrElse nLen <= 0 Then Return ""
        Return q.Substring(0, Math.Min(nLen, q.Length))
    End Function

    ''' <summary>
    ''' ("abcdef", 2) gives "ef"; Nothing or a length of 0 or less gives "".
    ''' </summary>
    Public Function q_StrRit(ByVal q As String, ByVal nLen As Integer, ByVal nMode As Integer) As String
        If q Is Nothing OrElse nLen <= 0 Then Return ""
        If nLen >= q.Length Then Return q
        Return q.Substring(q.Length - nLen)
    End Function

    ' 1-based start, like Mid
    Public Function q_StrMid(ByVal q As String, ByVal nStart As Integer, ByVal nLen As Integer, ByVal nMode As Integer) As String
        ' The window is clipped at the end: ("abcdef", 5, 10) becomes Substring(4, Min(10, 2)),
        ' which is "ef". A start beyond the length gives "".
        If q Is Nothing OrElse nLen <= 0 OrElse nStart > q.Length Then Return ""
        ' A start before 1 shortens the window instead of failing: ("abcdef", -1, 4) gives nLen =
        ' 4 + (-1) - 1 = 2 and start 1, so the result is "ab"; ("abcdef", 0, 1) leaves nLen 0 and
        ' returns "".
        If nStart < 1 Then nLen += nStart - 1 : nStart = 1
        If nLen <= 0 Then Return ""
        Return q.Substring(nStart - 1, Math.Min(nLen, q.Length - nStart + 1))
    End Function

    Public Function q_Mid(ByVal q As String, ByVal nStart As Integer, ByVal nLen As Integer) As String
        Return q_StrMid(q, nStart, nLen, 0)
    End Function

    ' MidB / LenB on the Shift_JIS byte image
    Public Function q_MidB(ByVal q As String, ByVal nStart As Integer, ByVal nLen As Integer) As String
        ' Positions count Shift_JIS bytes: ASCII takes one byte and kana or kanji two. "aあb" is 4
        ' bytes, so (…, 2, 2) gives "あ". Only ranges that begin and end on character boundaries
        ' give whole characters back.
        Dim oEnc As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")
        Dim bytA() As Byte = oEnc.GetBytes(If(q, ""))
        If nStart < 1 OrElse nLen <= 0 OrElse nStart > bytA.Length Then Return ""
        Return oEnc.GetString(bytA, nStart - 1, Math.Min(nLen, bytA.Length - nStart + 1))
    End Function

    Public Function n_LenB(ByVal q As String) As Integer
        ' "aあ" counts 3; Nothing counts as "" and gives 0.
        Return Text.Encoding.GetEncoding("shift_jis").GetByteCount(If(q, ""))
    End Function

    ' nMode 1 = left, 2 = right, 3 = both; ASCII and full-width spaces
    Public Function q_Trim(ByVal nMode As Integer, ByVal q As String) As String
        ' The tab is trimmed too. Mode 1 trims the left, 2 the right, and any other value both
        ' sides.
        Dim cA() As Char = {" "c, "　"c, vbTab(0)}
        If q Is Nothing Then Return ""
        Select Case nMode
            Case 1 : Return q.TrimStart(cA)
            Case 2 : Return q.TrimEnd(cA)
            Case Else : Return q.Trim(cA)
        End Select
    End Function

    ' text inside a single-quoted SQL literal
    Public Function q_RplApoDQ(ByVal q As String) As String
        If q Is Nothing Then Return ""
        ' Only quotes are doubled ("it's" becomes "it''s"); the caller supplies the surrounding
        ' quotes.
        Return q.Replace("'", "''")
    End Function

    ' text inside LIKE'%…%': wildcards taken literally (bracket classes) and ' doubled
    Public Function q_SqlWld(ByVal q As String) As String
        If q Is Nothing Then Return ""
        ' "[" must be replaced first, or the brackets that "[%]" and "[_]" add would be escaped
        ' again. Trace: "5%_a'b" becomes "5[%][_]a''b".
        Return q.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]").Replace("'", "''")
    End Function

    Public Function q_AddYen(ByVal qFolder As String) As String
        ' Empty or Nothing stays "", so a blank folder never turns into the root "\"; an existing
        ' "\" or "/" counts as already terminated.
        If qFolder Is Nothing OrElse qFolder = "" Then Return ""
        If qFolder.EndsWith("\") OrElse qFolder.EndsWith("/") Then Return qFolder
        Return qFolder & "\"
    End Function

    ' 1-based position or 0; bFuzzy ignores case, width and kana type
    Public Function n_Instr(ByVal oText As Object, ByVal qFind As String, ByVal bFuzzy As Boolean, ByVal nStart As Integer) As Integer
        Dim qText As String = ""
        Try
            ' A value that CStr cannot convert is treated as empty text, which the range check
            ' below turns into 0.
            If oText IsNot Nothing AndAlso Not IsDBNull(oText) Then qText = CStr(oText)
        Catch
        End Try
        ' Because nStart may not exceed the length, empty text always gives 0; IndexOf returns -1
        ' when nothing is found, and the +1 turns that into 0.
        If qFind Is Nothing OrElse qFind = "" OrElse nStart < 1 OrElse nStart > qText.Length Then Return 0
        If bFuzzy Then
            ' Japanese culture rules with these options let "ABC" match "ａｂｃ" and "カナ" match "かな";
            ' the position is counted in the original text.
            Dim oCmp As Globalization.CompareInfo = Globalization.CultureInfo.GetCultureInfo("ja-JP").CompareInfo
            Return oCmp.IndexOf(qText, qFind, nStart - 1, Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreWidth Or Globalization.CompareOptions.IgnoreKanaType) + 1
        End If
        Return qText.IndexOf(qFind, nStart - 1, StringComparison.Ordinal) + 1
    End Function

    Public Function q_NumFmt(ByVal bComma As Boolean, ByVal bFlag2 As Boolean, ByVal nKta As Integer, ByVal nDec As Integer, ByVal dVal As Decimal) As String
        ' Only bComma, nDec and dVal shape the result: (True, …, 2, 1234.5) uses "#,##0.00" and
        ' gives "1,234.50"; bComma False with nDec 0 and -3 gives "-3". The invariant culture
        ' fixes "," and ".".
        Dim qFmt As String = If(bComma, "#,##0", "0")
        If nDec > 0 Then qFmt &= "." & New String("0"c, nDec)
        Return dVal.ToString(qFmt, Globalization.CultureInfo.InvariantCulture)
    End Function

    ' cell (1-based row, column) of a CRLF/TAB clip
    Public Function q_GetInClp(ByVal qClip As String, ByVal nRow As Integer, ByVal nCol As Integer) As String
        Dim nRowS, nColS As Integer
        Dim qRowA(0), qColA(0) As String
        ' A Nothing clip makes nRowS -1, which fails the row check, so the result is "". For "a"
        ' TAB "b" CRLF "c", cell (2,1) is "c" and cell (2,2) is "", because that row has one
        ' column.
        a_ClpAryRow(qClip, nRowS, qRowA)
        If nRow < 1 OrElse nRow > nRowS Then Return ""
        a_ClpAryCol(qRowA(nRow), nColS, qColA)
        If nCol < 1 OrElse nCol > nColS Then Return ""
        Return qColA(nCol)
    End Function

    ' lines of a CRLF text; a trailing line break adds no line
    Public Function n_TxtRowS(ByVal qText As String) As Integer
        If qText Is Nothing OrElse qText = "" Then Return 0
        ' Only one trailing CRLF is dropped: "a CRLF b CRLF" counts 2, and "a CRLF CRLF" also
        ' counts 2, because the blank line counts. A lone LF does not separate lines.
        If qText.EndsWith(vbCrLf) Then qText = qText.Substring(0, qText.Length - 2)
        Return Split(qText, vbCrLf).Length
    End Function

    ' データ for the Japan Post customer barcode: 7 postcode digits and the address numbers
    Public Function q_PostBcd(ByVal qZip As String, ByVal qAddress As String) As String
        Dim qNum As String = ""
        Dim qAdr As String = ""
        ' Narrowing first turns full-width digits into ASCII ones, so "１２３-４５６７" yields "1234567".
        For Each c As Char In StrConv(If(qZip, ""), VbStrConv.Narrow)
            If Char.IsDigit(c) Then qNum &= c
        Next
        ' Any digit count other than seven makes the whole result empty, whatever the address
        ' holds.
        If qNum.Length <> 7 Then Return ""
        For Each c As Char In StrConv(If(qAddress, ""), VbStrConv.Narrow).ToUpper
            ' Trace: "3丁目4-5 A棟" gives "3-4-5-A-" in this loop, and the trim below leaves
            ' "3-4-5-A", so the result is "12345673-4-5-A".
            If (c >= "0"c AndAlso c <= "9"c) OrElse (c >= "A"c AndAlso c <= "Z"c) Then
                qAdr &= c
            ElseIf qAdr <> "" AndAlso Not qAdr.EndsWith("-") Then
                qAdr &= "-"
            End If
        Next
        ' The joined text is cut to 20 characters, so a long address loses its tail.
        Return q_StrLft(qNum & qAdr.Trim("-"c), 20, 0)
    End Function
#End Region

#Region "クリップ配列"
    ' CRLF rows into qRetRows(1..nRetCount); a trailing CRLF gives an empty last row; -1 = failure
    Public Sub a_ClpAryRow(ByVal qClip As String, ByRef nRetCount As Integer, ByRef qRetRows() As String)
        ' Unlike n_TxtRowS, a trailing CRLF counts: "a CRLF b CRLF" gives 3 rows, the third "".
        a_ClpAry(qClip, vbCrLf, nRetCount, qRetRows)
    End Sub

    Public Sub a_ClpAryCol(ByVal qRow As String, ByRef nRetCount As Integer, ByRef qRetCols() As String)
        ' "x" TAB TAB "y" gives 3 columns with an empty middle one; the same -1 failure rule
        ' applies.
        a_ClpAry(qRow, vbTab, nRetCount, qRetCols)
    End Sub

    Private Sub a_ClpAry(ByVal qClip As String, ByVal qSep As String, ByRef nRetCount As Integer, ByRef qRetA() As String)
        Try
            If qClip Is Nothing Then Throw New ArgumentNullException
            ' VB's Split returns one empty element for "", so an empty clip gives a count of 1,
            ' not 0.
            Dim qA() As String = Split(qClip, qSep)
            nRetCount = qA.Length
            ' Element 0 stays Nothing; callers index 1 to nRetCount.
            ReDim qRetA(nRetCount)
            For i As Integer = 1 To nRetCount
                ' Stray CR or LF are removed from every piece: a bare LF inside a CRLF-separated
                ' row, or line breaks inside a tab-separated cell, disappear instead of reaching
                ' the value.
                qRetA(i) = qA(i - 1).Replace(vbCr, "").Replace(vbLf, "")
            Next
        Catch
            ' Only a Nothing input reaches this; qRetA then keeps whatever array the caller passed
            ' in.
            nRetCount = -1
        End Try
    End Sub
#End Region

#Region "日付・時刻"
    ' yyyymmdd; "now" = today; 0 = blank or invalid
    Public Function n_Dte(ByVal oDte As Object) As Integer
        Dim dt As Date
        ' Year < 2 rejects Date values of year 1 such as an uninitialised Date, so they give 0
        ' like blanks do. Otherwise the result is year*10000 + month*100 + day.
        If Not b_DteGet(oDte, dt) OrElse dt.Year < 2 Then Return 0
        Return dt.Year * 10000 + dt.Month * 100 + dt.Day
    End Function

    ' hhmmss; "now" = current time
    Public Function n_Tme(ByVal oTme As Object) As Integer
        Dim dt As Date
        ' Trace: 9:05:07 gives 90000 + 500 + 7 = 90507. A pure date has a time of midnight and
        ' gives 0, the same as 00:00:00.
        If Not b_DteGet(oTme, dt) Then Return 0
        Return dt.Hour * 10000 + dt.Minute * 100 + dt.Second
    End Function

    Private Function b_DteGet(ByVal o As Object, ByRef dt As Date) As Boolean
        ' Order of attempts: Date values, "now", eight digits as yyyyMMdd, HH:mm:ss, then general
        ' parsing in the current culture and then the invariant culture.
        If o Is Nothing OrElse IsDBNull(o) Then Return False
        If TypeOf o Is Date Then dt = CDate(o) : Return True
        Dim q As String = Trim(CStr(o))
        If LCase(q) = "now" Then dt = Now : Return True
        ' Eight digits are tried only as yyyyMMdd; an impossible value such as month 13 fails here
        ' rather than reaching the general parsers.
        If q Like "########" Then Return Date.TryParseExact(q, "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, dt)
        ' A time without a date takes today's date, so n_Dte("12:34:56") returns today.
        If Date.TryParseExact(q, "HH:mm:ss", Nothing, Globalization.DateTimeStyles.None, dt) Then Return True
        Return Date.TryParse(q, dt) OrElse Date.TryParse(q, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dt)
    End Function

    ' yyyy/MM/dd from yyyymmdd (-1 = today); "" when invalid
    Public Function q_Dte(ByVal nDte As Integer, ByVal bFlag As Boolean, ByVal nFmt As Integer) As String
        Dim dt As Date
        ' -1 means today by way of n_Dte("now"); the output depends only on nDte.
        If nDte = -1 Then nDte = n_Dte("now")
        ' 0, and any integer that is not a real yyyyMMdd date, fails here and gives "".
        If Not Date.TryParseExact(nDte.ToString, "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, dt) Then Return ""
        ' The escaped slash stays "/" whatever date separator the current culture uses.
        Return dt.ToString("yyyy\/MM\/dd")
    End Function

    ' HH:mm:ss from hhmmss (-1 = now)
    Public Function q_Tme(ByVal nTme As Integer) As String
        If nTme = -1 Then nTme = n_Tme("now")
        ' Each field is range-checked: 93000 gives "09:30:00"; 126000 has minute 60 and gives "";
        ' 240000 is above 235959 and gives "".
        If nTme < 0 OrElse nTme > 235959 OrElse (nTme \ 100) Mod 100 > 59 OrElse nTme Mod 100 > 59 Then Return ""
        Return (nTme \ 10000).ToString("00") & ":" & ((nTme \ 100) Mod 100).ToString("00") & ":" & (nTme Mod 100).ToString("00")
    End Function

    ' nMode 1: last write time of a local file, as b_WebFtpDT gives it
    Public Sub a_FilDteTme(ByVal nMode As Integer, ByVal qPath As String, ByRef qRetDate As String, ByRef qRetTime As String)
        Try
            ' nMode does not change the result; only an exception from the path blanks both
            ' strings.
            Dim dt As Date = IO.File.GetLastWriteTime(qPath)
            qRetDate = dt.ToString("yyyy\/MM\/dd")
            qRetTime = dt.ToString("HH\:mm\:ss")
        Catch
            qRetDate = "" : qRetTime = ""
        End Try
    End Sub
#End Region

#Region "入れ替え"
    Public Sub a_SwapInt(ByVal bAsc As Boolean, ByRef n1 As Integer, ByRef n2 As Integer)
        ' Ascending (True, 5, 3) becomes 3, 5; descending (False, 3, 5) becomes 5, 3. In
        ' descending mode equal values also swap, which changes nothing.
        If bAsc = (n1 > n2) Then Dim n As Integer = n1 : n1 = n2 : n2 = n
    End Sub

    Public Sub a_SwapStr(ByVal bAsc As Boolean, ByRef q1 As String, ByRef q2 As String)
        ' Ordinal order by UTF-16 code: "B" sorts before "a", and Nothing sorts before any string.
        If bAsc = (String.CompareOrdinal(q1, q2) > 0) Then Dim q As String = q1 : q1 = q2 : q2 = q
    End Sub

    Public Sub a_SwapDml(ByVal bAsc As Boolean, ByRef j1 As Decimal, ByRef j2 As Decimal)
        ' Same rule as a_SwapInt, applied to Decimal values.
        If bAsc = (j1 > j2) Then Dim j As Decimal = j1 : j1 = j2 : j2 = j
    End Sub
#End Region

#Region "レジストリ・暗号化"
    ' HKCU\Software\VB and VBA Program Settings\<app>\<section>: 1 = read, 2 = write, 3 = delete section, 4 = delete key
    Public Function b_Reg(ByVal nMode As Integer, ByVal qApp As String, ByVal qSection As String, ByVal qKey As String, ByRef qValue As String,
                          ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        ' App and section are joined as registry subkey names, so a "\" inside either one opens a
        ' deeper level.
        Dim qPath As String = z1RegRoot & qApp & "\" & qSection
        Try
            Select Case nMode
                Case 1
                    ' Cleared first, so a missing key or value reads as "" instead of leaving the
                    ' caller's old text.
                    qValue = ""
                    Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(qPath)
                        ' A missing value defaults to ""; a stored non-string value is converted
                        ' by CStr.
                        If oKey IsNot Nothing Then qValue = CStr(oKey.GetValue(qKey, ""))
                    End Using
                Case 2
                    Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(qPath)
                        ' Nothing is stored as "", so reading it back gives "" again.
                        oKey.SetValue(qKey, If(qValue, ""))
                    End Using
                Case 3
                    ' With False, a missing section is not an error.
                    Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(qPath, False)
                Case 4
                    Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(qPath, True)
                        ' With False, a missing value is not an error, and a missing section is
                        ' skipped by the Nothing check.
                        If oKey IsNot Nothing Then oKey.DeleteValue(qKey, False)
                    End Using
            End Select
            ' An nMode outside 1 to 4 does nothing and still returns True.
            Return True
        Catch ex As Exception
            nRetErr = Err.Number : qRetErr = ex.Message
            Return False
        End Try
    End Function

    ' Own reversible encoding: "~" & key digit, then the UTF-8 bytes XORed with a key stream, in hex.
    ' ASCII only and without "'", so it fits SQL literals, the registry and text files.
    Public Function q_PwdEnc(ByVal nKey As Integer, ByVal qPlain As String, ByRef bRetErr As Boolean) As String
        ' Empty or Nothing gives "" with no header, and q_PwdDec maps "" back to "". Each UTF-8
        ' byte becomes two hex digits: with key 3, "ab" gives "~3" followed by 4 hex digits, and
        ' "あ" (3 UTF-8 bytes) gives "~3" followed by 6. bRetErr is not set here.
        If qPlain Is Nothing OrElse qPlain = "" Then Return ""
        Dim bytA() As Byte = Text.Encoding.UTF8.GetBytes(qPlain)
        ' The key written into the header lets q_PwdDec refuse text that was encoded with another
        ' key.
        Dim oSb As New Text.StringBuilder("~" & nKey.ToString)
        For i As Integer = 0 To bytA.Length - 1
            ' Each stream byte depends only on nKey and the position, so the same text with the
            ' same key always gives the same code, and XOR with the same byte restores it.
            oSb.Append((bytA(i) Xor n_PwdKey(nKey, i)).ToString("X2"))
        Next
        Return oSb.ToString
    End Function

    ' Text that is not such a code comes back unchanged, with bRetErr True.
    Public Function q_PwdDec(ByVal nKey As Integer, ByVal qCipher As String, ByRef bRetErr As Boolean) As String
        If qCipher Is Nothing OrElse qCipher = "" Then Return ""
        Dim qHed As String = "~" & nKey.ToString
        ' Text without the exact header becomes "" and is rejected below; trailing whitespace, for
        ' example from a padded field, is ignored.
        Dim qHex As String = If(qCipher.StartsWith(qHed), qCipher.Substring(qHed.Length).TrimEnd, "")
        Try
            ' Empty or odd-length hex cannot hold whole bytes and goes to the catch.
            If qHex = "" OrElse qHex.Length Mod 2 <> 0 Then Throw New FormatException
            Dim bytA(qHex.Length \ 2 - 1) As Byte
            For i As Integer = 0 To bytA.Length - 1
                ' Convert.ToByte throws on a pair that is not hex, which also lands in the catch.
                bytA(i) = Convert.ToByte(qHex.Substring(i * 2, 2), 16) Xor n_PwdKey(nKey, i)
            Next
            ' The strict UTF-8 decoder throws on invalid byte sequences, so a damaged code is
            ' usually reported as an error rather than returned as garbage.
            Return New Text.UTF8Encoding(False, True).GetString(bytA)
        Catch
            bRetErr = True
            ' The input comes back unchanged with bRetErr True, so a value that was never encoded
            ' still reads as itself.
            Return qCipher
        End Try
    End Function

    Private Function n_PwdKey(ByVal nKey As Integer, ByVal i As Integer) As Byte
        ' Mod 256 keeps the sum within one byte for the non-negative arguments the callers pass;
        ' encoding and decoding use the same byte for each position.
        Return CByte((i * 73 + nKey * 151 + 29) Mod 256)
    End Function
#End Region

#Region "サービスコード（ライセンス）"
    ' Vendor service codes: there is no decoder, so no code is ever valid.
    Public Function b_XsvDec(ByVal qCode As String, ByRef nRetFlg As Integer, ByRef qRetDat1 As String, ByRef qRetDat2 As String, ByRef qRetCodLck As String) As Boolean
        Return False
    End Function

    ' 1 = read the registered codes (section "xsv": cst, pay) and check them; 4 = delete them.
    ' Returns 1 when a valid code is registered, 0 when none, -1 when the registry can't be read.
    Public Function n_XsvReg(ByVal nMode As Integer, ByVal qApp As String, ByVal qAppName As String, ByRef oXsv As XsvStr,
                             ByRef nRetErr As Integer, ByRef qRetErr As String) As Integer
        Dim qCst As String = "", qPay As String = ""
        ' Fields are reset first, so every path, failures included, leaves blank strings rather
        ' than Nothing in oXsv.
        oXsv = New XsvStr With {.qCstIdx = "", .qCstDsp = "", .qPayIdx = "", .qPayDsp = ""}
        If nMode = 4 Then
            ' The result of deleting "cst" is discarded; only the "pay" deletion decides 1 or 0,
            ' and b_Reg mode 4 treats missing values as success.
            b0Dmy = b_Reg(4, qApp, "xsv", "cst", "", nRetErr, qRetErr)
            Return If(b_Reg(4, qApp, "xsv", "pay", "", nRetErr, qRetErr), 1, 0)
        End If
        ' Any mode other than 4 reads and checks. AndAlso stops at the first failed read, so a
        ' failing "cst" read leaves "pay" unread; either failure returns -1, with the error from
        ' b_Reg.
        If Not (b_Reg(1, qApp, "xsv", "cst", qCst, nRetErr, qRetErr) AndAlso b_Reg(1, qApp, "xsv", "pay", qPay, nRetErr, qRetErr)) Then Return -1
        ' An empty value skips validation and leaves its fields blank; a validator result other
        ' than 1 blanks all three fields, so partly filled data never survives.
        If qCst <> "" AndAlso LicenseValidator.ValidateCustomCode(qCst, oXsv.qCstIdx, oXsv.nCstLmt, oXsv.qCstDsp) <> 1 Then
            oXsv.qCstIdx = "" : oXsv.nCstLmt = 0 : oXsv.qCstDsp = ""
        End If
        If qPay <> "" AndAlso LicenseValidator.nZzx_Pay(qPay, oXsv.qPayIdx, oXsv.nPayLmt, oXsv.qPayDsp) <> 1 Then
            oXsv.qPayIdx = "" : oXsv.nPayLmt = 0 : oXsv.qPayDsp = ""
        End If
        ' One valid code of either kind is enough for 1.
        Return If(oXsv.qCstIdx <> "" OrElse oXsv.qPayIdx <> "", 1, 0)
    End Function

    ' a registered, checked payment code holds the service qSvc
    Public Function b_XsvPayExi(ByVal qSvc As String) As Boolean
        ' InStr tests for containment, so qSvc also matches as part of a longer entry in qPayIdx;
        ' an empty qSvc is rejected first because InStr reports "" as found at position 1.
        Return o0Xsv.qPayIdx <> "" AndAlso qSvc <> "" AndAlso InStr(o0Xsv.qPayIdx, qSvc) > 0
    End Function
#End Region

#Region "ファイル・フォルダー"
    ' bYen: with the separator (\ on Windows, / here, so that the folder constants' "xxx\" compare
    ' equal to a picked folder passed through q_AddYen)
    Public Function q_AppPth(ByVal bYen As Boolean) As String
        ' Separators are trimmed first, so bYen gives exactly one trailing separator and no bYen
        ' gives none, whatever the platform reports.
        Dim q As String = My.Application.Info.DirectoryPath.TrimEnd("\"c, "/"c)
        Return If(bYen, q & IO.Path.DirectorySeparatorChar, q)
    End Function

    Private Sub a_ErrSet(ByVal ex As Exception, ByRef nRetErr As Integer, ByRef qRetErr As String)
        ' Inside a Catch, VB fills Err from the exception; when that number is 0, the exception's
        ' HResult is used instead.
        nRetErr = If(Err.Number <> 0, Err.Number, ex.HResult)
        qRetErr = ex.Message
    End Sub

    ' bRetExists: the file or folder exists; False only when the check itself failed
    Public Function b_Dir1(ByVal qPath As String, ByRef bRetExists As Boolean, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            ' True with bRetExists False means the path was checked and is absent; both Exists
            ' calls return False for malformed paths instead of throwing.
            bRetExists = IO.File.Exists(qPath) OrElse IO.Directory.Exists(qPath)
            Return True
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    ' files matching "folder\*.ext" into qRetFiles(1..n) as folder & name (the folder as given)
    Public Function b_Dir3(ByVal qPattern As String, ByRef nRetCount As Integer, ByRef qRetFiles() As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            ' The pattern is split at its last "\" or "/": "data\*.tsv" searches "data\" for
            ' "*.tsv" and returns entries such as "data\a.tsv". With no separator the current
            ' directory is searched and bare names are returned.
            Dim nPos As Integer = Math.Max(qPattern.LastIndexOf("\"c), qPattern.LastIndexOf("/"c))
            Dim qFol As String = qPattern.Substring(0, nPos + 1)
            Dim qA() As String = IO.Directory.GetFiles(If(qFol = "", ".", qFol), qPattern.Substring(nPos + 1))
            ' Array.Sort uses the default culture-sensitive string comparison, so the order
            ' follows the current culture.
            Array.Sort(qA)
            nRetCount = qA.Length
            ' 1-based with element 0 unused; no matches give a count of 0.
            ReDim qRetFiles(nRetCount)
            For i As Integer = 1 To nRetCount
                ' Backslashes become "/" before GetFileName, so the name is extracted whether the
                ' platform separator is "\" or "/".
                qRetFiles(i) = qFol & IO.Path.GetFileName(qA(i - 1).Replace("\", "/"))
            Next
            Return True
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    Public Function b_FilCpy(ByVal bOverwrite As Boolean, ByVal qSrc As String, ByVal qDst As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            ' Without bOverwrite, an existing destination makes Copy throw, which is reported as
            ' failure.
            IO.File.Copy(qSrc, qDst, bOverwrite)
            Return True
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    ' a missing file counts as deleted
    Public Function b_FilDel(ByVal qPath As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            ' Only a missing file is skipped; a read-only or locked file still fails.
            If IO.File.Exists(qPath) Then IO.File.Delete(qPath)
            Return True
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    Public Function b_FilDelWil(ByVal qFolder As String, ByVal qWildcard As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            ' The loop stops at the first file that cannot be deleted; files deleted before it
            ' stay deleted. A missing folder is a failure.
            For Each q As String In IO.Directory.GetFiles(q_AddYen(qFolder), qWildcard)
                IO.File.Delete(q)
            Next
            Return True
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    Public Function b_FilMve(ByVal qSrc As String, ByVal qDst As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            ' An existing destination is removed first because File.Move fails when the target
            ' exists.
            If IO.File.Exists(qDst) Then IO.File.Delete(qDst)
            IO.File.Move(qSrc, qDst)
            Return True
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    ' text files of the program are Shift_JIS
    Public Function b_FilDioI(ByVal qPath As String, ByRef qRetText As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            qRetText = IO.File.ReadAllText(qPath, Text.Encoding.GetEncoding("shift_jis"))
            Return True
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    Public Function b_FilDioO(ByVal qPath As String, ByVal qText As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        ' Always overwrites the file, as Shift_JIS, through b_FilTxtO.
        Return b_FilTxtO(qPath, True, qText, nRetErr, qRetErr)
    End Function

    Public Function b_FilTxtIA(ByVal qPath As String, ByRef nRetCount As Integer, ByRef qRetLines() As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            Dim qA() As String = IO.File.ReadAllLines(qPath, Text.Encoding.GetEncoding("shift_jis"))
            nRetCount = qA.Length
            ReDim qRetLines(nRetCount)
            ' Copied from index 1, so qRetLines(1..nRetCount) hold the lines and element 0 stays
            ' Nothing; an empty file gives a count of 0.
            Array.Copy(qA, 0, qRetLines, 1, nRetCount)
            Return True
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    ' bOverwrite False appends
    Public Function b_FilTxtO(ByVal qPath As String, ByVal bOverwrite As Boolean, ByVal qText As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            ' The second StreamWriter argument means "append", hence the negation; a missing file
            ' is created in either mode.
            Using oSw As New IO.StreamWriter(qPath, Not bOverwrite, Text.Encoding.GetEncoding("shift_jis"))
                oSw.Write(qText)
            End Using
            Return True
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    ' folder (no trailing \), file name, base name, extension (with its dot)
    Public Function b_FilDiv(ByVal qPath As String, ByRef qRetFolder As String, ByRef qRetFileName As String, ByRef qRetBaseName As String, ByRef qRetExt As String,
                             ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            ' Trace: "dir\a.tar.gz" gives folder "dir", file "a.tar.gz", base "a.tar" and ext
            ' ".gz". ".profile" gives base "" and ext ".profile", and "name" gives ext "". A
            ' Nothing path throws and returns False.
            Dim nPos As Integer = Math.Max(qPath.LastIndexOf("\"c), qPath.LastIndexOf("/"c))
            qRetFolder = If(nPos >= 0, qPath.Substring(0, nPos), "")
            qRetFileName = qPath.Substring(nPos + 1)
            Dim nDot As Integer = qRetFileName.LastIndexOf("."c)
            qRetBaseName = If(nDot >= 0, qRetFileName.Substring(0, nDot), qRetFileName)
            qRetExt = If(nDot >= 0, qRetFileName.Substring(nDot), "")
            Return True
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    ' a legal file name or path (not an existence test)
    Public Function b_FilNme(ByVal qPath As String) As Boolean
        If qPath Is Nothing OrElse qPath.Trim = "" Then Return False
        ' Only the part after the last separator is checked for reserved characters, so "C:\x.txt"
        ' passes while "a:b.txt" fails; a trailing separator leaves an empty name, which gives
        ' False.
        Dim qNme As String = qPath.Substring(Math.Max(qPath.LastIndexOf("\"c), qPath.LastIndexOf("/"c)) + 1)
        Return qNme <> "" AndAlso qNme.IndexOfAny("\/:*?""<>|".ToCharArray) < 0 AndAlso qPath.IndexOfAny(IO.Path.GetInvalidPathChars) < 0
    End Function

    Public Function b_FolMak(ByVal qFolder As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            ' CreateDirectory also creates missing parents and succeeds when the folder already
            ' exists.
            IO.Directory.CreateDirectory(qFolder)
            Return True
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    ' copies the folder tree; bOverwrite False keeps existing files
    Public Function b_FolCpy(ByVal bOverwrite As Boolean, ByVal qSrcFolder As String, ByVal qDstFolder As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            IO.Directory.CreateDirectory(qDstFolder)
            For Each q As String In IO.Directory.GetFiles(q_AddYen(qSrcFolder))
                Dim qDst As String = q_AddYen(qDstFolder) & IO.Path.GetFileName(q.Replace("\", "/"))
                ' The skip decision is made here, so Copy is then always told to overwrite.
                If bOverwrite OrElse Not IO.File.Exists(qDst) Then IO.File.Copy(q, qDst, True)
            Next
            For Each q As String In IO.Directory.GetDirectories(q_AddYen(qSrcFolder))
                ' Subfolders are copied recursively; the nested call fills nRetErr and qRetErr,
                ' and the first failure stops the walk, leaving earlier copies in place.
                If Not b_FolCpy(bOverwrite, q, q_AddYen(qDstFolder) & IO.Path.GetFileName(q.Replace("\", "/").TrimEnd("/"c)), nRetErr, qRetErr) Then Return False
            Next
            Return True
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    ' empties the folder (deletes and recreates it)
    Public Sub a_FolDelMak(ByVal qFolder As String)
        Try
            ' Each step swallows its own errors, so afterwards the folder may still hold files
            ' (the delete failed) or not exist at all (the create failed).
            If IO.Directory.Exists(qFolder) Then IO.Directory.Delete(qFolder, True)
        Catch
        End Try
        Try
            IO.Directory.CreateDirectory(qFolder)
        Catch
        End Try
    End Sub

    ' removes a leftover temporary folder
    Public Sub a_DelTmp(ByVal qFolder As String)
        Try
            ' Errors are swallowed, so a folder that is in use stays behind.
            If IO.Directory.Exists(qFolder) Then IO.Directory.Delete(qFolder, True)
        Catch
        End Try
    End Sub

    Public Function q_FolFil(ByVal qPath As String) As String
        ' Tested as a folder first; a missing path, or one that cannot be examined, gives "".
        If IO.Directory.Exists(qPath) Then Return "fol"
        If IO.File.Exists(qPath) Then Return "fil"
        Return ""
    End Function

    ' group file: 999 lines nCla TAB qCla TAB qGrp TAB nFilS TAB CRLF
    Public Function b_GrpSve(ByVal qPathGrp As String, ByVal nGrp As Integer, ByVal nFilS As Integer, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Dim oSb As New Text.StringBuilder
        Try
            ' The count is stored in o0GrpA before the file is built, so the table in memory
            ' changes even if the write later fails; an nGrp outside the array throws and returns
            ' False without writing.
            o0GrpA(nGrp).nFilS = nFilS
            ' All 999 entries are written every time, empty ones included, so the file always has
            ' 999 lines; qExt is not saved.
            For i As Integer = 1 To 999
                With o0GrpA(i)
                    ' Each line ends with a TAB before its CRLF, so a reader that splits on TAB
                    ' sees a fifth, empty field.
                    oSb.Append(.nCla.ToString & vbTab & .qCla & vbTab & .qGrp & vbTab & .nFilS.ToString & vbTab & vbCrLf)
                End With
            Next
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr) : Return False
        End Try
        ' The text is built completely before anything is written, so an exception above leaves
        ' the existing file untouched.
        Return b_FilDioO(qPathGrp, oSb.ToString, nRetErr, qRetErr)
    End Function

    ' class file: q0ClaA(1..99), one per line
    Public Function b_ClaSve(ByVal qPathCla As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Dim oSb As New Text.StringBuilder
        Try
            For i As Integer = 1 To 99
                ' A Nothing element becomes an empty line, because & treats Nothing as "".
                oSb.Append(q0ClaA(i) & vbCrLf)
            Next
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr) : Return False
        End Try
        Return b_FilDioO(qPathCla, oSb.ToString, nRetErr, qRetErr)
    End Function

    ' 排他管理: kob6x.exc lines nGrp TAB PC TAB yyyymmdd TAB hhmmss.
    ' 1 = check the group, 2 = take it for this PC, 3 = release it. 1 = OK, -1 = held by another PC, 0 = file error.
    Public Function n_Exc(ByVal nMode As Integer, ByVal qExcFile As String, ByVal nGrp As Integer, ByRef oRetExc As ExcStr,
                          ByRef nRetErr As Integer, ByRef qRetErr As String) As Integer
        ' This PC is identified by its machine name, both when matching lines and when writing
        ' them.
        Dim qPc As String = Environment.MachineName
        Dim qTxt As String = ""
        Dim oSb As New Text.StringBuilder
        ' A missing file counts as empty; an existing file that cannot be read returns 0.
        If IO.File.Exists(qExcFile) AndAlso Not b_FilDioI(qExcFile, qTxt, nRetErr, qRetErr) Then Return 0
        For Each qLin As String In Split(qTxt, vbCrLf)
            Dim qA() As String = Split(qLin, vbTab)
            ' Lines with fewer than four fields, and lines for other groups, are kept and blank
            ' lines dropped; a non-numeric group field reads as group 0 through n_Cchg.
            If qA.Length < 4 OrElse n_Cchg(qA(0)) <> nGrp Then
                If qLin <> "" Then oSb.Append(qLin & vbCrLf)
            ElseIf qA(1) <> qPc Then
                If nMode <> 3 Then
                    oRetExc = New ExcStr With {.qPcNme = qA(1), .nDte = n_Cchg(qA(2)), .nTme = n_Cchg(qA(3))}
                    Return -1
                End If
                oSb.Append(qLin & vbCrLf)
            End If
        Next
        ' Reaching here means no other PC holds the group. This PC's own lines for it fell through
        ' both branches and are missing from oSb; mode 1 returns without rewriting.
        If nMode = 1 Then Return 1
        ' Mode 2 adds one fresh line with the current date and time, so repeated takes by the same
        ' PC leave a single line.
        If nMode = 2 Then oSb.Append(nGrp.ToString & vbTab & qPc & vbTab & n_Dte("now").ToString & vbTab & n_Tme("now").ToString & vbCrLf)
        ' The file is rewritten whole; any other mode, 3 included, writes the list with this PC's
        ' lines for the group removed.
        Return If(b_FilDioO(qExcFile, oSb.ToString, nRetErr, qRetErr), 1, 0)
    End Function

    ' size class n: the longer side at most 2^(n+3) pixels (7 = 1024); saved as PNG
    Public Function b_ImgChgSiz(ByVal nSize As Integer, ByVal qSrc As String, ByVal qDst As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            ' Trace: nSize 7 gives 2^10 = 1024. A 3000×2000 image gets a ratio of 1024/3000 ≈
            ' 0.3413 and becomes 1024×683; an 800×600 image keeps ratio 1 and its size, since
            ' nothing is enlarged.
            Dim nMax As Integer = CInt(2 ^ (nSize + 3))
            ' The source is read completely into memory, so no handle stays open on qSrc and qDst
            ' may be the same path; the stream must outlive the decoded image, hence the shared
            ' Using.
            Using oMs As New IO.MemoryStream(IO.File.ReadAllBytes(qSrc)), oImg As Image = Image.FromStream(oMs)
                Dim dRat As Double = Math.Min(1.0, nMax / Math.Max(oImg.Width, oImg.Height))
                ' Max(1, …) keeps a very thin image from producing a bitmap with zero width or
                ' height.
                Using oBmp As New Bitmap(Math.Max(1, CInt(oImg.Width * dRat)), Math.Max(1, CInt(oImg.Height * dRat)))
                    Using oGr As Graphics = Graphics.FromImage(oBmp)
                        oGr.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                        oGr.DrawImage(oImg, 0, 0, oBmp.Width, oBmp.Height)
                    End Using
                    Using oFs As New IO.FileStream(qDst, IO.FileMode.Create)
                        ' Always PNG, whatever extension qDst has.
                        oBmp.Save(oFs, Imaging.ImageFormat.Png)
                    End Using
                End Using
            End Using
            Return True
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function
#End Region

#Region "ダイアログ"
    ' nKind 0 = any file, 11 = data/text, 21 = image, 31 = PDF
    Private Function q_DiaFlt(ByVal nKind As Integer) As String
        ' Each filter is a pair of description and patterns separated by "|"; every kind except 31
        ' also offers an all-files entry.
        Select Case nKind
            Case 11 : Return "データファイル (*.tsv;*.txt;*.csv)|*.tsv;*.txt;*.csv|すべてのファイル (*.*)|*.*"
            Case 21 : Return "画像ファイル (*.png;*.jpg;*.jpeg;*.bmp;*.gif)|*.png;*.jpg;*.jpeg;*.bmp;*.gif|すべてのファイル (*.*)|*.*"
            Case 31 : Return "PDFファイル (*.pdf)|*.pdf"
            Case Else : Return "すべてのファイル (*.*)|*.*"
        End Select
    End Function

    Public Function b_DiaFilOpn(ByVal nKind As Integer, ByVal qInitFolder As String, ByVal qInitFile As String, ByRef qRetPath As String,
                                ByVal bFlag As Boolean, ByVal qExtra As String) As Boolean
        Using oDia As New OpenFileDialog
            oDia.Filter = q_DiaFlt(nKind)
            oDia.InitialDirectory = If(qInitFolder, "")
            ' Only the file name of qInitFile is used, and the starting folder comes from
            ' qInitFolder. Cancelling returns False and leaves qRetPath unchanged.
            oDia.FileName = IO.Path.GetFileName(If(qInitFile, "").Replace("\", "/"))
            If qExtra <> "" Then oDia.Title = qExtra
            If oDia.ShowDialog <> DialogResult.OK Then Return False
            qRetPath = oDia.FileName
        End Using
        Return True
    End Function

    Public Function b_DiaFilSve(ByVal nKind As Integer, ByVal qInitFolder As String, ByVal qInitFile As String, ByRef qRetPath As String, ByVal qExtra As String) As Boolean
        Using oDia As New SaveFileDialog
            oDia.Filter = q_DiaFlt(nKind)
            oDia.InitialDirectory = If(qInitFolder, "")
            ' Unlike the open dialog, qInitFile is passed as given, folder part included.
            oDia.FileName = If(qInitFile, "")
            If qExtra <> "" Then oDia.Title = qExtra
            If oDia.ShowDialog <> DialogResult.OK Then Return False
            qRetPath = oDia.FileName
        End Using
        Return True
    End Function

    Public Function q_FolRef(ByVal qDescription As String, ByVal qInitialFolder As String, ByVal bNewFolderButton As Boolean) As String
        Using oDia As New FolderBrowserDialog
            oDia.Description = qDescription
            oDia.SelectedPath = If(qInitialFolder, "")
            oDia.ShowNewFolderButton = bNewFolderButton
            ' Cancelling returns "", so callers test for an empty result.
            If oDia.ShowDialog <> DialogResult.OK Then Return ""
            Return oDia.SelectedPath
        End Using
    End Function
#End Region

#Region "アプリケーション・環境"
    Public Function b_Dev() As Boolean
        Return False
    End Function

    ' single instance through a locked file: "stt" takes it, "end" releases it
    Public Function b_AppOne(ByVal qAct As String, ByVal qApp As String, ByVal qAppName As String, ByVal bMsg As Boolean) As Boolean
        If qAct = "end" Then
            ' Disposing the stream releases the lock so that a later start can take it; "end"
            ' without a held lock does nothing.
            If o1LckFil IsNot Nothing Then o1LckFil.Dispose() : o1LckFil = Nothing
            Return True
        End If
        Try
            ' Any qAct other than "end" tries to take the lock. FileShare.ReadWrite lets a second
            ' instance open the file, so it is the byte lock below that fails, and only for
            ' instances whose GetTempPath resolves to the same folder.
            o1LckFil = New IO.FileStream(IO.Path.Combine(IO.Path.GetTempPath, qApp & ".lck"), IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
            ' A second process locking the same byte throws here and falls into the catch.
            o1LckFil.Lock(0, 1)
            Return True
        Catch
            ' The failed handle is closed so that no stale stream stays in o1LckFil.
            If o1LckFil IsNot Nothing Then o1LckFil.Dispose() : o1LckFil = Nothing
            If bMsg Then
                q0Msg = qAppName & " は、既に起動しています。"
                q0Ttl = "■ 二重起動 ■"
                n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
            End If
            Return False
        End Try
    End Function

    ' drive type cannot be told on Linux
    Public Function b_HddSsd(ByVal qAppName As String) As Boolean
        Return True
    End Function

    Public Sub a_HidVer(ByVal qAppName As String, ByVal qVersion As String)
        ' The file line shows the last-write time of the running assembly; the escaped separators
        ' stay "/" and ":" in any culture.
        q0Msg = qAppName & vbCrLf & vbCrLf & "バージョン： " & qVersion & vbCrLf &
                "ファイル： " & IO.File.GetLastWriteTime(Reflection.Assembly.GetExecutingAssembly.Location).ToString("yyyy\/MM\/dd HH\:mm") & vbCrLf &
                "ランタイム： " & Environment.Version.ToString & vbCrLf & "OS： " & Environment.OSVersion.ToString
        q0Ttl = "■ バージョン情報 ■"
        n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 0, True)
    End Sub

    ' seconds
    Public Sub a_Sleep(ByVal n As Integer)
        ' Blocks the calling thread; on the UI thread the window stops repainting for n seconds.
        Threading.Thread.Sleep(n * 1000)
    End Sub

    Public Sub a_DoEvents()
        ' Lets pending window messages run, so other event handlers can fire in the middle of the
        ' caller's loop.
        Application.DoEvents()
    End Sub
#End Region

#Region "フォーム"
    ' hidden while it is built; restored by a_FrmCtr/a_FrmMag, or when first shown
    Public Sub a_FrmHid(ByVal oFrm As Form, ByVal bHide As Boolean)
        ' Showing again restores opacity and cursor; the Shown handler covers forms for which
        ' neither a_FrmCtr nor a_FrmMag is called.
        If Not bHide Then oFrm.Opacity = 1 : oFrm.Cursor = Cursors.Default : Return
        ' Opacity 0 keeps the form invisible while it still loads and lays out, so sizes and
        ' handles are valid while controls are filled.
        oFrm.Opacity = 0
        oFrm.Cursor = Cursors.WaitCursor
        AddHandler oFrm.Shown, AddressOf a_FrmShw
    End Sub

    Private Sub a_FrmShw(ByVal sender As Object, ByVal e As EventArgs)
        Dim oFrm As Form = CType(sender, Form)
        ' The handler removes itself, so it runs once for each registration, and it restores only
        ' a form that is still transparent.
        RemoveHandler oFrm.Shown, AddressOf a_FrmShw
        If oFrm.Opacity = 0 Then a_FrmHid(oFrm, False)
    End Sub

    Public Sub a_FrmCtr(ByVal oFrm As Form, ByVal bFlag As Boolean)
        Dim oWrk As Rectangle = Screen.FromControl(oFrm).WorkingArea
        If oFrm.WindowState = FormWindowState.Normal AndAlso Not oFrm.IsMdiChild Then
            ' Trace: a 1920×1040 working area at (0,0) and an 800×600 form give (560, 220). A form
            ' larger than the area gets offset 0 on that axis, which keeps its top-left corner
            ' visible. Maximized, minimized and MDI child forms are not moved, but all are made
            ' visible below.
            oFrm.Location = New Point(oWrk.Left + Math.Max(0, (oWrk.Width - oFrm.Width) \ 2), oWrk.Top + Math.Max(0, (oWrk.Height - oFrm.Height) \ 2))
        End If
        a_FrmHid(oFrm, False)
    End Sub

    Public Sub a_FrmMag(ByVal oFrm As Form, ByVal dMag As Double, ByVal nMode As Integer)
        Dim oWrk As Rectangle = Screen.FromControl(oFrm).WorkingArea
        ' Trace: dMag 0.8 on a 1920×1040 working area gives 1536×832, which a_FrmCtr then places
        ' at (192, 104).
        oFrm.Size = New Size(CInt(oWrk.Width * dMag), CInt(oWrk.Height * dMag))
        a_FrmCtr(oFrm, False)
    End Sub

    ' primary screen size, the height capped at 1000
    Public Sub a_ScreenSiz(ByVal nMode As Integer, ByRef nRetWidth As Integer, ByRef nRetHeight As Integer)
        nRetWidth = Screen.PrimaryScreen.Bounds.Width
        ' Only the height is capped: a 1920×1080 screen reports 1920×1000.
        nRetHeight = Math.Min(1000, Screen.PrimaryScreen.Bounds.Height)
    End Sub

    Public Sub a_TolTip(ByVal oCtl As Control, ByVal qText As String, ByVal nInitialDelay As Integer, ByVal nAutoPop As Integer)
        ' Both delays are in milliseconds, as ToolTip defines them.
        Dim oTip As New ToolTip With {.InitialDelay = nInitialDelay, .AutoPopDelay = nAutoPop}
        oTip.SetToolTip(oCtl, qText)
    End Sub

    ' F2: caret to the end of the text, as a cell editor does
    Public Sub a_TxtF02(ByVal oTxt As TextBox, ByVal e As KeyEventArgs)
        If e.KeyCode <> Keys.F2 Then Return
        oTxt.SelectionStart = oTxt.TextLength
        oTxt.SelectionLength = 0
        ' Handled stops the text box from acting on F2 itself.
        e.Handled = True
    End Sub

    Public Sub a_DivRGB(ByVal oClr As Color, ByRef nR As Integer, ByRef nG As Integer, ByRef nB As Integer)
        ' The alpha channel is ignored.
        nR = oClr.R : nG = oClr.G : nB = oClr.B
    End Sub
#End Region

#Region "ネットワーク（FTP・HTTP・更新）"
    ' CUSTOMERFILES_HOST names the machine that stands in for the vendor's hosts (*.vendor.example):
    ' FTP port 2121, HTTP port 2180 (plain http), SMTP port 2525. Unset, the URLs stand as given.
    Private Function q_WebUrl(ByVal qUrl As String) As String
        ' An unset variable is Nothing, which VB compares equal to "", so URLs pass through
        ' unchanged. Only hosts ending with the checked suffix are redirected: "ftp" stays FTP on
        ' port 2121, and any other scheme, https included, becomes plain http on port 2180. Only
        ' the path and query carry over.
        Dim qHst As String = Environment.GetEnvironmentVariable("CUSTOMERFILES_HOST")
        Dim oUri As Uri = Nothing
        If qHst = "" OrElse Not Uri.TryCreate(qUrl, UriKind.Absolute, oUri) OrElse Not oUri.Host.EndsWith("vendor.example") Then Return qUrl
        If oUri.Scheme = "ftp" Then Return "ftp://" & qHst & ":2121" & oUri.PathAndQuery
        Return "http://" & qHst & ":2180" & oUri.PathAndQuery
    End Function

    Private Function o_FtpReq(ByVal qUrl As String, ByVal qUser As String, ByVal qPwd As String, ByVal qMethod As String) As Net.FtpWebRequest
        ' Every FTP request passes through q_WebUrl, so the redirection applies alike to uploads,
        ' downloads, listings and deletions.
        Dim oReq As Net.FtpWebRequest = CType(Net.WebRequest.Create(q_WebUrl(qUrl)), Net.FtpWebRequest)
        oReq.Method = qMethod
        oReq.Credentials = New Net.NetworkCredential(qUser, qPwd)
        ' The passive setting is read on every request, so a change applies from the next call.
        oReq.UsePassive = AccessRowExporter.Local.bChkPassive
        oReq.UseBinary = True
        ' The control connection is closed after each request, so every call logs in again.
        oReq.KeepAlive = False
        ' 60 seconds; b_WebFtpClp may replace it.
        oReq.Timeout = 60000
        Return oReq
    End Function

    ' FTP 550 (no such file) gives 5; other server answers give their status code
    Private Sub a_WebErr(ByVal ex As Exception, ByRef nRetErr As Integer, ByRef qRetErr As String)
        ' Starts from the general error and refines it with the server's answer when there is one;
        ' a timeout or a failed name lookup has no Response and keeps the exception's values.
        a_ErrSet(ex, nRetErr, qRetErr)
        Dim oWex As Net.WebException = TryCast(ex, Net.WebException)
        If oWex Is Nothing Then Return
        If TypeOf oWex.Response Is Net.FtpWebResponse Then
            Dim oRes As Net.FtpWebResponse = CType(oWex.Response, Net.FtpWebResponse)
            ' 550 is mapped to 5 so that callers can test for a missing file with one number;
            ' other FTP replies keep their reply code, such as 530.
            nRetErr = If(oRes.StatusCode = Net.FtpStatusCode.ActionNotTakenFileUnavailable, 5, CInt(oRes.StatusCode))
            ' The server's reply text replaces the exception message.
            qRetErr = oRes.StatusDescription.Trim
        ElseIf TypeOf oWex.Response Is Net.HttpWebResponse Then
            ' HTTP keeps the exception message but takes the status code, such as the 404 that
            ' b_Upx tests for.
            nRetErr = CInt(CType(oWex.Response, Net.HttpWebResponse).StatusCode)
        End If
    End Sub

    Public Function b_WebFtpDwl(ByVal qDirUrl As String, ByVal qUser As String, ByVal qPwd As String, ByVal qLocalFolder As String, ByVal qFile As String,
                                ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            ' qDirUrl is joined directly with qFile, so it must end with "/". The local file is
            ' created only after the server has answered, so a refused request leaves no local
            ' file, while a transfer broken midway leaves a partial one.
            Using oRes As Net.WebResponse = o_FtpReq(qDirUrl & qFile, qUser, qPwd, Net.WebRequestMethods.Ftp.DownloadFile).GetResponse,
                  oIn As IO.Stream = oRes.GetResponseStream, oOut As New IO.FileStream(q_AddYen(qLocalFolder) & qFile, IO.FileMode.Create)
                oIn.CopyTo(oOut)
            End Using
            Return True
        Catch ex As Exception
            a_WebErr(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    Public Function b_WebFtpUpl(ByVal qDirUrl As String, ByVal qUser As String, ByVal qPwd As String, ByVal qLocalFolder As String, ByVal qFile As String,
                                ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            Dim oReq As Net.FtpWebRequest = o_FtpReq(qDirUrl & qFile, qUser, qPwd, Net.WebRequestMethods.Ftp.UploadFile)
            ' The whole file is read into memory so that ContentLength can be set before sending.
            Dim bytA() As Byte = IO.File.ReadAllBytes(q_AddYen(qLocalFolder) & qFile)
            oReq.ContentLength = bytA.Length
            Using oOut As IO.Stream = oReq.GetRequestStream
                oOut.Write(bytA, 0, bytA.Length)
            End Using
            ' GetResponse waits for the server's final reply, so a refusal after the data has been
            ' sent surfaces here as a failure.
            oReq.GetResponse.Close()
            Return True
        Catch ex As Exception
            a_WebErr(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    Public Function b_WebFtpFilDel(ByVal qDirUrl As String, ByVal qUser As String, ByVal qPwd As String, ByVal qFile As String,
                                   ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            o_FtpReq(qDirUrl & qFile, qUser, qPwd, Net.WebRequestMethods.Ftp.DeleteFile).GetResponse.Close()
            Return True
        Catch ex As Exception
            a_WebErr(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    ' server modification time as yyyy/MM/dd and HH:mm:ss (local time, as a_FilDteTme)
    Public Function b_WebFtpDT(ByVal qDirUrl As String, ByVal qUser As String, ByVal qPwd As String, ByVal qFile As String,
                               ByRef qRetDate As String, ByRef qRetTime As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            Using oRes As Net.FtpWebResponse = CType(o_FtpReq(qDirUrl & qFile, qUser, qPwd, Net.WebRequestMethods.Ftp.GetDateTimestamp).GetResponse, Net.FtpWebResponse)
                Dim dt As Date = oRes.LastModified
                ' Only a UTC value is converted; a value already in local or unspecified time is
                ' formatted as it is.
                If dt.Kind = DateTimeKind.Utc Then dt = dt.ToLocalTime
                qRetDate = dt.ToString("yyyy\/MM\/dd")
                qRetTime = dt.ToString("HH\:mm\:ss")
            End Using
            Return True
        Catch ex As Exception
            a_WebErr(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    Public Function b_WebFtpSiz(ByVal qDirUrl As String, ByVal qUser As String, ByVal qPwd As String, ByVal qFile As String,
                                ByRef nRetSize As Long, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            ' Mono sends SIZE in ASCII mode, which servers refuse: the size is read from the LIST line
            Using oRes As Net.WebResponse = o_FtpReq(qDirUrl & qFile, qUser, qPwd, Net.WebRequestMethods.Ftp.ListDirectoryDetails).GetResponse,
                  oRd As New IO.StreamReader(oRes.GetResponseStream)
                ' The size is taken from the fifth field of the first LIST line, in the Unix style
                ' "-rw-r--r-- 1 owner group 12345 …", which gives 12345. An empty listing or a
                ' non-numeric fifth field throws and is reported as failure.
                Dim qA() As String = oRd.ReadLine.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                nRetSize = CLng(qA(4))
            End Using
            Return True
        Catch ex As Exception
            a_WebErr(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    ' directory listing, one entry a line (bDetail: full LIST lines); nOpt: timeout in seconds (0 = default)
    Public Function b_WebFtpClp(ByVal qDirUrl As String, ByVal qUser As String, ByVal qPwd As String, ByVal bDetail As Boolean, ByVal nOpt As Integer,
                                ByRef qRetList As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            Dim oReq As Net.FtpWebRequest = o_FtpReq(qDirUrl, qUser, qPwd, If(bDetail, Net.WebRequestMethods.Ftp.ListDirectoryDetails, Net.WebRequestMethods.Ftp.ListDirectory))
            ' nOpt replaces the 60-second default set in o_FtpReq.
            If nOpt > 0 Then oReq.Timeout = nOpt * 1000
            Using oRes As Net.WebResponse = oReq.GetResponse, oRd As New IO.StreamReader(oRes.GetResponseStream)
                ' CRLF becomes LF and then every LF becomes CRLF, so "a CRLF b LF c" comes out as
                ' "a CRLF b CRLF c" without doubling.
                qRetList = oRd.ReadToEnd.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
            End Using
            Return True
        Catch ex As Exception
            a_WebErr(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    ' nMode 1: the body as text, never from a cache; an HTTP error (404 …) is a failure with its status code
    Public Function b_WebHttpGet(ByVal nMode As Integer, ByVal qUrl As String, ByRef qRetBody As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            Dim oReq As Net.HttpWebRequest = CType(Net.WebRequest.Create(q_WebUrl(qUrl)), Net.HttpWebRequest)
            ' Bypasses every cache, so the update and dictionary information is always fetched
            ' fresh.
            oReq.CachePolicy = New Net.Cache.RequestCachePolicy(Net.Cache.RequestCacheLevel.NoCacheNoStore)
            oReq.Timeout = 60000
            ' The body is decoded as UTF-8 whatever charset the response declares; nMode is not
            ' consulted.
            Using oRes As Net.WebResponse = oReq.GetResponse, oRd As New IO.StreamReader(oRes.GetResponseStream, Text.Encoding.UTF8)
                qRetBody = oRd.ReadToEnd
            End Using
            Return True
        Catch ex As Exception
            ' The body is cleared on failure, so callers such as b_Upx can split it without
            ' checking for Nothing.
            qRetBody = ""
            a_WebErr(ex, nRetErr, qRetErr) : Return False
        End Try
    End Function

    ' Update information qUrlPath & qUpxFile: line 1 the newest version (8 characters), line 2 the installer's file name.
    ' 1 = start-up preparation, 2 = check and offer an update, 4 = clean-up at end, 11 = forced check from the menu.
    ' True only when an update was started (the caller then ends).
    Public Function b_Upx(ByVal nMode As Integer, ByVal qApp As String, ByVal qVer8 As String, ByVal qExe As String, ByVal qAppName As String,
                          ByVal qUrlPath As String, ByVal qUpxFile As String, ByVal qMsgTail As String) As Boolean
        Dim qFol As String = q_AppPth(True) & "upx\"
        Dim qInf As String = "", qErr As String = ""
        Dim nErr As Integer = 0
        Select Case nMode
            Case 1, 4
                ' Both start-up and end only remove the download folder, deleting any installer
                ' left from an earlier run.
                a_DelTmp(qFol)
                Return True
            Case 2, 11
                ' A failed request gives "", which splits into a single line and so reads as "no
                ' update"; CRs are removed before splitting on LF, so either line ending works.
                Dim qLinA() As String = Split(If(b_WebHttpGet(1, qUrlPath & qUpxFile, qInf, nErr, qErr), qInf, "").Replace(vbCr, ""), vbLf)
                ' Versions are compared ordinally as strings, which orders them correctly only
                ' when both have the same length, as the eight-character form ensures: "00010002"
                ' is newer than "00010001".
                If qLinA.Length < 2 OrElse String.CompareOrdinal(Trim(qLinA(0)), qVer8) <= 0 Then
                    If nMode = 11 Then
                        ' nErr is still 0 when the request succeeded, and 404 (no information
                        ' published) also reads as "newest"; any other code is shown with its
                        ' text.
                        q0Msg = If(nErr = 0 OrElse nErr = 404, qAppName & " は、最新版です。", "更新情報を確認できませんでした。" & vbCrLf & vbCrLf & "エラー内容(" & nErr & ")： " & qErr)
                        q0Ttl = "■ 更新確認 ■"
                        n0Dmy = MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 30, True)
                    End If
                    Return False
                End If
                q0Msg = qAppName & " の新しいバージョン（" & Trim(qLinA(0)) & "）があります。" & vbCrLf & vbCrLf & "更新しますか？" & qMsgTail
                q0Ttl = "■ 更新確認 ■"
                ' Only an answer of 1 to the confirmation goes on.
                If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 0, True) <> 1 Then Return False
                ' The folder is emptied first, so only the new installer sits in it.
                a_FolDelMak(qFol)
                Try
                    Using oWc As New Net.WebClient
                        oWc.DownloadFile(q_WebUrl(qUrlPath & Trim(qLinA(1))), qFol & Trim(qLinA(1)))
                    End Using
                    ' A failed launch is thrown into the catch, so it gets the same error dialog
                    ' as a failed download.
                    If Not MessageDialog.b_UrlExe(qFol & Trim(qLinA(1)), "", nErr, qErr) Then Throw New Exception(qErr)
                    ' True tells the caller to end, so that the running program does not keep
                    ' going alongside the installer.
                    Return True
                Catch ex As Exception
                    q0Msg = "更新ファイルを取得できませんでした。" & vbCrLf & vbCrLf & "エラー内容： " & ex.Message
                    q0Ttl = "■ 更新エラー ■"
                    n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
                End Try
        End Select
        ' Modes other than 1, 2, 4 and 11 do nothing and return False.
        Return False
    End Function

    ' qUrlPath & qFile names the newest postcode dictionary (line 1, e.g. zip32.mde); when the app folder
    ' lacks it, it is downloaded there. 21 = updated, 1 = already newest, 0 = no information or error.
    Public Function n_ZipAdrUpd(ByVal qUrlPath As String, ByVal qFile As String, ByVal qAppFolder As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Integer
        Dim qInf As String = ""
        ' A failed request returns 0, with nRetErr and qRetErr from b_WebHttpGet.
        If Not b_WebHttpGet(1, qUrlPath & qFile, qInf, nRetErr, qRetErr) Then Return 0
        Dim qMde As String = Trim(Split(qInf.Replace(vbCr, ""), vbLf)(0))
        ' The name must be "zip", two digits and ".mde": "zip32.mde" passes, while "zip3.mde" or a
        ' name carrying a folder gives 0.
        If Not qMde Like "zip##.mde" Then Return 0
        ' The presence of the file name alone counts as newest; the file's contents are not
        ' compared.
        If IO.File.Exists(q_AddYen(qAppFolder) & qMde) Then Return 1
        Try
            Using oWc As New Net.WebClient
                oWc.DownloadFile(q_WebUrl(qUrlPath & qMde), q_AddYen(qAppFolder) & qMde)
            End Using
            Return 21
        Catch ex As Exception
            a_WebErr(ex, nRetErr, qRetErr) : Return 0
        End Try
    End Function
#End Region

#Region "メール"
    ' one SMTP message; qAttach(1..nAttachCount); authenticates when the server offers it,
    ' STARTTLS on the submission port 587
    Public Function b_MailSend(ByVal qTo As String, ByVal qToName As String, ByVal qCc As String, ByVal qBcc As String,
                               ByVal qFrom As String, ByVal qFromName As String, ByVal qSubject As String, ByVal qBody As String,
                               ByVal qSmtpServer As String, ByVal qSmtpPort As String, ByVal qUser As String, ByVal qPassword As String,
                               ByVal nAttachCount As Integer, ByVal qAttach() As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        ' An empty or unparsable port becomes 0 and then 25.
        Dim nPort As Integer = n_Cchg(qSmtpPort)
        Dim qHst As String = Environment.GetEnvironmentVariable("CUSTOMERFILES_HOST")
        If nPort = 0 Then nPort = 25
        ' A matching server is replaced by the redirect host on port 2525, whatever port was
        ' given.
        If qHst <> "" AndAlso If(qSmtpServer, "").EndsWith("vendor.example") Then qSmtpServer = qHst : nPort = 2525
        Try
            Using oMsg As New Net.Mail.MailMessage
                ' UTF-8 encoding of the display names keeps Japanese names intact in the headers.
                oMsg.From = New Net.Mail.MailAddress(qFrom, qFromName, Text.Encoding.UTF8)
                oMsg.To.Add(New Net.Mail.MailAddress(qTo, qToName, Text.Encoding.UTF8))
                ' CC and Bcc accept comma-separated lists through MailAddressCollection.Add, while
                ' To takes a single address.
                If qCc <> "" Then oMsg.CC.Add(qCc)
                If qBcc <> "" Then oMsg.Bcc.Add(qBcc)
                oMsg.Subject = qSubject
                oMsg.SubjectEncoding = Text.Encoding.UTF8
                oMsg.Body = qBody
                oMsg.BodyEncoding = New Text.UTF8Encoding(False)
                For i As Integer = 1 To nAttachCount
                    ' qAttach is read from index 1; attachments open their files, and disposing
                    ' the message releases them after sending.
                    oMsg.Attachments.Add(New Net.Mail.Attachment(qAttach(i)))
                Next
                Using oSmtp As New Net.Mail.SmtpClient(qSmtpServer, nPort)
                    ' TLS is switched on only for port 587; every other port, 465 included, is
                    ' used without it.
                    oSmtp.EnableSsl = (nPort = 587)
                    ' Without a user name no credentials are set.
                    If qUser <> "" Then oSmtp.Credentials = New Net.NetworkCredential(qUser, qPassword)
                    oSmtp.Send(oMsg)
                End Using
            End Using
            Return True
        Catch ex As Exception
            a_ErrSet(ex, nRetErr, qRetErr)
            ' SmtpException often wraps the actual cause, such as a socket or authentication
            ' error, so the inner message is appended.
            If ex.InnerException IsNot Nothing Then qRetErr &= " " & ex.InnerException.Message
            Return False
        End Try
    End Function

    ' address syntax: name@domain.tld
    Public Function b_MailChk(ByVal qAddress As String) As Boolean
        Return Text.RegularExpressions.Regex.IsMatch(If(qAddress, "").Trim, "^[^@\s]+@[^@\s]+\.[^@\s.]+$")
    End Function
#End Region

End Module
