' Drives an item move over the group databases of one class by working on their copies in the
' account's temp folder. TryMoveItems visits each group whose class matches. For each, it has
' TryLoadIdList read that database's qIdz values, in order, into a 1-based array, then passes the
' path, the caller's row array and that id list to RemapRecords. TryBuildRecordText turns the
' current row of an open reader into four CRLF-joined text blocks, one per column family. Each
' function reports failure by returning False and leaving an error number and text in its ByRef
' parameters.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports FarPoint.Win.Spread.CellType
Imports C1.Win.C1Ribbon
Imports GrapeCity.Win.Editors


Partial Module AccessRowExporter

    '==============================================================================
    '	◇ [function] メイン：データベースファイルをリバースして移動
    '==============================================================================
    Private Function TryMoveItems(ByVal nCla As Integer, _
                            ByVal nRowA() As Integer, _
                            ByRef nRetErr As Integer, _
                            ByRef qRetErr As String) As Boolean

        ' Stays False unless the loop runs through every group; each GoTo Loop_Exit skips the
        ' assignment to True, so the error branch below runs.
        Dim bRtn As Boolean = False '--- [戻値]

        Dim i1Gid As Integer = 0 '--- [変数]：内部処理用
        Dim i1Idz As Integer = 0 '--- [変数]：内部処理用
        Dim qMdb As String = ""  '--- [変数]：内部処理用
        Dim qMdb0 As String = "" '--- [変数]：内部処理用
        Dim qMdb1 As String = "" '--- [変数]：内部処理用

        Dim qIdzA() As String '--- [変数]：データテーブルレコード配列退避用

        ' Group ids run from 1 to GroupLimit; a limit of 0 or less skips the loop and returns True
        ' without touching any database.
        Dim i1Max As Integer = AppModule.o1Max.GroupLimit

        '--- メインルーチン
        For i1Gid = 1 To i1Max
            ' Several groups may share the requested class; they are handled in ascending group
            ' id, so a failure in a later group comes after RemapRecords has already run for
            ' earlier ones.
            If nCla = AppHelpers.o0GrpA(i1Gid).nCla Then

                qMdb = AppModule.GetDatabaseFileName(i1Gid)
                ' The path is plain concatenation of the temp folder and the group's file name,
                ' with no separator inserted between them.
                qMdb0 = AppModule.Account.qFolTmp & qMdb
                ' ReDim without Preserve gives each group a fresh, empty array; with nAasRowS =
                ' 100 its indices run 0 to 101, slot 0 stays unused and TryLoadIdList fills at
                ' most slots 1 to 100.
                ReDim qIdzA(AppModule.o1Max.nAasRowS + 1)
                ' Reset for every group; carrying over the previous group's count would make
                ' TryLoadIdList start at a later slot or stop early at the limit.
                i1Idz = 0
                If Not TryLoadIdList(qMdb0, i1Idz, qIdzA, nRetErr, qRetErr) Then GoTo Loop_Exit

                '-------------------------------------------------------------
                If Not RemapRecords(qMdb0, nRowA, i1Idz, qIdzA, nRetErr, qRetErr) Then GoTo Loop_Exit
                '-------------------------------------------------------------

            End If
        Next i1Gid


        '-----------------------------------------------------------------------------------
        bRtn = True  '--- [戻値]

Loop_Exit:

        If Not bRtn Then
            '--- 項目移動に失敗したらエラーメッセージを表示
            AppHelpers.q0Msg = "項目移動過程でエラーが発生し、項目移動できませんでした。" & vbCrLf
            AppHelpers.q0Msg = AppHelpers.q0Msg & vbCrLf & "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf
            ' nRetErr and qRetErr hold whatever the failing helper stored: either the Err number
            ' and description of a caught exception or the values set by the AccessDatabase
            ' open/close routines.
            AppHelpers.q0Msg = AppHelpers.q0Msg & vbCrLf & "エラー内容(" & nRetErr.ToString & ")： " & qRetErr
            AppHelpers.q0Ttl = "■ 項目移動エラー ■"
            AppHelpers.n0Dmy = MessageDialog.n_MsgBox(4, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
            Call AppHelpers.a_FolDelMak(AppModule.Account.qFolTmp)  '--- テンポラリフォルダを初期化する
        End If

        TryMoveItems = bRtn  '--- [function]終了

    End Function


    '==============================================================================
    '   ◇ [function] サブ：テーブルの対象レコードインデックス番号を格納
    '==============================================================================
    Private Function TryLoadIdList(ByVal qPthFil As String, _
                            ByRef nRetIdzS As Integer, _
                            ByRef qRetIdzA() As String, _
                            ByRef nRetErr As Integer, _
                            ByRef qRetErr As String) As Boolean

        ' Returns True only when reading and closing both succeed; if open or close fails, the
        ' function exits with False and keeps the error fields as the AccessDatabase routine set
        ' them.
        Dim bRtn As Boolean = False '--- [戻値]
        Dim i1Cnt As Integer = 0
        Dim oCon As New OleDb.OleDbConnection
        Dim oCom As New OleDb.OleDbCommand
        Dim oRdr As OleDbDataReader = Nothing

        Try


            '--- データベースオープン
            If Not AccessDatabase.bMdb_Open(oCon, qPthFil, AppSettings.PasswordDatabase, nRetErr, qRetErr) Then Exit Function

            With oCom
                .Connection = oCon
                .CommandType = CommandType.Text
                ' Rows are sorted ascending on qIdz, so slot 1 receives the first id in that order
                ' and later slots follow it.
                .CommandText = "SELECT * FROM TblAax ORDER BY [qIdz]ASC;"
                oRdr = .ExecuteReader
                While (oRdr.Read())
                    ' The caller's count is added to, not reset, so it must be 0 on entry for ids
                    ' to start at slot 1.
                    ' At most nAasRowS ids are stored; reading stops once the count reaches that
                    ' limit.
                    If nRetIdzS >= AppModule.o1Max.nAasRowS Then Exit While
                    nRetIdzS = nRetIdzS + 1
                    '--- 一意識別値(文字列型)を追加
                    qRetIdzA(nRetIdzS) = CStr(oRdr("qIdz")).TrimEnd
                End While
                .Dispose()
            End With

            '--- データベースクローズ
            If Not AccessDatabase.bMdb_Close(oCon, nRetErr, qRetErr) Then Exit Function

        Catch oExcept As Exception
            ' Err() reflects the exception just caught, so its Number and Description become the
            ' reported error.
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
            ' The reader is closed only if ExecuteReader got far enough to assign it; the
            ' connection is closed in either case before returning False.
            If oRdr IsNot Nothing Then oRdr.Close()
            oCon.Close()
            Exit Function
        End Try

        '--- [戻値]
        bRtn = True

        '--- [function]終了
        TryLoadIdList = bRtn

    End Function


    '==============================================================================
    '   ◇ [function] サブ：クリップボードテキスト内容を作成
    '==============================================================================
    Private Function TryBuildRecordText(ByRef oRdr As OleDbDataReader, _
                            ByRef qRetClpA() As String, _
                            ByRef nRetErr As Integer, _
                            ByRef qRetErr As String) As Boolean

        ' Works on the reader's current row, so the caller must already have advanced it with
        ' Read; qRetClpA needs an upper bound of at least 4, and slot 0 is never written.
        Dim bRtn As Boolean = False

        Try

            ' The 36 text columns qStr01 to qStr36 are trimmed of trailing spaces and joined with
            ' CRLF, with none after the last, so splitting on CRLF gives exactly 36 lines unless a
            ' value itself contains a line break.
            qRetClpA(1) = CStr(oRdr("qStr01")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr02")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr03")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr04")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr05")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr06")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr07")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr08")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr09")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr10")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr11")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr12")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr13")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr14")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr15")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr16")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr17")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr18")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr19")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr20")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr21")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr22")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr23")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr24")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr25")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr26")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr27")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr28")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr29")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr30")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr31")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr32")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr33")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr34")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr35")).TrimEnd & vbCrLf & _
                CStr(oRdr("qStr36")).TrimEnd

            ' The date, number and check columns are converted with CStr and not trimmed, so their
            ' text follows VB's conversion formatting; each of these three blocks holds 12 lines.
            qRetClpA(2) = CStr(oRdr("qDte01")) & vbCrLf & _
                CStr(oRdr("qDte02")) & vbCrLf & _
                CStr(oRdr("qDte03")) & vbCrLf & _
                CStr(oRdr("qDte04")) & vbCrLf & _
                CStr(oRdr("qDte05")) & vbCrLf & _
                CStr(oRdr("qDte06")) & vbCrLf & _
                CStr(oRdr("qDte07")) & vbCrLf & _
                CStr(oRdr("qDte08")) & vbCrLf & _
                CStr(oRdr("qDte09")) & vbCrLf & _
                CStr(oRdr("qDte10")) & vbCrLf & _
                CStr(oRdr("qDte11")) & vbCrLf & _
                CStr(oRdr("qDte12"))

            qRetClpA(3) = CStr(oRdr("dNum01")) & vbCrLf & _
            CStr(oRdr("dNum02")) & vbCrLf & _
            CStr(oRdr("dNum03")) & vbCrLf & _
            CStr(oRdr("dNum04")) & vbCrLf & _
            CStr(oRdr("dNum05")) & vbCrLf & _
            CStr(oRdr("dNum06")) & vbCrLf & _
            CStr(oRdr("dNum07")) & vbCrLf & _
            CStr(oRdr("dNum08")) & vbCrLf & _
            CStr(oRdr("dNum09")) & vbCrLf & _
            CStr(oRdr("dNum10")) & vbCrLf & _
            CStr(oRdr("dNum11")) & vbCrLf & _
            CStr(oRdr("dNum12"))

            qRetClpA(4) = CStr(oRdr("bChk01")) & vbCrLf & _
            CStr(oRdr("bChk02")) & vbCrLf & _
            CStr(oRdr("bChk03")) & vbCrLf & _
            CStr(oRdr("bChk04")) & vbCrLf & _
            CStr(oRdr("bChk05")) & vbCrLf & _
            CStr(oRdr("bChk06")) & vbCrLf & _
            CStr(oRdr("bChk07")) & vbCrLf & _
            CStr(oRdr("bChk08")) & vbCrLf & _
            CStr(oRdr("bChk09")) & vbCrLf & _
            CStr(oRdr("bChk10")) & vbCrLf & _
            CStr(oRdr("bChk11")) & vbCrLf & _
            CStr(oRdr("bChk12"))

        Catch oExcept As Exception
            ' A DBNull in any column makes CStr throw and lands here; slots assigned before the
            ' failing column keep their new text even though the function returns False.
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
            Exit Function
        End Try

        '--- [戻値]
        bRtn = True

        '--- [function]終了
        TryBuildRecordText = bRtn

    End Function


End Module
