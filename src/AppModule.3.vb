' Runs the customer-file commands (copy, delete, move) and several shared helpers for the module's
' forms. Copy, delete and move each reset shared state and open the flx1 form with
' PendingAction.Kind set. They then read the selection left in PendingAction, confirm with the
' user and pass the rows to ProcessFileOperation. Copy and move also pick a target group; when
' Account.Kind is "sky" and the target differs, they run bSky_UseDwl, nSky_Use and bSky_UseUpl
' around the operation and undo the nSky_Use state at Fin. FindText searches the grid of the
' window that AaaKind names, wrapping around from the current position. The remaining routines
' open a folder, style a form, restore the startup selection window, map separator codes to
' characters and unpack stored header settings into arrays.
Partial Module AppModule

    ''' <summary>
    ''' Copies the rows chosen in the flx1 form into the current group or another group. Every exit
    ''' (cancel, limit or failure) jumps to Fin, so the sky release and the hiding of the wait
    ''' message run on every path. When only one group is allowed, the target is the current group
    ''' and each sky step is skipped.
    ''' </summary>
    Public Sub CopyCustomerFiles()
        ' Set only after nSky_Use succeeds for a different target group. Fin reads it to decide
        ' whether the use state must be released, so a failure before that point leaves nothing to
        ' release.
        Dim bIsUpdGrpNma As Boolean = False
        ' Filled by bZzc_AasRowPls. When it is False, the over-limit dialog is shown and the
        ' command ends without copying.
        Dim bIsInsOkGrp As Boolean = False
        ' nLogIdx and qDlMsgEx1 are handed first to bSky_UseDwl and later to nSky_Use within the
        ' same command.
        Dim nLogIdx As Integer = 0
        Dim nToGrp As Integer = 0
        Dim qToGrpNme As String = ""
        Dim qToGrpMsg As String = ""
        Dim qDlMsgEx1 As String = ""
        Dim qSkyMsg As String = ""
        ' One-element buffer that is passed to GetIdentifiers and then to ProcessFileOperation
        ' with the selection.
        Dim qIdzCod1A(0) As String

        ResetSlabState()                                            'スーパー領域

        With PendingAction
            ' Kind is set before ShowFormByKey, so it is in place while flx1 runs. Afterwards,
            ' Enabled False ends the command, and a zero SelectionCount falls through to Fin with
            ' no dialog.
            .Kind = "cpy"                                           'フォーム指定
            ShowFormByKey("flx1")                                   '顧客ファイル
            If .Enabled = False Then
                GoTo Fin
            End If

            If .SelectionCount <> 0 Then
                ' A GroupLimit of 1 leaves no other group to choose, so the target is fixed to
                ' Account.nGrpNow.
                Select Case o1Max.GroupLimit
                    Case 1                                              'グループ数１

                        ' If bZzc_AasRowPls returns False, the command ends with no message. A
                        ' True return with bIsInsOkGrp False means the copy would pass the
                        ' per-group limit.
                        If bZzc_AasRowPls(Account.nGrpNow, .SelectionCount, bIsInsOkGrp) = False Then
                            GoTo Fin
                        End If

                        If bIsInsOkGrp = False Then
                            ' Counts are formatted with ###,###,##0, so 1234 shows as 1,234 and 0
                            ' shows as 0 rather than a blank.
                            q0Msg = "顧客ファイルを 選択分（" & Format(.SelectionCount, "###,###,##0") & "行）コピーすると、最大1グループ保存数（" & Format(o1Max.nAasRowS, "###,###,##0") & "）をこえるため、顧客ファイルをコピーできません。" & vbCrLf & vbCrLf & "最大1グループ保存数までの範囲で、再度選択しなおしてください。"
                            q0Ttl = "■ 最大1グループ保存数オーバー ■"
                            n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
                            GoTo Fin
                        End If

                        q0Msg = "顧客ファイル選択分（" & Format(.SelectionCount, "###,###,##0") & "行）コピーします。" & vbCrLf & vbCrLf & "顧客ファイルをコピーしてよろしいですか？"
                        q0Ttl = "■ 顧客ファイルコピー ■"

                        ' The command continues only when the type 2 dialog returns 1; any other
                        ' result cancels it.
                        If My.Forms.MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
                            GoTo Fin
                        End If

                        nToGrp = Account.nGrpNow
                        ' Skips the group choice, the bSky_UseDwl step and the second limit check
                        ' and goes to the shared copy steps at Cpy0. Because nToGrp equals nGrpNow
                        ' there, each sky branch is skipped.
                        GoTo Cpy0

                    Case Is <> 1                                        'グループ数１以外

                        ' The selg form opens with the current group preselected. Leaving it with
                        ' Enabled False ends the command; otherwise Selected becomes the target
                        ' group.
                        ResetSelectionState()                           'グループ名選択
                        With Selection
                            .Selected = Account.nGrpNow                 '初期グループ
                            ShowFormByKey("selg")
                            If .Enabled = False Then
                                GoTo Fin
                            End If

                            nToGrp = .Selected                          '指定グループ
                        End With

                        ' The wait message stays up through bSky_UseDwl and the limit check, and
                        ' it is hidden again before any dialog appears.
                        aZzc_Msg(True, "　しばらくお待ちください・・・")

                        ' bSky_UseDwl runs only for a different target group in a sky account, and
                        ' it runs before bZzc_AasRowPls checks nToGrp. A False result ends the
                        ' command before any limit check or prompt.
                        Select Case nToGrp                          'スカイ前の下処理（データの最新化）
                            Case Is = Account.nGrpNow               '初期=指定の場合は Skip
                            Case Else
                                Select Case Account.Kind            '[顧客番6.0]管理ファイルの種類
                                    Case Is = "sky"
                                        ' Connection values come from
                                        ' ServerInfos(Account.SkyNumber), while the .sky path is
                                        ' always built from ServerInfos(1).qUrlAco.
                                        With ServerInfos(Account.SkyNumber)  'スカイ情報
                                            If bSky_UseDwl( _
                                                .qFtpDat & Account.SkyAppName & "/", _
                                                    .FtpLogin, .FtpPassword, _
                                                Account.SkyAppName, _
                                                    ServerInfos(1).qUrlAco & Account.SkyAppName & ".sky", _
                                                    Account.SkyPcName, Account.SkyUserCount, _
                                                    nToGrp, _
                                                GetDatabaseFileName(nToGrp), _
                                                    Account.SkeletonFolder, _
                                                nLogIdx, qDlMsgEx1) = False Then
                                                GoTo Fin
                                            End If

                                        End With
                                End Select

                        End Select

                        ' Second limit check, this time against the chosen group nToGrp. It is the
                        ' only limit check on the multi-group path, even when the current group is
                        ' chosen.
                        If bZzc_AasRowPls(nToGrp, .SelectionCount, bIsInsOkGrp) = False Then
                            GoTo Fin
                        End If

                        aZzc_Msg(False, "　しばらくお待ちください・・・")

                        ' Choosing the current group gives the same-group label and no extra
                        ' warning. Another group takes its name from o0GrpA and appends the
                        ' multi-user warning, held in qSkyMsg, to the confirmation.
                        Select Case nToGrp              '指定グループ
                            Case Is = Account.nGrpNow   '指定=初期の場合
                                qToGrpNme = "同一グループ"
                                qToGrpMsg = ""
                            Case Else
                                qToGrpNme = "「" & o0GrpA(nToGrp).qGrp & "」グループ"
                                qToGrpMsg = qToGrpNme & "に"
                                qSkyMsg = vbCrLf & vbCrLf & vbCrLf & "マルチ（複数）ユーザー使用の場合、他のユーザーが『顧客番 6.0』を使用していないことを確認の上、実行してください。"
                        End Select

                        If bIsInsOkGrp = False Then
                            q0Msg = qToGrpMsg & "顧客ファイルをコピーすると、最大1グループ保存数（" & Format(o1Max.nAasRowS, "###,###,##0") & "）をこえるため、顧客ファイルをコピーできません。"
                            q0Ttl = "■ 最大1グループ保存数オーバー ■"
                            n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
                            GoTo Fin
                        End If

                        q0Msg = "顧客ファイルを選択分（" & Format(.SelectionCount, "###,###,##0") & "行）、" & qToGrpNme & "にコピーします。" & vbCrLf & vbCrLf & "顧客ファイルをコピーしてよろしいですか？" & qSkyMsg
                        q0Ttl = "■ 顧客ファイルコピー ■"
                        If My.Forms.MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
                            GoTo Fin
                        End If
' Shared tail for both group-limit paths.
Cpy0:
                        aZzc_Msg(True, "　しばらくお待ちください・・・")
                        ' For another group in a sky account, nSky_Use(1, current, target, ...)
                        ' must return exactly 1 before any file is touched. bIsUpdGrpNma is set
                        ' only after that, so Fin releases only what was actually set.
                        Select Case nToGrp                                  'スカイ
                            Case Is = Account.nGrpNow                       '指定＝初期の時は、スカイは Skip
                            Case Else
                                Select Case Account.Kind                    'ファイルの種類
                                    Case Is = "sky"
                                        With Account
                                            If nSky_Use(1, Account.nGrpNow, nToGrp, .SkyAppName, _
                                                ServerInfos(1).qUrlAco & .SkyAppName & ".sky", _
                                                    .SkyPcName, .SkyUserCount, nLogIdx, qDlMsgEx1) <> 1 Then
                                                GoTo Fin
                                            End If

                                        End With
                                        bIsUpdGrpNma = True
                                End Select
                        End Select

                        ' ProcessFileOperation receives the source nGrpNow, the target nToGrp and
                        ' both arrays. A False result skips the upload, the display call and the
                        ' completion dialog.
                        GetIdentifiers(.SelectionCount, .SelectionArray, qIdzCod1A)
                        If ProcessFileOperation("cpy", Account.nGrpNow, nToGrp, .SelectionCount, qIdzCod1A, .SelectionArray) = False Then
                            GoTo Fin
                        End If

                        ' bSky_UseUpl runs only after a successful copy into another group, using
                        ' the target's database file name. If it returns False, the completion
                        ' steps are skipped, but the use state is still released at Fin.
                        Select Case nToGrp                 'スカイ
                            Case Is = Account.nGrpNow           '現在＝指定の場合は Skip
                            Case Else
                                Select Case Account.Kind       'ファイルの種類
                                    Case Is = "sky"
                                        With ServerInfos(Account.SkyNumber)
                                            If bSky_UseUpl( _
                                                .qFtpDat & Account.SkyAppName & "/", _
                                                .FtpLogin, .FtpPassword, _
                                                Account.SkyAppName, _
                                                ServerInfos(1).qUrlAco & Account.SkyAppName & ".sky", _
                                                Account.SkyPcName, Account.SkyUserCount, _
                                                nToGrp, _
                                                GetDatabaseFileName(nToGrp), _
                                                Account.SkeletonFolder, _
                                                True, _
                                                    0, "") = False Then
                                                GoTo Fin
                                            End If

                                        End With
                                End Select
                        End Select
                        ' aZzc_NavDsp runs only on the success path; every failure above jumps
                        ' past it to Fin.
                        aZzc_NavDsp()
                        ' The completion notice is shown only when Ini.DialogFinishEnabled is on. The work
                        ' is already done either way.
                        If Ini.DialogFinishEnabled = True Then
                            q0Msg = "顧客ファイルを コピーしました。"
                            q0Ttl = "■ 顧客ファイルコピー ■"
                            n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
                        End If
                End Select

            End If
        End With

' With a sky account and bIsUpdGrpNma set, nSky_Use is called with target group 0 and its result
' is ignored. A failed release therefore does not stop the wait message from being hidden.
Fin:
        '*** スカイ使用状態の解除（必要な場合）
        Select Case Account.Kind           '[顧客番6.0]管理ファイルの種類
            Case Is = "sky"
                If bIsUpdGrpNma = True Then
                    With Account
                        n0Dmy = nSky_Use(1, .nGrpNow, 0, .SkyAppName, _
                            ServerInfos(1).qUrlAco & .SkyAppName & ".sky", _
                                .SkyPcName, .SkyUserCount, 0, "")
                    End With
                End If
        End Select

        ' Hides the wait message on every path, including paths that never showed it.
        aZzc_Msg(False, "　しばらくお待ちください・・・")
    End Sub
    ''' <summary>
    ''' Deletes the selected customer files from the current group. It follows the copy flow without
    ''' a group choice, a limit check or any sky step, and it passes Account.nGrpNow as both source
    ''' and target to ProcessFileOperation.
    ''' </summary>
    Public Sub aZzc_FlxDel()
        Dim qIdzCod1A(0) As String

        ResetSlabState()                                            'スーパー領域
        With PendingAction
            ' Enabled False or an empty selection ends the command without any dialog.
            .Kind = "del"                                           'フォーム指定
            ShowFormByKey("flx1")                                   '顧客ファイル
            If .Enabled = False Then
                GoTo Fin
            End If

            If .SelectionCount <> 0 Then
                q0Msg = "顧客ファイルを選択分（" & Format(.SelectionCount, "###,###,##0") & "行）、削除します。" & vbCrLf & vbCrLf & "顧客ファイルを削除してよろしいですか？"
                q0Ttl = "■ 顧客ファイル削除 ■"

                If My.Forms.MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
                    GoTo Fin
                End If

                aZzc_Msg(True, "　しばらくお待ちください・・・")

                GetIdentifiers(.SelectionCount, .SelectionArray, qIdzCod1A)
                ' If the operation returns False, aZzc_NavDsp and the completion dialog are
                ' skipped; only the wait message is hidden at Fin.
                If ProcessFileOperation("del", Account.nGrpNow, Account.nGrpNow, .SelectionCount, qIdzCod1A, .SelectionArray) = False Then
                    GoTo Fin
                End If

                aZzc_NavDsp()
                If Ini.DialogFinishEnabled = True Then
                    q0Msg = "顧客ファイルを 削除しました。"
                    q0Ttl = "■ 顧客ファイル削除 ■"
                    n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
                End If
            End If
        End With

Fin:
        aZzc_Msg(False, "　しばらくお待ちください・・・")
    End Sub
    ''' <summary>
    ''' Moves the selected rows to the current group or another group, in the same order of steps as
    ''' CopyCustomerFiles. Unlike copy, the one-group path has no limit check: it only asks for
    ''' confirmation and jumps to Mve0 with the current group as target.
    ''' </summary>
    Public Sub MoveCustomerFiles()
        Dim bIsUpdGrpNma As Boolean = False
        Dim bIsInsOkGrp As Boolean = False
        Dim nLogIdx As Integer = 0
        Dim nToGrp As Integer = 0
        Dim qToGrpNme As String = ""
        Dim qToGrpMsg As String = ""
        Dim qDlMsgEx1 As String = ""
        Dim qSkyMsg As String = ""
        Dim qIdzCod1A(0) As String

        ResetSlabState()                                            'スーパー領域

        With PendingAction
            ' The flx1 form runs with Kind set to mve; Enabled False or a zero SelectionCount ends
            ' the command.
            .Kind = "mve"                                           'フォーム指定
            ShowFormByKey("flx1")                                   '顧客ファイル
            If .Enabled = False Then
                GoTo Fin
            End If

            If .SelectionCount <> 0 Then
                Select Case o1Max.GroupLimit
                    Case 1                                              'グループ数１
                        q0Msg = "顧客ファイル選択分（" & Format(.SelectionCount, "###,###,##0") & "行）移動します。" & vbCrLf & vbCrLf & "顧客ファイルを移動してよろしいですか？"
                        q0Ttl = "■ 顧客ファイル移動 ■"

                        If My.Forms.MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
                            GoTo Fin
                        End If

                        nToGrp = Account.nGrpNow
                        GoTo Mve0
                    Case Is <> 1                                        'グループ数１以外
                        ResetSelectionState()                           'グループ名選択
                        With Selection
                            .Selected = Account.nGrpNow                 '初期グループ
                            ShowFormByKey("selg")
                            If .Enabled = False Then
                                GoTo Fin
                            End If

                            nToGrp = .Selected                          '指定グループ
                        End With

                        aZzc_Msg(True, "　しばらくお待ちください・・・")

                        Select Case nToGrp                          'スカイ前の下処理（データの最新化）
                            Case Is = Account.nGrpNow               '初期=指定の場合は Skip
                            Case Else
                                Select Case Account.Kind            '[顧客番6.0]管理ファイルの種類
                                    Case Is = "sky"
                                        With ServerInfos(Account.SkyNumber)  'スカイ情報
                                            If bSky_UseDwl( _
                                                .qFtpDat & Account.SkyAppName & "/", _
                                                    .FtpLogin, .FtpPassword, _
                                                Account.SkyAppName, _
                                                    ServerInfos(1).qUrlAco & Account.SkyAppName & ".sky", _
                                                    Account.SkyPcName, Account.SkyUserCount, _
                                                    nToGrp, _
                                                GetDatabaseFileName(nToGrp), _
                                                    Account.SkeletonFolder, _
                                                nLogIdx, qDlMsgEx1) = False Then
                                                GoTo Fin
                                            End If

                                        End With
                                End Select

                        End Select

                        ' On the multi-group path, this limit check runs against nToGrp for both a
                        ' same-group and a cross-group move. A True return with bIsInsOkGrp False
                        ' blocks the move.
                        If bZzc_AasRowPls(nToGrp, .SelectionCount, bIsInsOkGrp) = False Then
                            GoTo Fin
                        End If

                        aZzc_Msg(False, "　しばらくお待ちください・・・")

                        Select Case nToGrp              '指定グループ
                            Case Is = Account.nGrpNow   '指定=初期の場合
                                qToGrpNme = "同一グループ"
                                qToGrpMsg = ""
                            Case Else
                                qToGrpNme = "「" & o0GrpA(nToGrp).qGrp & "」グループ"
                                qToGrpMsg = qToGrpNme & "に"
                                qSkyMsg = vbCrLf & vbCrLf & vbCrLf & "マルチ（複数）ユーザー使用の場合、他のユーザーが『顧客番 6.0』を使用していないことを確認の上、実行してください。"
                        End Select

                        If bIsInsOkGrp = False Then
                            q0Msg = qToGrpMsg & "顧客ファイルを移動すると、最大1グループ保存数（" & Format(o1Max.nAasRowS, "###,###,##0") & "）をこえるため、顧客ファイルを移動できません。"
                            q0Ttl = "■ 最大1グループ保存数オーバー ■"
                            n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
                            GoTo Fin
                        End If

                        q0Msg = "顧客ファイルを選択分（" & Format(.SelectionCount, "###,###,##0") & "行）、" & qToGrpNme & "に移動します。" & vbCrLf & vbCrLf & "顧客ファイルを移動してよろしいですか？" & qSkyMsg
                        q0Ttl = "■ 顧客ファイル移動 ■"
                        If My.Forms.MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
                            GoTo Fin
                        End If
' Shared tail for both paths. With nToGrp equal to nGrpNow, every sky branch below is skipped and
' only ProcessFileOperation runs.
Mve0:
                        aZzc_Msg(True, "　しばらくお待ちください・・・")
                        Select Case nToGrp                                  'スカイ
                            Case Is = Account.nGrpNow                       '指定＝初期の時は、スカイは Skip
                            Case Else
                                Select Case Account.Kind                    'ファイルの種類
                                    Case Is = "sky"
                                        With Account
                                            ' The move may start only if nSky_Use returns exactly
                                            ' 1; bIsUpdGrpNma is set afterwards so that Fin
                                            ' releases the state.
                                            If nSky_Use(1, Account.nGrpNow, nToGrp, .SkyAppName, _
                                                 ServerInfos(1).qUrlAco & .SkyAppName & ".sky", _
                                                   .SkyPcName, .SkyUserCount, nLogIdx, qDlMsgEx1) <> 1 Then
                                                GoTo Fin
                                            End If

                                        End With
                                        bIsUpdGrpNma = True
                                End Select
                        End Select

                        GetIdentifiers(.SelectionCount, .SelectionArray, qIdzCod1A)
                        ' A same-group move still calls ProcessFileOperation, with mve and the
                        ' same group on both sides.
                        If ProcessFileOperation("mve", Account.nGrpNow, nToGrp, .SelectionCount, qIdzCod1A, .SelectionArray) = False Then
                            GoTo Fin
                        End If

                        Select Case nToGrp                 'スカイ
                            Case Is = Account.nGrpNow           '現在＝指定の場合は Skip
                            Case Else
                                Select Case Account.Kind       'ファイルの種類
                                    Case Is = "sky"
                                        With ServerInfos(Account.SkyNumber)
                                            If bSky_UseUpl( _
                                                .qFtpDat & Account.SkyAppName & "/", _
                                                .FtpLogin, .FtpPassword, _
                                                Account.SkyAppName, _
                                                ServerInfos(1).qUrlAco & Account.SkyAppName & ".sky", _
                                                Account.SkyPcName, Account.SkyUserCount, _
                                                nToGrp, _
                                                GetDatabaseFileName(nToGrp), _
                                                Account.SkeletonFolder, _
                                                True, _
                                                    0, "") = False Then
                                                GoTo Fin
                                            End If

                                        End With
                                End Select
                        End Select
                        aZzc_NavDsp()
                        If Ini.DialogFinishEnabled = True Then
                            q0Msg = "顧客ファイルを 移動しました。"
                            q0Ttl = "■ 顧客ファイル移動 ■"
                            n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
                        End If

                End Select

            End If
        End With

' Same release as in the copy command: nSky_Use with target 0, called only when bIsUpdGrpNma was
' set, with its result ignored.
Fin:
        '*** スカイ使用状態の解除（必要な場合）
        Select Case Account.Kind           '[顧客番6.0]管理ファイルの種類
            Case Is = "sky"
                If bIsUpdGrpNma = True Then
                    With Account
                        n0Dmy = nSky_Use(1, .nGrpNow, 0, .SkyAppName, _
                            ServerInfos(1).qUrlAco & .SkyAppName & ".sky", _
                                .SkyPcName, .SkyUserCount, 0, "")
                    End With
                End If
        End Select

        aZzc_Msg(False, "　しばらくお待ちください・・・")
    End Sub
    ''' <summary>
    ''' Searches the active window's grid for FindCurrent.FindKey1, starting just after the current
    ''' position and wrapping around once. If bDia is True or the stored key is empty, the fnd1 form
    ''' opens first; cancelling it exits without the not-found message.
    ''' </summary>
    Public Sub FindText(ByVal bDia As Boolean)
        Dim bIsFnd As Boolean = False
        Dim bIsDia1 As Boolean = False

        Dim i1 As Integer = 0       '指標１
        Dim i2 As Integer = 0       '指標２
        Dim iSta1 As Integer = 0    '基準１
        Dim iSta2 As Integer = 0    '基準２
        Dim iEnd1 As Integer = 0    '終了１

        Dim qFnd As String = ""     '検索文字列

        With FindCurrent    '領域
            ' Enabled is cleared before the form is shown, so a True value left over from an
            ' earlier search cannot pass the check below.
            .Enabled = False
            If .FindKey1 = "" Then
                bDia = True
            End If

            If bDia = True Then
                ShowFormByKey("fnd1")    '検索文字列の問い合わせ
                If .Enabled = False Then
                    Exit Sub
                End If
            End If

            qFnd = FindCurrent.FindKey1
            ' Ini.FindFuzzyEnabled is passed on to n_Instr for every cell compared.
            bIsDia1 = Ini.FindFuzzyEnabled
            ' AaaKind chooses the grid: aas scans ListWindow row by row, and aah scans
            ' HistoryWindow cell by cell. Any other value searches nothing and reports not found.
            Select Case AaaKind                 '起動フォーム
                Case Is = "aas"
                    With ListWindow.ResultSpread.ActiveSheet
                        ' Rows here are 1-based. iSta1 is the current row and iSta2 starts on it,
                        ' so the first row checked is the next one and the current row is checked
                        ' last.
                        iEnd1 = .RowCount
                        iSta1 = .ActiveRowIndex + 1     '現在位置スタート
                        iSta2 = iSta1                   '終了
                        Do
                            iSta2 = iSta2 + 1                   '+1
                            ' Wraps after the last row. Example: RowCount 10 with the cursor on
                            ' index 9 gives iSta1 10, so the scan runs through rows 1, 2 and so on
                            ' to 10 and stops after row 10.
                            If iSta2 > iEnd1 Then               '終了１を超えた場合
                                iSta2 = 1                       '１に戻して
                            End If

                            ' Columns 2 to 84 map to GetValue column indexes 1 to 83, so column
                            ' index 0 is never searched. Within a row, the first matching column
                            ' is selected.
                            For i2 = 2 To 84            '項目数＝２～８４
                                If n_Instr(.GetValue(iSta2 - 1, i2 - 1), qFnd, bIsDia1, 1) > 0 Then
                                    With ListWindow
                                        aXss_SelFoc(.ResultSpread, i2, iSta2)
                                    End With
                                    bIsFnd = True
                                    Exit Do
                                End If
                            Next i2
                            ' The stop test comes after the row has been searched, so the starting
                            ' row is searched too.
                            If iSta2 = iSta1 Then               '開始と等しいなら、終了
                                Exit Do
                            End If
                        Loop
                    End With


                Case Is = "aah"
                    With HistoryWindow.XssAah1.ActiveSheet
                        iSta2 = .ActiveColumnIndex + 1      '現在位置スタート
                        iSta1 = .ActiveRowIndex + 1         '現在位置スタート
                        ' The start row is capped at o1Max.nAahRowS, because only that many rows
                        ' are searched in this grid.
                        If iSta1 > o1Max.nAahRowS Then
                            iSta1 = o1Max.nAahRowS
                        End If
                        ' Only columns 2 to 8 are searched. A cursor left of them counts as column
                        ' 8 of the row above, wrapping to the last row, so the first step lands on
                        ' column 2 of the current row. A cursor right of them becomes column 8, so
                        ' the search starts on the next row. Example: row index 4 with column
                        ' index 0 gives iSta1 4 and iSta2 8, and the first cell checked is row 5,
                        ' column 2.
                        If iSta2 < 2 Then
                            iSta2 = 8
                            iSta1 = iSta1 - 1
                            If iSta1 < 1 Then
                                iSta1 = o1Max.nAahRowS
                            End If
                        ElseIf iSta2 > 8 Then
                            iSta2 = 8
                        End If
                        i2 = iSta2                          '初期化
                        i1 = iSta1                          '初期化
                        Do
                            i2 = i2 + 1                     '+1
                            ' Stepping past column 8 moves to column 2 of the next row, and
                            ' stepping past the last row returns to row 1.
                            If i2 > 8 Then                  '８項目を超えた場合
                                i2 = 2                      '２に戻して １行プラス
                                i1 = i1 + 1
                            End If

                            If i1 > o1Max.nAahRowS Then                  '(７一覧行数)を超えた場合
                                i1 = 1                      '１に戻す
                            End If

                            ' The match test runs before the stop test, so the starting cell is
                            ' examined last, after a full lap.
                            If n_Instr(.GetValue(i1 - 1, i2 - 1), qFnd, bIsDia1, 1) > 0 Then
                                With HistoryWindow
                                    aXss_CelMve(.XssAah1, i2, i1, True, False, False)
                                End With
                                bIsFnd = True
                                Exit Do
                            End If
                            If (i1 = iSta1 And i2 = iSta2) Then       '開始と等しいなら、終了
                                Exit Do
                            End If
                        Loop
                    End With

            End Select
        End With
' Reached by falling through, so any search that finds nothing shows the not-found dialog,
' including one with an unrecognised AaaKind.
Fin:
        If bIsFnd = False Then
            q0Msg = "検索文字列が見つかりません。"
            q0Ttl = "■ 検索不合致 ■"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
        End If

    End Sub
    ''' <summary>
    ''' Asks whether to close and open either the data folder or the program folder; declining
    ''' leaves everything unchanged.
    ''' </summary>
    Public Sub OpenFolder(ByVal oFrm As Form, ByVal nKnd As Integer)
        Dim qFol As String = ""
        Dim qKnd As String = ""

        ' The same nKnd test runs twice. The first sets the wording of the prompt and title; the
        ' second, after confirmation, picks the path, so no path is looked up when the user
        ' declines.
        Select Case nKnd
            Case 2  'データ
                qKnd = "データ"
            Case Else
                qKnd = "アプリ"
        End Select

        q0Msg = "Windows ファイル管理できるよう、『顧客番 6.0』を終了して『顧客番 6.0』" & qKnd & "フォルダーを開きます。" & vbCrLf & vbCrLf & "『顧客番 6.0』を終了して、実行してよろしいですか？"
        q0Ttl = "■ 『顧客番 6.0』" & qKnd & "フォルダーを開く ■"
        If My.Forms.MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
            Exit Sub
        End If

        Select Case nKnd
            Case 2  'データ
                qFol = Account.EvrFolder
            Case Else
                qFol = q_AppPth(False)
        End Select


        ' The folder is opened before the calling form is closed, matching the order
        ' the prompt announces. nKnd 2 opens the data folder, and any other value opens the
        ' program folder.
        Call MessageDialog.b_UrlExe(qFol, "", n0Dmy, q0Dmy)
        oFrm.Close()
    End Sub

    ''' <summary>
    ''' Sets the form caption, the form background and the status label text. The caption is
    ''' Account.qAppNme followed by " －" and the title in 「」, so a title of 検索 ends in －「検索」.
    ''' GetColors fills the colors before the background is applied.
    ''' </summary>
    Public Sub ApplyFormStyle(ByRef oFrm As Form, ByRef oStaLbl As System.Windows.Forms.ToolStripStatusLabel, ByVal qFrmTtl As String, ByVal qStaMsg As String)
        Dim oColBak1 As Color = New Color
        Dim oColFor1 As Color = New Color

        Call GetColors(oColBak1, oColFor1)     '色（背景＆文字）

        oStaLbl.Text = qStaMsg

        With oFrm
            .Text = Account.qAppNme & " －" & "「" & qFrmTtl & "」"
            .BackColor = oColBak1   '色
        End With
    End Sub
    ''' <summary>
    ''' Turns the startup selection window back on by clearing Account.HasPassword and saving it
    ''' through aZza_RegSetPas. If the flag is already False, the user is told nothing needs doing
    ''' and nothing is saved. As the closing message says, the change shows at the next start.
    ''' </summary>
    Public Sub RestoreInitialSelection()
        If Account.HasPassword = False Then
            q0Msg = "『顧客番 6.0』起動直後の「初期選択」ウインドウは、現在 開く状態ですので、復活処理は不要です。"
            q0Ttl = "■ 「初期選択」復活 ■"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
            Exit Sub
        End If

        q0Msg = "『顧客番 6.0』起動直後の「初期選択」ウインドウを復活させます。" & vbCrLf & vbCrLf & "実行してよろしいですか？"
        q0Ttl = "■ 「初期選択」復活 ■"
        If My.Forms.MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
            Exit Sub
        End If

        ' Cleared before aZza_RegSetPas is called, so that call sees the new value; declining the
        ' prompt leaves the flag unchanged.
        Account.HasPassword = False
        Call aZza_RegSetPas()
        If Ini.DialogFinishEnabled = True Then
            q0Msg = "『顧客番 6.0』起動直後の「初期選択」ウインドウを復活させました。" & vbCrLf & vbCrLf & "次回『顧客番 6.0』起動時に、復活しているかご確認ください。"
            q0Ttl = "■ 「初期選択」復活 ■"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
        End If

    End Sub
    ''' <summary>
    ''' Maps the field code nMrkFld and the quote code nMrkDat to characters. For the field code, 2
    ''' gives a comma, 3 a semicolon, 4 a half-width space, 5 a full-width space, and anything else
    ''' (including 0 and 1) a tab. For the quote code, 2 gives a double quote, 3 a single quote, and
    ''' anything else an empty string.
    ''' </summary>
    Public Sub aZzc_GetMrk(ByVal nMrkFld As Integer, ByVal nMrkDat As Integer, ByRef qRetMrkFld As String, ByRef qRetMrkDat As String)
        Select Case nMrkFld
            Case 2
                qRetMrkFld = ","
            Case 3
                qRetMrkFld = ";"
            Case 4
                qRetMrkFld = " "
            Case 5
                qRetMrkFld = "　"
            Case Else
                qRetMrkFld = Chr(9)
        End Select
        Select Case nMrkDat
            Case 2
                qRetMrkDat = Chr(34)
            Case 3
                qRetMrkDat = Chr(39)
            Case Else
                qRetMrkDat = ""
        End Select
    End Sub
    ''' <summary>
    ''' Unpacks the stored header set Headers(nCla) into the output arrays. nKndHed chooses the set:
    ''' kind 1 fills up to 36 slots, and kinds 2 to 4 fill up to 12. nKndGet is a code whose digits
    ''' name the arrays to fill: 1 for use flags, 2 for names, 3 for bRetImeA, and 45 for nRetKtaA
    ''' and bRetCmaA together. Only the codes listed in each Case take effect; for example, nKndHed
    ''' 2 with nKndGet 123 fills nothing. Arrays that are not requested are left as the caller
    ''' passed them.
    ''' </summary>
    Public Sub GetHeaderArrays(ByVal nKndHed As Integer, ByVal nKndGet As Integer, ByVal nCla As Integer, ByRef bRetUseA() As Boolean, ByRef qRetNmeA() As String, ByRef bRetImeA() As Boolean, ByRef nRetKtaA() As Integer, ByRef bRetCmaA() As Boolean)
        Dim i1 As Integer = 0       '指標１
        Dim i2 As Integer = 0       '指標２
        Dim qClpStr1A(0) As String  '貼付

        Select Case nKndHed
            Case 1
                Select Case nKndGet
                    Case 1, 12, 123
                        ' Each requested array is ReDimmed without Preserve, so earlier contents
                        ' are cleared and slot 0 is never written. Example: if a_ClpAryRow reports
                        ' i1 as 5, slots 1 to 5 are set and slots 6 to 36 stay False.
                        ReDim bRetUseA(37)
                        ' a_ClpAryRow fills qClpStr1A from the stored string and sets i1 to the
                        ' count. The loop reads from index 1 and stops after 36, so any extra
                        ' stored values are ignored.
                        Call a_ClpAryRow(Headers(nCla).qClpStrUse, i1, qClpStr1A)
                        For i2 = 1 To i1
                            If i2 > 36 Then Exit For
                            bRetUseA(i2) = b_Cchg(qClpStr1A(i2))
                        Next i2
                End Select
                Select Case nKndGet
                    Case 2, 12, 123
                        ReDim qRetNmeA(37)
                        Call a_ClpAryRow(Headers(nCla).qClpStrNme, i1, qClpStr1A)
                        For i2 = 1 To i1
                            If i2 > 36 Then Exit For
                            qRetNmeA(i2) = qClpStr1A(i2)
                        Next i2
                End Select
                Select Case nKndGet
                    Case 3, 123
                        ReDim bRetImeA(37)
                        Call a_ClpAryRow(Headers(nCla).qClpStrIme, i1, qClpStr1A)
                        For i2 = 1 To i1
                            If i2 > 36 Then Exit For
                            bRetImeA(i2) = b_Cchg(qClpStr1A(i2))
                        Next i2
                End Select
            Case 2
                Select Case nKndGet
                    Case 1, 12
                        ' Kinds 2 to 4 size the flag arrays to 13 and the name and nRetKtaA arrays
                        ' to 37, but they fill at most 12 entries of each.
                        ReDim bRetUseA(13)
                        Call a_ClpAryRow(Headers(nCla).qClpDteUse, i1, qClpStr1A)
                        For i2 = 1 To i1
                            If i2 > 12 Then Exit For
                            bRetUseA(i2) = b_Cchg(qClpStr1A(i2))
                        Next i2
                End Select
                Select Case nKndGet
                    Case 2, 12
                        ReDim qRetNmeA(37)
                        Call a_ClpAryRow(Headers(nCla).ClipDateName, i1, qClpStr1A)
                        For i2 = 1 To i1
                            If i2 > 12 Then Exit For
                            qRetNmeA(i2) = qClpStr1A(i2)
                        Next i2
                End Select
            Case 3
                Select Case nKndGet
                    Case 1, 12, 1245
                        ReDim bRetUseA(13)
                        Call a_ClpAryRow(Headers(nCla).qClpNumUse, i1, qClpStr1A)
                        For i2 = 1 To i1
                            If i2 > 12 Then Exit For
                            bRetUseA(i2) = b_Cchg(qClpStr1A(i2))
                        Next i2
                End Select
                Select Case nKndGet
                    Case 2, 12, 1245
                        ReDim qRetNmeA(37)
                        Call a_ClpAryRow(Headers(nCla).ClipAmountName, i1, qClpStr1A)
                        For i2 = 1 To i1
                            If i2 > 12 Then Exit For
                            qRetNmeA(i2) = qClpStr1A(i2)
                        Next i2
                End Select
                Select Case nKndGet
                    ' Codes 45 and 1245 fill nRetKtaA and bRetCmaA together; no code fills only
                    ' one of them.
                    Case 45, 1245
                        ReDim nRetKtaA(37)
                        Call a_ClpAryRow(Headers(nCla).ClipAmountKey, i1, qClpStr1A)
                        For i2 = 1 To i1
                            If i2 > 12 Then Exit For
                            nRetKtaA(i2) = n_Cchg(qClpStr1A(i2))
                        Next i2
                        ReDim bRetCmaA(13)
                        Call a_ClpAryRow(Headers(nCla).ClipAmountComma, i1, qClpStr1A)
                        For i2 = 1 To i1
                            If i2 > 12 Then Exit For
                            bRetCmaA(i2) = b_Cchg(qClpStr1A(i2))
                        Next i2
                End Select
            Case 4
                Select Case nKndGet
                    Case 1, 12
                        ReDim bRetUseA(13)
                        Call a_ClpAryRow(Headers(nCla).qClpChkUse, i1, qClpStr1A)
                        For i2 = 1 To i1
                            If i2 > 12 Then Exit For
                            bRetUseA(i2) = b_Cchg(qClpStr1A(i2))
                        Next i2
                End Select
                Select Case nKndGet
                    Case 2, 12
                        ReDim qRetNmeA(37)
                        Call a_ClpAryRow(Headers(nCla).ClipFlagName, i1, qClpStr1A)
                        For i2 = 1 To i1
                            If i2 > 12 Then Exit For
                            qRetNmeA(i2) = qClpStr1A(i2)
                        Next i2
                End Select
        End Select
    End Sub

End Module
