' Stand-in for the C1 print document (C1.C1Preview.C1PrintDocument): a plain document that keeps what the
' code renders directly on its pages (text, rectangles, lines, images) in millimetres, lays the pages out
' on the chosen paper, draws them for the preview control and the PDF writer, and prints them through
' System.Drawing.Printing.

Namespace C1.C1Preview

    ''' <summary>A length in millimetres; ToString gives "210mm".</summary>
    Public Class Unit
        Public ReadOnly Property Value As Double
        Public Sub New(ByVal dMm As Double)
            Value = dMm
        End Sub
        Public Overrides Function ToString() As String
            Return Value.ToString(Globalization.CultureInfo.InvariantCulture) & "mm"
        End Function
    End Class

    Public Class PageSettings
        ''' <summary>
        ''' PaperKind is only stored in this stub and does not change the page size, which comes
        ''' from PaperWidth and PaperHeight (A4 unless they are set); in C1, choosing a PaperKind
        ''' sets the paper dimensions.
        ''' </summary>
        Public Property PaperKind As Printing.PaperKind = Printing.PaperKind.A4
        Public Property Landscape As Boolean
        Public Property LeftMargin As Double
        Public Property TopMargin As Double
        Public Property RightMargin As Double
        Public Property BottomMargin As Double
        ''' <summary>Portrait size of the paper in mm.</summary>
        Public Property PaperWidth As Double = 210
        Public Property PaperHeight As Double = 297

        Public ReadOnly Property Width As Unit
            Get
                Return New Unit(If(Landscape, PaperHeight, PaperWidth))
            End Get
        End Property
        Public ReadOnly Property Height As Unit
            Get
                Return New Unit(If(Landscape, PaperWidth, PaperHeight))
            End Get
        End Property
    End Class

    Public Class PageLayout
        Public ReadOnly Property PageSettings As New PageSettings
    End Class

    ''' <summary>One thing drawn on a page; coordinates in mm from the paper's top left corner.</summary>
    Public MustInherit Class RenderObject
        Public Property Bounds As RectangleF
        Friend MustOverride Sub Draw(ByVal g As Graphics)
        Friend MustOverride Sub DrawPdf(ByVal g As PdfSharp.Drawing.XGraphics)
        Protected Shared Function XClr(ByVal oClr As Color) As PdfSharp.Drawing.XColor
            Return PdfSharp.Drawing.XColor.FromArgb(oClr.ToArgb)
        End Function
        Protected ReadOnly Property XBounds As PdfSharp.Drawing.XRect
            Get
                Return New PdfSharp.Drawing.XRect(Bounds.X, Bounds.Y, Bounds.Width, Bounds.Height)
            End Get
        End Property
    End Class

    Public Class RenderText
        Inherits RenderObject
        Public Property Text As String
        Public Property FontName As String
        Public Property FontSize As Single
        Public Property FontStyle As FontStyle
        Public Property TextColor As Color
        Public Property Alignment As ContentAlignment
        ''' <summary>Font with its size in mm, so that it scales with the page like everything else.</summary>
        Public Function MakeFont() As Font
            Return New Font(FontName, FontSize * 25.4! / 72.0!, FontStyle, GraphicsUnit.World)
        End Function
        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using oFnt As Font = MakeFont(), oBr As New SolidBrush(TextColor), oFmt As New StringFormat
                Dim nAl As Integer = CInt(Math.Log(CInt(Alignment), 2))
                oFmt.Alignment = CType(nAl Mod 4, StringAlignment)
                oFmt.LineAlignment = CType(nAl \ 4, StringAlignment)
                g.DrawString(Text, oFnt, oBr, Bounds, oFmt)
            End Using
        End Sub
        Friend Overrides Sub DrawPdf(ByVal g As PdfSharp.Drawing.XGraphics)
            Dim oFnt As New PdfSharp.Drawing.XFont(FontName, FontSize * 25.4 / 72, CType(CInt(FontStyle), PdfSharp.Drawing.XFontStyleEx))
            Dim nAl As Integer = CInt(Math.Log(CInt(Alignment), 2))
            Dim oFmt As New PdfSharp.Drawing.XStringFormat With {.Alignment = CType(nAl Mod 4, PdfSharp.Drawing.XStringAlignment), .LineAlignment = CType(nAl \ 4, PdfSharp.Drawing.XLineAlignment)}
            g.DrawString(Text, oFnt, New PdfSharp.Drawing.XSolidBrush(XClr(TextColor)), XBounds, oFmt)
        End Sub
    End Class

    Public Class RenderRectangle
        Inherits RenderObject
        Public Property LineColor As Color
        Public Property LineWidth As Single
        Public Property FillColor As Color
        Friend Overrides Sub Draw(ByVal g As Graphics)
            If Not FillColor.IsEmpty Then
                Using oBr As New SolidBrush(FillColor)
                    g.FillRectangle(oBr, Bounds)
                End Using
            End If
            If Not LineColor.IsEmpty AndAlso LineWidth > 0 Then
                Using oPen As New Pen(LineColor, LineWidth)
                    g.DrawRectangle(oPen, Bounds.X, Bounds.Y, Bounds.Width, Bounds.Height)
                End Using
            End If
        End Sub
        Friend Overrides Sub DrawPdf(ByVal g As PdfSharp.Drawing.XGraphics)
            If Not FillColor.IsEmpty Then g.DrawRectangle(New PdfSharp.Drawing.XSolidBrush(XClr(FillColor)), XBounds)
            If Not LineColor.IsEmpty AndAlso LineWidth > 0 Then g.DrawRectangle(New PdfSharp.Drawing.XPen(XClr(LineColor), LineWidth), XBounds)
        End Sub
    End Class

    ''' <summary>A line from the top left to the bottom right corner of Bounds (Width/Height may be negative).</summary>
    Public Class RenderLine
        Inherits RenderObject
        Public Property LineColor As Color
        Public Property LineWidth As Single
        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using oPen As New Pen(LineColor, LineWidth)
                g.DrawLine(oPen, Bounds.Left, Bounds.Top, Bounds.Left + Bounds.Width, Bounds.Top + Bounds.Height)
            End Using
        End Sub
        Friend Overrides Sub DrawPdf(ByVal g As PdfSharp.Drawing.XGraphics)
            g.DrawLine(New PdfSharp.Drawing.XPen(XClr(LineColor), LineWidth), Bounds.Left, Bounds.Top, Bounds.Left + Bounds.Width, Bounds.Top + Bounds.Height)
        End Sub
    End Class

    Public Class RenderImage
        Inherits RenderObject
        Public Property Image As Image
        Public Property Stretch As Boolean
        ''' <summary>Bounds, or with Stretch off the largest box of the image's proportions centred in it.</summary>
        Private Function Fit() As RectangleF
            Dim oRct As RectangleF = Bounds
            If Stretch Then Return oRct
            Dim s As Single = Math.Min(oRct.Width / Image.Width, oRct.Height / Image.Height)
            Return New RectangleF(oRct.X + (oRct.Width - Image.Width * s) / 2, oRct.Y + (oRct.Height - Image.Height * s) / 2, Image.Width * s, Image.Height * s)
        End Function
        Friend Overrides Sub Draw(ByVal g As Graphics)
            g.DrawImage(Image, Fit())
        End Sub
        Friend Overrides Sub DrawPdf(ByVal g As PdfSharp.Drawing.XGraphics)
            Dim oMs As New IO.MemoryStream
            Image.Save(oMs, Imaging.ImageFormat.Png)
            oMs.Position = 0
            Dim oRct As RectangleF = Fit()
            g.DrawImage(PdfSharp.Drawing.XImage.FromStream(oMs), oRct.X, oRct.Y, oRct.Width, oRct.Height)
        End Sub
    End Class

    Public Class Page
        Public ReadOnly Property Objects As New List(Of RenderObject)
        Public Property Width As Double
        Public Property Height As Double
    End Class

    Partial Public Class C1PrintDocument
        Inherits Component

        ''' <summary>Raised by EndDoc, so that a preview showing the document draws it again.</summary>
        Public Event DocumentEnded As EventHandler
        Public ReadOnly Property PageLayout As New PageLayout
        Public ReadOnly Property Pages As New List(Of Page)
        Private mCur As Integer = -1

        Public Sub StartDoc()
            Pages.Clear()
            mCur = 0
            AddPage()
        End Sub

        Public Sub NewPage()
            mCur += 1
            If mCur = Pages.Count Then AddPage()
        End Sub

        Public Sub EndDoc()
            mCur = -1
            RaiseEvent DocumentEnded(Me, EventArgs.Empty)
        End Sub

        Private Sub AddPage()
            Dim oPs As PageSettings = PageLayout.PageSettings
            Pages.Add(New Page With {.Width = oPs.Width.Value, .Height = oPs.Height.Value})
        End Sub

        ''' <summary>Puts an object on the current page; one that starts below the page runs over onto the next.</summary>
        Public Sub RenderDirect(ByVal oObj As RenderObject)
            If mCur < 0 Then Throw New InvalidOperationException("RenderDirect is only valid between StartDoc and EndDoc.")
            Dim nPge As Integer = mCur
            Dim oRct As RectangleF = oObj.Bounds
            With PageLayout.PageSettings
                Dim sUse As Single = CSng(.Height.Value - .TopMargin - .BottomMargin)
                Do While oRct.Top >= sUse AndAlso sUse > 0
                    oRct.Offset(0, -sUse)
                    nPge += 1
                    If nPge = Pages.Count Then AddPage()
                Loop
                oRct.Offset(CSng(.LeftMargin), CSng(.TopMargin))
            End With
            oObj.Bounds = oRct
            Pages(nPge).Objects.Add(oObj)
        End Sub

        Public Sub RenderDirectText(ByVal sX As Single, ByVal sY As Single, ByVal sWidth As Single, ByVal sHeight As Single, ByVal qText As String, ByVal qFontName As String, ByVal sPoints As Single, ByVal eStyle As FontStyle, ByVal oColor As Color, ByVal eAlign As ContentAlignment)
            RenderDirect(New RenderText With {.Bounds = New RectangleF(sX, sY, sWidth, sHeight), .Text = qText, .FontName = qFontName, .FontSize = sPoints, .FontStyle = eStyle, .TextColor = oColor, .Alignment = eAlign})
        End Sub

        Public Sub RenderDirectRectangle(ByVal sX As Single, ByVal sY As Single, ByVal sWidth As Single, ByVal sHeight As Single, ByVal oLine As Color, ByVal sLineWidth As Single, ByVal oFill As Color)
            RenderDirect(New RenderRectangle With {.Bounds = New RectangleF(sX, sY, sWidth, sHeight), .LineColor = oLine, .LineWidth = sLineWidth, .FillColor = oFill})
        End Sub

        Public Sub RenderDirectLine(ByVal sX1 As Single, ByVal sY1 As Single, ByVal sX2 As Single, ByVal sY2 As Single, ByVal oLine As Color, ByVal sLineWidth As Single)
            RenderDirect(New RenderLine With {.Bounds = New RectangleF(sX1, sY1, sX2 - sX1, sY2 - sY1), .LineColor = oLine, .LineWidth = sLineWidth})
        End Sub

        Public Sub RenderDirectImage(ByVal sX As Single, ByVal sY As Single, ByVal sWidth As Single, ByVal sHeight As Single, ByVal oImage As Image, ByVal bStretch As Boolean)
            RenderDirect(New RenderImage With {.Bounds = New RectangleF(sX, sY, sWidth, sHeight), .Image = New Bitmap(oImage), .Stretch = bStretch})
        End Sub

        ''' <summary>Draws page nPage (0-based) with sScale device units per mm, from the paper's corner.</summary>
        Public Sub DrawPage(ByVal g As Graphics, ByVal nPage As Integer, ByVal sScale As Single)
            Dim oState = g.Save()
            g.ScaleTransform(sScale, sScale, Drawing2D.MatrixOrder.Prepend)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            For Each oObj As RenderObject In Pages(nPage).Objects
                oObj.Draw(g)
            Next
            g.Restore(oState)
        End Sub

        ''' <summary>Prints every page on the printer that oSettings names, with its copies and paper.</summary>
        Public Sub Print(ByVal oSettings As Printing.PrinterSettings, ByVal bShowProgress As Boolean)
            Dim nPge As Integer = 0
            If Pages.Count = 0 Then Return
            Using oDoc As New Printing.PrintDocument
                oDoc.PrinterSettings = oSettings
                oDoc.DefaultPageSettings = oSettings.DefaultPageSettings
                oDoc.DocumentName = "C1PrintDocument"
                If Not bShowProgress Then oDoc.PrintController = New Printing.StandardPrintController
                AddHandler oDoc.PrintPage,
                    Sub(sender As Object, e As Printing.PrintPageEventArgs)
                        ' The graphics start at the printer's hard margin in 1/100 inch; the pages start at the paper's corner.
                        ' Each page goes as a 200 dpi picture: Mono's printer graphics misplace aligned and measured text.
                        e.Graphics.TranslateTransform(-e.PageSettings.HardMarginX, -e.PageSettings.HardMarginY)
                        If nPge < Pages.Count Then
                            With Pages(nPge)
                                Using oBmp As New Bitmap(CInt(.Width / 25.4 * 200), CInt(.Height / 25.4 * 200))
                                    oBmp.SetResolution(200, 200)
                                    Using g As Graphics = Graphics.FromImage(oBmp)
                                        g.Clear(Color.White)
                                        DrawPage(g, nPge, 200.0! / 25.4!)
                                    End Using
                                    e.Graphics.DrawImage(oBmp, 0.0!, 0.0!, CSng(.Width / 0.254), CSng(.Height / 0.254))
                                End Using
                            End With
                        End If
                        nPge += 1
                        e.HasMorePages = nPge < Pages.Count
                    End Sub
                oDoc.Print()
            End Using
        End Sub
    End Class

End Namespace
