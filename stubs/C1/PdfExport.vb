' Stand-in for the PDF export of the C1 print document: writes the pages through the PDFsharp package,
' text as text, with the TrueType font that fontconfig (fc-match) names for each family.

Namespace C1.C1Preview

    Partial Public Class C1PrintDocument

        ''' <summary>Writes pages nFrom to nTo (1-based, clipped to the document) to a PDF file.</summary>
        Public Sub ExportToPdf(ByVal qPath As String, ByVal nFrom As Integer, ByVal nTo As Integer)
            FontFiles.Register()
            Using oPdf As New PdfSharp.Pdf.PdfDocument
                For nPge As Integer = Math.Max(nFrom, 1) - 1 To Math.Min(nTo, Pages.Count) - 1
                    Dim oPage = oPdf.AddPage()
                    oPage.Width = PdfSharp.Drawing.XUnit.FromMillimeter(Pages(nPge).Width)
                    oPage.Height = PdfSharp.Drawing.XUnit.FromMillimeter(Pages(nPge).Height)
                    Using g = PdfSharp.Drawing.XGraphics.FromPdfPage(oPage)
                        g.ScaleTransform(72 / 25.4)
                        For Each oObj As RenderObject In Pages(nPge).Objects
                            oObj.DrawPdf(g)
                        Next
                    End Using
                Next
                oPdf.Save(qPath)
            End Using
        End Sub

        ''' <summary>Finds a font file for each family through fontconfig, preferring a Japanese TrueType face.</summary>
        Private Class FontFiles
            Implements PdfSharp.Fonts.IFontResolver

            Private Shared mDone As Boolean

            Public Shared Sub Register()
                If mDone Then Return
                PdfSharp.Fonts.GlobalFontSettings.FontResolver = New FontFiles
                mDone = True
            End Sub

            Public Function ResolveTypeface(ByVal familyName As String, ByVal bold As Boolean, ByVal italic As Boolean) As PdfSharp.Fonts.FontResolverInfo Implements PdfSharp.Fonts.IFontResolver.ResolveTypeface
                Dim qFile As String = ""
                Try
                    Dim oInf As New Diagnostics.ProcessStartInfo("fc-match", "-f %{file} """ & familyName & ":lang=ja:fontformat=TrueType""") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                    Using oPrc = Diagnostics.Process.Start(oInf)
                        qFile = oPrc.StandardOutput.ReadToEnd.Trim
                        oPrc.WaitForExit()
                    End Using
                Catch ex As Exception
                End Try
                If Not qFile.EndsWith(".ttf", StringComparison.OrdinalIgnoreCase) Then qFile = "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf"
                Return New PdfSharp.Fonts.FontResolverInfo(qFile, bold, italic)
            End Function

            Public Function GetFont(ByVal faceName As String) As Byte() Implements PdfSharp.Fonts.IFontResolver.GetFont
                Return IO.File.ReadAllBytes(faceName)
            End Function
        End Class

    End Class

End Namespace
