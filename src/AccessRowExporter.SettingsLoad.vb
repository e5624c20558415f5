' Fills three module-level settings stores: Headers from table TblHed, with one row per class, and
' Ini from table TblIni, both in the same Access database, plus Local from a text file with one
' value per line. The two database readers build the database path from the account kind and open
' it through AccessDatabase.bMdb_Open. They read with an OleDbCommand and close through
' AccessDatabase.bMdb_Close. Each function returns True on success and otherwise leaves through
' Exit Function with the default False, copying Err into nRetErr and qRetErr inside its Catch. The
' three functions do not call one another.
Option Explicit On
Option Strict On

Imports System.Data.OleDb
Imports System.IO
Imports System.Text

Partial Friend Module AccessRowExporter

    ' 既存行情報を配列に読込
    Private Function LoadHeaders(Optional ByRef nRetErr As Integer = 0, _
                                 Optional ByRef qRetErr As String = "") As Boolean

        ' Reads one TblHed row per class number into Headers(n), for n from 1 to the class count,
        ' so Headers is used from index 1. A class with no matching row keeps whatever Headers(n)
        ' held before. Any exception returns False with the error in the ByRef outputs, including
        ' the cast error CStr or CBool raise on a NULL column.
        Dim n As Integer = 0

        Dim nClaS As Integer = 0

        Dim qFilMdb As String = ""
        Dim qCnnMdb As String = ""
        Dim qSqlSel As String = ""

        ' クラス数
        nClaS = AppModule.o1Max.ClaimLimit
        ' A limit of 0 is raised to 1 so the loop still reads class 1. For example, a ClaimLimit
        ' of 3 runs queries for nCla 1, 2 and 3. A negative limit is not adjusted, and the loop
        ' then runs no times.
        If (nClaS = 0) Then
            nClaS = 1
        End If

        ' フォルダパスに繋げるファイル名を取得
        qFilMdb = AppModule.GetDatabaseFileName(0)
        ' Builds the full database path by putting the folder for the account kind in front of the
        ' file name. For any kind other than evr or sky, the path stays empty when it is passed to
        ' bMdb_Open.
        With AppModule.Account
            Select Case .Kind
                Case "evr"
                    qCnnMdb = .EvrFolder & qFilMdb
                Case "sky"
                    qCnnMdb = .SkeletonFolder & qFilMdb
            End Select
        End With

        Try

            Dim oConMdb As New OleDbConnection
            Dim oCmdMdb As New OleDbCommand

            Dim oRdrMdb As OleDbDataReader = Nothing

            ' コネクション
            If Not (AccessDatabase.bMdb_Open(oConMdb, qCnnMdb, AppSettings.PasswordDatabase, _
                                             nRetErr, qRetErr)) Then
                ' Leaves with the default False before anything has been read into Headers.
                Exit Function
            End If

            With oCmdMdb
                .Connection = oConMdb
                .CommandType = CommandType.Text
                For n = 1 To nClaS
                    ' Only nCla changes between queries, and n serves as both the nCla filter and
                    ' the Headers index, so the row for class n lands in Headers(n). The qIdz
                    ' literal is the same fixed key that LoadIniSettings uses for TblIni.
                    qSqlSel = "SELECT * FROM TblHed" _
                            & " WHERE [qIdz]='" & "1000000000000000" & "'" _
                            & " AND [nCla]=" & n.ToString & ";"
                    .CommandText = qSqlSel
                    oRdrMdb = .ExecuteReader
                    ' Only the first matching row is used; any further rows with the same key and
                    ' class are ignored.
                    If oRdrMdb.Read Then
                        With Headers(n)
                            ' Id gets fixed placeholder text rather than a column value, and Class
                            ' records n so each entry carries its own index.
                            .Id = "<idz>"
                            .[Class] = n
                            ' utb_Huh
                            .Schema = CStr(oRdrMdb("qSch"))
                            ' utb_Huh /// 項目名
                            .qClpStrUse = CStr(oRdrMdb("qClpStrUse"))
                            .qClpStrNme = CStr(oRdrMdb("qClpStrNme"))
                            .qClpStrIme = CStr(oRdrMdb("qClpStrIme"))
                            .qClpDteUse = CStr(oRdrMdb("qClpDteUse"))
                            .ClipDateName = CStr(oRdrMdb("qClpDteNme"))
                            .qClpNumUse = CStr(oRdrMdb("qClpNumUse"))
                            .ClipAmountName = CStr(oRdrMdb("qClpNumNme"))
                            .ClipAmountKey = CStr(oRdrMdb("qClpNumKta"))
                            .ClipAmountComma = CStr(oRdrMdb("qClpNumCma"))
                            .qClpChkUse = CStr(oRdrMdb("qClpChkUse"))
                            .ClipFlagName = CStr(oRdrMdb("qClpChkNme"))
                            ' utb_Huh /// b,q:History
                            .bUseHstRowS = CBool(oRdrMdb("bUseHstRowS"))
                            .bUseHstChkS = CBool(oRdrMdb("bUseHstChkS"))
                            .bUseHstDteLast = CBool(oRdrMdb("bUseHstDteLast"))
                            .bUseHstSum = CBool(oRdrMdb("bUseHstSum"))
                            .qHstRowS = CStr(oRdrMdb("qHstRowS"))
                            .HistoryFlagCountText = CStr(oRdrMdb("qHstChkS"))
                            .qHstDteLast = CStr(oRdrMdb("qHstDteLast"))
                            .qHstSum = CStr(oRdrMdb("qHstSum"))
                            ' utb_Huh /// q,b:Ext1
                            .Extension1 = CStr(oRdrMdb("qExt1"))
                            .Extension2 = CStr(oRdrMdb("qExt2"))
                            .Extension3 = CStr(oRdrMdb("qExt3"))
                            ' utb_Huh /// b,q:Upd
                            .bUseUpd = CBool(oRdrMdb("bUseUpd"))
                            .UpdateText = CStr(oRdrMdb("qUpd"))
                            ' utb_Huh /// Ext4,5,6
                            .Extension4 = CStr(oRdrMdb("qExt4"))
                            .Extension5 = CStr(oRdrMdb("qExt5"))
                            .Extension6 = CStr(oRdrMdb("qExt6"))
                            ' utb_Huh /// b,q:任意項目
                            .bUseAahChk = CBool(oRdrMdb("bUseAahChk"))
                            .bUseAahDte = CBool(oRdrMdb("bUseAahDte"))
                            .bUseAahStr1 = CBool(oRdrMdb("bUseAahStr1"))
                            .bUseAahStr2 = CBool(oRdrMdb("bUseAahStr2"))
                            .bUseAahStr3 = CBool(oRdrMdb("bUseAahStr3"))
                            .bUseAahStr4 = CBool(oRdrMdb("bUseAahStr4"))
                            .bUseAahNum = CBool(oRdrMdb("bUseAahNum"))
                            .bUseAahSum = CBool(oRdrMdb("bUseAahSum"))
                            .SummaryFlagText = CStr(oRdrMdb("qAahChk"))
                            .SummaryDateText = CStr(oRdrMdb("qAahDte"))
                            .SummaryText1 = CStr(oRdrMdb("qAahStr1"))
                            .SummaryText2 = CStr(oRdrMdb("qAahStr2"))
                            .SummaryText3 = CStr(oRdrMdb("qAahStr3"))
                            .SummaryText4 = CStr(oRdrMdb("qAahStr4"))
                            .SummaryAmountText = CStr(oRdrMdb("qAahNum"))
                            .SummaryTotalText = CStr(oRdrMdb("qAahSum"))
                            ' utb_Huh /// b,n:Img/Kta/Cma
                            .bImeAahStr1 = CBool(oRdrMdb("bImeAahStr1"))
                            .bImeAahStr2 = CBool(oRdrMdb("bImeAahStr2"))
                            .bImeAahStr3 = CBool(oRdrMdb("bImeAahStr3"))
                            .bImeAahStr4 = CBool(oRdrMdb("bImeAahStr4"))
                            ' Both keys are converted with CInt, whereas the clip amount key
                            ' earlier in the row is kept as text. A column whose value cannot be
                            ' converted this way throws, and the whole load returns False.
                            .SummaryAmountKey = CInt(oRdrMdb("nKtaAahNum"))
                            .SummaryTotalKey = CInt(oRdrMdb("nKtaAahSum"))
                            .SummaryAmountComma = CBool(oRdrMdb("bCmaAahNum"))
                            .SummaryTotalComma = CBool(oRdrMdb("bCmaAahSum"))
                            ' utb_Huh /// b,q/CC:eXPD
                            .bUseXpdRow = CBool(oRdrMdb("bUseXpdRow"))
                            .bUseXpdStr = CBool(oRdrMdb("bUseXpdStr"))
                            .bUseXpdDte = CBool(oRdrMdb("bUseXpdDte"))
                            .bUseXpdNum = CBool(oRdrMdb("bUseXpdNum"))
                            .bUseXpdChk = CBool(oRdrMdb("bUseXpdChk"))
                            .qXpdStr = CStr(oRdrMdb("qXpdStr"))
                            .ExpandDate = CStr(oRdrMdb("qXpdDte"))
                            .ExpandAmount = CStr(oRdrMdb("qXpdNum"))
                            .ExpandFlagText = CStr(oRdrMdb("qXpdChk"))
                            ' utb_Huh /// Img/Kta/Cma
                            .bImeXpdStr = CBool(oRdrMdb("bImeXpdStr"))
                            .nKtaXpdNum = CInt(oRdrMdb("nKtaXpdNum"))
                            .bCmaXpdNum = CBool(oRdrMdb("bCmaXpdNum"))
                            ' utb_Huh /// CC:eXPD
                            .ClipExpand = CStr(oRdrMdb("qClpXpd"))
                            ' utb_Huh /// 表示番号
                            .nHedNot = CInt(oRdrMdb("nHedNot"))
                            .nHedNotX = CInt(oRdrMdb("nHedNotX"))
                            .HeaderBarcode = CInt(oRdrMdb("nHedBcd"))
                            .HeaderBarcodeExtra = CInt(oRdrMdb("nHedBcdX"))
                            .HeaderZip1 = CInt(oRdrMdb("nHedZipZ1"))
                            .HeaderAddressZip1 = CInt(oRdrMdb("nHedAdrZ1"))
                            .HeaderZip2 = CInt(oRdrMdb("nHedZipZ2"))
                            .HeaderAddressZip2 = CInt(oRdrMdb("nHedAdrZ2"))
                            .HeaderAddress1 = CInt(oRdrMdb("nHedAdr1"))
                            .HeaderAddress2 = CInt(oRdrMdb("nHedAdr2"))
                            .HeaderAddress3 = CInt(oRdrMdb("nHedAdr3"))
                            .HeaderName1 = CInt(oRdrMdb("nHedNme1"))
                            .HeaderName2 = CInt(oRdrMdb("nHedNme2"))
                            .HeaderName3 = CInt(oRdrMdb("nHedNme3"))
                            .HeaderPhone = CInt(oRdrMdb("nHedTel"))
                            .HeaderMail = CInt(oRdrMdb("nHedMal"))
                            .HeaderMailExtra = CInt(oRdrMdb("nHedMalX"))
                            .nHedUrl = CInt(oRdrMdb("nHedUrl"))
                            .HeaderSchedule = CInt(oRdrMdb("nHedSkd"))
                            .nHedAge = CInt(oRdrMdb("nHedAge"))
                            .nHedYearS = CInt(oRdrMdb("nHedYearS"))
                            ' utb_Huh /// b,n,j,q,q:eXT
                            .ExtraFlag = CBool(oRdrMdb("bExtX"))
                            .ExtraNumber = CInt(oRdrMdb("nExtX"))
                            ' CDec keeps jExtX as a Decimal, unlike the neighbouring Integer and
                            ' Boolean columns.
                            .ExtraDecimal = CDec(oRdrMdb("jExtX"))
                            .Extension = CStr(oRdrMdb("qExt"))
                            .ExtensionExtra = CStr(oRdrMdb("qExtX"))
                            ' utb_Huh /// 更新日時
                            .UpdateDate = CInt(oRdrMdb("nUpdDte"))
                            .UpdateTime = CInt(oRdrMdb("nUpdTme"))
                        End With
                    End If
                    ' The reader must be closed before the next ExecuteReader, because an OleDb
                    ' connection allows only one open reader at a time.
                    oRdrMdb.Close()
                Next n

                ' Disposing the command does not close the connection; that is left to bMdb_Close
                ' below.
                .Dispose()
            End With

            ' コネクションクローズ
            If Not (AccessDatabase.bMdb_Close(oConMdb, nRetErr, qRetErr)) Then
                ' A failed close returns False even though Headers has already been filled.
                Exit Function
            End If

        Catch ex As Exception
            ' Inside Catch, Err reflects the caught exception, so its number and description are
            ' handed back to the caller.
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
            Exit Function
        End Try

        Return True

    End Function

    ' iniファイル読込
    Private Function LoadIniSettings(Optional ByRef nRetErr As Integer = 0, _
                                     Optional ByRef qRetErr As String = "") As Boolean

        ' Reads the single TblIni settings row into Ini, building the path the same way as
        ' LoadHeaders. If no row matches, Ini is left unchanged and the function still returns
        ' True as long as the connection opens and closes.
        Dim qFilMdb As String = ""
        Dim qCnnMdb As String = ""

        Dim qSqlSel As String = ""

        ' フォルダパスに繋げるファイル名を取得
        qFilMdb = AppModule.GetDatabaseFileName(0)
        With AppModule.Account
            Select Case .Kind
                Case "evr"
                    qCnnMdb = .EvrFolder & qFilMdb
                Case "sky"
                    qCnnMdb = .SkeletonFolder & qFilMdb
            End Select
        End With

        Try

            ' Uses the same fixed qIdz key as LoadHeaders but with no class filter, so one row
            ' holds all of these settings.
            qSqlSel = "SELECT * FROM TblIni" _
                    & " WHERE [qIdz]='" & "1000000000000000" & "';"

            Dim oConMdb As New OleDbConnection
            Dim oCmdMdb As New OleDbCommand

            Dim oRdrMdb As OleDbDataReader = Nothing

            ' コネクション
            If Not (AccessDatabase.bMdb_Open(oConMdb, qCnnMdb, AppSettings.PasswordDatabase, _
                                             nRetErr, qRetErr)) Then
                Exit Function
            End If

            With oCmdMdb
                .Connection = oConMdb
                .CommandText = qSqlSel
                .CommandType = CommandType.Text
                oRdrMdb = .ExecuteReader

                ' Only the first matching row is read.
                If oRdrMdb.Read Then
                    With Ini
                        ' 最終選択(掲載)
                        .StartComboIndex = CInt(oRdrMdb("nCboSttAax"))
                        ' エントリー処理
                        .nJumpAas = CInt(oRdrMdb("nJumpAas")) ' 2015.05.12
                        .nJumpPrv = CInt(oRdrMdb("nJumpPrv")) ' 2015.05.12
                        .nAasFixColS = CInt(oRdrMdb("nAasFixColS")) ' 2015.05.12
                        .FindImeEnabled = CBool(oRdrMdb("bChkFndIme"))
                        .FindFuzzyEnabled = CBool(oRdrMdb("bChkFndFzy"))
                        ' 画像 (インプレイスフォトフルパス)
                        .ImportFuzzyEnabled = CBool(oRdrMdb("bChkIpfFzy"))
                        .ImportGroupEnabled = CBool(oRdrMdb("bChkIpfAab"))
                        ' バーコード(PC専用)
                        .BarcodeComboIndex = CInt(oRdrMdb("nCboBcd"))
                        .nBcfLen = CInt(oRdrMdb("nBcfLen"))
                        .BarcodeCheckDigit = CBool(oRdrMdb("bChkBcdCD"))
                        .BarcodeEditIndex = CInt(oRdrMdb("nCboBcfEdt"))
                        ' データ管理 (データ保全チェック)
                        .BarcodeGroupEnabled = CBool(oRdrMdb("bChkBcfAab"))
                        ' データ管理 (履歴台帳)
                        .HistoryEnabled = CBool(oRdrMdb("bChkAasHis"))
                        .UpdateEnabled = CBool(oRdrMdb("bChkAasUpd")) ' 2016.08.21
                        ' ZIP 県名整形PREF & 立方体西暦WIDE
                        .bChkZipPrf = CBool(oRdrMdb("bChkZipPrf"))
                        .bChkZipWid = CBool(oRdrMdb("bChkZipWid"))
                        ' スケジュール表管理
                        .bChkMovTab = CBool(oRdrMdb("bChkMovTab"))
                        .MoveEntryEnabled = CBool(oRdrMdb("bChkMovEnt"))
                        .nSkdDayS = CInt(oRdrMdb("nSkdDayS")) ' 2016.11.27
                        ' static
                        .nCboImgMod = CInt(oRdrMdb("nCboImgMod")) ' 2016.09.16
                        ' TrimEnd removes trailing whitespace, so a stored "abc   " becomes "abc".
                        ' The Integer and Boolean columns above are taken as they are.
                        .CopyTitle1 = CStr(oRdrMdb("qSirCop1")).TrimEnd() ' 2016.06.09
                        .CopyTitle2 = CStr(oRdrMdb("qSirCop2")).TrimEnd() ' 2016.06.09
                        .CopyTitle3 = CStr(oRdrMdb("qSirCop3")).TrimEnd() ' 2016.06.09
                        .PersonTitle1 = CStr(oRdrMdb("qSirPer1")).TrimEnd() ' 2016.06.09
                        .PersonTitle2 = CStr(oRdrMdb("qSirPer2")).TrimEnd() ' 2016.06.09
                        .PersonTitle3 = CStr(oRdrMdb("qSirPer3")).TrimEnd() ' 2016.06.09
                        ' static
                        ' Bool(4)
                        .DialogFinishEnabled = CBool(oRdrMdb("bChkDiaFin"))
                        .ConfirmDeleteEnabled = CBool(oRdrMdb("bChkCnfDel"))
                        .bChkDecZero = CBool(oRdrMdb("bChkDecZero"))
                        .bChkPdfDetail = CBool(oRdrMdb("bChkPdfDetail"))
                        ' Mail
                        .MailAddress = CStr(oRdrMdb("qMlxMal")).TrimEnd() ' 2016.10.03
                        .MailName = CStr(oRdrMdb("qMlxNme")).TrimEnd() ' 2016.10.03
                        .MailTitle = CStr(oRdrMdb("qMlxTtl")).TrimEnd() ' 2016.06.13
                        .MailNameEnabled = CBool(oRdrMdb("bChkMlxNme")) ' 2016.07.12
                        .MailSmtpServer = CStr(oRdrMdb("qMlxSmtp")).TrimEnd() ' 2016.07.12
                        .qMlxPort = CStr(oRdrMdb("qMlxPort")).TrimEnd() ' 2016.07.12
                        .MailUser = CStr(oRdrMdb("qMlxUsr")).TrimEnd() ' 2016.07.12
                        ' The stored text is trimmed and passed through AppHelpers.q_PwdDec with
                        ' the arguments 2 and False, and that result is what MailPassword keeps.
                        .MailPassword = AppHelpers.q_PwdDec(2, CStr(oRdrMdb("qMlxPwd")).TrimEnd(), False) ' 2016.07.12
                        .MailBccEnabled = CBool(oRdrMdb("bChkMlxBcc")) ' 2016.07.12
                        .MailBody = CStr(oRdrMdb("qMlxBdy")).TrimEnd() ' 2016.07.12
                    End With
                End If
                ' Closed whether or not a row was found, before the command is disposed.
                oRdrMdb.Close()

                .Dispose()
            End With

            ' コネクションクローズ
            If Not (AccessDatabase.bMdb_Close(oConMdb, nRetErr, qRetErr)) Then
                ' As in LoadHeaders, a failed close returns False after Ini has already been
                ' updated.
                Exit Function
            End If

        Catch ex As Exception
            With Err()
                nRetErr = .Number
                qRetErr = .Description
            End With
            Exit Function
        End Try

        Return True

    End Function

    ' lclファイル読込
    Private Function LoadLocalSettings(Optional ByRef nRetErr As Integer = 0, _
                                       Optional ByRef qRetErr As String = "") As Boolean

        ' Reads Local from the local text file, one value per line in a fixed order. That order is
        ' the file format, so adding, removing or reordering a read shifts every later value.
        ' AppHelpers.b_Dir1 reports through its return value whether the check ran, and through
        ' bFnd whether the file exists.
        Dim bFnd As Boolean = False

        '-------------------------------------------------------------------------------
        ' lclファイルがあるかチェック
        '-------------------------------------------------------------------------------

        Select Case AppHelpers.b_Dir1(AppSettings.LocalFile, bFnd, nRetErr, qRetErr)
            ' A check that succeeds but finds no file returns True with Local untouched.
            Case True ' 存在確認に成功
                Select Case bFnd
                    Case True
                        ' lclファイルを読込む
                    Case False
                        ' lclファイルがない場合は正常扱いにする
                        Return True
                End Select
            ' Returns False, leaving whatever b_Dir1 put into nRetErr and qRetErr.
            Case Else ' 存在確認に失敗
                Exit Function
        End Select

        Dim oFil As StreamReader = Nothing
        Try

            ' The file text is decoded as Shift_JIS.
            oFil = New StreamReader(AppSettings.LocalFile, Encoding.GetEncoding("shift_jis"))

            With oFil

                ' Path lines are stored as read, which is Nothing once the file has run out of
                ' lines.
                Local.FolderPath = .ReadLine
                Local.FilePath = .ReadLine

                ' CBool on text accepts True or False words or a number. A missing or unreadable
                ' line raises a conversion error that the Catch treats as success, so values read
                ' before it are kept and later fields keep their previous values.
                Local.CopyTitleEnabled = CBool(.ReadLine)
                Local.bChkPaper = CBool(.ReadLine)
                Local.bChkPassive = CBool(.ReadLine)

                ' Widths are kept as strings with no conversion, so these lines cannot raise a
                ' conversion error.
                Local.ClipGroupWidth = .ReadLine
                Local.ClipBarcodeWidth = .ReadLine
                Local.ClipSummaryWidth = .ReadLine
                Local.ClipExpandWidth = .ReadLine
                Local.ClipMasterWidth = .ReadLine

                Local.ImportHeaderIndex = CInt(.ReadLine)

                Local.MasterFuzzy = CBool(.ReadLine)
                Local.MasterLearn = CBool(.ReadLine)
                Local.bMasDel = CBool(.ReadLine)

                ' マスク
                Local.MarkFieldIndex = CInt(.ReadLine)
                Local.MarkDataIndex = CInt(.ReadLine)
                ' (Cma / Add / Hst / Upd)
                Local.bDelCma = CBool(.ReadLine)
                Local.bAddHed = CBool(.ReadLine)
                Local.bExpHst = CBool(.ReadLine)
                Local.bExpUpd = CBool(.ReadLine)

                Local.SortField1 = CInt(.ReadLine)
                Local.SortOrder1 = CInt(.ReadLine)
                Local.SortField2 = CInt(.ReadLine)
                Local.SortOrder2 = CInt(.ReadLine)
                Local.SortField3 = CInt(.ReadLine)
                Local.SortOrder3 = CInt(.ReadLine)
                Local.SortFieldHeader = CInt(.ReadLine)
                Local.SortOrderHeader = CInt(.ReadLine)

                Local.bPrnMono = CBool(.ReadLine)

                ' プレビュー
                Local.bPrvCustom = CBool(.ReadLine)
                ' CDbl parses the zoom text using the current culture's number format.
                Local.dPrvZoom = CDbl(.ReadLine)
                Local.PreviewSmooth = CBool(.ReadLine)
                Local.bPrvMono = CBool(.ReadLine)

                Local.PrintChanged = CBool(.ReadLine)
                Local.ProfileKind = CInt(.ReadLine)

                ' Close and Dispose run only on the normal path; after an exception the Catch
                ' closes the reader instead.
                .Close()
                .Dispose()

            End With

        Catch ex As Exception
            ' Closes the file before any dialog, so it is not held open while the user answers.
            If oFil IsNot Nothing Then oFil.Close()
            ' A type conversion error ends the load quietly with True, keeping the values assigned
            ' so far.
            If (Err.Number = 13) Then  ' 値の型変換エラーの場合
                Return True
            End If
            AppHelpers.q0Msg = "ご使用PCで、軽微なファイルエラーがありました。" & vbNewLine & vbNewLine _
                             & "そのまま無視して続行しても、あまり問題ありません。" & vbNewLine & vbNewLine _
                             & "無視して、続行しますか？" & vbNewLine _
                             & "（無視しない場合、エラー内容の確認と再試行を選べます）"
            AppHelpers.q0Ttl = "■ ファイルエラー ■"
            ' Only a Cancel answer returns False with the error details; any other answer falls
            ' through to return True.
            Select Case MessageDialog.n_MsgBox(2, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                Case vbCancel
                    With Err()
                        nRetErr = .Number
                        qRetErr = .Description
                    End With
                    Exit Function
            End Select
        End Try

        ' Reached after a full read, after a conversion error, and after any dialog answer other
        ' than Cancel.
        Return True

    End Function

End Module
