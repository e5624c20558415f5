' Saves settings in two ways. SaveIni, SaveMaster and SavePresets each replace one row in the
' TblIni, TblMas or TblPrs table of an Access database. Each opens the database through
' AccessDatabase.bMdb_Open and starts a transaction. It deletes the old row, inserts a row built
' by a qZzf_SetSql* helper, commits and closes, and rolls back in a shared cleanup block on any
' failure. SaveLocal writes the Local fields as lines of a Shift-JIS text file. Every method
' returns True only on full success; otherwise it returns False, with details in nRetErr and
' qRetErr.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Friend Module AccessRowExporter

    '     *************************************
    '     *  イニ･マスタを物理ファイル書出
    '     *************************************
    Private Function SaveIni(ByVal bCnv As Boolean, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean

        'エラー・トラップ開始(areaOpen)
        'このメソッドで始まったトランザクションのクローズ(Commit, RollBack)も行う)

        '戻り値を初期化(1)
        SaveIni = False

        '作業
        Dim qFilMdb As String = ""
        Dim qPthMdb As String = ""
        Dim qSqlIns As String = ""

        ' The file name comes from GetDatabaseFileName(0) and the folder from the account kind.
        ' For "evr" the folder is EvrFolder, whatever bCnv is. For "sky", a conversion (bCnv True)
        ' uses qFolTmp and otherwise SkeletonFolder; for example, Kind "sky" with bCnv False gives
        ' SkeletonFolder & file name. Any other kind leaves qPthMdb at its initial value.
        qFilMdb = AppModule.GetDatabaseFileName(0)
        '変換の場合
        Select Case AppModule.Account.Kind
            Case "evr"
                qPthMdb = AppModule.Account.EvrFolder & qFilMdb
            Case "sky"
                '変換の場合
                If bCnv = True Then
                    qPthMdb = AppModule.Account.qFolTmp & qFilMdb
                Else
                    qPthMdb = AppModule.Account.SkeletonFolder & qFilMdb
                End If
        End Select

        'トランザクション・オブジェクト(1)
        Dim trn As OleDbTransaction = Nothing
        ' Every failure path, including a False return from open or close, jumps to LblEnd with
        ' SaveIni still False, so the cleanup there attempts a rollback.
        Try

            Dim cnn As OleDbConnection = New OleDbConnection
            Dim cmd As OleDbCommand = New OleDbCommand

            'オープン成功の場合(1)
            If AccessDatabase.bMdb_Open(cnn, qPthMdb, AppSettings.PasswordDatabase, nRetErr, qRetErr) = True Then

                '両方とも成功の場合(1)
                With cmd
                    .Connection = cnn

                    'トランザクション・オブジェクト(1)
                    trn = cnn.BeginTransaction()
                    ' The command must be enlisted in the transaction begun on its connection,
                    ' because OleDb refuses to execute a command on a connection with a pending
                    ' transaction unless Transaction is set.
                    .Transaction = trn
                    .CommandType = CommandType.Text

                    '挿入作成
                    qSqlIns = qZzf_SetSqlIni()

                    '既にあれば削除
                    Try
                        ' Any row with this fixed key is removed first, so the insert replaces it
                        ' rather than adding beside it. A failing DELETE is swallowed and the
                        ' insert is still attempted.
                        .CommandText = "DELETE FROM TblIni WHERE [qIdz]='1000000000000000';"
                        .ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                    '1行追加
                    .CommandText = "INSERT INTO TblIni" & qSqlIns & ";"
                    ' Unlike the DELETE, a failing INSERT reaches the outer Catch, which records
                    ' Err and leaves the transaction to be rolled back at LblEnd.
                    .ExecuteNonQuery()

                    'トランザクション・オブジェクト終了(1)
                    trn.Commit()
                    .Dispose()

                End With

                'アクセス･クローズ(1)
                If AccessDatabase.bMdb_Close(cnn, nRetErr, qRetErr) = False Then
                    ' The commit has already happened by this point. A failed close still makes
                    ' the result False, even though the row is saved.
                    GoTo LblEnd
                End If

            Else
                GoTo LblEnd
            End If

        Catch ex As Exception
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
            GoTo LblEnd
        End Try

        '処理成功
        SaveIni = True

' This cleanup runs on success and failure alike. On failure, Rollback undoes the DELETE and
' INSERT. If the open failed, trn is still Nothing; the resulting exception is caught and ignored,
' as are any from Rollback or Dispose.
LblEnd:
        'トランザクション・オブジェクト(1)
        Try
            With trn
                'ロールバック
                If SaveIni = False Then
                    .Rollback()
                End If
                'クローズ
                .Dispose()
            End With
        Catch ex As Exception
        End Try

    End Function

    '     *************************************
    '     *   印刷設定を物理ファイル書出
    '     *************************************
    Private Function SaveLocal(Optional ByRef nRetErr As Integer = 0, Optional ByRef qRetErr As String = "") As Boolean

        '書出設定を開く(編集)

        '戻り値を初期化(編集)
        SaveLocal = False

        Try

            '書出設定を開く
            '--------------
            Dim oFil As System.IO.StreamWriter
            ' Passing False for append overwrites the file on every save. Boolean and numeric
            ' members are written in their default text form, so a True flag becomes the line
            ' "True".
            oFil = New System.IO.StreamWriter(AppSettings.LocalFile, False, System.Text.Encoding.GetEncoding("shift_jis"))
            With oFil

                ' Lines carry values without labels, so the line order is the file layout. Adding,
                ' removing or reordering a member shifts every later value for anything that reads
                ' the file back.
                .WriteLine(Local.FolderPath)
                .WriteLine(Local.FilePath)
                .WriteLine(Local.CopyTitleEnabled)
                .WriteLine(Local.bChkPaper)
                .WriteLine(Local.bChkPassive)
                .WriteLine(Local.ClipGroupWidth)
                .WriteLine(Local.ClipBarcodeWidth)
                .WriteLine(Local.ClipSummaryWidth)
                .WriteLine(Local.ClipExpandWidth)
                .WriteLine(Local.ClipMasterWidth)
                .WriteLine(Local.ImportHeaderIndex)
                .WriteLine(Local.MasterFuzzy)
                .WriteLine(Local.MasterLearn)
                .WriteLine(Local.bMasDel)
                .WriteLine(Local.MarkFieldIndex)
                .WriteLine(Local.MarkDataIndex)
                .WriteLine(Local.bDelCma)
                .WriteLine(Local.bAddHed)
                .WriteLine(Local.bExpHst)
                .WriteLine(Local.bExpUpd)
                .WriteLine(Local.SortField1)
                .WriteLine(Local.SortOrder1)
                .WriteLine(Local.SortField2)
                .WriteLine(Local.SortOrder2)
                .WriteLine(Local.SortField3)
                .WriteLine(Local.SortOrder3)
                .WriteLine(Local.SortFieldHeader)
                .WriteLine(Local.SortOrderHeader)
                .WriteLine(Local.bPrnMono)
                .WriteLine(Local.bPrvCustom)
                .WriteLine(Local.dPrvZoom)
                .WriteLine(Local.PreviewSmooth)
                .WriteLine(Local.bPrvMono)

                ' These last two lines follow the preview settings. Any new setting appended after
                ' them keeps the positions of all earlier values unchanged.
                .WriteLine(Local.PrintChanged)
                .WriteLine(Local.ProfileKind)
                .Close()
                .Dispose()
            End With

        Catch ex As Exception
            ' Any I/O failure, such as an unwritable path, returns False with the error number and
            ' text in the ByRef outputs. Callers may omit those outputs, since they are Optional.
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
            GoTo LblEnd
        End Try

        '処理成功(編集)
        SaveLocal = True

LblEnd:
    End Function


    '     *************************************
    '     *  マスタを物理ファイル書出
    '     *************************************
    Private Function SaveMaster(ByVal bCnv As Boolean, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean

        'エラー・トラップ開始(areaOpen)
        'このメソッドで始まったトランザクションのクローズ(Commit, RollBack)も行う)

        '戻り値を初期化(1)
        SaveMaster = False

        '作業
        Dim qPthMdb As String = ""
        Dim qSqlIns As String = ""

        ' The path rule is the same as in SaveIni: "evr" always uses EvrFolder, while "sky"
        ' chooses qFolTmp or SkeletonFolder by bCnv.
        Select Case AppModule.Account.Kind
            Case "evr"
                qPthMdb = AppModule.Account.EvrFolder & AppModule.GetDatabaseFileName(0)
            Case "sky"
                '変換の場合
                If bCnv = True Then
                    qPthMdb = AppModule.Account.qFolTmp & AppModule.GetDatabaseFileName(0)
                Else
                    qPthMdb = AppModule.Account.SkeletonFolder & AppModule.GetDatabaseFileName(0)
                End If
        End Select

        'トランザクション・オブジェクト(1)
        Dim trn As OleDbTransaction = Nothing
        Try

            Dim cnn As OleDbConnection = New OleDbConnection
            Dim cmd As OleDbCommand = New OleDbCommand

            'オープン成功の場合(1)
            If AccessDatabase.bMdb_Open(cnn, qPthMdb, AppSettings.PasswordDatabase, nRetErr, qRetErr) = True Then

                '両方とも成功の場合(1)
                With cmd
                    .Connection = cnn

                    'トランザクション・オブジェクト(1)
                    trn = cnn.BeginTransaction()
                    .Transaction = trn
                    .CommandType = CommandType.Text

                    '既にあれば削除
                    .CommandText = "DELETE FROM TblMas WHERE [nKnd]=" & Master.Kind.ToString & " AND [nCla]=" & Master.[Class].ToString & ";"
                    ' Rows are keyed by Master.Kind and Master.Class, concatenated as text into
                    ' the SQL. For example, Kind 2 and Class 5 give WHERE [nKnd]=2 AND [nCla]=5.
                    ' This DELETE is not wrapped in its own Try, so its failure aborts the save
                    ' and rolls back.
                    .ExecuteNonQuery()

                    '挿入作成
                    qSqlIns = qZzf_SetSqlMas()

                    '1行追加
                    .CommandText = "INSERT INTO TblMas" & qSqlIns & ";"
                    ' The text from qZzf_SetSqlMas is appended directly after the table name, so
                    ' it must supply the column list and VALUES clause itself.
                    .ExecuteNonQuery()

                    'トランザクション・オブジェクト終了(1)
                    trn.Commit()
                    .Dispose()

                End With

                'アクセス･クローズ(1)
                If AccessDatabase.bMdb_Close(cnn, nRetErr, qRetErr) = False Then
                    GoTo LblEnd
                End If

            Else
                GoTo LblEnd
            End If

        Catch ex As Exception
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
            GoTo LblEnd
        End Try

        '処理成功
        SaveMaster = True

' The cleanup behaves as in SaveIni: Rollback runs only while SaveMaster is False, and a Nothing
' trn or a failing Rollback is silently ignored.
LblEnd:
        'トランザクション・オブジェクト(1)
        Try
            With trn
                'ロールバック
                If SaveMaster = False Then
                    .Rollback()
                End If
                'クローズ
                .Dispose()
            End With
        Catch ex As Exception
        End Try

    End Function

    '     *************************************
    '     *  TblPrsを物理ファイル書出
    '     *************************************
    Private Function SavePresets(ByVal bCnv As Boolean, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean

        'エラー・トラップ開始(areaOpen)
        'このメソッドで始まったトランザクションのクローズ(Commit, RollBack)も行う)

        '戻り値を初期化(1)
        SavePresets = False

        '作業
        Dim qFilMdb As String = ""
        Dim qPthMdb As String = ""
        Dim qSqlIns As String = ""

        ' The database path is chosen by the same account-kind and bCnv rule as in SaveIni and
        ' SaveMaster.
        qFilMdb = AppModule.GetDatabaseFileName(0)
        '変換の場合
        Select Case AppModule.Account.Kind
            Case "evr"
                qPthMdb = AppModule.Account.EvrFolder & qFilMdb
            Case "sky"
                '変換の場合
                If bCnv = True Then
                    qPthMdb = AppModule.Account.qFolTmp & qFilMdb
                Else
                    qPthMdb = AppModule.Account.SkeletonFolder & qFilMdb
                End If
        End Select

        'トランザクション・オブジェクト(1)
        Dim trn As OleDbTransaction = Nothing
        Try

            Dim cnn As OleDbConnection = New OleDbConnection
            Dim cmd As OleDbCommand = New OleDbCommand

            'オープン成功の場合(1)
            If AccessDatabase.bMdb_Open(cnn, qPthMdb, AppSettings.PasswordDatabase, nRetErr, qRetErr) = True Then

                '両方とも成功の場合(1)
                With cmd
                    .Connection = cnn

                    'トランザクション・オブジェクト(1)
                    trn = cnn.BeginTransaction()
                    .Transaction = trn
                    .CommandType = CommandType.Text

                    '挿入作成
                    qSqlIns = qZzf_SetSqlPrs()

                    '既にあれば削除
                    Try
                        ' As in SaveIni, any TblPrs row with this fixed key is deleted first, and
                        ' a failure here is ignored so that the insert still runs.
                        .CommandText = "DELETE FROM TblPrs WHERE [qIdz]='1000000000000000';"
                        .ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                    '1行追加
                    .CommandText = "INSERT INTO TblPrs" & qSqlIns & ";"
                    .ExecuteNonQuery()

                    'トランザクション・オブジェクト終了(1)
                    trn.Commit()
                    .Dispose()

                End With

                'アクセス･クローズ(1)
                If AccessDatabase.bMdb_Close(cnn, nRetErr, qRetErr) = False Then
                    GoTo LblEnd
                End If

            Else
                GoTo LblEnd
            End If

        Catch ex As Exception
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
            GoTo LblEnd
        End Try

        '処理成功
        SavePresets = True

' The shared cleanup rolls back only while SavePresets is False, and every exception from a
' Nothing or finished transaction is swallowed.
LblEnd:
        'トランザクション・オブジェクト(1)
        Try
            With trn
                'ロールバック
                If SavePresets = False Then
                    .Rollback()
                End If
                'クローズ
                .Dispose()
            End With
        Catch ex As Exception
        End Try

    End Function

End Module
