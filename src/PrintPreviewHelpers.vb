'===============================================================================
' PrintPreviewHelpers : 印刷ドキュメント描画（bXpv_*／aXpv_*／nXpv_*）
' Coordinates and sizes in mm from the paper's corner, font sizes in points, colours as
' RGB() integers with -1 = none. Drawing goes between StartDoc and EndDoc.
'===============================================================================
Public Module PrintPreviewHelpers

    ' 印刷原点：プリンターの印刷不可領域（mm）に追加余白を加える
    Public Sub aXpv_Margin(ByRef oXpv As C1.Win.C1Preview.C1PrintPreviewControl, ByRef sRetLeft As Single, ByRef sRetTop As Single, _
                           ByVal sAddLeft As Single, ByVal sAddTop As Single, ByVal sAddRight As Single, ByVal sAddBottom As Single)
        ' The extra margins are the starting point. The printer's hard margins, given in
        ' hundredths of an inch, are added at 0.254 mm each, so HardMarginX 25 with sAddLeft 5
        ' gives 11.35 mm.
        sRetLeft = sAddLeft
        sRetTop = sAddTop
        Try
            With oXpv.PreviewPane.PrinterSettings.DefaultPageSettings
                sRetLeft += .HardMarginX * 0.254!
                sRetTop += .HardMarginY * 0.254!
            End With
        Catch oExc As Exception
            ' プリンターなし：用紙の角が原点
        End Try
    End Sub

    ' 用紙設定："A4縦"、"B5横"、"葉書"…（横＝横向き）。bPaperCtl（用紙設定制御）が False の時は
    ' 既定プリンターの用紙のまま。余白 0。bExt は用紙名が分かった時 True
    Public Sub aXpv_Ini(ByRef oXpd As C1.C1Preview.C1PrintDocument, ByRef bExt As Boolean, ByVal bPaperCtl As Boolean, ByVal qPaper As String)
        Dim ePk As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.A4
        ' A4 portrait (210 × 297 mm) is the default, which is why the "A4" case below sets
        ' nothing.
        Dim dWid As Double = 210, dHei As Double = 297
        bExt = True
        ' Each StartsWith is tested in order and the first match wins. Because the match is on the
        ' prefix, "A4縦" and "A4横" both select A4.
        Select Case True
            Case qPaper.StartsWith("葉書") : ePk = Printing.PaperKind.JapanesePostcard : dWid = 100 : dHei = 148
            Case qPaper.StartsWith("A3") : ePk = Printing.PaperKind.A3 : dWid = 297 : dHei = 420
            Case qPaper.StartsWith("A4")
            Case qPaper.StartsWith("A5") : ePk = Printing.PaperKind.A5 : dWid = 148 : dHei = 210
            Case qPaper.StartsWith("B4") : ePk = Printing.PaperKind.B4 : dWid = 257 : dHei = 364
            Case qPaper.StartsWith("B5") : ePk = Printing.PaperKind.B5 : dWid = 182 : dHei = 257
            Case qPaper.StartsWith("レター"), qPaper.StartsWith("Letter") : ePk = Printing.PaperKind.Letter : dWid = 215.9 : dHei = 279.4
            ' An unrecognised name only clears bExt; the A4 defaults above are still applied.
            Case Else : bExt = False
        End Select
        With oXpd.PageLayout.PageSettings
            .PaperKind = ePk
            .PaperWidth = dWid
            .PaperHeight = dHei
            ' Width and height are always given portrait-wise. Only the Landscape flag follows the
            ' trailing "横".
            .Landscape = qPaper.EndsWith("横")
            If Not bPaperCtl Then
                Try
                    ' When paper control is off, the default printer's paper replaces the
                    ' format's. Its size in hundredths of an inch is converted to mm, so 827 gives
                    ' about 210.06.
                    With New System.Drawing.Printing.PrinterSettings().DefaultPageSettings
                        ' 種類の分からない用紙（Custom）は印刷時に合わせられないので書式の用紙
                        If .PaperSize.Kind = Printing.PaperKind.Custom Then Exit Try
                        oXpd.PageLayout.PageSettings.PaperKind = .PaperSize.Kind
                        oXpd.PageLayout.PageSettings.PaperWidth = .PaperSize.Width * 0.254
                        oXpd.PageLayout.PageSettings.PaperHeight = .PaperSize.Height * 0.254
                        oXpd.PageLayout.PageSettings.Landscape = .Landscape
                    End With
                Catch oExc As Exception
                    ' プリンターなし：書式の用紙
                End Try
            End If
            ' Margins are zeroed in every case, so the document adds no offset of its own; the
            ' printer offset comes separately from aXpv_Margin.
            .LeftMargin = 0 : .TopMargin = 0 : .RightMargin = 0 : .BottomMargin = 0
        End With
    End Sub

    ' 矩形（nFillClr -1：塗り潰ししない）
    Public Function bXpv_Box(ByRef oXpd As C1.C1Preview.C1PrintDocument, ByVal sLeft As Single, ByVal sTopY As Single, ByVal sWidth As Single, ByVal sHeight As Single, _
                             ByVal nLineClr As Integer, ByVal nFillClr As Integer, ByVal sLineWidth As Single, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            ' A fill or line colour of -1 becomes Color.Empty through oXpv_Clr.
            oXpd.RenderDirectRectangle(sLeft, sTopY, sWidth, sHeight, oXpv_Clr(nLineClr), sLineWidth, oXpv_Clr(nFillClr))
            Return True
        Catch oExc As Exception
            nRetErr = Err.Number : qRetErr = oExc.Message
            Return False
        End Try
    End Function

    ' 線
    Public Function bXpv_Lin(ByRef oXpd As C1.C1Preview.C1PrintDocument, ByVal sX1 As Single, ByVal sY1 As Single, ByVal sX2 As Single, ByVal sY2 As Single, _
                             ByVal nClr As Integer, ByVal sWidth As Single, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            oXpd.RenderDirectLine(sX1, sY1, sX2, sY2, oXpv_Clr(nClr), sWidth)
            Return True
        Catch oExc As Exception
            nRetErr = Err.Number : qRetErr = oExc.Message
            Return False
        End Try
    End Function

    ' 文字（bRightAlign：sX が右端。sMaxWidth -1：制限なし）
    Public Function bXpv_Txt(ByRef oXpd As C1.C1Preview.C1PrintDocument, ByVal bRightAlign As Boolean, ByVal sX As Single, ByVal sY As Single, ByVal sMaxWidth As Single, _
                             ByVal qText As String, ByVal qFont As String, ByVal sSize As Single, ByVal nClr As Integer, _
                             ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal bItalic As Boolean, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Dim sWid As Single = sMaxWidth, sHei As Single
        Try
            ' With no width limit, the box is twice the page width, so text is in practice not
            ' wrapped. The height is always the full page height.
            If sWid <= 0 Then sWid = CSng(oXpd.PageLayout.PageSettings.Width.Value) * 2
            sHei = CSng(oXpd.PageLayout.PageSettings.Height.Value)
            ' A size of zero or below falls back to 10 pt. bXpv_TblTxt does the same.
            If sSize <= 0 Then sSize = 10.0!
            If bRightAlign Then
                ' For right alignment, the box ends at sX. For example, with sX 200 and no limit
                ' on a 210 mm wide page, sWid is 420 and the box runs from -220 to 200.
                oXpd.RenderDirectText(sX - sWid, sY, sWid, sHei, qText, qFont, sSize, eXpv_Sty(bBold, bUnderline, bItalic), oXpv_Clr(nClr), ContentAlignment.TopRight)
            Else
                oXpd.RenderDirectText(sX, sY, sWid, sHei, qText, qFont, sSize, eXpv_Sty(bBold, bUnderline, bItalic), oXpv_Clr(nClr), ContentAlignment.TopLeft)
            End If
            Return True
        Catch oExc As Exception
            nRetErr = Err.Number : qRetErr = oExc.Message
            Return False
        End Try
    End Function

    ' 枠内文字（nAlign テンキー配置 5：中央。nFillClr -1：塗り潰ししない。nBorder 0：枠なし）
    Public Function bXpv_TblTxt(ByRef oXpd As C1.C1Preview.C1PrintDocument, ByVal nAlign As Integer, ByVal sLeft As Single, ByVal sTopY As Single, ByVal sRight As Single, ByVal sBottom As Single, _
                                ByVal qText As String, ByVal qFont As String, ByVal sSize As Single, ByVal nClr As Integer, _
                                ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal bItalic As Boolean, _
                                ByVal nFillClr As Integer, ByVal nBorder As Integer, ByVal sLineWidth As Single, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        ' The index is the numeric-keypad position: 1 bottom-left, 5 centre, 9 top-right. Index 0
        ' is the centred fallback for values outside 1 to 9.
        Dim eAln() As ContentAlignment = {ContentAlignment.MiddleCenter, ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight, _
            ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight, ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight}
        Try
            ' A rectangle is drawn only for a fill or a border. The border is always black, and
            ' with no border the line colour is Color.Empty.
            If nFillClr <> -1 Or nBorder <> 0 Then
                oXpd.RenderDirectRectangle(sLeft, sTopY, sRight - sLeft, sBottom - sTopY, If(nBorder <> 0, Color.Black, Color.Empty), sLineWidth, oXpv_Clr(nFillClr))
            End If
            If sSize <= 0 Then sSize = 10.0!
            ' The box comes from its corners: with left 10 and right 60 the width is 50 mm. Text
            ' is clipped and aligned inside the same box the rectangle uses.
            oXpd.RenderDirectText(sLeft, sTopY, sRight - sLeft, sBottom - sTopY, qText, qFont, sSize, eXpv_Sty(bBold, bUnderline, bItalic), oXpv_Clr(nClr), eAln(If(nAlign >= 1 And nAlign <= 9, nAlign, 0)))
            Return True
        Catch oExc As Exception
            nRetErr = Err.Number : qRetErr = oExc.Message
            Return False
        End Try
    End Function

    ' 画像（bStretch False：縦横比を保つ）
    Public Function bXpv_ImgImg(ByRef oXpd As C1.C1Preview.C1PrintDocument, ByVal oImage As System.Drawing.Image, ByVal sLeft As Single, ByVal sTopY As Single, _
                                ByVal sWidth As Single, ByVal sHeight As Single, ByVal bStretch As Boolean, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        Try
            ' bStretch is passed straight to the renderer; False keeps the image's aspect ratio
            ' inside the given box.
            oXpd.RenderDirectImage(sLeft, sTopY, sWidth, sHeight, oImage, bStretch)
            Return True
        Catch oExc As Exception
            nRetErr = Err.Number : qRetErr = oExc.Message
            Return False
        End Try
    End Function

    ' 色文字列 "RRRGGGBBB" → RGB()。空・不正は 0（黒）
    Public Function nXpv_Clr(ByVal qClr As String) As Integer
        Dim nR As Integer, nG As Integer, nB As Integer
        ' Each colour takes exactly three digits, so "255128000" gives R 255, G 128, B 0. Any
        ' other length returns 0.
        If qClr Is Nothing OrElse qClr.Length <> 9 Then Return 0
        If Not (Integer.TryParse(qClr.Substring(0, 3), nR) And Integer.TryParse(qClr.Substring(3, 3), nG) And Integer.TryParse(qClr.Substring(6, 3), nB)) Then Return 0
        ' Out-of-range parts return 0, so "300000000" gives black. A parsed "-01" is negative and
        ' also gives 0.
        If nR > 255 Or nG > 255 Or nB > 255 Or nR < 0 Or nG < 0 Or nB < 0 Then Return 0
        ' RGB packs the parts as red + green × 256 + blue × 65536.
        Return RGB(nR, nG, nB)
    End Function

    ' RGB() → Color（-1：なし）
    Private Function oXpv_Clr(ByVal nClr As Integer) As Color
        ' -1 is kept apart from 0, because 0 is what RGB gives for black.
        If nClr = -1 Then Return Color.Empty
        ' FromOle reads the integer in the same byte order that RGB packs it in.
        Return ColorTranslator.FromOle(nClr)
    End Function

    Private Function eXpv_Sty(ByVal bBold As Boolean, ByVal bUnderline As Boolean, ByVal bItalic As Boolean) As FontStyle
        ' The flags are combined with Or, so all three False leaves Regular, and bold with italic
        ' gives both styles.
        eXpv_Sty = FontStyle.Regular
        If bBold Then eXpv_Sty = eXpv_Sty Or FontStyle.Bold
        If bUnderline Then eXpv_Sty = eXpv_Sty Or FontStyle.Underline
        If bItalic Then eXpv_Sty = eXpv_Sty Or FontStyle.Italic
    End Function

End Module
