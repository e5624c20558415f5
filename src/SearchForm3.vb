' Lets the user set a search condition for one column header and writes it into
' AppModule.SearchCurrent. sch2_Load turns SearchCurrent.nTmpHed into a kind held in n2Knd.
' aSch_Prp and aSch_PrpXss then pick and format the one grid, o2Xss, for that kind. sch2_Shown
' refills that grid from the condition already stored, via aSch_SetCon. BtnEnt1 runs aSch_Ent,
' which validates the input, encodes it as nTmpNbr with qTmpCon1, qTmpCon2 and the readable
' qTmpConDsp, sets bTmpEnt and closes; BtnEsc1 closes without setting it.
Imports FarPoint.Win.Spread

Public Class SearchForm3

    Private Const z2FrmTtl As String = "条件検索指定"                                        'フォーム・タイトル
    Private Const z2FrmMsg As String = "　条件検索で検索したい内容を入力してください。"    'メッセージ
    ''' <summary>
    ''' Used as both the first row and the first column in SpreadHelper calls. Spread event indices
    ''' are 0-based, so adding this converts them; for example e.Column 1 becomes column 2.
    ''' </summary>
    Private Const z2Adj As Integer = 1                                                   '行・列開始番号
    ''' <summary>
    ''' Text written to CheckSpread column 3 by the "check off" button. aSch_Ent recognises the
    ''' choice by comparing that cell's text with this constant and z2ChkOnn, and aSch_SetCon writes
    ''' it back for code 402.
    ''' </summary>
    Private Const z2ChkOff As String = "チェックなしを検索"
    Private Const z2ChkOnn As String = "チェックありを検索"

    ''' <summary>
    ''' Comma flag passed to aXss_FmtNum for both numeric input cells.
    ''' </summary>
    Private b2Cma As Boolean = False        '1.000のカンマ表示
    ''' <summary>
    ''' IME flag passed to aXss_FmtTxt for the single input cell of both text kinds.
    ''' </summary>
    Private b2Ime As Boolean = False        '漢字入力
    ''' <summary>
    ''' Set once in sch2_Load from the header number, then drives every Select Case on kind in this
    ''' form. Any value other than 2, 3, 4, 11 or 12 is handled as plain text.
    ''' </summary>
    Private n2Knd As Integer = 0            '1)文字データ　2)日付データ　3)数値データ　4)チェックボックス　11)文字データ一括　12)日付データ一括
    ''' <summary>
    ''' Passed to aXss_FmtNum as the decimal places for both numeric range cells.
    ''' </summary>
    Private n2Kta As Integer = 0            '数値データ・小数点以下桁数
    ''' <summary>
    ''' Header name written as the grid's heading row by aXss_SetHedRow.
    ''' </summary>
    Private q2Hed As String = ""            '見出し名称
    ''' <summary>
    ''' The one grid chosen for the current kind by aSch_Prp. aSch_PrpXss formats and shows it, and
    ''' sch2_Shown puts the active cell into it.
    ''' </summary>
    Private o2Xss As FpSpread = Nothing     '選択行のSpread

    ''' <summary>
    ''' Bound in sch2_Load to XssStr1's active-sheet data model, so its Changed event reaches
    ''' oDataModel1_Changed.
    ''' </summary>
    Private WithEvents oDataModel1 As FarPoint.Win.Spread.Model.DefaultSheetDataModel   'メイン・データ変更

    ''' <summary>
    ''' Bound in sch2_Load to XssStrX's active-sheet data model, so its Changed event reaches
    ''' oDataModel2_Changed.
    ''' </summary>
    Private WithEvents oDataModel2 As FarPoint.Win.Spread.Model.DefaultSheetDataModel   'メイン・データ変更

    ''' <summary>
    ''' Runs before the form is shown: clears the shared flag, hooks the data models, hides the
    ''' form, decides the kind and prepares the grid. Restoring stored values is left to sch2_Shown.
    ''' </summary>
    Private Sub sch2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Cleared here and set back to True only at the end of sch2_Shown, so the whole set-up,
        ' including the values written by aSch_SetCon, runs with the shared flag off.
        AppHelpers.b0Evt = False

        oDataModel1 = XssStr1.ActiveSheet.Models.Data

        oDataModel2 = XssStrX.ActiveSheet.Models.Data

        AppHelpers.a_FrmHid(Me, True)                                                '自フォームの不可視化

        ' Maps the header number to a kind. For example, 50 falls in 49 To 60 and gives numeric
        ' (3), 82 gives batch date (12), and any unlisted number such as 10 or 90 gives text (1).
        Select Case AppModule.SearchCurrent.nTmpHed
            Case 37 To 48, 75, 77           '日付データ
                n2Knd = 2
            Case 49 To 60, 73, 74, 76       '数値データ
                n2Knd = 3
            Case 61 To 72                   'チェックボックス
                n2Knd = 4
            Case 78, 79, 80, 83 To 87       '文字データ一括
                n2Knd = 11
            Case 81, 82                     '日付データ一括
                n2Knd = 12
            Case Else                       '文字データ
                n2Knd = 1
        End Select

        ' The header name, IME flag, decimal places and comma flag passed here are the fields
        ' aSch_PrpXss formats with, so this call comes before aSch_Prp. The return value is
        ' discarded into q0Dmy.
        AppHelpers.q0Dmy = AppModule.GetHeaderInfo(AppModule.SearchCurrent.nTmpHed, q2Hed, b2Ime, n2Kta, b2Cma)
        aSch_Prp()                                                              'フォーム初期設定

    End Sub

    ''' <summary>
    ''' Runs after Load has built the grid, so the cells and combos exist when aSch_SetCon writes
    ''' the stored condition into them.
    ''' </summary>
    Private Sub sch2_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Restores the stored condition first, so the cell move below lands on a grid that already
        ' shows it.
        aSch_SetCon()
        AppHelpers.a_FrmCtr(Me, False)                                            '自フォームの位置調整
        ' Puts the active cell on row 1, column 1 of the chosen grid.
        SpreadHelper.aXss_CelMve(o2Xss, z2Adj, z2Adj, True, False, False)          'アクティブセルの移動
        Me.Cursor = Cursors.Default                                         '砂時計解除

        AppHelpers.b0Evt = True

    End Sub

    ''' <summary>
    ''' Commits through aSch_Ent, which closes the form only when the inputs pass its checks.
    ''' </summary>
    Private Sub BtnEnt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnt1.Click
        aSch_Ent()
    End Sub

    ''' <summary>
    ''' This path never sets bTmpEnt, so nothing is marked as entered by this dialog.
    ''' </summary>
    Private Sub BtnEsc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEsc1.Click
        Me.Close()
    End Sub

    Private Sub BtnHlp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        AppModule.ShowHelp(Me, "sch2")
    End Sub

    ''' <summary>
    ''' The two buttons in CheckSpread record the choice as text in column 3 of row 1. Button column
    ''' 0 maps to "check on" and column 1 to "check off"; clicks in any other column change nothing.
    ''' </summary>
    Private Sub XssChk1_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles CheckSpread.ButtonClicked

        Select Case e.Column + z2Adj
            Case 1                              'チェックあり
                SpreadHelper.aXss_SetTxt(CheckSpread, 3, z2Adj, z2ChkOnn)
            Case 2                              'チェックなし
                SpreadHelper.aXss_SetTxt(CheckSpread, 3, z2Adj, z2ChkOff)
        End Select

    End Sub

    ''' <summary>
    ''' Detaches the key handler added in the matching EditModeOn, so the handler is attached to the
    ''' editing control only while a cell is being edited.
    ''' </summary>
    Private Sub XssDte1_EditModeOff(sender As Object, e As EventArgs) Handles DateRangeSpread.EditModeOff
        RemoveHandler DateRangeSpread.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    ''' <summary>
    ''' Attaches SpreadHelper.aXss_EdtKeyDwn to the editing control for the length of the edit;
    ''' EditModeOff removes it again.
    ''' </summary>
    Private Sub XssDte1_EditModeOn(sender As Object, e As EventArgs) Handles DateRangeSpread.EditModeOn
        AddHandler DateRangeSpread.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    ''' <summary>
    ''' Blocks the pop-up sub-editor for text-type cells only; other cell types keep theirs. The
    ''' same test is repeated in the handlers for four other grids below.
    ''' </summary>
    Private Sub XssDte1_SubEditorOpening(sender As Object, e As SubEditorOpeningEventArgs) Handles DateRangeSpread.SubEditorOpening

        Dim oView As SheetView = DateRangeSpread.ActiveSheet        'シートビューのオブジェクト

        ' Or evaluates both GetCellType calls, and both read the active cell of the active sheet.
        If TypeOf oView.GetCellType(oView.ActiveRowIndex, oView.ActiveColumnIndex) Is FarPoint.Win.Spread.CellType.TextCellType _
            Or TypeOf oView.GetCellType(oView.ActiveRowIndex, oView.ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType Then
            e.Cancel = True                                 'テキストボックス形式の場合はエディット・モードを抑止
        End If

        ' Only drops the local reference; the sheet itself stays with the grid.
        oView = Nothing                                     'シートビューの破棄

    End Sub

    ''' <summary>
    ''' Same detach as XssDte1_EditModeOff, for the batch date grid.
    ''' </summary>
    Private Sub XssDteX_EditModeOff(sender As Object, e As EventArgs) Handles BatchDateSpread.EditModeOff
        RemoveHandler BatchDateSpread.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    ''' <summary>
    ''' Same attach as XssDte1_EditModeOn, for the batch date grid.
    ''' </summary>
    Private Sub XssDteX_EditModeOn(sender As Object, e As EventArgs) Handles BatchDateSpread.EditModeOn
        AddHandler BatchDateSpread.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    ''' <summary>
    ''' Same text-cell test as XssDte1_SubEditorOpening, applied to the batch date grid.
    ''' </summary>
    Private Sub XssDteX_SubEditorOpening(sender As Object, e As SubEditorOpeningEventArgs) Handles BatchDateSpread.SubEditorOpening

        Dim oView As SheetView = BatchDateSpread.ActiveSheet        'シートビューのオブジェクト

        If TypeOf oView.GetCellType(oView.ActiveRowIndex, oView.ActiveColumnIndex) Is FarPoint.Win.Spread.CellType.TextCellType _
            Or TypeOf oView.GetCellType(oView.ActiveRowIndex, oView.ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType Then
            e.Cancel = True                                 'テキストボックス形式の場合はエディット・モードを抑止
        End If

        oView = Nothing                                     'シートビューの破棄

    End Sub

    ''' <summary>
    ''' Detach for the numeric grid, paired with XssNum1_EditModeOn.
    ''' </summary>
    Private Sub XssNum1_EditModeOff(sender As Object, e As EventArgs) Handles XssNum1.EditModeOff
        RemoveHandler XssNum1.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    ''' <summary>
    ''' Attach for the numeric grid, paired with XssNum1_EditModeOff.
    ''' </summary>
    Private Sub XssNum1_EditModeOn(sender As Object, e As EventArgs) Handles XssNum1.EditModeOn
        AddHandler XssNum1.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    ''' <summary>
    ''' Same text-cell test as the other grids, for the numeric grid, whose two input cells are
    ''' numeric and so keep their sub-editor.
    ''' </summary>
    Private Sub XssNum1_SubEditorOpening(sender As Object, e As SubEditorOpeningEventArgs) Handles XssNum1.SubEditorOpening

        Dim oView As SheetView = XssNum1.ActiveSheet        'シートビューのオブジェクト

        If TypeOf oView.GetCellType(oView.ActiveRowIndex, oView.ActiveColumnIndex) Is FarPoint.Win.Spread.CellType.TextCellType _
            Or TypeOf oView.GetCellType(oView.ActiveRowIndex, oView.ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType Then
            e.Cancel = True                                 'テキストボックス形式の場合はエディット・モードを抑止
        End If

        oView = Nothing                                     'シートビューの破棄

    End Sub

    ''' <summary>
    ''' Converts the 0-based button position to the 1-based numbering that aSch_BtnMas tests
    ''' against.
    ''' </summary>
    Private Sub XssStr1_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles XssStr1.ButtonClicked

        With e

            aSch_BtnMas(.Column + z2Adj, .Row + z2Adj)

        End With

    End Sub

    ''' <summary>
    ''' Detach for the text grid, paired with XssStr1_EditModeOn.
    ''' </summary>
    Private Sub XssStr1_EditModeOff(sender As Object, e As EventArgs) Handles XssStr1.EditModeOff
        RemoveHandler XssStr1.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    ''' <summary>
    ''' Attach for the text grid, paired with XssStr1_EditModeOff.
    ''' </summary>
    Private Sub XssStr1_EditModeOn(sender As Object, e As EventArgs) Handles XssStr1.EditModeOn
        AddHandler XssStr1.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    ''' <summary>
    ''' Same text-cell test as the other grids, for the text grid.
    ''' </summary>
    Private Sub XssStr1_SubEditorOpening(sender As Object, e As SubEditorOpeningEventArgs) Handles XssStr1.SubEditorOpening

        Dim oView As SheetView = XssStr1.ActiveSheet        'シートビューのオブジェクト

        If TypeOf oView.GetCellType(oView.ActiveRowIndex, oView.ActiveColumnIndex) Is FarPoint.Win.Spread.CellType.TextCellType _
            Or TypeOf oView.GetCellType(oView.ActiveRowIndex, oView.ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType Then
            e.Cancel = True                                 'テキストボックス形式の場合はエディット・モードを抑止
        End If

        oView = Nothing                                     'シートビューの破棄

    End Sub

    ''' <summary>
    ''' Detach for the batch text grid, paired with XssStrX_EditModeOn.
    ''' </summary>
    Private Sub XssStrX_EditModeOff(sender As Object, e As EventArgs) Handles XssStrX.EditModeOff
        RemoveHandler XssStrX.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    ''' <summary>
    ''' Attach for the batch text grid, paired with XssStrX_EditModeOff.
    ''' </summary>
    Private Sub XssStrX_EditModeOn(sender As Object, e As EventArgs) Handles XssStrX.EditModeOn
        AddHandler XssStrX.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn
    End Sub

    ''' <summary>
    ''' Same text-cell test as the other grids, for the batch text grid.
    ''' </summary>
    Private Sub XssStrX_SubEditorOpening(sender As Object, e As SubEditorOpeningEventArgs) Handles XssStrX.SubEditorOpening

        Dim oView As SheetView = XssStrX.ActiveSheet        'シートビューのオブジェクト

        If TypeOf oView.GetCellType(oView.ActiveRowIndex, oView.ActiveColumnIndex) Is FarPoint.Win.Spread.CellType.TextCellType _
            Or TypeOf oView.GetCellType(oView.ActiveRowIndex, oView.ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType Then
            e.Cancel = True                                 'テキストボックス形式の場合はエディット・モードを抑止
        End If

        oView = Nothing                                     'シートビューの破棄

    End Sub

    ''' <summary>
    ''' Only the button in column 2, row 1 of XssStr1 does anything. It passes the text grid, its
    ''' first cell and the current header number to AppModule.HandleMasterAction.
    ''' </summary>
    Private Sub aSch_BtnMas(ByVal nCol As Integer, ByVal nRow As Integer)
        If nCol <> 2 Then Exit Sub
        If nRow <> 1 Then Exit Sub
        AppModule.HandleMasterAction(XssStr1, z2Adj, z2Adj, AppModule.SearchCurrent.nTmpHed)
    End Sub

    ''' <summary>
    ''' Reads the chosen grid, validates it and encodes the condition into SearchCurrent. Each kind
    ''' reads its combo and subtracts 1 to get option nTmp: 0 means no condition, 1 and 2 need
    ''' input, and 3 and 4 test for blank.
    ''' </summary>
    Private Sub aSch_Ent()

        Dim nTmp As Integer = 0                     '数値入力・選択位置
        Dim nChk As Decimal = 0                     '数値入力チェック用1
        Dim nWrk As Decimal = 0                     '数値入力チェック用2
        Dim qTmp1 As String = ""                    '条件値1
        Dim qTmp2 As String = ""                    '条件値2

        With AppModule.SearchCurrent

            ' These four are reset before any check, so a check that exits early leaves them blank
            ' in SearchCurrent while bTmpEnt stays as it was.
            .qTmpCon1 = ""                          '条件値1
            .qTmpCon2 = ""                          '条件値2
            .nTmpNbr = 0                            '条件指定用番号
            .qTmpConDsp = ""

            Select Case n2Knd
                Case 2      '日付データ
                    ' aSch_PrpXss starts this combo at index 2, which is option 1, the date range.
                    nTmp = SpreadHelper.nXss_GetCboIdx(DateRangeSpread, 4, z2Adj) - 1  'データ行番号
                    Select Case nTmp
                        ' Option 0 stores nothing: nTmpNbr stays 0 and the texts stay blank, but
                        ' bTmpEnt is still set and the form closes.
                        Case 0

                        Case 1 To 2
                            qTmp1 = SpreadHelper.qXss_GetTxt(DateRangeSpread, z2Adj, z2Adj)
                            qTmp2 = SpreadHelper.qXss_GetTxt(DateRangeSpread, 3, z2Adj)
                            ' Both ends are required. The message is shown, the active cell moves
                            ' to the first empty end (column 1 before column 3), and the form
                            ' stays open.
                            If qTmp1 = "" Or qTmp2 = "" Then
                                AppHelpers.q0Msg = "日付データの範囲を入力してください。"
                                AppHelpers.q0Ttl = "■ 条件検索日付 ■"
                                AppHelpers.n0Dmy = MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                                If qTmp1 = "" Then
                                    SpreadHelper.aXss_CelMve(DateRangeSpread, z2Adj, z2Adj, True, False, False)
                                ElseIf qTmp2 = "" Then
                                    SpreadHelper.aXss_CelMve(DateRangeSpread, 3, z2Adj, True, False, False)
                                End If
                                Exit Sub
                            End If
                            ' Both date texts go through a_SwapStr before they are stored, so
                            ' qTmpCon1 and qTmpCon2 hold whatever order it leaves them in.
                            AppHelpers.a_SwapStr(True, qTmp1, qTmp2)
                            .qTmpCon1 = qTmp1
                            .qTmpCon2 = qTmp2
                            ' Option 1 gives 201 and option 2 gives 202. aSch_SetCon turns 201 To
                            ' 204 back into combo index nTmpNbr - 199, which is nTmp + 1 again.
                            .nTmpNbr = 200 + nTmp
                            Select Case nTmp
                                Case 1
                                    .qTmpConDsp = "「" & .qTmpCon1 & "」～「" & .qTmpCon2 & "」"
                                Case 2
                                    .qTmpConDsp = "「" & .qTmpCon1 & "」以前及び「" & .qTmpCon2 & "」以降"
                            End Select
                        ' The blank tests need no dates, so qTmpCon1 and qTmpCon2 stay cleared and
                        ' the code is 203 or 204.
                        Case 3 To 4
                                .nTmpNbr = 200 + nTmp
                            Select Case nTmp
                                Case 3
                                    .qTmpConDsp = "空欄"
                                Case 4
                                    .qTmpConDsp = "空欄以外"
                            End Select
                        ' The remaining options pick a single month. Option 5 gives code 211 and
                        ' "1月のみ検索"; option 16 gives 222 and "12月のみ検索". aSch_SetCon reverses this
                        ' with nTmpNbr - 205, so 211 restores combo index 6, option 5.
                        Case Else
                                .nTmpNbr = 206 + nTmp
                                .qTmpConDsp = (nTmp - 4).ToString & "月のみ検索"
                    End Select

                Case 3      '数値データ
                    ' The numeric grid keeps its combo in column 5, after the labels in columns 2
                    ' and 4.
                    nTmp = SpreadHelper.nXss_GetCboIdx(XssNum1, 5, z2Adj) - 1  'データ行番号
                    Select Case nTmp
                        Case 0

                        Case 1 To 2
                            qTmp1 = SpreadHelper.qXss_GetTxt(XssNum1, z2Adj, z2Adj)
                            qTmp2 = SpreadHelper.qXss_GetTxt(XssNum1, 3, z2Adj)
                            If qTmp1 = "" Or qTmp2 = "" Then
                                AppHelpers.q0Msg = "数値データの範囲を入力してください。"
                                AppHelpers.q0Ttl = "■ 条件検索数値 ■"
                                AppHelpers.n0Dmy = MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                                If qTmp1 = "" Then
                                    SpreadHelper.aXss_CelMve(XssNum1, z2Adj, z2Adj, True, False, False)
                                ElseIf qTmp2 = "" Then
                                    SpreadHelper.aXss_CelMve(XssNum1, 3, z2Adj, True, False, False)
                                End If
                                Exit Sub
                            End If

                            ' Both texts are converted to Decimal and passed through a_SwapDml.
                            ' The stored conditions are those Decimal values rendered with
                            ' ToString, not the raw cell text.
                            nChk = AppHelpers.j_Cchg(qTmp1)
                            nWrk = AppHelpers.j_Cchg(qTmp2)
                            AppHelpers.a_SwapDml(True, nChk, nWrk)
                            .qTmpCon1 = nChk.ToString
                            .qTmpCon2 = nWrk.ToString
                            ' 301 is the range from the first value up to the second, and 302 is
                            ' below the first or above the second. 303 and 304 below treat zero
                            ' and blank together.
                            .nTmpNbr = 300 + nTmp
                            Select Case nTmp
                                Case 1
                                    .qTmpConDsp = "「" & .qTmpCon1 & "」以上" & "「" & .qTmpCon2 & "」以下"
                                Case 2
                                    .qTmpConDsp = "「" & .qTmpCon1 & "」未満及び" & "「" & .qTmpCon2 & "」より大きい数値"
                            End Select
                        Case 3 To 4
                            .nTmpNbr = 300 + nTmp
                            Select Case nTmp
                                Case 3
                                    .qTmpConDsp = "ゼロ／空欄"
                                Case 4
                                    .qTmpConDsp = "ゼロ／空欄以外"
                            End Select
                    End Select

                Case 4      'チェックボックス
                    ' There is no combo here: the choice is whatever text the button handler or
                    ' aSch_SetCon left in column 3. Any other text, including empty, is refused
                    ' with a message.
                    Select Case SpreadHelper.qXss_GetTxt(CheckSpread, 3, z2Adj)
                        Case z2ChkOnn           '##### チェックあり #####
                            .nTmpNbr = 401
                            .qTmpConDsp = "チェックあり"
                        Case z2ChkOff           '##### チェックなし #####
                            .nTmpNbr = 402
                            .qTmpConDsp = "チェックなし"
                        Case Else
                            AppHelpers.q0Msg = "いずれかのボタンをクリックしてください。"
                            AppHelpers.q0Ttl = "■ 条件検索チェック ■"
                            AppHelpers.n0Dmy = MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                            Exit Sub
                    End Select

                Case 11      '文字データ(一括)
                    ' The batch text grid keeps its combo in column 2, right after its single
                    ' input cell.
                    nTmp = SpreadHelper.nXss_GetCboIdx(XssStrX, 2, z2Adj) - 1  'データ行番号
                    Select Case nTmp
                        Case 0

                        Case 1 To 2
                            qTmp1 = SpreadHelper.qXss_GetTxt(XssStrX, z2Adj, z2Adj)
                            If qTmp1 = "" Then
                                AppHelpers.q0Msg = "条件検索文字を入力してください。"
                                AppHelpers.q0Ttl = "■ 条件検索文字一括 ■"
                                AppHelpers.n0Dmy = MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                                SpreadHelper.aXss_CelMve(XssStrX, z2Adj, z2Adj, True, False, False)
                                Exit Sub
                            End If
                            .qTmpCon1 = qTmp1
                            ' Text codes run from 101 (contains) to 104 (not blank). Both batch
                            ' kinds share this 100 range with the plain text kind.
                            .nTmpNbr = 100 + nTmp
                            Select Case nTmp
                                Case 1
                                    .qTmpConDsp = "「" & qTmp1 & "」を含む文字"
                                Case 2
                                    .qTmpConDsp = "「" & qTmp1 & "」を含まない文字"
                            End Select
                        Case 3 To 4
                            .nTmpNbr = 100 + nTmp
                            Select Case nTmp
                                Case 3
                                    .qTmpConDsp = "空欄"
                                Case 4
                                    .qTmpConDsp = "空欄以外"
                            End Select
                    End Select

                Case 12      '日付データ(一括)
                    ' Batch date handles only options 0 to 2; any other option leaves nTmpNbr at
                    ' 0. aSch_SetCon likewise restores only 101 and 102.
                    nTmp = SpreadHelper.nXss_GetCboIdx(BatchDateSpread, 2, z2Adj) - 1  'データ行番号
                    Select Case nTmp
                        Case 0

                        Case 1 To 2
                            qTmp1 = SpreadHelper.qXss_GetTxt(BatchDateSpread, z2Adj, z2Adj)
                            If qTmp1 = "" Then
                                AppHelpers.q0Msg = "日付データを入力してください。"
                                AppHelpers.q0Ttl = "■ 条件検索日付一括 ■"
                                AppHelpers.n0Dmy = MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                                SpreadHelper.aXss_CelMve(BatchDateSpread, z2Adj, z2Adj, True, False, False)
                                Exit Sub
                            End If
                            ' The single date text is kept as a contains or does-not-contain
                            ' value, coded 101 or 102 like the text kinds.
                            .qTmpCon1 = qTmp1
                            .nTmpNbr = 100 + nTmp
                            Select Case nTmp
                                Case 1
                                    .qTmpConDsp = "「" & qTmp1 & "」を含む日付"
                                Case 2
                                    .qTmpConDsp = "「" & qTmp1 & "」を含まない日付"
                            End Select
                    End Select

                Case Else     '文字データ

                    ' Every kind not matched above uses XssStr1, whose combo sits in column 3
                    ' because column 2 holds the button handled by aSch_BtnMas.
                    nTmp = SpreadHelper.nXss_GetCboIdx(XssStr1, 3, z2Adj) - 1  'データ行番号
                    Select Case nTmp
                        Case 0

                        Case 1 To 2
                            qTmp1 = SpreadHelper.qXss_GetTxt(XssStr1, z2Adj, z2Adj)
                            If qTmp1 = "" Then
                                AppHelpers.q0Msg = "条件検索文字を入力してください。"
                                AppHelpers.q0Ttl = "■ 条件検索文字 ■"
                                AppHelpers.n0Dmy = MessageDialog.n_MsgBox(3, AppHelpers.q0Msg, AppHelpers.q0Ttl, 30, True)
                                SpreadHelper.aXss_CelMve(XssStr1, z2Adj, z2Adj, True, False, False)
                                Exit Sub
                            End If
                            .qTmpCon1 = qTmp1
                            .nTmpNbr = 100 + nTmp
                            Select Case nTmp
                                Case 1
                                    .qTmpConDsp = "「" & qTmp1 & "」を含む文字"
                                Case 2
                                    .qTmpConDsp = "「" & qTmp1 & "」を含まない文字"
                            End Select
                        Case 3 To 4
                            .nTmpNbr = 100 + nTmp
                            Select Case nTmp
                                Case 3
                                    .qTmpConDsp = "空欄"
                                Case 4
                                    .qTmpConDsp = "空欄以外"
                            End Select
                    End Select

            End Select

            ' Set only once the input is complete, so a failed check followed by a cancel keeps
            ' the caller's condition.
            .bTmpEnt = True                         '決定有無

        End With

        ' Reached only when no check exited early, so SearchCurrent is filled and bTmpEnt set
        ' before the form closes.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Called from sch2_Load once n2Knd and the header fields are known. It sets the title, message
    ''' and help tooltip, picks o2Xss for the kind and prepares it.
    ''' </summary>
    Private Sub aSch_Prp()

        Dim nCbo As Integer = 0             'コンボボックスのデータ行番号

        AppModule.ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)              'フォーム表示の基本設定
        AppHelpers.a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)

        Select Case n2Knd
            Case 2      '日付データ
                o2Xss = DateRangeSpread
            Case 3      '数値データ
                o2Xss = XssNum1
            Case 4      'チェックボックス
                o2Xss = CheckSpread
            Case 11      '文字データ(一括)
                o2Xss = XssStrX
            Case 12      '日付データ(一括)
                o2Xss = BatchDateSpread
            Case Else
                o2Xss = XssStr1
        End Select

        ' Must follow the choice above, since aSch_PrpXss works only through o2Xss.
        aSch_PrpXss()

        ' The height is fixed after the grid is ready, whichever grid was chosen.
        Me.Height = 195

    End Sub

    ''' <summary>
    ''' Initialises and clears o2Xss, titles it with q2Hed, then lays out its cells by kind. Every
    ''' kind with a combo starts it at index 2, which aSch_Ent reads as option 1.
    ''' </summary>
    Private Sub aSch_PrpXss()

        Dim bTmp As Boolean = False         'ブール値

        SpreadHelper.aXss_Ini(o2Xss, z2Adj, True, True, True, False, False, False, False)           'Spread初期設定
        AppModule.ClearSpreadColors(o2Xss, z2Adj, z2Adj)                                                'Spreadクリア
        SpreadHelper.aXss_SetHedRow(o2Xss, z2Adj, q2Hed)                                           'Spread見出し設定

        ' Every grid except the text one is moved onto XssStr1's position, so whichever grid is
        ' used appears in the same place.
        If n2Knd <> 1 Then
            With o2Xss
                .Left = XssStr1.Left
                .Top = XssStr1.Top
            End With
        End If

        Select Case n2Knd
            Case 2      '日付データ
                ' Date range: columns 1 and 3 are the two date inputs, column 2 is a label between
                ' them, and column 4 is the option combo.
                SpreadHelper.aXss_FmtDte(o2Xss, z2Adj, z2Adj, True, True)
                SpreadHelper.aXss_FmtDte(o2Xss, 3, z2Adj, True, True)
                SpreadHelper.aXss_FmtLbl(o2Xss, 2, z2Adj, True, False)
                SpreadHelper.aXss_SetCboIdx(o2Xss, 4, z2Adj, 2)
            Case 3      '数値データ
                ' Numeric range: both input cells use the header's comma flag and decimal places.
                ' Columns 2 and 4 are labels, and the combo is column 5.
                SpreadHelper.aXss_FmtNum(o2Xss, z2Adj, z2Adj, b2Cma, True, True, False, n2Kta, True, 0, 0, True)      'True:IME無効
                SpreadHelper.aXss_FmtNum(o2Xss, 3, z2Adj, b2Cma, True, True, False, n2Kta, True, 0, 0, True)          'True:IME無効
                SpreadHelper.aXss_FmtLbl(o2Xss, 2, z2Adj, True, False)
                SpreadHelper.aXss_FmtLbl(o2Xss, 4, z2Adj, True, False)
                SpreadHelper.aXss_SetCboIdx(o2Xss, 5, z2Adj, 2)
            Case 4      'チェックボックス
                ' Column 3 is only a label; the buttons that write into it are handled by
                ' XssChk1_ButtonClicked.
                SpreadHelper.aXss_FmtLbl(o2Xss, 3, z2Adj, True, False)
            Case 11      '文字データ(一括)
                ' Both text kinds format column 1 with the header's IME flag and pass bTmp, which
                ' is False here.
                SpreadHelper.aXss_FmtTxt(o2Xss, z2Adj, z2Adj, b2Ime, 60, bTmp, "", False)
                SpreadHelper.aXss_SetCboIdx(o2Xss, 2, z2Adj, 2)
            Case 12      '日付データ(一括)
                SpreadHelper.aXss_FmtDte(o2Xss, z2Adj, z2Adj, True, True)
                SpreadHelper.aXss_SetCboIdx(o2Xss, 2, z2Adj, 2)
            Case Else     '文字データ
                SpreadHelper.aXss_FmtTxt(o2Xss, z2Adj, z2Adj, b2Ime, 60, bTmp, "", False)
                SpreadHelper.aXss_SetCboIdx(o2Xss, 3, z2Adj, 2)
        End Select

        ' Only the chosen grid is made visible here.
        o2Xss.Visible = True

    End Sub

    ''' <summary>
    ''' Writes the condition already in SearchCurrent back into the chosen grid. A code outside the
    ''' kind's range leaves the combo at the default set by aSch_PrpXss.
    ''' </summary>
    Private Sub aSch_SetCon()

        With AppModule.SearchCurrent

            Select Case n2Knd
                Case 2      '日付データ
                    SpreadHelper.aXss_SetTxt(DateRangeSpread, z2Adj, z2Adj, .qTmpCon1)
                    SpreadHelper.aXss_SetTxt(DateRangeSpread, 3, z2Adj, .qTmpCon2)
                    Select Case .nTmpNbr
                        Case 201 To 204
                            ' This is the inverse of aSch_Ent: for example, 203 gives index 4, and
                            ' the combo index minus 1 turns that back into option 3.
                            SpreadHelper.aXss_SetCboIdx(DateRangeSpread, 4, z2Adj, .nTmpNbr - 200 + z2Adj)
                        Case 211 To 222
                            ' Month codes map back with minus 205. For example, 222 gives index
                            ' 17, which is option 16, "12月".
                            SpreadHelper.aXss_SetCboIdx(DateRangeSpread, 4, z2Adj, .nTmpNbr - 200 - 5)
                    End Select
                Case 3      '数値データ
                    SpreadHelper.aXss_SetTxt(XssNum1, z2Adj, z2Adj, .qTmpCon1)
                    SpreadHelper.aXss_SetTxt(XssNum1, 3, z2Adj, .qTmpCon2)
                    Select Case .nTmpNbr
                        Case 301 To 304
                            ' 301 To 304 map to indexes 2 To 5, matching the numeric combo's
                            ' option 1 To 4.
                            SpreadHelper.aXss_SetCboIdx(XssNum1, 5, z2Adj, .nTmpNbr - 300 + z2Adj)
                    End Select
                Case 4      'チェックボックス
                    ' Any other code leaves column 3 empty, so aSch_Ent will ask for a button
                    ' click.
                    Select Case .nTmpNbr
                        Case 401                   '##### チェックあり #####
                            SpreadHelper.aXss_SetTxt(CheckSpread, 3, z2Adj, z2ChkOnn)
                        Case 402                   '##### チェックなし #####
                            SpreadHelper.aXss_SetTxt(CheckSpread, 3, z2Adj, z2ChkOff)
                    End Select
                Case 11      '文字データ(一括)
                    SpreadHelper.aXss_SetTxt(XssStrX, z2Adj, z2Adj, .qTmpCon1)
                    Select Case .nTmpNbr
                        Case 101 To 104
                            ' 101 To 104 map to indexes 2 To 5 in the batch text combo in column
                            ' 2.
                            SpreadHelper.aXss_SetCboIdx(XssStrX, 2, z2Adj, .nTmpNbr - 100 + z2Adj)
                    End Select
                Case 12      '日付データ(一括)
                    SpreadHelper.aXss_SetTxt(BatchDateSpread, z2Adj, z2Adj, .qTmpCon1)
                    Select Case .nTmpNbr
                        ' Only 101 and 102 are restored, matching the two input options aSch_Ent
                        ' accepts for batch dates.
                        Case 101 To 102
                            SpreadHelper.aXss_SetCboIdx(BatchDateSpread, 2, z2Adj, .nTmpNbr - 100 + z2Adj)
                    End Select
                Case Else     '文字データ
                    ' Condition 1 is written even when empty, which leaves the input cell blank
                    ' after a blank test or a no-condition entry.
                    SpreadHelper.aXss_SetTxt(XssStr1, z2Adj, z2Adj, .qTmpCon1)
                    Select Case .nTmpNbr
                        Case 101 To 104
                            SpreadHelper.aXss_SetCboIdx(XssStr1, 3, z2Adj, .nTmpNbr - 100 + z2Adj)
                    End Select
            End Select

        End With
    End Sub

    'メイン・データ変更
    Private Sub oDataModel1_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetDataModelEventArgs) Handles oDataModel1.Changed

    End Sub

    'メイン・データ変更
    Private Sub oDataModel2_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetDataModelEventArgs) Handles oDataModel2.Changed

    End Sub
End Class
