' Moves per-record values in the Access table TblAax between numbered slots of four kinds, and
' applies the same reordering to item-setting rows in TblMas. The four kinds are strings 1–36,
' date pairs 1–12, numbers 1–12 and checks 1–12. ReadColumnPair turns a kind, a destination slot
' and a source slot into bracketed destination column names and the source row's values.
' RemapRecords uses it for each key to build one UPDATE from a 72-entry slot map, then rebuilds
' the qClp* text columns through TryBuildRecordText, all in one transaction. RewriteMasterRows
' saves TblMas rows 1001–1036 for a class, deletes them and reinserts them in mapped order.
' LoadPattern and SavePattern read and write a numbered pattern file through a matched
' decode/encode pair, and every function reports failure through False plus nRetErr/qRetErr,
' jumping to an exit label.
Imports System.Data.OleDb

Partial Module AccessRowExporter

    '#######################################################################################
    'AccessRowExporter Module
    '   Common Function Storage Area
    '#######################################################################################

#Region "インスタンス変数設定"

#End Region

#Region "データ移送"

    '----------------------------------------------------------------------------------------------------
    '   Ｆｕｎｃｔｉｏｎ：移送先の項目名と移送元のデータを求める
    '   Ｐａｒａｍｅｔｅｒ：
    '               oRdr： 移送元のデータ
    '               nKnd： 項目の種別
    '               nRow1： 移送先の行
    '               nRow2： 移送元の行
    '               qRetFld1： (Ret)項目名１
    '               qRetFld2： (Ret)項目名２
    '               qRetDat1： (Ret)データ１
    '               qRetDat2： (Ret)データ２
    '               nRetErr： (Ret)ｴﾗｰ番号
    '               qRetErr： (Ret)エラー内容
    '   Ｒｅｔｕｒｎ；True=正常、False=異常
    '----------------------------------------------------------------------------------------------------
    Private Function ReadColumnPair(ByRef oRdr As OleDbDataReader, ByVal nKnd As Integer, ByVal nRow1 As Integer, ByVal nRow2 As Integer, ByRef qRetFld1 As String, ByRef qRetFld2 As String, ByRef qRetDat1 As String, ByRef qRetDat2 As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean

        '   戻り値
        ReadColumnPair = False

        ' Any exception while reading oRdr lands in the Catch, for example a missing column or a
        ' DBNull value that CStr cannot convert; the function then returns False with the Err
        ' number and description.
        Try
            '   移送先の項目名を求める
            Select Case nKnd
                ' Only kind 2 fills both name outputs (the nDte/qDte pair); the other kinds set
                ' only qRetFld1 and leave qRetFld2 as passed in. A slot outside 2..12 falls to
                ' Case Else, so both nRow1=1 and nRow1=13 give [nDte01].
                Case 2
                    Select Case nRow1
                        Case 2
                            qRetFld1 = "[nDte02]"
                            qRetFld2 = "[qDte02]"
                        Case 3
                            qRetFld1 = "[nDte03]"
                            qRetFld2 = "[qDte03]"
                        Case 4
                            qRetFld1 = "[nDte04]"
                            qRetFld2 = "[qDte04]"
                        Case 5
                            qRetFld1 = "[nDte05]"
                            qRetFld2 = "[qDte05]"
                        Case 6
                            qRetFld1 = "[nDte06]"
                            qRetFld2 = "[qDte06]"
                        Case 7
                            qRetFld1 = "[nDte07]"
                            qRetFld2 = "[qDte07]"
                        Case 8
                            qRetFld1 = "[nDte08]"
                            qRetFld2 = "[qDte08]"
                        Case 9
                            qRetFld1 = "[nDte09]"
                            qRetFld2 = "[qDte09]"
                        Case 10
                            qRetFld1 = "[nDte10]"
                            qRetFld2 = "[qDte10]"
                        Case 11
                            qRetFld1 = "[nDte11]"
                            qRetFld2 = "[qDte11]"
                        Case 12
                            qRetFld1 = "[nDte12]"
                            qRetFld2 = "[qDte12]"
                        Case Else
                            qRetFld1 = "[nDte01]"
                            qRetFld2 = "[qDte01]"
                    End Select
                ' Kind 3 maps slot 2..12 to [dNum02]..[dNum12]; any other slot number, including
                ' 0, maps to [dNum01].
                Case 3
                    Select Case nRow1
                        Case 2
                            qRetFld1 = "[dNum02]"
                        Case 3
                            qRetFld1 = "[dNum03]"
                        Case 4
                            qRetFld1 = "[dNum04]"
                        Case 5
                            qRetFld1 = "[dNum05]"
                        Case 6
                            qRetFld1 = "[dNum06]"
                        Case 7
                            qRetFld1 = "[dNum07]"
                        Case 8
                            qRetFld1 = "[dNum08]"
                        Case 9
                            qRetFld1 = "[dNum09]"
                        Case 10
                            qRetFld1 = "[dNum10]"
                        Case 11
                            qRetFld1 = "[dNum11]"
                        Case 12
                            qRetFld1 = "[dNum12]"
                        Case Else
                            qRetFld1 = "[dNum01]"
                    End Select
                ' Kind 4 maps slot 2..12 to [bChk02]..[bChk12]; anything else maps to [bChk01].
                Case 4
                    Select Case nRow1
                        Case 2
                            qRetFld1 = "[bChk02]"
                        Case 3
                            qRetFld1 = "[bChk03]"
                        Case 4
                            qRetFld1 = "[bChk04]"
                        Case 5
                            qRetFld1 = "[bChk05]"
                        Case 6
                            qRetFld1 = "[bChk06]"
                        Case 7
                            qRetFld1 = "[bChk07]"
                        Case 8
                            qRetFld1 = "[bChk08]"
                        Case 9
                            qRetFld1 = "[bChk09]"
                        Case 10
                            qRetFld1 = "[bChk10]"
                        Case 11
                            qRetFld1 = "[bChk11]"
                        Case 12
                            qRetFld1 = "[bChk12]"
                        Case Else
                            qRetFld1 = "[bChk01]"
                    End Select
                ' Case Else handles kind 1 and any unlisted kind value as a string slot; strings
                ' run to 36, and a slot outside 2..36 maps to [qStr01].
                Case Else
                    Select Case nRow1
                        Case 2
                            qRetFld1 = "[qStr02]"
                        Case 3
                            qRetFld1 = "[qStr03]"
                        Case 4
                            qRetFld1 = "[qStr04]"
                        Case 5
                            qRetFld1 = "[qStr05]"
                        Case 6
                            qRetFld1 = "[qStr06]"
                        Case 7
                            qRetFld1 = "[qStr07]"
                        Case 8
                            qRetFld1 = "[qStr08]"
                        Case 9
                            qRetFld1 = "[qStr09]"
                        Case 10
                            qRetFld1 = "[qStr10]"
                        Case 11
                            qRetFld1 = "[qStr11]"
                        Case 12
                            qRetFld1 = "[qStr12]"
                        Case 13
                            qRetFld1 = "[qStr13]"
                        Case 14
                            qRetFld1 = "[qStr14]"
                        Case 15
                            qRetFld1 = "[qStr15]"
                        Case 16
                            qRetFld1 = "[qStr16]"
                        Case 17
                            qRetFld1 = "[qStr17]"
                        Case 18
                            qRetFld1 = "[qStr18]"
                        Case 19
                            qRetFld1 = "[qStr19]"
                        Case 20
                            qRetFld1 = "[qStr20]"
                        Case 21
                            qRetFld1 = "[qStr21]"
                        Case 22
                            qRetFld1 = "[qStr22]"
                        Case 23
                            qRetFld1 = "[qStr23]"
                        Case 24
                            qRetFld1 = "[qStr24]"
                        Case 25
                            qRetFld1 = "[qStr25]"
                        Case 26
                            qRetFld1 = "[qStr26]"
                        Case 27
                            qRetFld1 = "[qStr27]"
                        Case 28
                            qRetFld1 = "[qStr28]"
                        Case 29
                            qRetFld1 = "[qStr29]"
                        Case 30
                            qRetFld1 = "[qStr30]"
                        Case 31
                            qRetFld1 = "[qStr31]"
                        Case 32
                            qRetFld1 = "[qStr32]"
                        Case 33
                            qRetFld1 = "[qStr33]"
                        Case 34
                            qRetFld1 = "[qStr34]"
                        Case 35
                            qRetFld1 = "[qStr35]"
                        Case 36
                            qRetFld1 = "[qStr36]"
                        Case Else
                            qRetFld1 = "[qStr01]"
                    End Select
            End Select

            '   移送元のデータを求める
            Select Case nKnd
                ' Source values are chosen by nRow2, not nRow1, so the destination name and the
                ' value can come from different slots, which is what moves data. Example: nKnd=2,
                ' nRow1=3, nRow2=5 gives qRetFld1="[nDte03]" and qRetDat1 = the nDte05 value.
                Case 2
                    Select Case nRow2
                        Case 2
                            qRetDat1 = CStr(oRdr("nDte02"))
                            qRetDat2 = CStr(oRdr("qDte02"))
                        Case 3
                            qRetDat1 = CStr(oRdr("nDte03"))
                            qRetDat2 = CStr(oRdr("qDte03"))
                        Case 4
                            qRetDat1 = CStr(oRdr("nDte04"))
                            qRetDat2 = CStr(oRdr("qDte04"))
                        Case 5
                            qRetDat1 = CStr(oRdr("nDte05"))
                            qRetDat2 = CStr(oRdr("qDte05"))
                        Case 6
                            qRetDat1 = CStr(oRdr("nDte06"))
                            qRetDat2 = CStr(oRdr("qDte06"))
                        Case 7
                            qRetDat1 = CStr(oRdr("nDte07"))
                            qRetDat2 = CStr(oRdr("qDte07"))
                        Case 8
                            qRetDat1 = CStr(oRdr("nDte08"))
                            qRetDat2 = CStr(oRdr("qDte08"))
                        Case 9
                            qRetDat1 = CStr(oRdr("nDte09"))
                            qRetDat2 = CStr(oRdr("qDte09"))
                        Case 10
                            qRetDat1 = CStr(oRdr("nDte10"))
                            qRetDat2 = CStr(oRdr("qDte10"))
                        Case 11
                            qRetDat1 = CStr(oRdr("nDte11"))
                            qRetDat2 = CStr(oRdr("qDte11"))
                        Case 12
                            qRetDat1 = CStr(oRdr("nDte12"))
                            qRetDat2 = CStr(oRdr("qDte12"))
                        Case Else
                            qRetDat1 = CStr(oRdr("nDte01"))
                            qRetDat2 = CStr(oRdr("qDte01"))
                    End Select
                ' Numbers come back as CStr text, and the caller places them into SQL without
                ' quotes.
                Case 3
                    Select Case nRow2
                        Case 2
                            qRetDat1 = CStr(oRdr("dNum02"))
                        Case 3
                            qRetDat1 = CStr(oRdr("dNum03"))
                        Case 4
                            qRetDat1 = CStr(oRdr("dNum04"))
                        Case 5
                            qRetDat1 = CStr(oRdr("dNum05"))
                        Case 6
                            qRetDat1 = CStr(oRdr("dNum06"))
                        Case 7
                            qRetDat1 = CStr(oRdr("dNum07"))
                        Case 8
                            qRetDat1 = CStr(oRdr("dNum08"))
                        Case 9
                            qRetDat1 = CStr(oRdr("dNum09"))
                        Case 10
                            qRetDat1 = CStr(oRdr("dNum10"))
                        Case 11
                            qRetDat1 = CStr(oRdr("dNum11"))
                        Case 12
                            qRetDat1 = CStr(oRdr("dNum12"))
                        Case Else
                            qRetDat1 = CStr(oRdr("dNum01"))
                    End Select
                ' CStr of a Boolean column yields the text True or False, which the caller also
                ' places unquoted.
                Case 4
                    Select Case nRow2
                        Case 2
                            qRetDat1 = CStr(oRdr("bChk02"))
                        Case 3
                            qRetDat1 = CStr(oRdr("bChk03"))
                        Case 4
                            qRetDat1 = CStr(oRdr("bChk04"))
                        Case 5
                            qRetDat1 = CStr(oRdr("bChk05"))
                        Case 6
                            qRetDat1 = CStr(oRdr("bChk06"))
                        Case 7
                            qRetDat1 = CStr(oRdr("bChk07"))
                        Case 8
                            qRetDat1 = CStr(oRdr("bChk08"))
                        Case 9
                            qRetDat1 = CStr(oRdr("bChk09"))
                        Case 10
                            qRetDat1 = CStr(oRdr("bChk10"))
                        Case 11
                            qRetDat1 = CStr(oRdr("bChk11"))
                        Case 12
                            qRetDat1 = CStr(oRdr("bChk12"))
                        Case Else
                            qRetDat1 = CStr(oRdr("bChk01"))
                    End Select
                ' String values get TrimEnd so trailing padding spaces are not copied into the
                ' destination slot; the caller adds the quotes.
                Case Else
                    Select Case nRow2
                        Case 2
                            qRetDat1 = CStr(oRdr("qStr02")).TrimEnd
                        Case 3
                            qRetDat1 = CStr(oRdr("qStr03")).TrimEnd
                        Case 4
                            qRetDat1 = CStr(oRdr("qStr04")).TrimEnd
                        Case 5
                            qRetDat1 = CStr(oRdr("qStr05")).TrimEnd
                        Case 6
                            qRetDat1 = CStr(oRdr("qStr06")).TrimEnd
                        Case 7
                            qRetDat1 = CStr(oRdr("qStr07")).TrimEnd
                        Case 8
                            qRetDat1 = CStr(oRdr("qStr08")).TrimEnd
                        Case 9
                            qRetDat1 = CStr(oRdr("qStr09")).TrimEnd
                        Case 10
                            qRetDat1 = CStr(oRdr("qStr10")).TrimEnd
                        Case 11
                            qRetDat1 = CStr(oRdr("qStr11")).TrimEnd
                        Case 12
                            qRetDat1 = CStr(oRdr("qStr12")).TrimEnd
                        Case 13
                            qRetDat1 = CStr(oRdr("qStr13")).TrimEnd
                        Case 14
                            qRetDat1 = CStr(oRdr("qStr14")).TrimEnd
                        Case 15
                            qRetDat1 = CStr(oRdr("qStr15")).TrimEnd
                        Case 16
                            qRetDat1 = CStr(oRdr("qStr16")).TrimEnd
                        Case 17
                            qRetDat1 = CStr(oRdr("qStr17")).TrimEnd
                        Case 18
                            qRetDat1 = CStr(oRdr("qStr18")).TrimEnd
                        Case 19
                            qRetDat1 = CStr(oRdr("qStr19")).TrimEnd
                        Case 20
                            qRetDat1 = CStr(oRdr("qStr20")).TrimEnd
                        Case 21
                            qRetDat1 = CStr(oRdr("qStr21")).TrimEnd
                        Case 22
                            qRetDat1 = CStr(oRdr("qStr22")).TrimEnd
                        Case 23
                            qRetDat1 = CStr(oRdr("qStr23")).TrimEnd
                        Case 24
                            qRetDat1 = CStr(oRdr("qStr24")).TrimEnd
                        Case 25
                            qRetDat1 = CStr(oRdr("qStr25")).TrimEnd
                        Case 26
                            qRetDat1 = CStr(oRdr("qStr26")).TrimEnd
                        Case 27
                            qRetDat1 = CStr(oRdr("qStr27")).TrimEnd
                        Case 28
                            qRetDat1 = CStr(oRdr("qStr28")).TrimEnd
                        Case 29
                            qRetDat1 = CStr(oRdr("qStr29")).TrimEnd
                        Case 30
                            qRetDat1 = CStr(oRdr("qStr30")).TrimEnd
                        Case 31
                            qRetDat1 = CStr(oRdr("qStr31")).TrimEnd
                        Case 32
                            qRetDat1 = CStr(oRdr("qStr32")).TrimEnd
                        Case 33
                            qRetDat1 = CStr(oRdr("qStr33")).TrimEnd
                        Case 34
                            qRetDat1 = CStr(oRdr("qStr34")).TrimEnd
                        Case 35
                            qRetDat1 = CStr(oRdr("qStr35")).TrimEnd
                        Case 36
                            qRetDat1 = CStr(oRdr("qStr36")).TrimEnd
                        Case Else
                            qRetDat1 = CStr(oRdr("qStr01")).TrimEnd
                    End Select
            End Select

        Catch ex As Exception
            '   データ編集異常
            With Err
                ' Err mirrors the exception caught above, so its number and description are what
                ' the caller sees.
                nRetErr = .Number
                qRetErr = .Description
            End With
            ' Jumping to the label skips the True assignment, leaving the result False.
            GoTo ReadColumnPair_Exit
        End Try

        ' Reached only when both lookups ran without an exception.
        ReadColumnPair = True

ReadColumnPair_Exit:

    End Function

    '----------------------------------------------------------------------------------------------------
    '   Ｆｕｎｃｔｉｏｎ：データを移送する
    '   Ｐａｒａｍｅｔｅｒ：
    '               qPthFil：移送先があるフォルダ
    '               nRowA： 項目のn行目
    '               nIdzS： 移送するデータの個数
    '               qIdzA： 移送するデータのキー
    '               nRetErr： (Ret)ｴﾗｰ番号
    '               qRetErr： (Ret)エラー内容
    '   Ｒｅｔｕｒｎ；True=正常、False=異常
    '----------------------------------------------------------------------------------------------------
    Private Function RemapRecords(ByVal qPthFil As String, ByVal nRowA() As Integer, ByVal nIdzS As Integer, ByVal qIdzA() As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean

        '------------------------------------------------------------------------------------------------------
        '   初期処理
        '------------------------------------------------------------------------------------------------------

        '   ＤＢ操作用
        Dim oCnn As OleDbConnection = Nothing
        ' A single command object serves every SELECT and UPDATE in this function, sharing one
        ' parameter list.
        Dim oCmd As OleDbCommand
        Dim oRdr As OleDbDataReader = Nothing
        Dim nKnd As Integer = 0
        Dim nRow1 As Integer = 0
        Dim nRow2 As Integer = 0
        Dim nIdz As Integer = 0
        Dim qDat1 As String = ""
        Dim qDat2 As String = ""
        Dim qFld1 As String = ""
        Dim qFld2 As String = ""
        Dim qSet As String = ""
        ' Index range 0..5; TryBuildRecordText fills it, and only entries 1..4 are written back
        ' below.
        Dim qClpA(5) As String
        Dim oTrn As OleDbTransaction = Nothing

        '   戻り値
        RemapRecords = False

        '------------------------------------------------------------------------------------------------------
        '   データを移送する
        '------------------------------------------------------------------------------------------------------
        Try
            ' Creating the objects inside Try lets the exit block dispose of whatever exists at
            ' the time of a failure.
            oCnn = New OleDbConnection
            oCmd = New OleDbCommand
            oRdr = Nothing

            '   データベースを開く
            If AccessDatabase.bMdb_Open(oCnn, qPthFil, AppSettings.PasswordDatabase, nRetErr, qRetErr) = False Then
                '   データベースが開けない
                GoTo RemapRecords_Exit
            End If

            ' Inside this With, bare .Member calls refer to oCmd; oRdr and oTrn are separate
            ' variables.
            With oCmd

                '   初期処理
                .Connection = oCnn
                .CommandType = System.Data.CommandType.Text
                ' One transaction covers every key, so all UPDATEs commit together at the end or
                ' are rolled back in the exit block.
                oTrn = oCnn.BeginTransaction
                .Transaction = oTrn

                ' Keys are read from qIdzA(1..nIdzS), so index 0 is not used; nIdzS=0 skips the
                ' loop and commits nothing.
                For nIdz = 1 To nIdzS

                    '   データのキー
                    .Parameters.Clear()
                    ' OleDb parameters are positional, and each SQL text in this iteration has
                    ' exactly one ?, the WHERE key, so this single parameter serves the SELECTs
                    ' and both UPDATEs.
                    .Parameters.AddWithValue("@qIdz", qIdzA(nIdz))

                    '   データが存在するか否か
                    .CommandText = "SELECT * FROM TblAax WHERE [qIdz]=?;"
                    ' Every source value is taken from this row as read before any change, so a
                    ' swap such as string 2↔3 works: each side reads the old value.
                    oRdr = .ExecuteReader
                    If oRdr.Read = True Then

                        '   データ存在
                        qSet = ""

                        '   項目１行目からのデータを組み立てる
                        For nRow1 = 1 To 72

                            '   種別と出力行を求める
                            Select Case nRow1
                                ' nRow1 walks the combined 72-slot layout (1–36 strings, 37–48
                                ' date pairs, 49–60 numbers, 61–72 checks), and nRow2 becomes the
                                ' slot within the kind. Example: nRow1=50 gives kind 3 and
                                ' nRow2=50-36-12=2, which is dNum02. A slot is written only when
                                ' nRowA(nRow1) names a different source slot.
                                Case 37 To 48
                                    nKnd = 2
                                    nRow2 = nRow1 - 36
                                Case 49 To 60
                                    nKnd = 3
                                    nRow2 = nRow1 - 36 - 12
                                Case 61 To 72
                                    nKnd = 4
                                    nRow2 = nRow1 - 36 - 24
                                Case Else
                                    nKnd = 1
                                    nRow2 = nRow1
                            End Select

                            '   移送元が異なる行のみ移送する
                            If nRowA(nRow1) <> nRow2 Then

                                '   カンマが必要か否か
                                If qSet <> "" Then
                                    ' A comma goes before every assignment except the first.
                                    qSet = qSet & ","
                                End If

                                '   移送先ＮＯと移送元ＮＯから項目名などを求める
                                If ReadColumnPair(oRdr, nKnd, nRow2, nRowA(nRow1), qFld1, qFld2, qDat1, qDat2, nRetErr, qRetErr) = False Then
                                    '   データ編集エラー
                                    GoTo RemapRecords_Exit
                                End If

                                '   項目とデータをセットする
                                Select Case nRow1
                                    ' For a date pair, the numeric part is written unquoted and
                                    ' the text part is quoted with embedded ' doubled.
                                    Case 37 To 48
                                        qSet = qSet & qFld1 & "=" & qDat1 & "," & qFld2 & "='" & Replace(qDat2, "'", "''") & "'"
                                    ' Number and check values are inserted as the bare CStr text.
                                    Case 49 To 60
                                        qSet = qSet & qFld1 & "=" & qDat1
                                    Case 61 To 72
                                        qSet = qSet & qFld1 & "=" & qDat1
                                    ' String values are quoted with ' doubled, so O'Neil becomes
                                    ' 'O''Neil'.
                                    Case Else
                                        qSet = qSet & qFld1 & "='" & Replace(qDat1, "'", "''") & "'"
                                End Select
                            End If
                        Next nRow1

                        '   項目設定のデータを移送する
                        oRdr.Close()

                        ' The reader was closed first because this connection cannot run another
                        ' command while a reader is open. With no changed slots qSet is empty and
                        ' the UPDATE is skipped, but the text rebuild below still runs.
                        If qSet <> "" Then
                            ' The ? is bound to the @qIdz parameter still set for this key.
                            qSet = "UPDATE TblAax SET " & qSet & " WHERE [qIdz]=?;"
                            .CommandText = qSet
                            .ExecuteNonQuery()
                        End If
                    Else
                        '   データが存在しない場合
                        Try
                            ' A close failure is ignored here, because the next step opens a new
                            ' reader anyway.
                            oRdr.Close()
                        Catch ex As Exception
                        End Try
                    End If

                    '   クリップボードの移送
                    .CommandText = "SELECT * FROM TblAax WHERE [qIdz]=?;"
                    ' The row is re-read after the UPDATE inside the same transaction, so
                    ' TryBuildRecordText sees the remapped values.
                    oRdr = .ExecuteReader
                    If oRdr.Read = True Then

                        ' TryBuildRecordText fills qClpA from the current row; a False result
                        ' aborts the whole run, and the transaction is rolled back.
                        If TryBuildRecordText(oRdr, qClpA, nRetErr, qRetErr) = False Then
                            '   クリップボード編集エラー
                            GoTo RemapRecords_Exit
                        End If

                        ' Entries 1..4 of qClpA go to qClpStr, qClpDte, qClpNum and qClpChk
                        ' respectively, each quoted with ' doubled.
                        qSet = "[qClpStr]='" & Replace(qClpA(1), "'", "''") & "',[qClpDte]='" & Replace(qClpA(2), "'", "''") & "',[qClpNum]='" & Replace(qClpA(3), "'", "''") & "',[qClpChk]='" & Replace(qClpA(4), "'", "''") & "'"
                        ' The reader must be closed before ExecuteNonQuery on the same connection.
                        oRdr.Close()

                        qSet = "UPDATE TblAax SET " & qSet & " WHERE [qIdz]=?;"
                        .CommandText = qSet
                        .ExecuteNonQuery()
                    Else
                        ' A key with no row is skipped without error.
                        oRdr.Close()
                    End If
                Next nIdz

                ' The commit happens only after every key succeeds; any earlier GoTo leaves it
                ' uncommitted, and the exit block rolls it back.
                oTrn.Commit()

                ' Disposes oCmd, the object of the With.
                .Dispose()
            End With

            '   データーベースを閉じる
            If AccessDatabase.bMdb_Close(oCnn, nRetErr, qRetErr) = False Then
                '   データベースが閉じない
                GoTo RemapRecords_Exit
            End If

        Catch ex As Exception
            '   データ移送処理異常
            With Err
                ' Err reflects the caught exception, and the transaction is rolled back below
                ' because the result is still False.
                nRetErr = .Number
                qRetErr = .Description
            End With
            GoTo RemapRecords_Exit
        End Try

        ' Reached only after the commit and a successful close.
        RemapRecords = True

' The cleanup below runs on both success and failure; each step sits in its own Try so one failing
' does not skip the rest.
RemapRecords_Exit:

        Try
            ' A reader left open by an aborted iteration is closed here.
            If oRdr IsNot Nothing Then
                oRdr.Close()
            End If
        Catch ex As Exception
        End Try

        '   トランザクション終了
        Try
            ' If the database never opened, oTrn is still Nothing, and the resulting exception is
            ' swallowed by the empty Catch.
            With oTrn
                ' Rollback happens only on failure; after a commit the transaction is just
                ' disposed.
                If RemapRecords = False Then
                    .Rollback()
                End If
                .Dispose()
            End With
        Catch ex As Exception
        End Try

        Try
            If oCnn IsNot Nothing Then
                ' The connection is disposed whether or not bMdb_Close ran.
                oCnn.Dispose()
            End If
        Catch ex As Exception
        End Try

    End Function

    '----------------------------------------------------------------------------------------------------
    '   Ｆｕｎｃｔｉｏｎ：データを移送する
    '       マスタの項目設定を更新する
    '   Ｐａｒａｍｅｔｅｒ：
    '               nCla： 移送するデータの属性
    '               nRowA： 項目のn行目
    '               nRetErr： (Ret)ｴﾗｰ番号
    '               qRetErr： (Ret)エラー内容
    '   Ｒｅｔｕｒｎ；True=正常、False=異常
    '----------------------------------------------------------------------------------------------------
    Private Function RewriteMasterRows(ByVal nCla As Integer, ByVal nRowA() As Integer, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean

        '------------------------------------------------------------------------------------------------------
        '   初期処理
        '------------------------------------------------------------------------------------------------------

        '   戻り値
        RewriteMasterRows = False

        '   ローカル変数
        Dim nRow1 As Integer = 0
        ' nRow2 is the source slot that nRowA assigns to destination slot nRow1.
        Dim nRow2 As Integer = 0
        Dim qLocMst As String = ""
        Dim qSubMst As String = ""
        Dim qSelTbl As String = ""
        ' Indexes 0..37 with 1..36 used; entry 0 stays 0, so a map value of 0 recreates no row.
        Dim nRows(37) As Integer
        Dim qClps(37) As String

        ' The master file name comes from GetDatabaseFileName(0), and its folder depends on the
        ' account kind.
        qLocMst = AppModule.GetDatabaseFileName(0)

        ' Only "evr" and "sky" set a folder; any other kind leaves qSubMst empty, and that empty
        ' path goes to bMdb_Open.
        Select Case AppModule.Account.Kind
            Case "evr"
                qSubMst = AppModule.Account.EvrFolder & qLocMst
            Case "sky"
                qSubMst = AppModule.Account.SkeletonFolder & qLocMst
        End Select

        '   データベース操作用
        Dim oCnn As OleDbConnection = Nothing
        Dim oCmd As OleDbCommand = Nothing
        Dim oTrn As OleDbTransaction = Nothing
        Dim oRdr As OleDbDataReader = Nothing

        ' Failures anywhere in this block go to the exit label, where a started transaction is
        ' rolled back.
        Try
            oCnn = New OleDbConnection
            oCmd = New OleDbCommand
            oRdr = Nothing

            '   データベースを開く
            If AccessDatabase.bMdb_Open(oCnn, qSubMst, AppSettings.PasswordDatabase, nRetErr, qRetErr) = False Then
                '   データベースが開けない
                GoTo RewriteMasterRows_Exit
            End If

            With oCmd

                '   初期処理
                .Connection = oCnn
                .CommandType = System.Data.CommandType.Text

                '   最初に数値項目と選択項目の項目名と処理行数を退避する
                For nRow1 = 1 To 36

                    ' Setting rows are keyed by nKnd = 1000 + slot and by class nCla, for example
                    ' slot 5 of class 2 is nKnd=1005, nCla=2; both values are integers
                    ' concatenated into the text.
                    qSelTbl = "SELECT * FROM TblMas" &
                                " WHERE [nKnd]=" & (1000 + nRow1).ToString() &
                                " AND [nCla]=" & nCla.ToString() & ";"
                    .CommandText = qSelTbl
                    oRdr = .ExecuteReader

                    ' Only the first matching row per slot is kept.
                    If oRdr.Read() Then

                        '   有
                        nRows(nRow1) = CInt(oRdr("nRowS"))
                        ' nRowS and the trimmed qClp are saved in memory because the rows are
                        ' deleted before being rewritten.
                        qClps(nRow1) = CStr(oRdr("qClp")).TrimEnd

                    Else

                        '   無
                        nRows(nRow1) = 0
                        ' A missing row is recorded as nRows 0, so any destination mapped to it is
                        ' not recreated.
                        qClps(nRow1) = ""
                    End If
                    oRdr.Close()
                Next nRow1

                '   トランザクション開始
                oTrn = oCnn.BeginTransaction
                ' The transaction starts after all 36 reads, so only the delete and the inserts
                ' are inside it.
                .Transaction = oTrn

                ' All 36 setting rows of this class are removed at once before reinsertion, so
                ' swapped slots cannot collide with rows still present.
                .CommandText = "DELETE FROM TblMas" &
                            " WHERE [nKnd] BETWEEN 1001 AND 1036" &
                            " AND [nCla]=" & nCla.ToString() & ";"
                .ExecuteNonQuery()

                For nRow1 = 1 To 36

                    ' Destination nRow1 takes the saved values of source slot nRow2; for example
                    ' nRowA(3)=5 writes Kind 1003 with the nRowS and qClp saved from 1005.
                    nRow2 = nRowA(nRow1)

                    ' A source with nRowS 0 or no saved row leaves the destination deleted.
                    If nRows(nRow2) > 0 Then

                        'ＭＡＳの全データを初期化する
                        AppModule.ResetMasterState()

                        ' Master is reset just before and then filled here; qZzf_SetSqlMas builds
                        ' the INSERT text from it.
                        With Master

                            ' Kind is the destination code, while nRowS and Clip carry the source
                            ' slot's saved values.
                            .Kind = 1000 + nRow1
                            .[Class] = nCla
                            .nRowS = nRows(nRow2)
                            .Clip = qClps(nRow2)

                        End With

                        '   INSERT文を編集する
                        qSelTbl = qZzf_SetSqlMas()

                        '   ＳＱＬ文を実行する
                        .CommandText = "INSERT INTO TblMas" & qSelTbl & ";"
                        ' Runs inside the transaction, so a failed insert rolls back the delete as
                        ' well.
                        .ExecuteNonQuery()
                    End If

                Next nRow1

                ' The delete and all inserts become permanent together here.
                oTrn.Commit()

                ' Disposes oCmd; the exit block disposes it again.
                .Dispose()
            End With

            '    データーベースを閉じる
            If AccessDatabase.bMdb_Close(oCnn, nRetErr, qRetErr) = False Then
                '   データベースが閉じない
                GoTo RewriteMasterRows_Exit
            End If

        Catch ex As Exception
            '   マスタのデータ設定処理異常
            With Err
                ' Err reflects the caught exception, and the result remains False for the rollback
                ' below.
                nRetErr = .Number
                qRetErr = .Description
            End With
            GoTo RewriteMasterRows_Exit
        End Try

        ' Reached only after the commit and a successful close.
        RewriteMasterRows = True

RewriteMasterRows_Exit:
        ' The cleanup below runs on success and failure alike.
        Try
            If oRdr IsNot Nothing Then
                oRdr.Close()
            End If
        Catch ex As Exception
        End Try

        ' Transaction End

        Try
            ' On failure the delete and inserts are undone; if the transaction never started, oTrn
            ' is Nothing and the error is swallowed.
            With oTrn
                If RewriteMasterRows = False Then
                    .Rollback()
                End If
                .Dispose()
            End With
        Catch ex As Exception
        End Try

        Try
            ' The command and connection are disposed even after an early failure.
            If oCmd IsNot Nothing Then
                oCmd.Dispose()
            End If
            If oCnn IsNot Nothing Then
                oCnn.Dispose()
            End If
        Catch ex As Exception
        End Try
        ' Returns the same value the function name already holds.
        Return RewriteMasterRows
    End Function

#End Region

#Region "検索条件"

    '----------------------------------------------------------------------------------------------------
    '   Ｆｕｎｃｔｉｏｎ：クリップボードの検索条件を読む
    '   Ｐａｒａｍｅｔｅｒ：
    '               nPtn： 検索条件ＮＯ
    '               qRetClp： (Ret)クリップボード項目
    '               nRetErr： (Ret)ｴﾗｰ番号
    '               qRetErr： (Ret)エラー内容
    '   Ｒｅｔｕｒｎ；True=正常、False=異常
    '----------------------------------------------------------------------------------------------------
    Public Function LoadPattern(ByVal nPtn As Integer, ByRef qRetClp As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean

        '------------------------------------------------------------------------------------------------------
        '   初期処理
        '------------------------------------------------------------------------------------------------------

        '   ローカル変数
        Dim lSkipFlg As Boolean = False

        '   戻り値
        LoadPattern = False

        ' Receives the raw file contents before decoding.
        Dim qData As String = ""
        Dim qPtnFil As String = ""

        '   検索条件ファイルを読む
        qPtnFil = AppHelpers.q_AppPth(True) & "kob6sch" & AppHelpers.q_StrRit((100 + nPtn).ToString, 2, 0) & ".ptn"
        ' The path is the application folder plus "kob6sch", a piece formed by q_StrRit from 100 +
        ' nPtn, and ".ptn"; SavePattern builds it identically, so a number saved is read back
        ' under the same number. A read failure passes the helper's error values through.
        If AppHelpers.b_FilDioI(qPtnFil, qData, nRetErr, qRetErr) = False Then
            GoTo LoadPattern_Exit
        End If

        ' Mode 2 of q_PwdDec pairs with mode 2 of q_PwdEnc in SavePattern; lSkipFlg set to True
        ' marks a decode failure.
        qRetClp = AppHelpers.q_PwdDec(2, qData, lSkipFlg)
        If lSkipFlg = True Then
            ' A decode failure is reported as -1 with a generic message, and qRetClp may already
            ' have been assigned.
            nRetErr = -1
            qRetErr = "ファイル処理中にエラーが発生しました。"
            GoTo LoadPattern_Exit
        End If

        ' Reached only when both reading and decoding succeed.
        LoadPattern = True

LoadPattern_Exit:
    End Function

    '--------------------------------------------------------------------------------
    '   Ｆｕｎｃｔｉｏｎ：クリップボードの検索条件を書く
    '   Ｐａｒａｍｅｔｅｒ：
    '               nPtn： 検索条件ＮＯ
    '               qClp： クリップボード
    '               nRetErr： (Ret)ｴﾗｰ番号
    '               qRetErr： (Ret)エラー内容
    '   Ｒｅｔｕｒｎ；True=正常、False=異常
    '--------------------------------------------------------------------------------
    Public Function SavePattern(ByVal nPtn As Integer, ByVal qClp As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean

        '------------------------------------------------------------------------------------------------------
        '   初期処理
        '------------------------------------------------------------------------------------------------------

        '   ローカル変数
        Dim lSkipFlg As Boolean = False

        '   戻り値
        SavePattern = False

        ' Holds the encoded text that is written to the file.
        Dim qData As String = ""
        Dim qPtnFil As String = ""

        '   検索条件ファイルを書く
        qPtnFil = AppHelpers.q_AppPth(True) & "kob6sch" & AppHelpers.q_StrRit((100 + nPtn).ToString, 2, 0) & ".ptn"
        ' The text is encoded with mode 2 before writing, matching the mode LoadPattern decodes
        ' with; if lSkipFlg is set, nothing is written.
        qData = AppHelpers.q_PwdEnc(2, qClp, lSkipFlg)
        If lSkipFlg = True Then
            nRetErr = -1
            qRetErr = "ファイル処理中にエラーが発生しました。"
            GoTo SavePattern_Exit
        End If

        ' The write helper's error number and message pass straight through to the caller.
        If AppHelpers.b_FilDioO(qPtnFil, qData, nRetErr, qRetErr) = False Then
            GoTo SavePattern_Exit
        End If

        ' Reached only when both encoding and writing succeed.
        SavePattern = True

SavePattern_Exit:

    End Function

#End Region

End Module
