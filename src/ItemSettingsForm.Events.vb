' Runs the form's open, close and tab-switch sequence and the events of its Spread grids, using
' _hasChanges to track unsaved edits and asking about them when the form closes. Load binds each
' grid's data model to a field, copies the headers to a backup and sets up the controls with
' AppHelpers.b0Evt cleared. Shown finishes the setup and only then sets b0Evt back to True. Change
' and ButtonClicked handlers set _hasChanges, except for certain columns. Tab switches use
' n2TabIdx, the previously selected 1-based tab, to decide whether to call aHed_SetCla or
' aHed_SetDat.
Partial Public Class ItemSettingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of these four fields is set in hed1_Load from the data model of one grid's active
    ''' sheet, and is Nothing before that.
    ''' </summary>
    Private WithEvents oDataModel1 As FarPoint.Win.Spread.Model.DefaultSheetDataModel
    Private WithEvents oDataModel2 As FarPoint.Win.Spread.Model.DefaultSheetDataModel
    Private WithEvents oDataModel3 As FarPoint.Win.Spread.Model.DefaultSheetDataModel
    Private WithEvents oDataModel4 As FarPoint.Win.Spread.Model.DefaultSheetDataModel

#Region "Event"

    ''' <summary>
    ''' n_UnloadCnf's result chooses the outcome. -1 saves, and the close is cancelled if
    ''' SaveDocument returns False. 0 cancels the close. Any other value lets the form close without
    ''' saving.
    ''' </summary>
    Private Sub hed1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Focus()
        Select Case My.Forms.MessageDialog.n_UnloadCnf(_hasChanges, "保存")
            Case -1
                If Not SaveDocument() Then
                    e.Cancel = True
                    Exit Sub
                End If
            Case 0
                e.Cancel = True
                Exit Sub
        End Select
        ' This is reached only when the close goes ahead, so the flag stays set whenever the close
        ' is cancelled.
        _hasChanges = False
    End Sub

    Private Sub hed1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag stays False through the whole load-to-show sequence, and hed1_Shown sets it
        ' back to True as its last step.
        AppHelpers.b0Evt = False
        oDataModel1 = CType(FirstSpread.ActiveSheet.Models.Data, FarPoint.Win.Spread.Model.DefaultSheetDataModel)
        oDataModel2 = CType(AahSheet.ActiveSheet.Models.Data, FarPoint.Win.Spread.Model.DefaultSheetDataModel)
        oDataModel3 = CType(ExpandSpread.ActiveSheet.Models.Data, FarPoint.Win.Spread.Model.DefaultSheetDataModel)
        oDataModel4 = CType(ExpandSpreadTwo.ActiveSheet.Models.Data, FarPoint.Win.Spread.Model.DefaultSheetDataModel)
        ' This runs after the four models are bound and before InitializeControls and
        ' ApplyRowVisibility, so the backup holds the headers before those calls run.
        CopyHeadersToBackup()
        AppHelpers.a_FrmHid(Me, True)
        InitializeControls()
        ApplyRowVisibility()
    End Sub

    Private Sub hed1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        aHed_SetCon()
        AppHelpers.a_FrmMag(Me, AppSettings.FormMagnification, 0)
        ' The active cell is placed in FirstSpread while b0Evt is still False.
        SpreadHelper.aXss_CelMve(FirstSpread, 4, 1, True, False, False)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        AppHelpers.b0Evt = True
    End Sub

    Private Sub BtnCla1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCla1.Click
        CopyClassContent()
    End Sub

    Private Sub BtnClo1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnClo1.Click
        Close()
    End Sub

    Private Sub BtnHlp1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        AppModule.ShowHelp(Me, "hed1")
    End Sub

    Private Sub BtnSve1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSve1.Click
        ' The save result is only stored in AppHelpers.b0Dmy. The button takes no further action
        ' on it.
        AppHelpers.b0Dmy = SaveDocument()
    End Sub

    Private Sub TabHed1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabHed1.SelectedIndexChanged
        Dim nRow As Integer = 0
        ' nTab is 1-based, so the first tab is 1.
        Dim nTab As Integer = TabHed1.SelectedIndex + 1
        ' Example: going from tab 1 (n2TabIdx = 1) to SelectedIndex 2 gives nTab = 3. aHed_SetCla
        ' then gets ClassSpread's active row plus one, and Save is enabled. Going from any later
        ' tab back to tab 1 calls aHed_SetDat and disables Save. A switch between two tabs after
        ' the first only updates n2TabIdx.
        If n2TabIdx = 1 And nTab > 1 Then
            nRow = ClassSpread.ActiveSheet.ActiveRowIndex + 1
            ' b0Evt is cleared only around aHed_SetCla and set back to True straight after it.
            AppHelpers.b0Evt = False
            aHed_SetCla(nRow)
            AppHelpers.b0Evt = True
            BtnSve1.Enabled = True
        ElseIf n2TabIdx > 1 And nTab = 1 Then
            aHed_SetDat()
            BtnSve1.Enabled = False
        End If
        n2TabIdx = nTab
    End Sub

    Private Sub TabHed1_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabHed1.Selecting
        Dim bMulti As Boolean = False
        ' When ClaimLimit is 1 or less, any attempt to select tab index 0 is cancelled.
        If AppModule.o1Max.ClaimLimit > 1 Then bMulti = True Else bMulti = False
        If Not bMulti Then
            Select Case e.TabPageIndex
                Case 0
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub XssAah1_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles AahSheet.ButtonClicked
        _hasChanges = True
    End Sub

    Private Sub XssAah1_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles AahSheet.Change
        ' The check uses the sheet's active column, not the column carried in the event args.
        ' Columns 1, 3 and 5 (1-based) never set _hasChanges.
        Select Case AahSheet.ActiveSheet.ActiveColumnIndex + 1
            Case 1, 3, 5
            Case Else
                _hasChanges = True
        End Select
    End Sub

    Private Sub XssAah1_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles AahSheet.ColumnWidthChanged
        SpreadHelper.aXss_ColWidAdj(AahSheet)
    End Sub

    Private Sub XssAah1_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles AahSheet.EditModeOff
        ' This detaches the KeyDown handler that EditModeOn attaches, so one edit session leaves
        ' no handler on the editing control.
        RemoveHandler AahSheet.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub XssAah1_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles AahSheet.EditModeOn
        AddHandler AahSheet.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub XssAah1_SubEditorOpening(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles AahSheet.SubEditorOpening
        Dim oSht As FarPoint.Win.Spread.SheetView = AahSheet.ActiveSheet
        ' The dropdown sub-editor is cancelled for plain text and GcTextBox cells. All other cell
        ' types open it as usual.
        If TypeOf oSht.GetCellType(oSht.ActiveRowIndex, oSht.ActiveColumnIndex) Is FarPoint.Win.Spread.CellType.TextCellType Or TypeOf oSht.GetCellType(oSht.ActiveRowIndex, oSht.ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType Then e.Cancel = True
        oSht = Nothing
    End Sub

    Private Sub XssAax1_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FirstSpread.ButtonClicked
        _hasChanges = True
    End Sub

    Private Sub XssAax1_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles FirstSpread.Change
        Select Case FirstSpread.ActiveSheet.ActiveColumnIndex + 1
            ' Changes in 1-based columns 3, 5, 8, 11 and 13 leave _hasChanges unchanged.
            Case 3, 5, 8, 11, 13
            Case Else
                _hasChanges = True
        End Select
    End Sub

    Private Sub XssAax1_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FirstSpread.ColumnWidthChanged
        SpreadHelper.aXss_ColWidAdj(FirstSpread)
    End Sub

    Private Sub XssAax1_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstSpread.EditModeOff
        RemoveHandler FirstSpread.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub XssAax1_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstSpread.EditModeOn
        AddHandler FirstSpread.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    Private Sub XssAax1_SubEditorOpening(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles FirstSpread.SubEditorOpening
        Dim oSht As FarPoint.Win.Spread.SheetView = FirstSpread.ActiveSheet
        If TypeOf oSht.GetCellType(oSht.ActiveRowIndex, oSht.ActiveColumnIndex) Is FarPoint.Win.Spread.CellType.TextCellType Or TypeOf oSht.GetCellType(oSht.ActiveRowIndex, oSht.ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType Then e.Cancel = True
        oSht = Nothing
    End Sub

    Private Sub XssCla1_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles ClassSpread.ColumnWidthChanged
        SpreadHelper.aXss_ColWidAdj(ClassSpread)
    End Sub

    Private Sub XssGen1_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles XssGen1.ButtonClicked
        ' e.Row is 0-based, so a click on the first row calls SelectHeader(1).
        SelectHeader(e.Row + 1)
    End Sub

    Private Sub XssGen1_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles XssGen1.Change
        ' Every change in this grid sets the flag, whatever the column.
        _hasChanges = True
    End Sub

    Private Sub XssGen1_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles XssGen1.ColumnWidthChanged
        SpreadHelper.aXss_ColWidAdj(XssGen1)
    End Sub

    Private Sub XssGen1_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles XssGen1.EditModeOff
        RemoveHandler XssGen1.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

#End Region

End Class
