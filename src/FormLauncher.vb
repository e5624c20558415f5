' Opens modal dialogs chosen by a four-character key. ShowFormByKey maps each key to a private
' helper. Most helpers create a new form, set a wait cursor on it, show it with ShowDialog, and
' dispose it once it closes. Four shared windows are created the first time the module is touched.
' Only the main-form helper shows one of them, and after its dialog closes it disposes all four.
' Two helpers choose their next step from shared state: one by o1Max.ClaimLimit, and the
' print-and-route path by CurrentRange.FlowKind, which can call back into ShowFormByKey.
Option Strict On
Option Explicit On

Module FormLauncher
	''' <summary>
	''' These four instances are built once and live for the whole run, unlike the per-call forms
	''' below. ShowMainForm disposes all of them, so any later code that reaches one finds a
	''' disposed form.
	''' </summary>
	Public MainWindow As New MainForm
	Public EntryWindow As New PersonInfoForm
	Public HistoryWindow As New DataEntryForm
	Public ListWindow As New ItemLookupForm

    ''' <summary>
    ''' Each call blocks until the chosen dialog closes, because every helper uses ShowDialog. A key
    ''' that matches no Case falls through the Select with nothing shown and no error raised.
    ''' </summary>
    Public Sub ShowFormByKey(ByVal qKnd As String)
		Select Case qKnd
			Case "aaa1" : ShowMainForm()
			Case "apn1" : ShowAppendForm()
			Case "bcd1" : ShowBarcodeForm()
			Case "chg1" : ShowChangeForm()
			Case "dio1" : ShowDataIoForm()
			Case "flx1" : ShowFlexForm()
			Case "fnd1" : ShowSearchForm()
			' The "fst" keys differ only in their last character ("0", "1", "2", "e", "s"), so
			' each of these five keys opens a different form.
			Case "fst0" : ShowStartupSelectionForm()
			Case "fst1" : ShowFirstStepForm1()
			Case "fst2" : ShowFirstStepForm2()
			Case "fste" : ShowFirstStepEditForm()
			Case "fsts" : ShowFirstStepSummaryForm()
			Case "grj1" : ShowGroupJoinForm()
			Case "grp1" : ShowGroupForm1()
			Case "grp2" : ShowGroupForm2()
			Case "hed1" : ShowItemSettingsForm()
			Case "img1" : ShowImageManagerForm()
			Case "ini1" : ShowSettingsForm()
			Case "mas1" : ShowMasterForm()
			Case "mes1" : ShowMessageForm()
			Case "mlx1" : ShowMultiListForm()
			Case "mly1" : ShowOneShotMailForm()
			Case "mvh1" : ShowMoveHorizontalForm()
			Case "mvm1" : ShowMasterMoveForm()
			Case "obo1" : ShowObjectForm()
			Case "pdf1" : ShowPdfManagerForm()
			Case "pra1" : ShowPrintAndRouteForm()
			Case "pri1" : ShowPrintForm()
			Case "prs1" : ShowPrintSettingsForm()
			Case "prv1" : ShowPrintPreviewForm()
			Case "pwd1" : ShowPasswordForm()
			Case "sch1" : ShowSearchForm2()
			Case "sch2" : ShowSearchForm3()
			Case "sel1" : ShowSelectionForm()
			Case "selg" : ShowGroupSelection()
			Case "sht1" : ShowShortcutGuideForm()
			Case "spd1" : ShowSpeedForm()
			Case "srth" : ShowHistorySortDialog()
			Case "srts" : ShowSortSettingsForm()
			Case "ver1" : ShowAboutForm()
			Case "xpd1" : ShowExportForm()
		End Select
	End Sub
	''' <summary>
	''' This is the only helper that shows a shared window instead of a new one. Because it disposes
	''' MainWindow afterwards, a second "aaa1" call would reach ShowDialog on a disposed form, which
	''' Windows Forms rejects.
	''' </summary>
	Private Sub ShowMainForm()
		With MainWindow
			' The cursor is set on the form, not the application, so it shows only while the
			' pointer is over this window.
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			' These disposals run only after the main dialog has returned, so the three other
			' shared windows are freed together with the main one.
			HistoryWindow.Dispose()
			EntryWindow.Dispose()
			ListWindow.Dispose()
			MainWindow.Dispose()
		End With
	End Sub
	Private Sub ShowAppendForm()
		' A new instance per call means no field or control state carries over from an earlier
		' opening of the same dialog.
		Dim o1Frm As New AppendForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			' A form shown with ShowDialog is hidden, not disposed, when it closes, so it must be
			' disposed explicitly here to release its window handle and controls.
			.Dispose()
		End With
	End Sub
	Private Sub ShowBarcodeForm()
		Dim o1Frm As New BarcodeForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowChangeForm()
		Dim o1Frm As New ChangeForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowDataIoForm()
		Dim o1Frm As New DataIoForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowSearchForm()
		Dim o1Frm As New SearchForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowFlexForm()
		Dim o1Frm As New FlexForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowStartupSelectionForm()
		Dim o1Frm As New StartupSelectionForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowFirstStepForm1()
		Dim o1Frm As New FirstStepForm1
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowFirstStepForm2()
		Dim o1Frm As New FirstStepForm2
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowFirstStepEditForm()
		Dim o1Frm As New FirstStepEditForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowFirstStepSummaryForm()
		Dim o1Frm As New FirstStepSummaryForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowGroupForm1()
		Dim o1Frm As New GroupForm1
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowGroupForm2()
		Dim o1Frm As New GroupForm2
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowGroupJoinForm()
		Dim o1Frm As New GroupJoinForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowItemSettingsForm()
		Dim o1Frm As New ItemSettingsForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowSettingsForm()
		Dim o1Frm As New SettingsForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowImageManagerForm()
		Dim o1Frm As New ImageManagerForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowMasterForm()
		Dim o1Frm As New MasterForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowMessageForm()
		Dim o1Frm As New MessageForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowMultiListForm()
		Dim o1Frm As New MultiListForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowOneShotMailForm()
		Dim o1Frm As New OneShotMailForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowMoveHorizontalForm()
		Dim o1Frm As New MoveHorizontalForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowMasterMoveForm()
		Dim o1Frm As New MasterMoveForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowObjectForm()
		Dim o1Frm As New ObjectForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowPdfManagerForm()
        Dim o1Frm As New PdfManagerForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowPrintAndRouteForm()
        ' Unlike the plain helpers, this one does more work after the dialog closes, as shown
        ' below.
        Dim o1Frm As New PrintAndRouteForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
		' The dialog result is not used. The next step comes from CurrentRange.FlowKind, read after
		' the dialog has closed, so whatever the dialog stored there decides what follows.
		' Negative values open a sheet preview, and 11 to 13 call back into ShowFormByKey. Any
		' other value ends here with nothing further shown.
		Select Case CurrentRange.FlowKind
			Case -1 : PreviewAasSheetRange() : Exit Sub
			Case -2 : PreviewAabSheet() : Exit Sub
			Case -3 : PreviewAahSheet() : Exit Sub
			' Case 11 leaves CopyStart as the dialog set it, while 12 and 13 reset it to 1 first.
			' For example, if the dialog stored FlowKind 13 and CopyStart 4, printing starts from
			' 1, not 4.
			Case 11 : ShowFormByKey("pri1") : Exit Sub
			' The value is set before the nested call so the preview form already sees it when it
			' opens. The nested ShowFormByKey returns only after that second dialog closes.
			Case 12 : CurrentRange.CopyStart = 1 : ShowFormByKey("prv1") : Exit Sub
			Case 13 : CurrentRange.CopyStart = 1 : ShowFormByKey("pri1") : Exit Sub
		End Select
	End Sub
	Private Sub ShowPrintForm()
		Dim o1Frm As New PrintForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowPrintSettingsForm()
		Dim o1Frm As New PrintSettingsForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowPrintPreviewForm()
		Dim o1Frm As New PrintPreviewForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowPasswordForm()
		Dim o1Frm As New PasswordForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowSearchForm2()
		Dim o1Frm As New SearchForm2
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowSearchForm3()
		Dim o1Frm As New SearchForm3
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowSelectionForm()
		Dim o1Frm As New SelectionForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowGroupSelection()
		' The limit picks between two different forms. ClaimLimit 3 opens GroupSelectForm, while
		' 1, 0 or any negative value opens SelectGroupForm.
		Select Case o1Max.ClaimLimit
			Case Is > 1
				' Each Case block has its own scope, so both branches can declare a local named
				' o1Frm without a clash.
				Dim o1Frm As New GroupSelectForm
				With o1Frm
					.Cursor = Cursors.WaitCursor
					.ShowDialog()
					.Dispose()
				End With
			Case Else
				' This branch runs the same create, show and dispose steps, only on the other form
				' type.
				Dim o1Frm As New SelectGroupForm
				With o1Frm
					.Cursor = Cursors.WaitCursor
					.ShowDialog()
					.Dispose()
				End With
		End Select
	End Sub
	Private Sub ShowShortcutGuideForm()
		Dim o1Frm As New ShortcutGuideForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowSpeedForm()
		Dim o1Frm As New SpeedForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
    End Sub

    ''' <summary>
    ''' The "srth" and "srts" keys both open sort dialogs through the plain pattern. Neither reads a
    ''' dialog result, so any choice the user makes must be kept by the form itself.
    ''' </summary>
    Private Sub ShowHistorySortDialog()
        Dim o1Frm As New HistorySortDialog
        With o1Frm
            .Cursor = Cursors.WaitCursor
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    Private Sub ShowSortSettingsForm()
        Dim o1Frm As New SortSettingsForm
        With o1Frm
            .Cursor = Cursors.WaitCursor
            .ShowDialog()
            .Dispose()
        End With
    End Sub
	''' <summary>
	''' "ver1" and "xpd1" are the last keys in the table. Their helpers follow the same create, show
	''' and dispose steps with nothing done afterwards.
	''' </summary>
	Private Sub ShowAboutForm()
		Dim o1Frm As New AboutForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	Private Sub ShowExportForm()
		Dim o1Frm As New ExportForm
		With o1Frm
			.Cursor = Cursors.WaitCursor
			.ShowDialog()
			.Dispose()
		End With
	End Sub
End Module
