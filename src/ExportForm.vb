''' <summary>
''' 「拡張入力」: the current customer's extension items,
''' one row per item, laid out by FormatHeaders(11). The values live in the record window's hidden
''' boxes XpdRowS, ExtTextBox, ExtDateBox, ExtNumberBox and ExtCheckBox (one CRLF-separated column
''' each), which LoadClipRecord fills and SaveData("aax") stores.
''' </summary>
Public Class ExportForm
    ''' <summary>
    ''' The title and status message are applied by ApplyFormStyle in aXpd_Prp.
    ''' </summary>
    Const z2FrmTtl As String = "拡張入力"
    Const z2FrmMsg As String = "　拡張項目を入力してください。"
    ''' <summary>
    ''' The minimum size is set in aXpd_Prp before the height is computed.
    ''' </summary>
    Private Const z2FrmMinHei As Integer = 400
    Private Const z2FrmMinWid As Integer = 600

    Private Sub ExportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load hides the form and prepares the grid and size; Shown fills in the values and then
        ' centres the form.
        a_FrmHid(Me, True)
        aXpd_Prp()
    End Sub

    Private Sub ExportForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Values are loaded here rather than in Load, after aXpd_Prp has initialised the grid.
        aXpd_SetCon()
        a_FrmCtr(Me, False)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ExportForm_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' 列幅コピー
        SpreadHelper.aXss_ColWidFil(ExpandGrid, 2, 8, AccessRowExporter.Local.ClipExpandWidth)
    End Sub

    Private Sub BtnEnt1_Click(sender As Object, e As EventArgs) Handles BtnEnt1.Click
        aXpd_Ent()
    End Sub

    Private Sub BtnEsc1_Click(sender As Object, e As EventArgs) Handles BtnEsc1.Click
        ' Cancel closes without writing anything back, so the record window's hidden boxes keep
        ' their earlier text.
        Me.Close()
    End Sub

    Private Sub ExpandGrid_ButtonClicked(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles ExpandGrid.ButtonClicked
        ' Columns 3 to 5 are the master 呼出, 登録 and 編集 buttons (1, 2 and 3 for
        ' HandleMasterAction); the value is column 2 of the same row.
        Select Case e.Column + 1
            ' Both e.Column and e.Row are zero-based; the +1 turns them into the one-based column
            ' constants and row numbers that HandleMasterAction takes.
            Case AppSettings.z1ColXpdMasCll : AppModule.HandleMasterAction(ExpandGrid, 1, AppSettings.z1ColXpdStr, e.Row + 1)
            Case AppSettings.z1ColXpdMasReg : AppModule.HandleMasterAction(ExpandGrid, 2, AppSettings.z1ColXpdStr, e.Row + 1)
            Case AppSettings.z1ColXpdMasEdt : AppModule.HandleMasterAction(ExpandGrid, 3, AppSettings.z1ColXpdStr, e.Row + 1)
        End Select
    End Sub

    Private Sub ExpandGrid_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles ExpandGrid.ColumnWidthChanged
        SpreadHelper.aXss_ColWidAdj(ExpandGrid)
    End Sub

    Private Sub ExpandGrid_EditModeOn(sender As Object, e As EventArgs) Handles ExpandGrid.EditModeOn
        AddHandler ExpandGrid.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub ExpandGrid_EditModeOff(sender As Object, e As EventArgs) Handles ExpandGrid.EditModeOff
        RemoveHandler ExpandGrid.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    '------------------------------------------------------------------------------
    '   決定：各列を記録画面の隠し項目に戻す
    '------------------------------------------------------------------------------
    Private Sub aXpd_Ent()
        ' The sheet's row count is the one aXpd_SetCon set from o1Max.ExpandLimit, so the
        ' read-back covers the same rows that were filled.
        Dim nRowS As Integer = ExpandGrid.ActiveSheet.RowCount
        ' Each column is read back as one text block over rows 1 to nRowS, mirroring the
        ' aXss_SetClp calls in aXpd_SetCon.
        Dim qStr As String = qXss_GetClp(ExpandGrid, AppSettings.z1ColXpdStr, 1, AppSettings.z1ColXpdStr, nRowS, False)
        Dim qDte As String = qXss_GetClp(ExpandGrid, AppSettings.z1ColXpdDte, 1, AppSettings.z1ColXpdDte, nRowS, False)
        Dim qNum As String = qXss_GetClp(ExpandGrid, AppSettings.z1ColXpdNum, 1, AppSettings.z1ColXpdNum, nRowS, False)
        Dim qChk As String = qXss_GetClp(ExpandGrid, AppSettings.z1ColXpdChk, 1, AppSettings.z1ColXpdChk, nRowS, False)

        With FormLauncher.EntryWindow
            ' Nothing is written back and AppSettings.Changed stays as it was unless one of the
            ' five values differs; pressing OK without edits leaves the record unchanged.
            If .XpdRowS.Text <> nRowS.ToString OrElse .ExtTextBox.Text <> qStr OrElse .ExtDateBox.Text <> qDte _
                    OrElse .ExtNumberBox.Text <> qNum OrElse .ExtCheckBox.Text <> qChk Then
                .XpdRowS.Text = nRowS.ToString
                .ExtTextBox.Text = qStr
                .ExtDateBox.Text = qDte
                .ExtNumberBox.Text = qNum
                .ExtCheckBox.Text = qChk
                AppSettings.Changed = True
            End If
        End With
        Me.Close()
    End Sub

    '------------------------------------------------------------------------------
    '   プロパティセット
    '------------------------------------------------------------------------------
    Private Sub aXpd_Prp()
        ' nHei is filled by a_ScreenSiz and then scaled; for example, 500 at a FormMagnification
        ' of 1.2 gives a height of 600.
        Dim nHei As Integer = 0

        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)
        aXss_Ini(ExpandGrid, 1, True, True, True, False, True, False, False)
        ClearSpreadColors(ExpandGrid, 1, 1)
        aXss_RowAlternation(ExpandGrid, AppSettings.EditColor1, AppSettings.EditColor2)

        a_ScreenSiz(1, 0, nHei)
        Me.MinimumSize = New Size(z2FrmMinWid, z2FrmMinHei)
        Me.Height = nHei * FormMagnification
    End Sub

    '------------------------------------------------------------------------------
    '   コントロール設定：行数、見出し・書式（FormatHeaders 11）、値
    '------------------------------------------------------------------------------
    Private Sub aXpd_SetCon()
        Dim nRowS As Integer = o1Max.ExpandLimit

        ' Events are muted and layout is suspended while headers, widths and values are written in
        ' bulk.
        b0Evt = False
        ExpandGrid.SuspendLayout()
        ' The row count comes first: FormatHeaders pastes the item names over the rows the sheet
        ' holds at that moment.
        ExpandGrid.ActiveSheet.RowCount = nRowS
        ' The date format is set on the column before the dates are pasted in.
        aXss_FmtDte(ExpandGrid, AppSettings.z1ColXpdDte, -1, True, False)
        AppModule.FormatHeaders(11, ExpandGrid)
        aXss_ColWidFil(ExpandGrid, 1, 8, AccessRowExporter.Local.ClipExpandWidth)

        With FormLauncher.EntryWindow
            ' Line i of each hidden box goes to row i of its column, over rows 1 to nRowS.
            aXss_SetClp(ExpandGrid, AppSettings.z1ColXpdStr, 1, AppSettings.z1ColXpdStr, nRowS, .ExtTextBox.Text, False, True)
            aXss_SetClp(ExpandGrid, AppSettings.z1ColXpdDte, 1, AppSettings.z1ColXpdDte, nRowS, .ExtDateBox.Text, False, True)
            aXss_SetClp(ExpandGrid, AppSettings.z1ColXpdNum, 1, AppSettings.z1ColXpdNum, nRowS, .ExtNumberBox.Text, False, True)
            aXss_SetClp(ExpandGrid, AppSettings.z1ColXpdChk, 1, AppSettings.z1ColXpdChk, nRowS, .ExtCheckBox.Text, False, True)
        End With
        ExpandGrid.ResumeLayout()
        b0Evt = True

        ' Events are turned back on before the active cell is moved to row 1 of the text column.
        aXss_CelMve(ExpandGrid, AppSettings.z1ColXpdStr, 1, True, False, False)
    End Sub
End Class
