''' <summary>
''' Edits a set of numbered print-format profiles in a spreadsheet grid and writes them back to the
''' shared AccessRowExporter settings. Each profile is held as one clipboard-style text block in
''' q2ClpPrfA. Switching the combo box first stores the grid into the slot of the profile being left
''' (n2Prf) and then loads the chosen slot, which keeps the grid and the array in step. Load builds
''' the cell formats, and Shown fills the row headers, slots and combo before turning b0Evt on, so
''' grid writes made by the code are not counted as edits. Copy, paste, import, reset and the picker
''' dialogs rewrite the grid and set b2Chg, which the closing handler uses to offer a save; saving
''' and previewing both push every slot into a PrsStr structure through aPrs_Ary.
''' </summary>
Public Class PrintSettingsForm 'PrintSetting 印刷値設定
    '
    '   印刷値設定ウインドウ
    '
    '***************************************************************************************************
    '   宣言
    '***************************************************************************************************
    '   ウインドウ表題、ガイド文
    Private Const z2FrmTtl As String = "印刷値設定"
    Private Const z2FrmMsg As String = "　印刷に関する種々の値を設定できます。"
    '   ウインドウのサイズ
    Private Const z2FrmMinHei As Integer = 800
    ''' <summary>
    ''' Besides the minimum size, aPrs_DrpDwnClr adds this 1000 to each colour component as an
    ''' offset that pads the component to three digits.
    ''' </summary>
    Private Const z2FrmMinWid As Integer = 1000
    '   変更処理
    Private b2Chg As Boolean = False
    ''' <summary>
    ''' Index of the profile slot shown in the grid. It stays 0 until the first combo selection, so
    ''' the grid's initial contents are stored in slot 0 when aPrs_SetCon selects the first entry.
    ''' </summary>
    Private n2Prf As Integer = 0
    '
    Private q2FmtClp As String = ""
    ''' <summary>
    ''' Together with q2FmtClp, holds the grid block and name cell of the last copied format. Both
    ''' live only in this form instance, and an empty q2FmtClp means there is nothing to paste.
    ''' </summary>
    Private q2FmtNme As String = ""
    ''' <summary>
    ''' Profile blocks are indexed 1 to 20, matching PresetClip01 to PresetClip20. The array is
    ''' Nothing until aPrs_SetCon redimensions it, so it must not be touched before Shown runs.
    ''' </summary>
    Private q2ClpPrfA() As String
    '
    '***************************************************************************************************
    '   ウインドウイベント
    '***************************************************************************************************
    '
    '   ウィンドウ制御
    '
    Private Sub prs1_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Focus()  '引数の "e" を書き換えるため、e.Cancel の前に "Me.Focus" を実行しておかないと例外が発生します。
        '
        Select Case My.Forms.MessageDialog.n_UnloadCnf(b2Chg, "保存")
            Case -1
                If Not bPrs_Sve() Then
                    e.Cancel = True
                    Exit Sub
                End If
            Case 0
                e.Cancel = True
                Exit Sub
        End Select
        '
        b2Chg = False
    End Sub

    ''' <summary>
    ''' Event handling is turned off first so the formatting done in aPrs_Prp does not reach
    ''' oDataModel1_Changed. The data model is hooked here, so its Changed event is seen for the
    ''' rest of the form's life.
    ''' </summary>
    Private Sub prs1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '
        '   ［Ini］
        '
        b0Evt = False
        oDataModel1 = FormatSpread.ActiveSheet.Models.Data
        a_FrmHid(Me, True)
        aPrs_Prp()
        aPrs_Edi()
    End Sub

    ''' <summary>
    ''' Row headers and profile slots are filled once the form is shown. b0Evt is switched back on
    ''' only at the very end, because aPrs_SetCon leaves it off.
    ''' </summary>
    Private Sub prs1_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        '
        '   ［Set］
        '
        aPrs_Hed()
        aPrs_SetCon()
        a_FrmMag(Me, AppSettings.FormMagnification, 0)
        aXss_CelMve(FormatSpread, 1, 2, True, False, False)
        '
        '   ［Fin］
        '
        Me.Cursor = Cursors.Default
        b0Evt = True
    End Sub

    Private Sub BtnClo1_Click(sender As Object, e As System.EventArgs) Handles BtnClo1.Click
        Me.Close()
    End Sub

    Private Sub BtnCpy1_Click(sender As System.Object, e As System.EventArgs) Handles CopyButton.Click
        aPrs_FmtCpy()
    End Sub

    Private Sub BtnDioI_Click(sender As System.Object, e As System.EventArgs) Handles BtnDioI.Click
        aPrs_DioI()
    End Sub

    Private Sub BtnDioO_Click(sender As System.Object, e As System.EventArgs) Handles BtnDioO.Click
        aPrs_DilO()
    End Sub

    Private Sub BtnHlp1_Click(sender As System.Object, e As System.EventArgs) Handles HelpButton.Click
        AppModule.ShowHelp(Me, "prs1")
    End Sub

    Private Sub BtnPrv1_Click(sender As System.Object, e As System.EventArgs) Handles PreviewButton.Click
        aPrs_Prv()
    End Sub

    Private Sub BtnPst1_Click(sender As System.Object, e As System.EventArgs) Handles BtnPst1.Click
        aPrs_FmtPst()
    End Sub

    Private Sub BtnRst1_Click(sender As System.Object, e As System.EventArgs) Handles BtnRst1.Click
        aPrs_Reset()
    End Sub

    ''' <summary>
    ''' The result of the save is discarded here; a failed save simply leaves b2Chg set.
    ''' </summary>
    Private Sub BtnSve1_Click(sender As System.Object, e As System.EventArgs) Handles BtnSve1.Click
        b0Dmy = bPrs_Sve()
    End Sub

    ''' <summary>
    ''' SelectedIndex is zero-based while profile slots start at 1, so index 2 loads slot 3. Passing
    ''' True stores the grid under the profile being left before the new one is loaded.
    ''' </summary>
    Private Sub CboPrf1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles FormatComboBox.SelectedIndexChanged
        aPrs_SetPrf(True, FormatComboBox.SelectedIndex + 1)
        FormatSpread.Focus()
    End Sub

    ''' <summary>
    ''' One-shot timer that disables itself and then ends edit mode on the format grid. aPrs_DrpDwn
    ''' arms it after a picker closes, so a cell put into editing by the click that opened the
    ''' picker does not stay open.
    ''' </summary>
    Private Sub TmrEdtX_Tick(sender As System.Object, e As System.EventArgs) Handles EditExitTimer.Tick
        EditExitTimer.Enabled = False
        FormatSpread.EditMode = False
    End Sub

    ''' <summary>
    ''' The event's zero-based row and column are turned into the one-based numbers that aPrs_DrpDwn
    ''' compares against.
    ''' </summary>
    Private Sub XssPrf1_CellClick(sender As System.Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles FormatSpread.CellClick
        With e
            aPrs_DrpDwn(.Column + 1, .Row + 1)
        End With
    End Sub

    ''' <summary>
    ''' Any user change marks the form dirty. Unlike oDataModel1_Changed, this handler does not
    ''' check b0Evt.
    ''' </summary>
    Private Sub XssPrf1_Change(sender As System.Object, e As FarPoint.Win.Spread.ChangeEventArgs) Handles FormatSpread.Change
        '
        '   書き換え
        '
        b2Chg = True
    End Sub

    Private Sub XssPrf1_ColumnWidthChanged(sender As System.Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FormatSpread.ColumnWidthChanged
        '
        '   列幅調整
        '
        aXss_ColWidAdj(FormatSpread)
    End Sub

    Private Sub XssPrf1_EditModeOff(sender As System.Object, e As System.EventArgs) Handles FormatSpread.EditModeOff
        '
        '   KeyDownイベントの終了
        '
        RemoveHandler FormatSpread.EditingControl.KeyDown, AddressOf aXss_EdtKeyDwn
    End Sub

    ''' <summary>
    ''' The KeyDown handler is attached when editing starts and removed in the EditModeOff handler,
    ''' so subscriptions do not pile up across edits.
    ''' </summary>
    Private Sub XssPrf1_EditModeOn(sender As System.Object, e As System.EventArgs) Handles FormatSpread.EditModeOn
        '
        '   KeyDownイベントの発生
        '
        AddHandler FormatSpread.EditingControl.KeyDown, AddressOf aXss_EdtKeyDwn
    End Sub

    Private Sub XssPrf1_SubEditorOpening(sender As System.Object, e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles FormatSpread.SubEditorOpening
        '
        '   コンボ、テキストボックス
        '
        With FormatSpread.ActiveSheet
            ' The sub-editor is cancelled for plain and InputMan text cells, while other cell
            ' types keep theirs. Because Or is used, both GetCellType calls are always evaluated.
            If TypeOf (.GetCellType(.ActiveRowIndex, .ActiveColumnIndex)) Is FarPoint.Win.Spread.CellType.TextCellType _
            Or TypeOf (.GetCellType(.ActiveRowIndex, .ActiveColumnIndex)) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType Then
                e.Cancel = True
            End If
        End With
    End Sub

    Private Sub XssRng1_EditModeOff(sender As System.Object, e As System.EventArgs) Handles PreviewSpread.EditModeOff
        '
        '   KeyDownイベントの終了
        '
        RemoveHandler PreviewSpread.EditingControl.KeyDown, AddressOf aXss_EdtKeyDwn
    End Sub

    ''' <summary>
    ''' Same add/remove pairing as on the format grid, here for the preview range grid.
    ''' </summary>
    Private Sub XssRng1_EditModeOn(sender As System.Object, e As System.EventArgs) Handles PreviewSpread.EditModeOn
        '
        '   KeyDownイベントの発生
        '
        AddHandler PreviewSpread.EditingControl.KeyDown, AddressOf aXss_EdtKeyDwn
    End Sub
    '
    '   配列設定
    '
    Private Sub aPrs_Ary(ByVal nKnd As Integer, ByRef oRetPrs As AccessRowExporter.PrsStr)
        ' Kind 1 copies PresetClip01 to PresetClip20 into slots 1 to 20, and kind 2 copies the
        ' slots back; any other kind does nothing. Slots 0 and 21 are never transferred. oRetPrs
        ' is ByRef, so the writes made by kind 2 reach the caller's structure.
        Select Case nKnd
            Case 1
                q2ClpPrfA(1) = oRetPrs.PresetClip01
                q2ClpPrfA(2) = oRetPrs.PresetClip02
                q2ClpPrfA(3) = oRetPrs.PresetClip03
                q2ClpPrfA(4) = oRetPrs.PresetClip04
                q2ClpPrfA(5) = oRetPrs.PresetClip05
                q2ClpPrfA(6) = oRetPrs.PresetClip06
                q2ClpPrfA(7) = oRetPrs.PresetClip07
                q2ClpPrfA(8) = oRetPrs.PresetClip08
                q2ClpPrfA(9) = oRetPrs.PresetClip09
                q2ClpPrfA(10) = oRetPrs.PresetClip10
                q2ClpPrfA(11) = oRetPrs.PresetClip11
                q2ClpPrfA(12) = oRetPrs.PresetClip12
                q2ClpPrfA(13) = oRetPrs.PresetClip13
                q2ClpPrfA(14) = oRetPrs.PresetClip14
                q2ClpPrfA(15) = oRetPrs.PresetClip15
                q2ClpPrfA(16) = oRetPrs.PresetClip16
                q2ClpPrfA(17) = oRetPrs.PresetClip17
                q2ClpPrfA(18) = oRetPrs.PresetClip18
                q2ClpPrfA(19) = oRetPrs.PresetClip19
                q2ClpPrfA(20) = oRetPrs.PresetClip20
            Case 2
                oRetPrs.PresetClip01 = q2ClpPrfA(1)
                oRetPrs.PresetClip02 = q2ClpPrfA(2)
                oRetPrs.PresetClip03 = q2ClpPrfA(3)
                oRetPrs.PresetClip04 = q2ClpPrfA(4)
                oRetPrs.PresetClip05 = q2ClpPrfA(5)
                oRetPrs.PresetClip06 = q2ClpPrfA(6)
                oRetPrs.PresetClip07 = q2ClpPrfA(7)
                oRetPrs.PresetClip08 = q2ClpPrfA(8)
                oRetPrs.PresetClip09 = q2ClpPrfA(9)
                oRetPrs.PresetClip10 = q2ClpPrfA(10)
                oRetPrs.PresetClip11 = q2ClpPrfA(11)
                oRetPrs.PresetClip12 = q2ClpPrfA(12)
                oRetPrs.PresetClip13 = q2ClpPrfA(13)
                oRetPrs.PresetClip14 = q2ClpPrfA(14)
                oRetPrs.PresetClip15 = q2ClpPrfA(15)
                oRetPrs.PresetClip16 = q2ClpPrfA(16)
                oRetPrs.PresetClip17 = q2ClpPrfA(17)
                oRetPrs.PresetClip18 = q2ClpPrfA(18)
                oRetPrs.PresetClip19 = q2ClpPrfA(19)
                oRetPrs.PresetClip20 = q2ClpPrfA(20)
        End Select
    End Sub
    '
    '   色設定
    '
    Private Sub aPrs_ClrPaint(ByVal nRowPrc As Integer)
        ' Repaints colour cells from their text. With -1 every row from 1 to RowCount is
        ' repainted; otherwise only the given one-based row is. The zero-based column 8 below is
        ' the same cell that aPrs_DrpDwn handles as column 9.
        Dim nClr As Integer = 0
        Dim nRow As Integer = 0
        Dim nRowS As Integer = 0
        Dim nRowE As Integer = 0
        Dim qTxt As String = ""
        Dim nColClr As Integer = 8
        Dim nColRgb(4) As Integer
        Dim o2Clr As Color = Nothing
        '
        With FormatSpread
            .SuspendLayout()
            With .ActiveSheet
                Select Case nRowPrc
                    Case -1
                        nRowS = 1
                        nRowE = .RowCount
                    Case Else
                        nRowS = nRowPrc
                        nRowE = nRowPrc
                End Select
                For nRow = nRowS To nRowE
                    ' Any failure in a row, such as non-numeric text, is swallowed, and that row
                    ' keeps its previous colours.
                    Try
                        qTxt = .GetValue(nRow - 1, nColClr)
                        If qTxt <> "" Then
                            ' The text is nine digits, three per component, in the form
                            ' aPrs_DrpDwnClr writes. "255128000" splits into 255, 128 and 0.
                            nColRgb(1) = n_Cchg(q_MidB(qTxt, 1, 3))
                            nColRgb(2) = n_Cchg(q_MidB(qTxt, 4, 3))
                            nColRgb(3) = n_Cchg(q_MidB(qTxt, 7, 3))
                            ' RGB puts red in the low byte, which is the OLE colour layout, so
                            ' FromOle gives back the same colour. Fore and back colours are set
                            ' equal so the digits disappear into the swatch.
                            nClr = RGB(nColRgb(1), nColRgb(2), nColRgb(3))
                            o2Clr = Drawing.ColorTranslator.FromOle(nClr)
                            With .Cells(nRow - 1, nColClr)
                                .ForeColor = o2Clr
                                .BackColor = o2Clr
                            End With
                        End If
                    Catch ex As Exception
                    End Try
                Next
            End With
            .ResumeLayout()
        End With
    End Sub
    '
    '   取込
    '
    Private Sub aPrs_DioI()
        ' Import runs in this order: confirm, pick the file, read it with retry, check the row
        ' count, then replace the grid. Answering no at the confirmation or the file dialog leaves
        ' the grid untouched.
        Dim nMode As Integer = 0
        Dim qFilImp As String = ""
        Dim qEdt As String = ""
        Dim qFilNam As String = ""
        Dim qForm As String = ""
        '
        qFilNam = "form.tsv"
        q0Msg = "現在表示の設定値に対して、外部の設定値ファイルから設定値を入力します。" & vbCrLf & vbCrLf & "（既存設定値は上書きされますので、ご注意ください）" & vbCrLf & vbCrLf & "よろしいですか？"
        q0Ttl = "■ 入力処理 ■"
        If My.Forms.MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then Exit Sub
        If Not b_DiaFilOpn(11, AccessRowExporter.Local.FolderPath, qFilNam, qFilImp, False, "") Then Exit Sub
        '
        Do While Not (b_FilDioI(qFilImp, qEdt, nMode, qForm))
            If Not My.Forms.MessageDialog.b_ErrRetry(nMode, "ファイルエラー", qForm) Then Exit Sub
        Loop
        '
        If Not bPrs_InnOk(qEdt) Then Exit Sub
        '
        aXss_Cls(FormatSpread, 1, 1, 14, 97, True)
        ' The block is cleared before the paste, then the colour cells are repainted from their
        ' digits and the form is marked dirty.
        aXss_SetClp(FormatSpread, 1, 1, 14, 97, qEdt, False, True)
        aPrs_ClrPaint(-1)
        b2Chg = True
        If AccessRowExporter.Ini.DialogFinishEnabled Then
            q0Msg = "現在表示の設定値に対して、外部設定値を入力・反映しました。"
            q0Ttl = "■ 入力処理 ■"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
        End If
    End Sub
    '
    '   出力
    '
    Private Sub aPrs_DilO()
        ' Export takes its snapshot of the grid block before asking, so the file reflects the grid
        ' as it was when the button was pressed. The write is retried in the same way as the
        ' import read.
        Dim nMode As Integer = 0
        Dim qFilImp As String = ""
        Dim qEdt As String = ""
        Dim qFilNam As String = ""
        Dim qForm As String = ""
        '
        qFilNam = "form.tsv"
        qEdt = qXss_GetClp(FormatSpread, 1, 1, 14, 97, False)
        '
        q0Msg = "現在表示の設定値を、設定値ファイルとして出力します。" & vbCrLf & vbCrLf & "よろしいですか？"
        q0Ttl = "■ 出力処理 ■"
        If My.Forms.MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then Exit Sub
        If Not b_DiaFilSve(11, AccessRowExporter.Local.FolderPath, qFilNam, qFilImp, "") Then Exit Sub
        '
        Do While Not (b_FilDioO(qFilImp, qEdt, nMode, qForm))
            If Not My.Forms.MessageDialog.b_ErrRetry(nMode, "ファイルエラー", qForm) Then Exit Sub
        Loop
        '
        If AccessRowExporter.Ini.DialogFinishEnabled Then
            q0Msg = "現在表示の設定値を、設定値ファイルとして出力しました。" & vbCrLf & vbCrLf & "出力ファイル名： 「" & qFilImp & "」"
            q0Ttl = "■ 出力処理 ■"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
        End If
    End Sub
    '
    '   ドロップダウン
    '
    Private Sub aPrs_DrpDwn(ByVal nCol As Integer, ByVal nRow As Integer)
        '
        '   色とフォントは、テキストの内容変化はない。一覧は、既定の色やフォントの指定のみ。
        '   最初に、ドロップダウン可能の場合は、【EditExitTimer.Enabled = True】を設定のこと。
        '
        Dim bFlg As Boolean = False
        '
        Select Case nCol
            ' Columns are one-based. Column 1 opens the font picker only on row 1, column 9 opens
            ' the colour picker on any row, and column 10 opens the font picker on any row. Clicks
            ' on other cells are left alone.
            Case 1
                Select Case nRow
                    Case 1
                        bFlg = True
                        aPrs_DrpDwnFnt(nCol, nRow)
                    Case Else
                End Select
            Case 9
                bFlg = True
                aPrs_DrpDwnClr(nCol, nRow)
            Case 10
                bFlg = True
                aPrs_DrpDwnFnt(nCol, nRow)
        End Select
        ' The timer is armed only when a picker was opened, and only after its modal dialog has
        ' closed.
        If bFlg Then EditExitTimer.Enabled = True
    End Sub
    '
    '   ドロップダウン（色）
    '
    Private Sub aPrs_DrpDwnClr(ByVal nCol As Integer, ByVal nRow As Integer)
        ' The dialog starts from the cell's current back colour. Cancelling returns before
        ' anything is written or b2Chg is set.
        Dim qClr As String = ""
        Dim nColRgb(4) As Integer
        Dim o2Clr As Color = Nothing
        '
        With ColorPicker
            .Color = FormatSpread.ActiveSheet.Cells(nRow - 1, nCol - 1).BackColor
            .AllowFullOpen = True
            .FullOpen = True
            .AnyColor = True
            .SolidColorOnly = False
            If Not (.ShowDialog = System.Windows.Forms.DialogResult.OK) Then Exit Sub
            o2Clr = .Color
            With FormatSpread.ActiveSheet.Cells(nRow - 1, nCol - 1)
                .ForeColor = o2Clr
                .BackColor = o2Clr
            End With
            Call a_DivRGB(o2Clr, nColRgb(1), nColRgb(2), nColRgb(3))
            ' Each component plus 1000 gives a four-digit string, and q_Mid takes three characters
            ' from position 2. Red 5 becomes "1005" and then "005", and the nine-digit result is
            ' what aPrs_ClrPaint parses.
            qClr = q_Mid((nColRgb(1) + z2FrmMinWid).ToString, 2, 3) & q_Mid((nColRgb(2) + z2FrmMinWid).ToString, 2, 3) & q_Mid((nColRgb(3) + z2FrmMinWid).ToString, 2, 3)
            aXss_SetTxt(FormatSpread, nCol, nRow, qClr)
        End With
        '
        b2Chg = True
    End Sub
    '
    '   ドロップダウン（フォント）
    '
    Private Sub aPrs_DrpDwnFnt(ByVal nCol As Integer, ByVal nRow As Integer)
        ' The picker is seeded with the font name in the cell, or with the fixed default family
        ' name when the cell is blank.
        Dim nPnt As Integer = 0
        Dim qBfrPnt As String = ""
        Dim o2Fnt As Font = Nothing
        '
        With FontPicker
            .AllowVerticalFonts = False
            .FontMustExist = True
            .ShowEffects = False
            .ShowHelp = False
            qBfrPnt = qXss_GetTxt(FormatSpread, nCol, nRow)
            If qBfrPnt = "" Then qBfrPnt = "ＭＳ Ｐゴシック"
            ' Column 1 always uses size 10. Other columns read the size from the column to the
            ' right and fall back to 10 when it lies outside 8 to 72, so a stored 0 or 100 opens
            ' the dialog at 10.
            Select Case nCol
                Case 1  '会社
                    nPnt = n_Cchg((10.0F).ToString)
                Case Else
                    '   共通
                    nPnt = nXss_GetNum(FormatSpread, nCol + 1, nRow)
                    Select Case nPnt
                        Case 8 To 72
                            '   無
                        Case Else
                            nPnt = n_Cchg((10.0F).ToString)
                    End Select
            End Select
            o2Fnt = New Font(qBfrPnt, nPnt)
            .Font = o2Fnt
            Dim bOk As Boolean = (.ShowDialog = System.Windows.Forms.DialogResult.OK)
            ' The seed font is disposed as soon as the dialog closes. On OK, the name and size
            ' written back come from the dialog's own Font.
            o2Fnt.Dispose()
            If Not bOk Then Exit Sub
            Select Case nCol
                Case 1  '会社
                    aXss_SetTxt(FormatSpread, nCol, nRow, .Font.Name)
                Case Else
                    '   共通
                    aXss_SetTxt(FormatSpread, nCol, nRow, .Font.Name)
                    ' Outside column 1, the chosen size goes into the column to the right, the
                    ' same cell the seed size was read from.
                    aXss_SetTxt(FormatSpread, nCol + 1, nRow, n_Cchg(.Font.Size).ToString)
            End Select
        End With
        '
        b2Chg = True
    End Sub
    '
    '   初期情報
    '
    Private Sub aPrs_Edi()
        ' Import, export, copy and paste are disabled for "evr" accounts with EvrKind 0 and for
        ' "sky" accounts whose SkyKind is not 1. Other kinds keep them, and saving, resetting and
        ' previewing are never disabled here.
        Dim b2EliF As Boolean = False
        '
        '   区分により編集を無効化
        '
        Select Case AppModule.Account.Kind
            Case "evr"
                b2EliF = (AppModule.Account.EvrKind = 0)
            Case "sky"
                b2EliF = (AppModule.Account.SkyKind <> 1)
        End Select
        If b2EliF = True Then
            BtnDioI.Enabled = False
            BtnDioO.Enabled = False
            CopyButton.Enabled = False
            BtnPst1.Enabled = False
        End If
        '   バーコードはオプション
        With FormatSpread.ActiveSheet
            ' The row at zero-based index 90 is visible only when the barcode feature flag is on.
            .Rows(90).Visible = AppModule.FeatureFlags.Barcode
        End With
    End Sub
    '
    '   印刷書式コピー
    '
    Private Sub aPrs_FmtCpy()
        ' Copy stores the whole grid block, plus the text of column 1 row 2 as the name shown in
        ' the paste prompt.
        q2FmtClp = qXss_GetClp(FormatSpread, 1, 1, 14, 97, False)
        q2FmtNme = qXss_GetTxt(FormatSpread, 1, 2)
        '
        q0Msg = "現在表示の印刷書式を コピーしました。" & vbCrLf & vbCrLf & "他の印刷書式で、その印刷書式を［貼付］できます。" & vbCrLf & vbCrLf & "（この「印刷値設定」ウインドウを閉じるまで、コピー内容は有効です）"
        q0Ttl = "■ 印刷書式コピー ■"
        n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
    End Sub
    '
    '   印刷書式貼付
    '
    Private Sub aPrs_FmtPst()
        ' Paste warns and does nothing when no copy was made. The copy is not touched by profile
        ' switches, so a format copied from one profile can be pasted into another; after
        ' confirmation the colours are repainted.
        If q2FmtClp = "" Then
            q0Msg = "貼り付ける印刷書式がありません。" & vbCrLf & vbCrLf & "（まず、貼り付けたい印刷書式を［コピー］してください）"
            q0Ttl = "■ 印刷書式貼付 ■"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
        Else
            q0Msg = "コピー済みの印刷書式を、現在表示の印刷書式に貼り付けます。" & vbCrLf & vbCrLf & "（その登録名： " & q2FmtNme & "）" & vbCrLf & vbCrLf & "よろしいですか？"
            q0Ttl = "■ 印刷書式貼付 ■"
            If My.Forms.MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) = 1 Then
                aXss_SetClp(FormatSpread, 1, 1, 14, 97, q2FmtClp, False, True)
                aPrs_ClrPaint(-1)
                b2Chg = True
            End If
        End If
    End Sub
    '
    '   ヘッダー
    '
    Private Sub aPrs_Hed()
        ' Row header labels come from four arrays fetched for the current group's nCla, with a
        ' class of 0 treated as 1.
        Dim nCla As Integer = 0
        Dim nRowS As Integer = 0
        Dim nRow As Integer = 0
        Dim qHedRgr_R(0) As String
        Dim qHedRgr_G(0) As String
        Dim qHedRgr_B(0) As String
        Dim qHedRgr_S(0) As String
        '
        nCla = o0GrpA(AppModule.Account.nGrpNow).nCla
        If nCla = 0 Then nCla = 1
        ' Each call fills one label array through its fifth argument, and the b0DmyA and n0DmyA
        ' arguments are not read here. The arrays must reach index 36 for the area labels and
        ' index 12 for the others, since the loops read that far.
        Call AppModule.GetHeaderArrays(1, 2, nCla, b0DmyA, qHedRgr_S, b0DmyA, n0DmyA, b0DmyA)   '帳票領域
        Call AppModule.GetHeaderArrays(2, 2, nCla, b0DmyA, qHedRgr_B, b0DmyA, n0DmyA, b0DmyA)   '外　枠色
        Call AppModule.GetHeaderArrays(3, 2, nCla, b0DmyA, qHedRgr_G, b0DmyA, n0DmyA, b0DmyA)   '内　枠色
        Call AppModule.GetHeaderArrays(4, 2, nCla, b0DmyA, qHedRgr_R, b0DmyA, n0DmyA, b0DmyA)   '塗り　色
        With FormatSpread
            .SuspendLayout()
            With .ActiveSheet.RowHeader
                ' Labels go to consecutive zero-based header rows. Area labels fill 18 to 53,
                ' outer frame 54 to 65, inner frame 66 to 77 and fill 78 to 89. Blank entries are
                ' written as a single space rather than left empty.
                nRowS = 17
                '
                '   帳票領域
                '
                For nRow = 1 To 36
                    Select Case qHedRgr_S(nRow)
                        Case ""
                            .Cells(nRowS + nRow, 0).Text = " "
                        Case Else
                            .Cells(nRowS + nRow, 0).Text = qHedRgr_S(nRow)
                    End Select
                Next
                '
                '   外　枠色
                '
                nRowS = nRowS + 36
                For nRow = 1 To 12
                    Select Case qHedRgr_B(nRow)
                        Case ""
                            .Cells(nRowS + nRow, 0).Text = " "
                        Case Else
                            .Cells(nRowS + nRow, 0).Text = qHedRgr_B(nRow)
                    End Select
                Next
                '
                '   内　枠色
                '
                nRowS = nRowS + 12
                For nRow = 1 To 12
                    Select Case qHedRgr_G(nRow)
                        Case ""
                            .Cells(nRowS + nRow, 0).Text = " "
                        Case Else
                            .Cells(nRowS + nRow, 0).Text = qHedRgr_G(nRow)
                    End Select
                Next
                '
                '   塗り　色
                '
                nRowS = nRowS + 12
                For nRow = 1 To 12
                    Select Case qHedRgr_R(nRow)
                        Case ""
                            .Cells(nRowS + nRow, 0).Text = " "
                        Case Else
                            .Cells(nRowS + nRow, 0).Text = qHedRgr_R(nRow)
                    End Select
                Next
            End With
            .ResumeLayout()
        End With
    End Sub
    '
    '   初期情報
    '
    Private Sub aPrs_Prp()
        ' Builds the fixed layout: the title and guide text, both grids, per-cell formats, the
        ' preview range fields and the timer. qRowE is the row count of the list window's result
        ' grid.
        Dim nSin As Integer = 0
        Dim nRow As Integer = 0
        Dim qRowE As Double = 0
        '
        qRowE = FormLauncher.ListWindow.ResultSpread.ActiveSheet.RowCount
        '
        '   フォーム
        '
        Call AppModule.ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)
        '
        '   FormatSpread
        '
        Call aXss_Ini(FormatSpread, 1, True, True, True, False, True, False, False)
        Call aXss_Ini(PreviewSpread, 1, True, True, True, False, True, False, False)
        Call AppModule.ClearSpreadColors(FormatSpread, 1, 1)
        Call AppModule.ClearSpreadColors(PreviewSpread, 1, 1)
        With FormatSpread
            .Dock = DockStyle.Fill
        End With
        '
        '   書式
        '
        Call aXss_FmtTxt(FormatSpread, 1, 2, True, 60, False, "", False)
        Call aXss_FmtTxt(FormatSpread, 1, 3, True, 60, False, "", False)
        Call aXss_FmtCbo(FormatSpread, 1, 4, True)
        Call aXss_FmtNum(FormatSpread, 1, 5, True, True, True, True, 0, True, 0, 99, True)
        Call aXss_FmtNum(FormatSpread, 1, 6, True, True, True, True, 0, True, 0, 99, True)
        Call aXss_FmtNum(FormatSpread, 1, 7, True, True, True, True, 1, True, 0, 999.9, True)
        Call aXss_FmtNum(FormatSpread, 1, 8, True, True, True, True, 1, True, 0, 999.9, True)
        Call aXss_FmtNum(FormatSpread, 1, 9, True, True, True, True, 1, True, 0, 999.9, True)
        Call aXss_FmtNum(FormatSpread, 1, 10, True, True, True, True, 1, True, 0, 999.9, True)
        For nRow = 12 To 15
            Call aXss_FmtChk(FormatSpread, 1, nRow, True)    '余白無
        Next
        For nRow = 18 To 97
            Call aXss_FmtChk(FormatSpread, 1, nRow, True)
        Next
        '
        '   追加
        '
        '   帳票区分
        '
        For nSin = 4 To 5
            Call aXss_FmtNum(FormatSpread, nSin, 11, True, True, True, True, 1, True, 0, 999.9, True)
        Next
        For nRow = 16 To 17
            Call aXss_FmtNum(FormatSpread, 4, nRow, True, True, True, True, 1, True, 0, 999.9, True)
        Next
        For nRow = 19 To 66
            Call aXss_FmtNum(FormatSpread, 4, nRow, True, True, True, True, 1, True, 0, 999.9, True)
        Next
        For nRow = 79 To 91
            Call aXss_FmtNum(FormatSpread, 4, nRow, True, True, True, True, 1, True, 0, 999.9, True)
        Next
        Call aXss_FmtNum(FormatSpread, 4, 95, True, True, True, True, 1, True, 0, 999.9, True)
        Call aXss_FmtNum(FormatSpread, 4, 97, True, True, True, True, 1, True, 0, 999.9, True)
        '   印刷ページ
        For nRow = 16 To 97
            Call aXss_FmtNum(FormatSpread, 5, nRow, True, True, True, True, 1, True, 0, 999.9, True)
        Next
        For nRow = 16 To 18
            Call aXss_FmtNum(FormatSpread, 6, nRow, True, True, True, True, 1, True, 0, 999.9, True)
        Next
        For nRow = 67 To 78
            Call aXss_FmtNum(FormatSpread, 6, nRow, True, True, True, True, 1, True, 0, 999.9, True)
        Next
        For nRow = 91 To 94
            Call aXss_FmtNum(FormatSpread, 6, nRow, True, True, True, True, 1, True, 0, 999.9, True)
        Next
        Call aXss_FmtNum(FormatSpread, 6, 96, True, True, True, True, 1, True, 0, 999.9, True)
        '   部課取号
        For nRow = 16 To 17
            Call aXss_FmtNum(FormatSpread, 7, nRow, True, True, True, True, 1, True, 0, 999.9, True)
        Next
        Call aXss_FmtNum(FormatSpread, 7, 91, True, True, True, True, 1, True, 0, 999.9, True)
        '   区分取号
        For nRow = 16 To 17
            Call aXss_FmtNum(FormatSpread, 8, nRow, True, True, True, True, 1, True, 0, 999.9, True)
        Next
        '   塗り分け
        For nRow = 18 To 90
            Call aXss_FmtNum(FormatSpread, 11, nRow, True, True, True, True, 0, True, 0, 99, True)
            For nSin = 12 To 14
                Call aXss_FmtChk(FormatSpread, nSin, nRow, True)
            Next
        Next
        For nRow = 93 To 97
            Call aXss_FmtNum(FormatSpread, 11, nRow, True, True, True, True, 0, True, 0, 99, True)
            For nSin = 12 To 14
                Call aXss_FmtChk(FormatSpread, nSin, nRow, True)
            Next
        Next
        '
        '   ConstaintRng
        '
        With PreviewSpread
            ' The preview start and end fields are bounded by 1 and that row count. These are the
            ' same fields that aPrs_SetCon fills with defaults and aPrs_Prv reads back.
            Call aXss_FmtNum(PreviewSpread, 1, 1, True, True, True, True, 0, True, 1, qRowE, True)
            Call aXss_FmtLbl(PreviewSpread, 2, 1, True, False, Nothing)
            Call aXss_FmtNum(PreviewSpread, 3, 1, True, True, True, True, 0, True, 1, qRowE, True)
        End With
        '
        '   Timer
        '
        With EditExitTimer
            ' 100 ms interval, left disabled until aPrs_DrpDwn arms it.
            .Interval = 100
            .Enabled = False
        End With
        '
        '   ウィンドウ
        '
        Me.MinimumSize = New Size(z2FrmMinWid, z2FrmMinHei)
    End Sub
    '
    '   プレビュー
    '
    Private Sub aPrs_Prv()
        ' Preview stores the grid into its slot and copies all slots into ParsedTempCache rather
        ' than CurrentPrs. This means previewing does not change what bPrs_Sve saves.
        Dim nRow As Integer = FormLauncher.ListWindow.ResultSpread.ActiveSheet.ActiveRowIndex + 1
        '
        aPrs_SetPrf(True, n2Prf)
        aPrs_SetDat(AccessRowExporter.ParsedTempCache)
        ' Accounts of kind "aas" need the header sheet loaded first, and a failed load abandons
        ' the preview.
        If AppSettings.AaaKind = "aas" Then
            If Not AppModule.LoadHeaderSheet(False) Then Exit Sub
        End If
        '   プレビュー印刷
        AppModule.ResetPrintState()
        With PrintLayout.CurrentRange
            ' The page range comes from the preview fields, with 0 replaced by 1. Fields holding 0
            ' and 5 give start 1 and end 5 before a_SwapInt is applied.
            .FlowKind = 21
            .StartPage = nXss_GetNum(PreviewSpread, 1, 1)
            .nEnd = nXss_GetNum(PreviewSpread, 3, 1)
            If .StartPage = 0 Then .StartPage = 1
            If .nEnd = 0 Then .nEnd = 1
            Call a_SwapInt(True, .StartPage, .nEnd)
        End With
        With FormLauncher.MainWindow
            ' The current profile's block is copied into the main window's print grid before the
            ' preview form is opened by its key.
            aXss_SetClp(.PrintSpread, 1, 1, 14, 97, q2ClpPrfA(n2Prf), False, True)
        End With
        FormLauncher.ShowFormByKey("prv1")
    End Sub
    '
    '   リセット
    '
    Private Sub aPrs_Reset()
        ' Reset asks first, then builds the default block for the current profile and stores it in
        ' that slot. It reloads with False so the displayed edits are discarded instead of being
        ' stored first; other slots are untouched.
        Dim qClp As String = ""
        '
        q0Msg = "現在表示の設定値を破棄（表示分だけ）し、既定の設定値にリセットします。" & vbCrLf & vbCrLf & "リセットしてよろしいですか？"
        q0Ttl = "■ リセット処理 ■"
        If My.Forms.MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1 Then Exit Sub
        '
        '   既定設定反映
        '
        Call AppModule.BuildPrintSettings(n2Prf, qClp)
        q2ClpPrfA(n2Prf) = qClp
        ' SelectedIndex + 1 equals n2Prf here, since every combo change goes through aPrs_SetPrf
        ' with that value.
        Call aPrs_SetPrf(False, FormatComboBox.SelectedIndex + 1)
        '
        b2Chg = True
        If AccessRowExporter.Ini.DialogFinishEnabled Then
            q0Msg = "現在表示の設定値を、既定の設定値にリセットしました。"
            q0Ttl = "■ リセット処理 ■"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
        End If
        '
    End Sub
    '
    '   初期設定
    '
    Private Sub aPrs_SetCon()
        ' Allocates slots 0 to 21 and fills 1 to 20 from CurrentPrs. The preview range defaults to
        ' the list's active row and its row count.
        Dim nPrf As Integer = 0
        '
        ReDim q2ClpPrfA(21)
        aPrs_Ary(1, AccessRowExporter.CurrentPrs)
        '
        With FormLauncher.ListWindow.ResultSpread.ActiveSheet
            aXss_SetTxt(PreviewSpread, 1, 1, .ActiveRowIndex + 1)
            aXss_SetTxt(PreviewSpread, 3, 1, .RowCount)
        End With
        '
        With FormatComboBox
            '   選択欄
            For nPrf = 1 To AppModule.o1Max.ProfileLimit
                .Items.Add("書式" & nPrf.ToString)
            Next
            ' Setting index 0 raises SelectedIndexChanged. Since n2Prf is still 0, that stores the
            ' grid in slot 0 and then loads profile 1. That call turns b0Evt on, so it is turned
            ' off again below until Shown finishes.
            .SelectedIndex = 0
        End With

        b0Evt = False
    End Sub
    '
    '   印刷書式退避
    '
    Private Sub aPrs_SetDat(ByRef oRetPrs As AccessRowExporter.PrsStr)
        ' The grid is stored into the current slot first so unsaved edits are included, then every
        ' slot is copied into oRetPrs.
        q2ClpPrfA(n2Prf) = qXss_GetClp(FormatSpread, 1, 1, 14, 97, False)
        Call aPrs_Ary(2, oRetPrs)
    End Sub
    '
    '   印刷書式設定
    '
    Private Sub aPrs_SetPrf(ByVal bSet As Boolean, ByVal nPrf As Integer)
        ' Events are suspended while the grid is rewritten, so loading a profile does not mark the
        ' form dirty through oDataModel1_Changed.
        b0Evt = False
        '
        If bSet = True Then
            ' With bSet, the outgoing grid is stored under the old n2Prf before n2Prf changes.
            ' Switching from profile 1 to 3 stores slot 1, loads slot 3 and only then sets n2Prf
            ' to 3.
            q2ClpPrfA(n2Prf) = qXss_GetClp(FormatSpread, 1, 1, 14, 97, False)
        End If
        With FormatSpread
            aXss_Cls(FormatSpread, 1, 1, 14, 97, True)
            aXss_SetClp(FormatSpread, 1, 1, 14, 97, q2ClpPrfA(nPrf), False, True)
        End With
        aPrs_ClrPaint(-1)
        n2Prf = nPrf
        '
        b0Evt = True
    End Sub
    '
    '   インポートOK
    '
    Private Function bPrs_InnOk(ByVal qClp As String) As Boolean
        ' Imported text is accepted only when n_TxtRowS counts exactly 97 rows, the row extent
        ' used for every grid block here. Anything else shows a warning and returns False.
        bPrs_InnOk = False
        Dim nRow As Integer = 0
        Dim nRowCnt As Integer = 0
        '
        nRow = 97
        nRowCnt = n_TxtRowS(qClp)
        If nRowCnt = nRow Then
            bPrs_InnOk = True
        Else
            q0Msg = "入力ファイルが正しくありません。" & vbCrLf & vbCrLf & "正しい印刷書式設定の設定値ファイルを指定してください。"
            q0Ttl = "■ 入力不正 ■"
            n0Dmy = My.Forms.MessageDialog.n_MsgBox(3, q0Msg, q0Ttl, 30, True)
        End If
        '
    End Function
    '
    '   変更の保存
    '
    Private Function bPrs_Sve() As Boolean
        ' Pushes every slot into CurrentPrs and saves under "prs". On success, profile names are
        ' reloaded and the dirty flag is cleared. On failure the function returns False with b2Chg
        ' still set, and the closing handler then keeps the form open.
        bPrs_Sve = False
        '
        aPrs_SetDat(AccessRowExporter.CurrentPrs)
        If AccessRowExporter.SaveData("prs", False, Nothing) Then
            '   ［ﾌｧｲﾙ保存完了メッセージ］
            Call AppModule.LoadProfileNames()
            b2Chg = False
            If AccessRowExporter.Ini.DialogFinishEnabled Then
                q0Msg = "保存しました。"
                q0Ttl = "■ ファイル保存 ■"
                n0Dmy = My.Forms.MessageDialog.n_MsgBox(1, q0Msg, q0Ttl, 10, True)
            End If
            bPrs_Sve = True
        End If
        '
    End Function
    '
    '   データモデル
    '
    Private WithEvents oDataModel1 As FarPoint.Win.Spread.Model.DefaultSheetDataModel
    Private Sub oDataModel1_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetDataModelEventArgs) Handles oDataModel1.Changed
        If b0Evt Then
            '[Xss]データの変更
            b2Chg = True
            aXss_DelCpyPst(FormatSpread)
        End If
    End Sub
End Class
