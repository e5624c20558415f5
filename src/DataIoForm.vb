' Collects import or export settings for a file in a one-column spread grid and copies them back
' into the shared Local and DialogTexts objects. DialogTexts.Kind sets the mode on Load, where the
' grid's cell types are built. On Shown, the current settings are written into the cells, and rows
' the kind does not use are hidden, which shrinks the grid and the form. The row-1 cell button
' opens a save or open file dialog. Enter validates the file name, stores every setting and
' closes, while Esc closes without storing anything.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Public Class DataIoForm

    'タイトル
    Private Const z2FrmTtl As String = "データ入出力"
    'メッセージ
    Private Const z2FrmMsg As String = "　ファイル名を入力し、処理してください。"

    '物理種別
    '　１：インポート
    '　２：エクスポート
    Private n2Knd As Integer = 0

    ''' <summary>
    ''' Kinds 12, 22 and 62 are exports and every other kind is an import. n2Knd must be set before
    ''' aDio_Prp runs, because that method formats the export layout differently, and before any
    ''' cell button is pressed.
    ''' </summary>
    Private Sub dio1_Load(sender As Object, e As EventArgs) Handles Me.Load

        '物理判定
        Select Case DialogTexts.Kind

            '　２：エクスポート
            Case 12, 22, 62

                n2Knd = 2

            Case Else

                n2Knd = 1

        End Select

        '隠蔽設定
        a_FrmHid(Me, True)

        'プロパティ設定
        aDio_Prp()

    End Sub

    ''' <summary>
    ''' Values are loaded here, after aDio_Prp has created the cell types on Load. The rows hidden
    ''' in aDio_SetCon change the form's height, so centring has to come after it.
    ''' </summary>
    Private Sub dio1_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        'データセット
        aDio_SetCon()

        'フォームセンター
        a_FrmCtr(Me, False)

        '移動
        aXss_CelMve(SpreadView, 1, 1, True, False, False)

        '処理後カーソル設定
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub BtnEnt1_Click(sender As Object, e As EventArgs) Handles BtnEnt1.Click

        'セット
        aDio_SetDat()

    End Sub

    ''' <summary>
    ''' Closing here skips aDio_SetDat, so Local and DialogTexts keep their previous values and
    ''' DialogTexts.Enabled is not set by this form.
    ''' </summary>
    Private Sub BtnEsc1_Click(sender As Object, e As EventArgs) Handles BtnEsc1.Click
        Me.Close()
    End Sub

    Private Sub XssDio1_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles SpreadView.ButtonClicked

        ' The grid reports 0-based indexes, while aDio_Btn and the aXss helpers count from 1. For
        ' example, a click on the first cell arrives as column 0, row 0 and is passed on as column
        ' 1, row 1.
        aDio_Btn(e.Column + 1, e.Row + 1)

    End Sub

    Private Sub XssDio1_EditModeOff(sender As Object, e As EventArgs) Handles SpreadView.EditModeOff

        ' Pairs with the AddHandler in EditModeOn, so the shared key handler is attached only
        ' while a cell is being edited and is not subscribed twice across edits.
        RemoveHandler SpreadView.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn

    End Sub

    Private Sub XssDio1_EditModeOn(sender As Object, e As EventArgs) Handles SpreadView.EditModeOn

        AddHandler SpreadView.EditingControl.KeyDown, AddressOf SpreadHelper.aXss_EdtKeyDwn

    End Sub


    Private Sub XssDio1_SubEditorOpening(sender As Object, e As SubEditorOpeningEventArgs) Handles SpreadView.SubEditorOpening

        With SpreadView.ActiveSheet

            ' Text cells never open a sub-editor, while the number and combo cells keep theirs.
            If TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is TextCellType Or
                TypeOf .GetCellType(.ActiveRowIndex, .ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType Then

                e.Cancel = True

            End If

        End With

    End Sub

    Private Sub BtnHlp1_Click(sender As Object, e As EventArgs) Handles HelpButton.Click

        'ヘルプ
        ShowHelp(Me, "dio1")

    End Sub

    '********************************************************************************
    'Ｅｎｔｅｒ（ボタン・ファンクション）
    '********************************************************************************
    Private Sub aDio_Btn(nCol As Integer, nRow As Integer)

        Dim n0Ext As Integer

        Dim q0Row, q0Col, q0Ext, q0Fil, q0Fld, q0Dat As String

        'データ取得
        q0Row = "" : q0Col = ""
        n0Ext = 0 : q0Ext = "" : q0Fil = "" : q0Fld = "" : q0Dat = ""

        ' Only row 1, the file name, has a button action; buttons on other rows do nothing.
        Select Case nRow

            Case 1 'ファイル名

                '取得（表示名称）
                q0Fil = qXss_GetTxt(SpreadView, 1, 1)

                '分割
                b0Dmy = b_FilDiv(q0Fil, q0Col, q0Row, q0Ext, q0Fld, n0Ext, q0Dat)

                '空判定
                If q0Col = "" Then

                    '共通フォルダ
                    q0Col = Local.FolderPath

                End If

                ' The folder part from b_FilDiv, or Local.FolderPath when that part is empty, is
                ' passed to the dialog. Exports ask where to save and imports ask which file to
                ' open. If the dialog returns False, the cell keeps its old text.
                Select Case n2Knd

                    '　２：エクスポート
                    Case 2

                        '保存
                        If b_DiaFilSve(11, q0Col, q0Row, q0Fil, "") = False Then
                            Exit Sub
                        End If
                    Case Else

                        '開く
                        If b_DiaFilOpn(11, q0Col, q0Row, q0Fil, False, "") = False Then
                            Exit Sub
                        End If

                End Select

                '設定
                aXss_SetTxt(SpreadView, 1, 1, q0Fil)

        End Select

    End Sub


    Private Sub aDio_Prp()

        'フォームスタイル
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)

        'ツールチップ
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)

        'スプレッド初期処理
        aXss_Ini(SpreadView, 1, True, True, True, False, True, False, False)

        'スプレッドクリア
        ClearSpreadColors(SpreadView, 1, 1)

        'スタイル（テキストボックス）
        aXss_FmtTxt(SpreadView, 1, 1, False, 240, False, "", False)

        'スタイル（コンボボックス）
        aXss_FmtCbo(SpreadView, 1, 2, True)

        'スタイル（コンボボックス）
        aXss_FmtCbo(SpreadView, 1, 3, True)

        'スタイル（数値型）
        aXss_FmtNum(SpreadView, 1, 4, True, True, True, True, 0, True, 1, DialogTexts.nRowEnd, True)

        'スタイル（数値型）
        aXss_FmtNum(SpreadView, 1, 5, True, True, True, True, 0, True, 1, DialogTexts.nRowEnd, True)

        'スタイル（チェックボックス）
        aXss_FmtChk(SpreadView, 1, 6, True)

        'スタイル（チェックボックス）
        aXss_FmtChk(SpreadView, 1, 7, True)

        Select Case n2Knd

            Case 2

                ' In export mode the row-1 file name cell is merged across both columns, covering
                ' the column-2 cell that is given a label style here.
                aXss_FmtLbl(SpreadView, 2, 1, True, False, Nothing)

                '２列結合
                SpreadView.ActiveSheet.Cells(0, 0).ColumnSpan = 2

            Case Else

        End Select


    End Sub

    ''' <summary>
    ''' Fills every row from Local and DialogTexts, then hides the rows the current kind does not
    ''' use. Path.Combine returns FilePath unchanged when it is already rooted, so a full path
    ''' stored by aDio_SetDat is shown as it is, while a bare name is shown under Local.FolderPath.
    ''' Kind 12 matches no hiding case, so all its rows stay visible and nothing shrinks.
    ''' </summary>
    Private Sub aDio_SetCon()

        Dim n0Hei, n0Row As Integer

        Dim q0Txt As String

        'データ取得
        n0Hei = 0 : n0Row = 0 : q0Txt = ""

        '入出力フォームタイトル
        Select Case DialogTexts.Kind

            '　１１：「一覧選択」インポート
            Case 11 : q0Txt = "「一覧選択」インポート"

            '　１２：「一覧選択」エクスポート
            Case 12 : q0Txt = "「一覧選択」エクスポート"

            '　２１：「履歴入力」インポート
            Case 21 : q0Txt = "「履歴入力」インポート"

            '　２２：「履歴入力」エクスポート
            Case 22 : q0Txt = "「履歴入力」エクスポート"

            '　６１：マスター インポート
            Case 61 : q0Txt = "マスター インポート"

            '　６２：マスター エクスポート
            Case 62 : q0Txt = "マスター エクスポート"

            '上記以外
            Case Else : Me.Close()

        End Select

        DisplayLabel.Text = q0Txt

        'LclStr
        With Local

            'ファイル名
            aXss_SetTxt(SpreadView, 1, 1, System.IO.Path.Combine(.FolderPath, .FilePath))


            'フィールド区切り記号
            aXss_SetCboIdx(SpreadView, 1, 2, .MarkFieldIndex)

            'データ区切り記号
            aXss_SetCboIdx(SpreadView, 1, 3, .MarkDataIndex)

        End With

        With DialogTexts

            '出力開始行
            aXss_SetTxt(SpreadView, 1, 4, .nRowStt.ToString)

            '出力終了行
            aXss_SetTxt(SpreadView, 1, 5, .nRowEnd.ToString)

            ' The range beside the start row shows the values on entry; for example, start 1 and
            ' end 50 give "（1～50）". The label is not updated when the numbers are edited.
            q0Txt = "（" & .nRowStt.ToString & "～" & .nRowEnd.ToString & "）"
            aXss_SetTxt(SpreadView, 2, 4, q0Txt)

        End With

        With Local

            '強制的にコンマを除去する
            aXss_SetChk(SpreadView, 1, 6, .bDelCma)

            '先頭行に見出しを付加する
            aXss_SetChk(SpreadView, 1, 7, .bAddHed)
            aXss_SetChk(SpreadView, 1, 8, .bExpHst)
            aXss_SetChk(SpreadView, 1, 9, .bExpUpd)
        End With

        '隠蔽
        With SpreadView.ActiveSheet

            Select Case DialogTexts.Kind

                '　１１：「一覧選択」インポート
                Case 11

                    ' Rows are counted from 1 here but indexed from 0 by Rows(), hence n0Row - 1.
                    ' For kinds 11 and 21 only rows 1 to 3, the file name and the two separators,
                    ' stay visible.
                    For n0Row = 4 To .RowCount : .Rows(n0Row - 1).Visible = False : Next
                    n0Hei = 96

                '　２１：「履歴入力」インポート
                Case 21

                    For n0Row = 4 To .RowCount : .Rows(n0Row - 1).Visible = False : Next
                    n0Hei = 96

                '　２２：「履歴入力」エクスポート
                Case 22

                    ' Kind 22 keeps rows 1 to 7, while kind 61 below keeps only the file name row.
                    For n0Row = 8 To .RowCount : .Rows(n0Row - 1).Visible = False : Next
                    n0Hei = 42

                '　６１：マスター インポート
                Case 61

                    For n0Row = 2 To .RowCount : .Rows(n0Row - 1).Visible = False : Next
                    n0Hei = 132

                '　６２：マスター エクスポート
                Case 62

                    ' Kind 62 keeps the file name and the start and end rows 4 and 5, and hides
                    ' the separators and the check rows.
                    For n0Row = 2 To 3 : .Rows(n0Row - 1).Visible = False : Next
                    For n0Row = 6 To .RowCount : .Rows(n0Row - 1).Visible = False : Next
                    n0Hei = 93

            End Select

            ' The height removed is a fixed amount per kind, not one computed from the hidden
            ' rows, and the form shrinks by the same amount.
            SpreadView.Height -= n0Hei

        End With

        Me.Height -= n0Hei

    End Sub


    ''' <summary>
    ''' Reads the grid back into Local and DialogTexts. An empty file name aborts before any value
    ''' is written; otherwise every setting is stored in one pass and the form closes.
    ''' </summary>
    Private Sub aDio_SetDat()

        Dim q0Fil As String

        With SpreadView

            'LclStr
            With Local

                'ファイル名
                q0Fil = qXss_GetTxt(SpreadView, 1, 1)

                '空判定
                If q0Fil = "" Then

                    'ファイル名未入力
                    q0Msg = "ファイル名が入力されていません。"
                    q0Ttl = "■ ファイル名未入力 ■"
                    n0Dmy = MessageDialog.n_MsgBox(eBoxKnd.Bad, q0Msg, q0Ttl, 10, True)

                    '移動
                    aXss_CelMve(SpreadView, 1, 1, True, False, False)
                    Exit Sub

                Else
                    ' The whole cell text is stored as FilePath, so a full path replaces a bare
                    ' name; aDio_SetCon recombines it with FolderPath the next time the form
                    ' opens.
                    .FilePath = q0Fil
                End If

                'フィールド区切り記号
                .MarkFieldIndex = nXss_GetCboIdx(SpreadView, 1, 2)

                'データ区切り記号
                .MarkDataIndex = nXss_GetCboIdx(SpreadView, 1, 3)

            End With

            With DialogTexts

                ' Set only on this confirm path; Esc closes without reaching it or any of the
                ' writes below.
                .Enabled = True
                .nRowStt = nXss_GetNum(SpreadView, 1, 4)
                ' Both numbers are read before a_SwapInt is called, so it receives the pair
                ' exactly as entered.
                .nRowEnd = nXss_GetNum(SpreadView, 1, 5)

                'データ交換
                a_SwapInt(True, .nRowStt, .nRowEnd)

            End With

            With Local
                '強制的にコンマを除去する
                .bDelCma = bXss_GetChk(SpreadView, 1, 6)

                '先頭行に見出しを付加する
                .bAddHed = bXss_GetChk(SpreadView, 1, 7)
                '履歴情報をエクスポートする
                .bExpHst = bXss_GetChk(SpreadView, 1, 8)
                '更新日をエクスポートする
                .bExpUpd = bXss_GetChk(SpreadView, 1, 9)
            End With

            ' The form closes only after every value has been stored; in the empty-name case the
            ' method has already returned, and the form stays open so the name can be entered.
            Me.Close()

        End With

    End Sub

End Class
