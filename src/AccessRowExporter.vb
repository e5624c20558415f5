' Routes file work to worker functions chosen by a short kind code, and each worker reports an
' error number and message through ByRef arguments. Every public dispatcher wraps its worker in a
' loop. On failure it shows MessageDialog.b_ErrRetry and runs the same call again until it
' succeeds or the user declines. The public fields hold settings, presets, master data and header
' definitions for the module. bZzf_Not uses the current account's group and header data to reject
' input that duplicates an existing value of a duplicate-forbidden item.
Option Strict Off
Option Explicit On

Partial Module AccessRowExporter
    Public Ini As IniStr
    Public Local As LclStr
    Public CurrentPrs As PrsStr
    Public Master As MasStr
    Public ParsedTempCache As PrsStr
    ''' <summary>
    ''' Indexed by the group's category number in bZzf_Not, so an element must exist at that index,
    ''' and at index 1 for category 0.
    ''' </summary>
    Public Headers() As HedStr

    ''' <summary>
    ''' Returns True only when the selected worker succeeds. An unrecognized qKnd leaves the result
    ''' False, so the retry prompt appears with e still 0 and an empty message.
    ''' </summary>
    Public Function ProcessDataFile(ByVal qKnd As String, ByVal nKnd As Integer, ByVal nDatA As Integer(), ByRef nRetDat As Integer, ByRef qRetDat As String) As Boolean
        ProcessDataFile = False '○（戻り値=エラー）

        ' Workers fill e and q with the error number and text that the retry dialog shows.
        Dim e As Integer = 0
        Dim q As String = ""

        Do
            Select Case qKnd
                Case "aas"

                    ProcessDataFile = GetGroupRowCount(nKnd, nRetDat, e, q)

                Case "grj"

                    ProcessDataFile = CountRowsPerGroup(e, q)

                Case "imp" '■インポートテーブル

                    ProcessDataFile = ImportClipboardData(qRetDat, e, q)

                Case "mvh"

                    ProcessDataFile = TryMoveItems(nKnd, nDatA, e, q)
                    ' Leaves the loop right after the move attempt, so a failed "mvh" is never
                    ' offered a retry.
                    Exit Do

                Case "mvm"

                    ProcessDataFile = RewriteMasterRows(nKnd, nDatA, e, q)

                Case "shc"

                    ProcessDataFile = LoadPattern(nKnd, qRetDat, e, q)

                Case "shr"

                    ProcessDataFile = SavePattern(nKnd, qRetDat, e, q)

                Case "tln"

                    ProcessDataFile = SaveNormalizedRows(nKnd, e, q)

            End Select

            If ProcessDataFile Then Exit Do
            ' Declining the retry ends the loop with the result still False.
            If Not MessageDialog.b_ErrRetry(e, "ファイルエラー", q) Then Exit Do
        Loop

    End Function

    ''' <summary>
    ''' For "cpy" and "mve", equal group numbers mean an in-group operation, and different ones mean
    ''' a cross-group copy. The first argument is False for copy and True for move. Example: for
    ''' "mve" with nGrpNow=3 and nGrpPrc=3, CopyOrMoveFiles(True, 3, ...) runs, while nGrpPrc=5
    ''' gives CopyRecordsBetweenGroups(True, 3, 5, ...).
    ''' </summary>
    Public Function ProcessFileOperation(ByVal qKnd As String, _
                             ByVal nGrpNow As Integer, ByVal nGrpPrc As Integer, _
                             ByVal nIdzS As Integer, ByVal qIdzA() As String, ByVal nRowA() As Integer) As Boolean
        ProcessFileOperation = False '○（戻り値=エラー）

        Dim e As Integer = 0
        Dim q As String = ""

        Do
            Select Case qKnd

                Case "cpy"

                    ' Case nGrpPrc matches when the current group equals the processing group.
                    Select Case nGrpNow
                        Case nGrpPrc

                            ProcessFileOperation = CopyOrMoveFiles(False, nGrpNow, nIdzS, qIdzA, nRowA, e, q)

                        Case Else

                            ProcessFileOperation = CopyRecordsBetweenGroups(False, nGrpNow, nGrpPrc, nIdzS, qIdzA, nRowA, e, q)

                    End Select

                Case "del"

                    ProcessFileOperation = bZzf_FilDel(nGrpNow, nIdzS, qIdzA, nRowA, e, q)

                Case "mve"

                    Select Case nGrpNow
                        Case nGrpPrc

                            ProcessFileOperation = CopyOrMoveFiles(True, nGrpNow, nIdzS, qIdzA, nRowA, e, q)

                        Case Else

                            ProcessFileOperation = CopyRecordsBetweenGroups(True, nGrpNow, nGrpPrc, nIdzS, qIdzA, nRowA, e, q)

                    End Select

            End Select

            If ProcessFileOperation Then Exit Do
            If Not MessageDialog.b_ErrRetry(e, "ファイルエラー", q) Then Exit Do
        Loop

    End Function

    ''' <summary>
    ''' Same retry pattern as the other dispatchers, here selecting which data set to load.
    ''' </summary>
    Public Function LoadData(ByVal qKnd As String) As Boolean
        LoadData = False '○（戻り値=エラー）

        Dim e As Integer = 0
        Dim q As String = ""

        Do
            Select Case qKnd
                Case "aas"

                    LoadData = LoadSheetData(e, q)

                Case "aax"

                    LoadData = LoadClipRecord(e, q)

                Case "hed" '■ヘッダーファイル

                    LoadData = LoadHeaders(e, q)

                Case "ini" '■初期値設定

                    LoadData = LoadIniSettings(e, q)

                Case "lcl" '■ローカルファイル

                    LoadData = LoadLocalSettings(e, q)

                Case "mas" '■マスターファイル

                    LoadData = LoadMasterRecords(e, q)

                Case "prs"

                    LoadData = LoadPrsRecord(e, q)

            End Select

            If LoadData Then Exit Do
            If Not MessageDialog.b_ErrRetry(e, "ファイルエラー", q) Then Exit Do
        Loop

    End Function

    ''' <summary>
    ''' Only "aax" is handled, and any other kind goes straight to the retry prompt.
    ''' </summary>
    Public Function bZzf_New(ByVal qKnd As String) As Boolean
        bZzf_New = False '○（戻り値=エラー）

        Dim e As Integer = 0
        Dim q As String = ""

        Do
            Select Case qKnd
                Case "aax"

                    bZzf_New = bZzf_NewAax(e, q)

            End Select

            If bZzf_New Then Exit Do
            If Not MessageDialog.b_ErrRetry(e, "ファイルエラー", q) Then Exit Do
        Loop

    End Function

    ''' <summary>
    ''' Returns True when duplicate checking is disabled, when the header names no
    ''' duplicate-forbidden item, or when no matching value exists. Returns False after warning
    ''' about a duplicate, or when the check keeps failing and the user stops retrying.
    ''' </summary>
    Public Function bZzf_Not() As Boolean
        bZzf_Not = False '○（戻り値=エラー）

        Dim b, b1 As Boolean
        Dim n, n1 As Integer
        Dim q, q1 As String

        Dim z As String

        b = False
        n = 0
        q = ""
        n1 = 0
        q1 = ""
        z = ""

        ' A category of 0 falls back to header 1, so a group with nCla = 0 reads Headers(1).
        n = AppHelpers.o0GrpA(AppModule.Account.nGrpNow).nCla '区分
        If n = 0 Then
            n = 1
        End If

        If Not AppModule.FeatureFlags.bNot Then
            bZzf_Not = True
            Exit Function
        End If
        If Headers(n).nHedNot = 0 Then '重複禁止項目（番号）
            bZzf_Not = True '○（戻り値）
            Exit Function
        End If

        FormLauncher.MainWindow.Focus()

        '■重複禁止項目がすでに同一データで存在するかチェック
        Do
            ' b comes back True when a duplicate exists, z and q carry the item and value shown in
            ' the warning, and n1 and q1 feed the retry dialog.
            b1 = bZzf_NotChk(Headers(n).nHedNot, b, z, q, n1, q1)
            If b1 Then Exit Do
            If Not MessageDialog.b_ErrRetry(n1, "ファイルエラー", q1) Then Exit Do
        Loop
        ' A check that never succeeded returns False without showing the duplicate warning.
        If Not b1 Then Exit Function

        If b Then '重複禁止項目がすでに同一データで存在する
            AppHelpers.q0Msg = "重複禁止項目に、すでに同一データがあります。" & vbCrLf & vbCrLf & vbCrLf & "　　" _
                        & "重複禁止項目： " & z & vbCrLf & vbCrLf _
                        & "　　" & "重複データ： " & q & vbCrLf & vbCrLf & vbCrLf _
                        & "別のデータを入力し直してください。"
            AppHelpers.q0Ttl = "■ 重複禁止 ■"
            ' The dialog's result is discarded, and the function stays False so the caller sees
            ' the input as rejected.
            AppHelpers.n0Dmy = MessageDialog.n_MsgBox(4, AppHelpers.q0Msg, AppHelpers.q0Ttl, _
                                          30, _
                                          True)

        Else '重複禁止項目がすでに同一データで存在する×（＝異なる）

            bZzf_Not = True '○（戻り値）

        End If

    End Function

    ''' <summary>
    ''' bCnv reaches only the hed, ini, mas and prs savers, and oXss is used only by "chg".
    ''' </summary>
    Public Function SaveData(ByVal qKnd As String, Optional ByVal bCnv As Boolean = False, _
                             Optional ByRef oXss As FarPoint.Win.Spread.FpSpread = Nothing) As Boolean
        SaveData = False '○（戻り値=エラー）

        Dim e As Integer = 0
        Dim q As String = ""

        Do
            Select Case qKnd
                Case "aax"

                    SaveData = SaveAaxRecord(e, q)

                Case "chg"

                    SaveData = SaveChangedRows(oXss, e, q)

                Case "hed" '■ヘッダーファイル

                    SaveData = SaveHeaders(bCnv, e, q)

                Case "ini" '■初期値設定

                    SaveData = SaveIni(bCnv, e, q)

                Case "lcl" '■ローカルファイル

                    SaveData = SaveLocal(e, q)

                Case "mas" '■マスターファイル

                    SaveData = SaveMaster(bCnv, e, q)

                Case "prs"

                    SaveData = SavePresets(bCnv, e, q)

            End Select

            If SaveData Then Exit Do
            If Not MessageDialog.b_ErrRetry(e, "ファイルエラー", q) Then Exit Do
        Loop

    End Function

End Module
