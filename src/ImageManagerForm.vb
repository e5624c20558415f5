' Lets the user attach, view, clear and print a fixed number of images for the record at the
' active row of the list window's result spread. The image PNG files and a TSV of row 2 texts are
' named from that record's key in column 85 of that spread. On load the form builds the spread,
' then Shown reads the TSV and copies each saved image to a timestamped temp file for row 1. Row 3
' to 5 buttons in each column call the set, clear and enlarge routines. Closing writes row 2 back
' to the TSV.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports System.Drawing.Printing

Public Class ImageManagerForm

    Const z2FrmTtl As String = "画像管理"
    Const z2FrmMsg As String = "　画像を複数管理できます。"
    Const z2FrmMinHei As Integer = 800
    Const z2FrmMinWid As Integer = 1000
    ''' <summary>
    ''' Spread data model hooked for its Changed event, assigned in Load from the image spread's
    ''' active sheet.
    ''' </summary>
    Private WithEvents oDataModel1 As DefaultSheetDataModel                    ' Dataモデル１
    ''' <summary>
    ''' Receives 1-based column and row from XssImg1_ButtonClicked, so row 3 is the fourth spread
    ''' row; rows other than 3, 4 and 5 do nothing.
    ''' </summary>
    Private Sub aImg_Btn(ByVal nCol As Integer, ByVal nRow As Integer)

        Select Case (nRow)
            Case (3)
                ' 設定
                aImg_ImgSet(nCol)

            Case (4)
                ' 消去
                aImg_ImgCls(nCol)

            Case (5)
                ' 大きい写真
                aImg_ImgDsp(nCol)

        End Select
    End Sub
    ''' <summary>
    ''' Runs once from Shown, after aImg_SetCon.
    ''' </summary>
    Private Sub aImg_GetImg()
        ' 画像集計

        Dim b_FlgPic As Boolean = False
        Dim i As Integer = 0
        Dim sSavFil As String = ""
        Dim sPicFil As String = ""
        Dim sTmpPrf As String = ""

        ' Every temp name in this pass shares one date-time prefix, so the index suffix keeps them
        ' apart, e.g. image 3 gets prefix & "3.png".
        sTmpPrf = Account.qFolTmp & n_Dte("now") & n_Tme("now")

        ' Sized one past nImgS so indexes 1 to nImgS can be used directly; element 0 stays empty.
        Dim sImgJsn(o1Max.nImgS + 1) As String

        For i = 1 To o1Max.nImgS
            sSavFil = qImg_FilNmeImg(i)
            ' A slot shows nothing unless b_Dir1 succeeds and sets b_FlgPic, so missing files just
            ' leave the cell empty.
            If b_Dir1(sSavFil, b_FlgPic, 0, "") Then
                If (b_FlgPic) Then
                    sImgJsn(i) = sTmpPrf & i.ToString & ".png"
                    ' Row 1 is loaded from the temp copy, not from the saved file under the image
                    ' folder.
                    If b_FilCpy(True, sSavFil, sImgJsn(i), 0, "") Then
                        ' スプレッド書き込み
                        aXss_SetImgFil(XssImg1, i, 1, sImgJsn(i), 2)
                    End If

                End If
            End If

        Next i

    End Sub
    ''' <summary>
    ''' Deletes the saved file for column nCol only after the user answers the confirm dialog with
    ''' result 1; any other result leaves the file alone.
    ''' </summary>
    Private Sub aImg_ImgCls(ByVal nCol As Integer)
        ' 選択画像を消去
        ' nCol: 写真枚数を指定
        Dim nRet As Integer = 0
        Dim sMsg As String = ""
        Dim sSoucFil As String = ""

        q0Msg = nCol.ToString & "列目の画像を消去します。" & vbCrLf & vbCrLf & "消去してよろしいですか？"
        q0Ttl = "■ 画像消去 ■"

        If (MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1) Then Exit Sub

        sSoucFil = qImg_FilNmeImg(nCol)
        ' The spread cell is emptied only when the delete succeeds; otherwise the image stays
        ' shown and the error code and text from b_FilDel are reported.
        If (b_FilDel(sSoucFil, nRet, sMsg)) Then
            ' 消去成功
            ' スプレッド表示
            XssImg1.ActiveSheet.SetValue(0, nCol - 1, Nothing)
        Else
            q0Msg = "ファイルエラーです。" & vbCrLf & vbCrLf & _
                    "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf & _
                    "エラー内容(" & nRet.ToString & ")： " & sMsg
            q0Ttl = "■ ファイルエラー ■"
            n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
        End If

    End Sub
    ''' <summary>
    ''' Shows the saved file for column nCol in the large picture box; with no file present the box
    ''' keeps its current image.
    ''' </summary>
    Private Sub aImg_ImgDsp(ByVal nCol As Integer)
        ' 選択画像を拡大表示

        Dim b_FlgPic As Boolean = False
        Dim sSavFil As String = ""

        sSavFil = qImg_FilNmeImg(nCol)
        If b_Dir1(sSavFil, b_FlgPic, 0, "") Then
            If (b_FlgPic) Then
                PicImg1.ImageLocation = sSavFil
            End If
        End If

    End Sub
    ''' <summary>
    ''' Picks a source file, resizes it into a new temp PNG, shows that in row 1, then copies it
    ''' over the saved file for column nCol.
    ''' </summary>
    Private Sub aImg_ImgSet(ByVal nCol As Integer)
        ' 画像変換
        Dim nRet As Integer = 0
        Dim sMsg As String = ""
        Dim sSavFil As String = ""
        Dim sSouDir As String = ""
        Dim sSouFil As String = ""
        Dim sTmpFil As String = ""

        sTmpFil = Account.qFolTmp & n_Dte("now") & n_Tme("now") & ".png"
        ' Static, so the start folder is read from AccessRowExporter.Local.FolderPath only on the
        ' first call and then keeps the last folder used across calls.
        Static s_DiaIni As String = AccessRowExporter.Local.FolderPath

        '  ファイル選択
        If (b_DiaFilOpn(21, s_DiaIni, "", sSouFil, False, "")) Then

            sSavFil = qImg_FilNmeImg(nCol)

            ' Repeats the resize while it fails and the user chooses retry; declining leaves the
            ' routine with nothing shown or saved.
            While (Not b_ImgChgSiz(7, sSouFil, sTmpFil, nRet, sMsg)) ' サイズ変換
                If Not MessageDialog.b_ErrRetry(nRet, "ファイルエラー", sMsg) Then
                    Exit Sub
                End If
            End While

            ' スプレッド表示
            aXss_SetImgFil(XssImg1, nCol, 1, sTmpFil, 2)


            If (b_FilCpy(True, sTmpFil, sSavFil, nRet, sMsg)) Then
                ' コピー成功
                ' フォルダを記録
                Dim sDummy1 As String = ""
                Dim sDummy2 As String = ""
                Dim sDummy3 As String = ""
                Dim nDummy6 As Integer = 0
                Dim sDummy5 As String = ""
                ' Only the folder part from b_FilDiv is kept, so the next file dialog opens where
                ' this file came from.
                b0Dmy = b_FilDiv(sSouFil, sSouDir, sDummy1, sDummy2, sDummy3, nDummy6, sDummy5)
                s_DiaIni = sSouDir
            Else
                q0Msg = "ファイルエラーです。" & vbCrLf & vbCrLf & _
                        "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf & _
                        "エラー内容(" & nRet.ToString & ")： " & sMsg
                q0Ttl = "■ ファイルエラー ■"
                n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Maps combo index 0 to 3 onto Normal, CenterImage, StretchImage and Zoom; index -1 (nothing
    ''' selected) becomes 0 and also falls to Zoom.
    ''' </summary>
    Private Sub aImg_PicMod()
        ' 表示モード設定

        With PicImg1

            Select Case (CboImg1.SelectedIndex + 1)
                Case (1)
                    .SizeMode = PictureBoxSizeMode.Normal
                Case (2)
                    .SizeMode = PictureBoxSizeMode.CenterImage
                Case (3)
                    .SizeMode = PictureBoxSizeMode.StretchImage
                Case Else
                    .SizeMode = PictureBoxSizeMode.Zoom

            End Select
        End With

    End Sub
    ''' <summary>
    ''' Does nothing when the picture box is empty, so aImg_PrnExe can rely on PicImg1.Image being
    ''' set.
    ''' </summary>
    Private Sub aImg_Prn()
        ' 画像印刷
        If PicImg1.Image Is Nothing Then Exit Sub

        q0Msg = "表示している画像を、用紙サイズ以内で印刷します。" & vbCrLf & vbCrLf & "印刷してよろしいですか？"
        q0Ttl = "■ 画像印刷 ■"

        If (MessageDialog.n_MsgBox(2, q0Msg, q0Ttl, 30, True) <> 1) Then Exit Sub

        ' Print raises PrnDoc1.PrintPage, which draws the page through aImg_PrnExe.
        PrnDoc1.Print()

    End Sub
    ''' <summary>
    ''' Both ratios start at 1 and only shrink, so an image that fits prints at full size. With an
    ''' image of 2000 x 1000 and a printable area of 800 x 1100, the width ratio is 0.4 and the
    ''' height ratio stays 1. The smaller, 0.4, is used, and the image is drawn at 800 x 400 from
    ''' the page origin.
    ''' </summary>
    Private Sub aImg_PrnExe(ByVal e As PrintPageEventArgs)


        Dim dHeiImg As Single = 0
        Dim dWidImg As Single = 0
        Dim dHeiPrn As Single = 0
        Dim dWidPrn As Single = 0
        Dim dRatPrn As Single = 0
        Dim dRatImg0 As Single = 1
        Dim dRatImg1 As Single = 1

        ' 用紙の印刷可能領域を取得
        With PrnDoc1.DefaultPageSettings.PrintableArea()
            dWidPrn = .Width
            dHeiPrn = .Height
        End With

        Dim pic As Image = PicImg1.Image

        dWidImg = pic.Width
        dHeiImg = pic.Height

        ' 拡大率を取得
        If (dWidImg > dWidPrn) Then
            dRatImg1 = (dWidPrn / dWidImg)
        End If

        If (dHeiImg > dHeiPrn) Then
            dRatImg0 = (dHeiPrn / dHeiImg)
        End If

        If (dRatImg0 < dRatImg1) Then
            dRatPrn = dRatImg0
        Else
            dRatPrn = dRatImg1
        End If

        ' 画像を描画する
        e.Graphics.DrawImage(PicImg1.Image, 0, 0, dWidImg * dRatPrn, dHeiImg * dRatPrn)

    End Sub
    ''' <summary>
    ''' Called from Load while the form is hidden; it sets layout only, and data is filled later in
    ''' Shown.
    ''' </summary>
    Private Sub aImg_Prp()
        '   画面プロパティ

        ' フォーム
        ApplyFormStyle(Me, StatusLabel, z2FrmTtl, z2FrmMsg)

        ' ボタンツールチップ
        a_TolTip(HelpButton, "表示しているウインドウのヘルプを表示します", 500, 5000)

        ' ピクチャーの表示位置と大きさ
        With PicImg1
            .Dock = DockStyle.Fill
        End With

        ' スプレッド
        aXss_Ini(XssImg1, 1, True, True, True, False, True, False, False)  ' 初期スプレッド作成
        ClearSpreadColors(XssImg1, 1, 1)
        With XssImg1                                ' スプレッド
            .Dock = DockStyle.Fill

            ' One column per image slot, so column numbers line up with the slot numbers used in
            ' file names.
            .ActiveSheet.ColumnCount = o1Max.nImgS
            aXss_FmtTxt(XssImg1, -1, 2, True, 60, False, "", False)   ' 書式設定

            aXss_ColHedNum(XssImg1)
        End With

        MinimumSize = New Size(z2FrmMinWid, z2FrmMinHei)

    End Sub
    ''' <summary>
    ''' The combo setting comes first; assigning SelectedIndex raises CboImg1_SelectedIndexChanged,
    ''' which already applies the mode.
    ''' </summary>
    Private Sub aImg_SetCon()
        ' 画面スプレッド表示

        Dim sFilNme As String = ""
        Dim sTsvFil As String = ""

        ' コンボボックス設定
        If (AccessRowExporter.Ini.nCboImgMod >= 1) AndAlso ((AccessRowExporter.Ini.nCboImgMod <= 4)) Then
            CboImg1.SelectedIndex = AccessRowExporter.Ini.nCboImgMod - 1
        Else
            CboImg1.SelectedIndex = 3
        End If

        sTsvFil = qImg_FilNmeTsv()
        ' When the TSV cannot be read, row 2 is left blank.
        If (b_FilDioI(sTsvFil, sFilNme, 0, "")) Then
            ' Pastes the TSV text into row 2 across columns 1 to nImgS; aImg_SetDat reads back the
            ' same block.
            aXss_SetClp(XssImg1, 1, 2, o1Max.nImgS, 2, sFilNme, False, True)
        End If


    End Sub
    ''' <summary>
    ''' Runs on every close, so row 2 is written even when nothing changed; a write failure is only
    ''' reported and closing goes on.
    ''' </summary>
    Private Sub aImg_SetDat()
        ' 終了処理

        Dim sTsvFil As String = ""
        Dim sGetDat As String = ""
        Dim nRet As Integer = 0
        Dim sMsg As String = ""

        sTsvFil = qImg_FilNmeTsv()

        sGetDat = qXss_GetClp(XssImg1, 1, 2, o1Max.nImgS, 2, False)

        If Not b_FilDioO(sTsvFil, sGetDat, nRet, sMsg) Then
            q0Msg = "ファイルエラーです。" & vbCrLf & vbCrLf & _
                    "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf & _
                    "エラー内容(" & nRet.ToString & ")： " & sMsg
            q0Ttl = "■ ファイルエラー ■"
            n0Dmy = MessageDialog.n_MsgBox(4, q0Msg, q0Ttl, 30, True)
        End If

    End Sub
    ''' <summary>
    ''' Both file-name builders read the key from the list window's active row, so they depend on
    ''' that row not changing while this form is open.
    ''' </summary>
    Private Function qImg_FilNmeImg(ByVal nCol As Integer) As String
        ' 写真ファイル名算出

        Dim sFilNme As String = ""
        Dim sTsvFil As String = ""
        ' 文字列の値
        Dim sTxtNum As String = q_StrRit((nCol + 100).ToString, 2, 0)

        ' 現在の工番をセット
        sFilNme = qXss_Idz(FormLauncher.ListWindow.ResultSpread, 85, FormLauncher.ListWindow.ResultSpread.ActiveSheet.ActiveRowIndex + 1)

        sTsvFil = Account.qFolImg & sFilNme & "_" & sTxtNum & ".png"

        qImg_FilNmeImg = sTsvFil
    End Function

    Private Function qImg_FilNmeTsv() As String

        ' 画像依存のファイル名
        Dim sFilNme As String = ""
        ' 拡張子
        Dim sTsvFil As String = ""

        ' 現在の工番をセット
        sFilNme = qXss_Idz(FormLauncher.ListWindow.ResultSpread, 85, FormLauncher.ListWindow.ResultSpread.ActiveSheet.ActiveRowIndex + 1)

        sTsvFil = Account.qFolImg & sFilNme & "_i.tsv"

        qImg_FilNmeTsv = sTsvFil
    End Function
    ''' <summary>
    ''' Focus is taken before the spread is read for saving.
    ''' </summary>
    Private Sub ImageManagerForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Focus()
        aImg_SetDat()
    End Sub
    Private Sub ImageManagerForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' b0Evt stays False from Load until the end of Shown.
        b0Evt = False
        oDataModel1 = CType(XssImg1.ActiveSheet.Models.Data, DefaultSheetDataModel)
        ' フォーム非表示
        a_FrmHid(Me, True)
        ' フォームプロパティ
        aImg_Prp()
    End Sub
    Private Sub ImageManagerForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        aImg_SetCon()
        ' aImg_GetImg runs after aImg_SetCon, so row 2 text from the TSV is already in place when
        ' row 1 images are added.
        aImg_GetImg()
        aImg_PicMod()

        a_FrmMag(Me, FormMagnification, 0)
        aXss_CelMve(XssImg1, 1, 2, True, False, False)

        Cursor = Windows.Forms.Cursors.Default
        ' Events are treated as active again only after all loading above is done.
        b0Evt = True
    End Sub
    Private Sub BtnClo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClo1.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the large preview is cleared; saved files and spread cells stay as they are.
    ''' </summary>
    Private Sub BtnCls1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCls1.Click
        ' クリア
        PicImg1.ImageLocation = Nothing
    End Sub

    Private Sub HelpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click

        ShowHelp(Me, "img1")
    End Sub
    Private Sub BtnPrn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn1.Click
        aImg_Prn()
    End Sub
    Private Sub CboImg1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboImg1.SelectedIndexChanged
        aImg_PicMod()
    End Sub

    Private Sub oDataModel1_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetDataModelEventArgs) Handles oDataModel1.Changed


    End Sub
    Private Sub XssImg1_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles XssImg1.ButtonClicked
        With e
            ' Spread indexes are 0-based; adding 1 gives the row numbers 3 to 5 that aImg_Btn
            ' tests.
            aImg_Btn(.Column + 1, .Row + 1)
        End With

    End Sub
    Private Sub XssImg1_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles XssImg1.ColumnWidthChanged
        aXss_ColWidAdj(XssImg1)
    End Sub
    Private Sub XssImg1_EditModeOff(ByVal sender As Object, ByVal e As EventArgs) Handles XssImg1.EditModeOff
        ' Pairs with the AddHandler in EditModeOn, so each editing control has the key handler
        ' only while edit mode is on.
        RemoveHandler XssImg1.EditingControl.KeyDown, AddressOf aXss_EdtKeyDwn
    End Sub
    Private Sub XssImg1_EditModeOn(ByVal sender As Object, ByVal e As EventArgs) Handles XssImg1.EditModeOn
        AddHandler XssImg1.EditingControl.KeyDown, AddressOf aXss_EdtKeyDwn
    End Sub
    Private Sub XssImg1_SubEditorOpening(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles XssImg1.SubEditorOpening
        Dim mySheet As FarPoint.Win.Spread.SheetView = XssImg1.ActiveSheet

        ' Both plain and InputMan text cells are edited in place, so their sub-editor is
        ' cancelled.
        If (TypeOf mySheet.GetCellType(mySheet.ActiveRowIndex, mySheet.ActiveColumnIndex) Is TextCellType) _
            Or (TypeOf mySheet.GetCellType(mySheet.ActiveRowIndex, mySheet.ActiveColumnIndex) Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType) Then

            '入力欄の場合は、サブエディタ移行を中止
            e.Cancel = True
        End If

    End Sub
    Private Sub PrnDoc1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrnDoc1.PrintPage
        aImg_PrnExe(e)

    End Sub

End Class
