' Switches the main MDI window between three views and runs its ribbon commands. RefreshModeView
' is the hub: it reloads data for the view being left (tracked in AaaKind), sets ribbon states for
' the target view, shows one of the three child windows that ArrangeChildForms docks, and then
' records the new view. Commands such as RunSearch, CreateNew, RunPrint and SaveData branch on
' AaaKind, so each acts only in the views it names. SearchCurrent and ScheduleCurrent hold the
' filter state, which CreateNew and RunAdvanceNotice clear before reloading through
' LoadGroupFiles. A failed reload sets FlowState to "abt" and closes the main window.
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' qKnd is the target view ("aas", "aab" or "aah"). The first Select branches on AaaKind, which
    ''' still holds the view being left, because AaaKind is only overwritten at the end. Any other
    ''' qKnd leaves all three flags False, so every ribbon item gated on them is disabled and no
    ''' child window visibility changes.
    ''' </summary>
    Private Sub RefreshModeView(ByVal qKnd As String)
        Dim bRbnEnaAas As Boolean = False
        Dim bRbnEnaAab As Boolean = False
        Dim bRbnEnaAah As Boolean = False
        Dim nCla As Integer = 0
        Dim fcBlus As System.Drawing.Color = System.Drawing.Color.SeaGreen
        Dim fcLims As System.Drawing.Color = System.Drawing.Color.Lime
        ' Leaving the list view only re-reads the header sheet, while leaving either entry view
        ' reloads the group files. An empty AaaKind (first display) does neither.
        Select Case AaaKind
            Case ""
                '起動後、最初の画面表示
                Exit Select
            Case "aas"
                '一覧選択画面
                If LoadHeaderSheet(False) = False Then
                    '点検ファイルが、存在しません
                    qKnd = "aas"
                    ListWindow.ResultSpread.Focus()
                    Exit Select
                End If
            Case Else
                ' If the entry sheet's active cell is in the eighth column of rows 1 to 12, it is
                ' moved to column index 1 before reloading. Any exception here is swallowed so the
                ' reload still runs.
                Try
                    With EntryWindow.MainSpread.ActiveSheet
                        If .ActiveColumnIndex + 1 = 8 Then
                            Dim nRow As Integer = .ActiveRowIndex + 1
                            If nRow >= 1 AndAlso nRow <= 12 Then
                                .ActiveColumnIndex = 1
                            End If
                        End If
                    End With
                Catch ex As Exception
                End Try
                ' On failure the method exits before AaaKind is updated, so the mode is not
                ' switched while the main window closes.
                If LoadGroupFiles(0, 0, 0) = False Then
                    '点検ファイルが、存在しない場合
                    FlowState = "abt"
                    MainWindow.Close()
                    Exit Sub
                End If
                ' NewIdCopy is consumed once: the list cursor moves to its row only when
                ' nZzc_AasIdzRow returns a positive row, and the value is cleared either way so
                ' later refreshes do not move the cursor again.
                If NewIdCopy <> "" Then
                    Dim nRow As Integer = nZzc_AasIdzRow(NewIdCopy)
                    If nRow > 0 Then
                        '選択中一覧の該当データにカーソルを移動させる
                        '（psn->evr->skyだから、選択中一覧に同じ id_zen があるかない場合がある）
                        With ListWindow
                            aXss_SelFoc(.ResultSpread, 2, nRow)
                        End With
                    End If
                    NewIdCopy = ""
                End If
        End Select
        '画面(フォーム)イメージアクティブ，非アクティブ
        Select Case qKnd
            Case "aas"
                bRbnEnaAas = True
            Case "aab"
                bRbnEnaAab = True
            Case "aah"
                bRbnEnaAah = True
        End Select
        ' Each *Enabled or Visible line is evaluated once per refresh, so an item switched on
        ' elsewhere is reset here on every view change.
        SelectAllButton.Enabled = Not (bRbnEnaAas)
        AabARibbonButton.Enabled = Not (bRbnEnaAab)
        AahARibbonButton.Enabled = Not (bRbnEnaAah)
        SaveButton.Enabled = Not (bRbnEnaAas)
        ExportPdfButton.Visible = False
        SetRibbonItemEnabled("grp", Nothing, GroupButton, Nothing, bRbnEnaAas)
        RxgRecB.Enabled = bRbnEnaAas
        ' The multi-file combo is reset to its first item and disabled along with the file copy
        ' and move buttons, whatever the target view.
        FilterComboBox.SelectedIndex = 0
        SetRibbonItemEnabled("fil", Nothing, FileCopyButton, Nothing, False)
        SetRibbonItemEnabled("fil", Nothing, FileMoveButton, Nothing, False)
        SetRibbonItemEnabled("flx", Nothing, Nothing, FilterComboBox, False)
        DisBRibbonButton.Enabled = bRbnEnaAas
        DescribeButton.Enabled = bRbnEnaAas
        DihBRibbonButton.Enabled = bRbnEnaAah
        DehBRibbonButton.Enabled = bRbnEnaAah
        EditGroup.Visible = False
        FindGroup.Enabled = (bRbnEnaAas Or bRbnEnaAah)
        SearchGroup.Enabled = bRbnEnaAas
        ScfFRibbonButton.Visible = False
        ScgFRibbonButton.Visible = False
        SetRibbonItemEnabled("chg", Nothing, ChgFRibbonButton, Nothing, bRbnEnaAas)
        IpfFRibbonButton.Visible = False
        IpgFRibbonButton.Visible = False
        BcdFRibbonButton.Visible = False
        SetRibbonItemEnabled("zip", ZipGroup, Nothing, Nothing, bRbnEnaAab)
        SetRibbonItemEnabled("mal", Nothing, MailButton, Nothing, bRbnEnaAab)
        SetRibbonItemEnabled("mlx", Nothing, MailListButton, Nothing, bRbnEnaAab)
        SetRibbonItemEnabled("brw", Nothing, BrowseButton, Nothing, bRbnEnaAab)
        SetRibbonItemEnabled("mly", Nothing, MlyFRibbonButton, Nothing, bRbnEnaAas)
        MassMailSendButton.Enabled = Not (bRbnEnaAas)
        MassMailSearchButton.Enabled = Not (bRbnEnaAas)
        MassMailSelectButton.Enabled = Not (bRbnEnaAas)
        OboMRibbonButton.Enabled = (bRbnEnaAab)
        ExtMRibbonButton.Enabled = (bRbnEnaAab)
        MnbMRibbonButton.Visible = False
        SetRibbonItemEnabled("img", Nothing, ImgMRibbonButton, Nothing, bRbnEnaAab)
        SetRibbonItemEnabled("pdf", Nothing, PdfMRibbonButton, Nothing, bRbnEnaAab)
        SetRibbonItemEnabled("fol", Nothing, FolderAddButton, Nothing, bRbnEnaAas)
        SetRibbonItemEnabled("fol", Nothing, FolderDeleteButton, Nothing, bRbnEnaAas)
        SortButton.Enabled = Not (bRbnEnaAab)
        ' For "evr" the group data button follows the list-view flag but is forced off unless
        ' EvrKind is 1, so list view alone is not enough. For "sky" it is hidden instead. Other
        ' kinds leave it untouched.
        Select Case Account.Kind
            Case "evr"
                '器機対応（EVER）は、 管理者のみ
                GroupDataButton.Enabled = bRbnEnaAas
                If Account.EvrKind <> 1 Then
                    GroupDataButton.Enabled = False
                End If
            Case "sky"
                GroupDataButton.Visible = False
        End Select
        SetRibbonItemEnabled("skd", Nothing, SkdDRibbonButton, Nothing, bRbnEnaAas)
        ImsDRibbonButton.Enabled = bRbnEnaAab
        ImcDRibbonButton.Enabled = bRbnEnaAab
        ImdDRibbonButton.Enabled = bRbnEnaAab
        SetRibbonItemEnabled("map", Nothing, RxbMapD, Nothing, bRbnEnaAab)
        SetRibbonItemEnabled("bcd", Nothing, BcdDRibbonButton, Nothing, bRbnEnaAab)
        DatabaseGroup.Visible = False
        ViewMode7DButton.Visible = False
        ViewMode8DButton.Visible = False
        EdtRRibbonGroup.Enabled = bRbnEnaAah
        MveRRibbonGroup.Enabled = bRbnEnaAah
        SetupInitializeButton.Enabled = bRbnEnaAas
        SetupPreferencesButton.Enabled = bRbnEnaAas
        SetupHeaderButton.Enabled = bRbnEnaAas
        SetRibbonItemEnabled("mvh", Nothing, MvhSRibbonButton, Nothing, bRbnEnaAas)
        SetRibbonItemEnabled("mvm", Nothing, MvmSRibbonButton, Nothing, bRbnEnaAas)
        SetRibbonItemEnabled("tln", Nothing, TlnSRibbonButton, Nothing, bRbnEnaAas)
        RxgSecS.Visible = False
        Select Case Account.Kind
            Case "evr"
                HelpProductButton.Enabled = (Account.EvrKind = 1)
            Case "sky"
                HelpProductButton.Visible = False
        End Select
        '一覧選択・基本入力・履歴入力
        Select Case qKnd
            Case "aas"
                '一覧選択
                Me.Text = Account.qAppNme & " －「一覧選択」"
                If EntryWindow.Visible = True Then
                    EntryWindow.Visible = False
                    AuxButtonTwo.Enabled = True
                    AuxLabelTwo.BackColor = fcBlus
                End If
                If HistoryWindow.Visible = True Then
                    HistoryWindow.Visible = False
                    AuxButtonOne.Enabled = True
                    AuxLabelOne.BackColor = fcBlus
                End If
                ListWindow.Visible = True
                BtnAas1.Enabled = False
                AuxLabelThree.BackColor = fcLims
            Case "aab"
                '基本入力
                Me.Text = Account.qAppNme & " －「基本入力」"
                If ListWindow.Visible = True Then
                    ListWindow.Visible = False
                    BtnAas1.Enabled = True
                    AuxLabelThree.BackColor = fcBlus
                End If
                If HistoryWindow.Visible = True Then
                    HistoryWindow.Visible = False
                    AuxButtonOne.Enabled = True
                    AuxLabelOne.BackColor = fcBlus
                End If
                EntryWindow.Visible = True
                AuxButtonTwo.Enabled = False
                AuxLabelTwo.BackColor = fcLims
            Case "aah"
                '履歴入力
                Me.Text = Account.qAppNme & " －「履歴入力」"
                If ListWindow.Visible = True Then
                    ListWindow.Visible = False
                    BtnAas1.Enabled = True
                    AuxLabelThree.BackColor = fcBlus
                End If
                If EntryWindow.Visible = True Then
                    EntryWindow.Visible = False
                    AuxButtonTwo.Enabled = True
                    AuxLabelTwo.BackColor = fcBlus
                End If
                HistoryWindow.Visible = True
                AuxButtonOne.Enabled = False
                AuxLabelOne.BackColor = fcLims
        End Select
        ' Recorded last so that the next call's first Select sees this view as the one being left.
        AaaKind = qKnd
    End Sub
    Private Sub RunEditCommand(ByVal qKnd As String)
        'MDI フォームでカーソルキーは、子フォームへ
        'KeyPreview = True/Falseだと カーソルキーは動かない
        Me.Focus()
        ' Each code maps to one history-row operation. "upp" and "dwn" share aZzc_AahRowMve with
        ' direction 1 and 2. Unknown codes do nothing.
        Select Case qKnd
            Case "ins"
                aZzc_AahRowIns()
            Case "cut"
                aZzc_AahRowCut()
            Case "cpy"
                CopyHistoryRow()
            Case "upp"
                aZzc_AahRowMve(1)
            Case "dwn"
                aZzc_AahRowMve(2)
            Case "pst"
                aZzc_AahRowPst()
            Case "del"
                aZzc_AahRowDel()
        End Select
    End Sub
    ''' <summary>
    ''' All three windows become hidden, fill-docked MDI children of this form, so only
    ''' RefreshModeView's visibility toggles decide which one is seen.
    ''' </summary>
    Private Sub ArrangeChildForms()
        With ListWindow
            .MdiParent = Me
            .Visible = False
            .Dock = DockStyle.Fill
        End With
        With EntryWindow
            .MdiParent = Me
            .Visible = False
            .Dock = DockStyle.Fill
        End With
        With HistoryWindow
            .MdiParent = Me
            .Visible = False
            .Dock = DockStyle.Fill
        End With
    End Sub
    ''' <summary>
    ''' Dispatch is by the Japanese display text of the action, so the strings must match the combo
    ''' items exactly. The combo is reset to its first item afterwards even when no case matched.
    ''' </summary>
    Private Sub RunMultiFileAction(ByVal qKndTxt As String)
        Select Case qKndTxt
            Case "複数ファイルコピー"
                CopyCustomerFiles()
            Case "複数ファイル移動"
                MoveCustomerFiles()
            Case "複数ファイル削除"
                aZzc_FlxDel()
        End Select
        FilterComboBox.SelectedIndex = 0
    End Sub
    Private Sub RunSearch(ByVal bDia As Boolean)
        ' Search runs only in the list and history views. In the basic entry view the call is
        ' ignored.
        Select Case AaaKind
            Case "aas", "aah"
                FindText(bDia)
        End Select
    End Sub
    Private Sub HandleGroupChanged()
        'グループ変更
        Dim bFla As Boolean = False
        ' Changing groups is handled only in the list view. If the selection returns False, or
        ' Account.Kind is neither "evr" nor "sky" so bFla stays False, FlowState becomes "abt" and
        ' the form closes.
        Select Case AaaKind
            Case "aas"
                Select Case Account.Kind
                    Case "evr"
                        bFla = SelectGroupOnEvr() 'グループ選択：evr
                    Case "sky"
                        ' For "sky" a False result from the maintenance mail step returns early
                        ' without closing the form.
                        If RunSkyMaintenanceMail() = False Then Exit Sub
                        bFla = SelectGroupFromSky() 'グループ選択：sky
                End Select
                If bFla = False Then
                    FlowState = "abt"
                    Me.Close()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Runs master action nPrc on the row of the spread cell currently being edited. If the active
    ''' control is not a GcTextBoxEditingControl (or there is no active child), the cast throws
    ''' before bAct is set, so the catch shows nothing and the "cannot use here" message appears
    ''' instead.
    ''' </summary>
    Private Sub RunMasterFunction(ByVal nPrc As Integer)
        'psn.ＣＳＶデータ取込
        Dim bFla As Boolean = False
        Dim nCol As Integer = 0
        Dim nRow As Integer = 0
        Dim bAct As Boolean = False
        Try
            Dim Txt1 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxEditingControl = ActiveMdiChild.ActiveControl
            Dim Xss1 As FarPoint.Win.Spread.FpSpread = Txt1.Parent
            ' nCol and nRow receive the current cell so it can be restored in the Finally blocks
            ' whether or not the action throws.
            aXss_CelNow(Xss1, nCol, nRow)
            Select Case Xss1.Name
                Case "MainSpread"
                    ' On MainSpread the cursor moves to column 4 and the action receives column 2.
                    ' On XssAah1 it moves to column 2 and the action receives the original column.
                    aXss_CelMve(Xss1, 4, nRow, True, False, False)
                    bAct = True
                    Try
                        HandleMasterAction(Xss1, nPrc, 2, nRow) 'psn.[CSVデータ取込]
                    Finally
                        aXss_CelMve(Xss1, nCol, nRow, True, False, False)
                    End Try
                    bFla = True
                Case "XssAah1"
                    aXss_CelMve(Xss1, 2, nRow, True, False, False)
                    bAct = True
                    Try
                        HandleMasterAction(Xss1, nPrc, nCol, nRow) 'evr.[内検履歴データ取込] / sky.[内検データ取込]
                    Finally
                        aXss_CelMve(Xss1, nCol, nRow, True, False, False)
                    End Try
                    bFla = True
            End Select
            Changed = True
        Catch ex As Exception
            ' bAct separates failures inside the action (message with the exception text, then
            ' exit) from failures while locating the cell, which fall through to the generic
            ' message.
            If bAct Then
                q0Msg = ex.Message
                q0Ttl = "■ マスター ■"
                n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
                Exit Sub
            End If
        End Try
        If bFla = False Then
            q0Msg = "ここではマスター機能を使用できません。" & vbCrLf & vbCrLf & _
                    "マスター機能を利用したいデータに カーソルを移動させてください。"
            q0Ttl = "■ マスター ■"
            n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
        End If
    End Sub
    ''' <summary>
    ''' With more than one class, the user picks the class first. The preset is the current group's
    ''' class clamped to 1..ClaimLimit, e.g. class 0 with ClaimLimit 3 starts at 1. Cancelling the
    ''' selection form (Enabled False) aborts before the move form opens.
    ''' </summary>
    Private Sub RunMoveSelection(ByVal qKnd As String)
        'クラス・群変更
        Dim nSel As Integer
        If o1Max.ClaimLimit > 1 Then
            ResetSelectionState()
            With Selection
                .Kind = "claE"
                .Display = "クラス"
                .Selected = o0GrpA(Account.nGrpNow).nCla
                Select Case .Selected
                    Case 1 To o1Max.ClaimLimit
                    Case Else
                        .Selected = 1
                End Select
                ShowFormByKey("sel1")
                If .Enabled = False Then
                    Exit Sub
                End If
                nSel = .Selected
            End With
            Master.[Class] = nSel
        Else
            '１クラス運用
            Master.[Class] = 1
        End If
        ' The chosen class is stored in Master.Class before either move form is shown, so "mvh1"
        ' and "mvm1" can read it. Other codes set the class and show nothing.
        Select Case qKnd
            Case "mvh"
                'クラス・群変更：履歴
                ShowFormByKey("mvh1")
            Case "mvm"
                'クラス・群変更：マスター
                ShowFormByKey("mvm1")
        End Select
    End Sub
    ''' <summary>
    ''' An active condition search or advance notice must be cleared first. Declining the
    ''' confirmation cancels everything, and accepting resets both filters and marks the filter
    ''' label as not run.
    ''' </summary>
    Private Sub CreateNew()
        Dim bSch As Boolean = False
        If SearchCurrent.Sql <> "" Then
            bSch = True
        End If
        If ScheduleCurrent.Sql <> "" Then
            bSch = True
        End If
        If bSch = True Then
            q0Msg = "絞り込み（「条件検索」／「事前お知らせ」）が実行されています。" & vbCrLf & vbCrLf & _
                    "絞り込みを解除して、新規作成してよろしいですか？"
            q0Ttl = "■ 新規作成 ■"
            If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
                '２ボタンなので 1=YES / 2=NO
                Exit Sub
            Else
                ResetSearchState()
                ResetScheduleState()
                With ListWindow
                    With .FilterStatusLabel
                        .Text = "未実行"
                        .BackColor = Color.Transparent
                    End With
                    .BtnFlt1.Enabled = False
                End With
            End If
        End If
        ' A new record is created only in the list view, and the list then reloads with mode -2.
        ' In other views, confirming only clears the filters.
        Select Case AaaKind
            Case "aas"
                '一覧選択
                If bZzc_FilNew() Then
                    If LoadGroupFiles(-2, 0, 0) = False Then
                        '点検ファイルが、存在しない場合
                        FlowState = "abt"
                        MainWindow.Close()
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' In the list view printing is skipped if the header sheet fails to load.
    ''' </summary>
    Private Sub RunPrint(ByVal nKndFlw As Integer)
        ' nKndFlw 1=印刷 / 2=PDF
        '一覧印刷
        If AaaKind = "aas" Then
            If LoadHeaderSheet(False) = False Then
                Exit Sub
            End If
        End If
        ResetPrintState()
        With CurrentRange
            .FlowKind = nKndFlw
            ' The printed range starts at the list's active row, converted from zero-based to
            ' one-based: active row index 0 gives StartPage 1.
            .StartPage = ListWindow.ResultSpread.ActiveSheet.ActiveRowIndex + 1
            ShowFormByKey("pra1")
        End With
    End Sub
    Private Sub ResetNavigationView()
        'ステータスバー
        aZzc_ClrBakPaint()
        'ナビゲーション
        With LblNav1
            .Text = "-/-"
        End With
        ' For "sky", the offline picture takes FreePicture's left position and the sky picture
        ' takes the Evergreen picture's position, so the "sky" icons reuse the "evr" slots.
        ' SkyKind -1 shows offline and 0 shows the free picture.
        Select Case Account.Kind
            Case "evr"
                '器機対応(EVER)
                If Account.EvrKind = 0 Then
                    FreePicture.Visible = True
                End If
                With EvergreenPicture
                    .Visible = True
                End With
            Case "sky"
                '器機対応(Skylink)
                Select Case Account.SkyKind
                    Case -1
                        With OfflinePicture
                            .Left = FreePicture.Left
                            .Visible = True
                        End With
                    Case 0
                        FreePicture.Visible = True
                End Select
                With SkyPicture
                    .Left = EvergreenPicture.Left
                    .Visible = True
                End With
        End Select
        StatusLabel.Text = ""
        'F12キーによるRBN表示ON/OFF
        Me.KeyPreview = True
        'フォーム
        Me.MinimumSize = New Size(1000, 800)
    End Sub
    ''' <summary>
    ''' The ribbon layout lives in rbn.xml under the application path. nKnd 1 loads it only if the
    ''' existence check succeeds and reports the file present, and 2 always saves, creating or
    ''' overwriting it. Other values do nothing.
    ''' </summary>
    Private Sub LoadOrSaveRibbon(ByVal nKnd As Integer)
        Dim bExs As Boolean = False
        Dim qDir As String = q_AppPth(True) & "rbn.xml"
        Select Case nKnd
            Case 1
                If b_Dir1(qDir, bExs, 0, "") Then
                    If bExs Then
                        MainRibbon.Load(qDir)
                    End If
                End If
            Case 2
                MainRibbon.Save(qDir)
        End Select
    End Sub
    ''' <summary>
    ''' A two-stage timer: a tick while the interval is 3000 shows the label and stretches the
    ''' interval to 20000, and the next tick hides it and stops the timer. Restarting the hint needs
    ''' Interval set back to 3000 and Enabled True.
    ''' </summary>
    Private Sub UpdateRibbonHint()
        '文字置き場所
        With RibbonTimer
            Select Case .Interval
                Case 3000
                    RibbonStatusLabel.Visible = True
                    .Interval = 20000
                Case Else
                    RibbonStatusLabel.Visible = False
                    .Enabled = False
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Saves the window placement into Account. When maximized only nMdiWin = 2 is stored, so the
    ''' last normal bounds are kept instead of being replaced by the maximized size.
    ''' </summary>
    Private Sub aAaa_SetDat()
        'o1Aco格納
        With Account
            Select Case WindowState
                Case FormWindowState.Maximized
                    .nMdiWin = 2
                Case Else
                    .nMdiWin = 1
                    .MdiLeft = Me.Left
                    .nMdiTop = Me.Top
                    .MdiWidth = Me.Width
                    .MdiHeight = Me.Height
            End Select
        End With
    End Sub
    Private Sub RunAdvanceNotice()
        Dim nTodayInt8 As Integer = 0
        Dim nNextDayInt8 As Integer = 0
        Dim qTodayItemName As String = ""
        nTodayInt8 = n_Dte("now")
        ' A class of 0 is treated as class 1 so Headers is indexed from 1.
        Dim nCla As Integer = o0GrpA(Account.nGrpNow).nCla
        If nCla = 0 Then nCla = 1
        ' HeaderSchedule 0 means no notice item is set. Values 1 to 12 select the date column
        ' [nDte01] to [nDte12], e.g. 3 gives "[nDte03]".
        Select Case Headers(nCla).HeaderSchedule
            Case 0
                q0Msg = "事前お知らせ項目が設定されていません。" & vbCrLf & vbCrLf & _
                        "先に、「" & "項目設定" & "」で 事前お知らせ項目を設定してください。"
                q0Ttl = "■ 事前お知らせ ■"
                n0Dmy = MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 10, True)
            Case Else
                Dim tmpMsg As String = ""
                If SearchCurrent.Sql <> "" Then
                    tmpMsg = "「条件検索」が実行されています。" & vbCrLf & vbCrLf & _
                             "「条件検索」を解除して、"
                End If
                q0Msg = tmpMsg & "「事前お知らせ」を実行してよろしいですか？"
                q0Ttl = "■ 事前お知らせ ■"
                If MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then
                    '２ボタンなので 1=YES / 2=NO
                    Exit Sub
                Else
                    ' Both filters are cleared before the schedule filter is built, so any
                    ' condition search is dropped once the user confirms.
                    ResetSearchState()
                    ResetScheduleState()
                    With ListWindow
                        With .FilterStatusLabel
                            .Text = "事前お知らせ実行中"
                            .BackColor = Color.LightGreen
                        End With
                        .BtnFlt1.Enabled = True
                    End With
                    With ScheduleCurrent
                        Select Case Headers(nCla).HeaderSchedule
                            Case 1
                                qTodayItemName = "[nDte01]"
                            Case 2
                                qTodayItemName = "[nDte02]"
                            Case 3
                                qTodayItemName = "[nDte03]"
                            Case 4
                                qTodayItemName = "[nDte04]"
                            Case 5
                                qTodayItemName = "[nDte05]"
                            Case 6
                                qTodayItemName = "[nDte06]"
                            Case 7
                                qTodayItemName = "[nDte07]"
                            Case 8
                                qTodayItemName = "[nDte08]"
                            Case 9
                                qTodayItemName = "[nDte09]"
                            Case 10
                                qTodayItemName = "[nDte10]"
                            Case 11
                                qTodayItemName = "[nDte11]"
                            Case 12
                                qTodayItemName = "[nDte12]"
                            ' Values outside 1 to 12 leave here after the reset and label update,
                            ' without building a filter or reloading.
                            Case Else
                                Exit Sub '[nDte01]-[nDte12]以外
                        End Select
                        ' The upper bound is today plus Ini.nSkdDayS days, converted by n_Dte like
                        ' the lower bound, so the WHERE clause selects rows whose chosen date
                        ' column lies in that inclusive window.
                        nNextDayInt8 = n_Dte(DateAdd("d", CDbl(Ini.nSkdDayS), Now).ToString)
                        .Sql = " " & _
                                "WHERE " & qTodayItemName & _
                                " BETWEEN " & nTodayInt8.ToString & _
                                " AND " & nNextDayInt8.ToString
                    End With
                    ' Mode -1 reloads the list with the schedule filter just stored in
                    ' ScheduleCurrent.Sql.
                    If LoadGroupFiles(-1, 0, 0) = False Then
                        '点検ファイルが、存在しない場合
                        FlowState = "abt"
                        MainWindow.Close()
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Saving is skipped in the list view. In the entry views the wait message is always cleared
    ''' again after the save attempt, whether or not anything was exported.
    ''' </summary>
    Private Sub SaveData()
        'しばらくお待ちください。
        Select Case AaaKind
            Case "aas"
            Case Else
                aZzc_Msg(True, "　しばらくお待ちください・・・")
                If bZzf_Not() = True Then
                    '登録行がない場合，すぐMsg(False)へ
                    Dim qAaaFrm As String = "aax"
                    Dim bOpt As Boolean = False
                    Dim XssXxx As FarPoint.Win.Spread.FpSpread = Nothing
                    ' Changed is cleared only when the export reports success, so a failed save
                    ' keeps the data marked as modified.
                    If AccessRowExporter.SaveData(qAaaFrm, bOpt, XssXxx) Then
                        Changed = False
                    End If
                End If
                aZzc_Msg(False, "　しばらくお待ちください・・・")
        End Select
    End Sub
End Class
