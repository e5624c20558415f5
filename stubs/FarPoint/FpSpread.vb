' Stand-in for the FarPoint Spread library (see README.md): the grid control. It draws its active
' sheet, takes mouse and keyboard input, edits cells in place, raises the events the forms handle,
' and prints a sheet through System.Drawing.Printing.
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>
    ''' Implements the grid control and its event, skin and print-setting types on WinForms.
    ''' FpSpread paints only the active sheet, and the painted rows and columns come from the scroll
    ''' position (nTopRow, nLeftCol). Mouse and keyboard input goes through HitTest, MoveActive and
    ''' StartEdit/EndEdit. A single in-place editor control is added as a child while a cell is
    ''' edited. Committing it writes the cell and raises Change. PrintSheet pages the visible rows
    ''' and columns through a PrintDocument, reusing PaintSheet with a scale factor.
    ''' </summary>
    Public Enum ScrollBarPolicy
        AsNeeded
        Never
        Always
    End Enum

    ' ---- event arguments
    Public Class CellClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property X As Integer
        Public ReadOnly Property Y As Integer
        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property ColumnHeader As Boolean
        Public ReadOnly Property RowHeader As Boolean
        Public Property Cancel As Boolean
        Public Sub New(nRow As Integer, nCol As Integer, nX As Integer, nY As Integer, eButton As MouseButtons, bColumnHeader As Boolean, bRowHeader As Boolean)
            Row = nRow : Column = nCol : X = nX : Y = nY : Button = eButton : ColumnHeader = bColumnHeader : RowHeader = bRowHeader
        End Sub
    End Class

    Public Class ChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Sub New(nRow As Integer, nCol As Integer)
            Row = nRow : Column = nCol
        End Sub
    End Class

    Public Class EditorNotifyEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property EditingControl As Control
        Public Sub New(nRow As Integer, nCol As Integer, oEditor As Control)
            Row = nRow : Column = nCol : EditingControl = oEditor
        End Sub
    End Class

    Public Class SubEditorOpeningEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Property Cancel As Boolean
        Public Sub New(nRow As Integer, nCol As Integer)
            Row = nRow : Column = nCol
        End Sub
    End Class

    Public Class ColumnWidthChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Column As Integer
        Public Sub New(nCol As Integer)
            Column = nCol
        End Sub
    End Class

    ''' <summary>
    ''' This stub's arguments carry nothing, unlike the Spread library's SelectionChangedEventArgs,
    ''' which also reports the sheet view and the selected range.
    ''' </summary>
    Public Class SelectionChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class PrintPreviewShowingEventArgs
        Inherits EventArgs
        Public ReadOnly Property PreviewDialog As PrintPreviewDialog
        Public Property Cancel As Boolean
        Public Sub New(oDialog As PrintPreviewDialog)
            PreviewDialog = oDialog
        End Sub
    End Class

    ' ---- purely visual settings, kept as properties
    Public Class EnhancedScrollBarRenderer
        Public Property ArrowColor As Color
        Public Property ArrowHoveredColor As Color
        Public Property ArrowSelectedColor As Color
        Public Property ButtonBackgroundColor As Color
        Public Property ButtonBorderColor As Color
        Public Property ButtonHoveredBackgroundColor As Color
        Public Property ButtonHoveredBorderColor As Color
        Public Property ButtonSelectedBackgroundColor As Color
        Public Property ButtonSelectedBorderColor As Color
        Public Property TrackBarBackgroundColor As Color
        Public Property TrackBarSelectedBackgroundColor As Color
    End Class

    ''' <summary>
    ''' Has no members in this stub, and FpSpread never reads FocusRenderer. The active cell border
    ''' is always drawn with ActiveCellColor, whatever renderer is set, unlike Spread, where this
    ''' renderer draws the focus indicator.
    ''' </summary>
    Public Class EnhancedFocusIndicatorRenderer
    End Class

    Public Class FpScrollBarButtonCollection
        Public ReadOnly Property Names As String()
        Public Sub New(qButtons As String)
            Names = qButtons.Split(","c)
        End Sub
    End Class

    Public Class ScrollBarSettings
        Public Property Name As String = ""
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Renderer As EnhancedScrollBarRenderer
    End Class

    Public Class SpreadSkin
        Public ReadOnly Property Name As String
        Friend ReadOnly HeaderBack As Color
        Friend Sub New(qName As String, oHeaderBack As Color)
            Name = qName : HeaderBack = oHeaderBack
        End Sub
    End Class

    Public NotInheritable Class DefaultSpreadSkins
        ''' <summary>
        ''' This stub defines only this one skin, and a skin here only supplies the header
        ''' background in PaintSheet. Spread's DefaultSpreadSkins offers several skins that style
        ''' far more of the grid.
        ''' </summary>
        Public Shared ReadOnly Property Metallic As New SpreadSkin("Metallic", Color.Gainsboro)
    End Class

    ' ---- printing settings
    Public Enum PrintOrientation
        Auto
        Portrait
        Landscape
    End Enum

    ''' <summary>
    ''' This stub has only these two values. Spread's PrintType also has page-based choices such as
    ''' CurrentPage and PageRange.
    ''' </summary>
    Public Enum PrintType
        All
        CellRange
    End Enum

    Public Class PrintMargin
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Class

    ''' <summary>How PrintSheet prints (margins in hundredths of an inch, as System.Drawing.Printing).</summary>
    Public Class PrintInfo
        Public Property Preview As Boolean
        Public Property Margin As New PrintMargin
        Public Property Orientation As PrintOrientation
        Public Property ShowColor As Boolean = True
        Public Property UseSmartPrint As Boolean
        Public Property PrintType As PrintType
        Public Property RowStart As Integer
        Public Property RowEnd As Integer
    End Class

    ''' <summary>The grid control.</summary>
    Public Class FpSpread
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly oSheets As SheetViewCollection
        Private nActiveSheet As Integer
        Private nTopRow, nLeftCol As Integer
        Private ReadOnly oVBar As New VScrollBar
        Private ReadOnly oHBar As New HScrollBar
        Private oEditor As Control
        Private nEditRow, nEditCol As Integer
        Private nAnchorRow, nAnchorCol As Integer
        Private nResizeCol As Integer = -1
        Private nResizeX As Integer
        Private bDragging As Boolean
        Private nButtonRow As Integer = -1, nButtonCol As Integer = -1
        Private bLayouting As Boolean

        Public Event ButtonClicked As EventHandler(Of EditorNotifyEventArgs)
        Public Event Change As EventHandler(Of ChangeEventArgs)
        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event CellDoubleClick As EventHandler(Of CellClickEventArgs)
        Public Event EditModeOn As EventHandler
        Public Event EditModeOff As EventHandler
        Public Event SubEditorOpening As EventHandler(Of SubEditorOpeningEventArgs)
        Public Event ColumnWidthChanged As EventHandler(Of ColumnWidthChangedEventArgs)
        Public Event SelectionChanged As EventHandler(Of SelectionChangedEventArgs)
        Public Event PrintPreviewShowing As EventHandler(Of PrintPreviewShowingEventArgs)

        Public Sub New()
            oSheets = New SheetViewCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or
                     ControlStyles.Selectable Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
            oVBar.Dock = DockStyle.Right : oHBar.Dock = DockStyle.Bottom
            oVBar.Visible = False : oHBar.Visible = False
            Controls.Add(oVBar) : Controls.Add(oHBar)
            AddHandler oVBar.Scroll, Sub()
                                         nTopRow = oVBar.Value : Invalidate()
                                     End Sub
            AddHandler oHBar.Scroll, Sub()
                                         nLeftCol = oHBar.Value : Invalidate()
                                     End Sub
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            SheetChanged(True)
        End Sub

        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
        Public Property BorderStyle As BorderStyle = BorderStyle.FixedSingle
        Public Property Skin As SpreadSkin
        Public Property FocusRenderer As EnhancedFocusIndicatorRenderer
        Public ReadOnly Property HorizontalScrollBar As New ScrollBarSettings
        Public ReadOnly Property VerticalScrollBar As New ScrollBarSettings

        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return oSheets
            End Get
        End Property

        Private Property ActiveSheetIndex As Integer
            Get
                Return nActiveSheet
            End Get
            Set(v As Integer)
                EndEdit(True)
                nActiveSheet = v : nTopRow = 0 : nLeftCol = 0
                SheetChanged(True)
            End Set
        End Property

        Public Property ActiveSheet As SheetView
            Get
                If oSheets.Count = 0 Then oSheets.Add(New SheetView)
                Return oSheets(Math.Min(nActiveSheet, oSheets.Count - 1))
            End Get
            Set(v As SheetView)
                ActiveSheetIndex = oSheets.IndexOf(v)
            End Set
        End Property

        ''' <summary>The in-place editor while a cell is being edited, else Nothing.</summary>
        Public ReadOnly Property EditingControl As Control
            Get
                Return oEditor
            End Get
        End Property

        ''' <summary>True while a cell is being edited; setting False ends the edit, True starts one.</summary>
        Public Property EditMode As Boolean
            Get
                Return oEditor IsNot Nothing
            End Get
            Set(v As Boolean)
                If v Then StartEdit(Nothing) Else EndEdit(True)
            End Set
        End Property

        Public Sub StopCellEditing()
            EndEdit(True)
        End Sub

        Friend Sub SheetChanged(bLayout As Boolean)
            If bLayout Then UpdateScrollBars()
            Invalidate()
        End Sub

        ' ================= layout =================
        Private Function Sheet() As SheetView
            Return ActiveSheet
        End Function

        Private Function HeaderHeight() As Integer
            Dim s = Sheet()
            If Not s.ColumnHeader.Visible Then Return 0
            Return s.ColumnHeader.oArea.oOwn.Where(Function(a) a.Visible).Sum(Function(a) CInt(a.Size))
        End Function

        Private Function HeaderWidth() As Integer
            Dim s = Sheet()
            If Not s.RowHeader.Visible Then Return 0
            Return s.RowHeader.oArea.oOwn.Where(Function(a) a.Visible).Sum(Function(a) CInt(a.Size))
        End Function

        Private Function ViewRect() As Rectangle
            Dim r = ClientRectangle
            If oVBar.Visible Then r.Width -= oVBar.Width
            If oHBar.Visible Then r.Height -= oHBar.Height
            Return r
        End Function

        Private Sub UpdateScrollBars()
            If bLayouting OrElse oSheets.Count = 0 Then Return
            bLayouting = True
            Try
                Dim s = Sheet()
                Dim nH = HeaderHeight() + s.oRows.Where(Function(a) a.Visible).Sum(Function(a) CInt(a.Size))
                Dim nW = HeaderWidth() + s.oCols.Where(Function(a) a.Visible).Sum(Function(a) CInt(a.Size))
                oVBar.Visible = VerticalScrollBarPolicy = ScrollBarPolicy.Always OrElse
                    (VerticalScrollBarPolicy = ScrollBarPolicy.AsNeeded AndAlso nH > ClientSize.Height - If(oHBar.Visible, oHBar.Height, 0))
                oHBar.Visible = HorizontalScrollBarPolicy = ScrollBarPolicy.Always OrElse
                    (HorizontalScrollBarPolicy = ScrollBarPolicy.AsNeeded AndAlso nW > ClientSize.Width - If(oVBar.Visible, oVBar.Width, 0))
                oVBar.Maximum = Math.Max(0, s.RowCount - 1) : oVBar.LargeChange = Math.Max(1, FullRows())
                oHBar.Maximum = Math.Max(0, s.ColumnCount - 1) : oHBar.LargeChange = 1
                nTopRow = Math.Max(0, Math.Min(nTopRow, s.RowCount - 1))
                nLeftCol = Math.Max(0, Math.Min(nLeftCol, s.ColumnCount - 1))
                oVBar.Value = nTopRow : oHBar.Value = nLeftCol
            Finally
                bLayouting = False
            End Try
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            UpdateScrollBars()
            If oEditor IsNot Nothing Then oEditor.Bounds = EditorBounds()
        End Sub

        ''' <summary>Visible columns in screen order: frozen ones first, then from the scroll position.</summary>
        Private Function ColumnOrder() As List(Of Integer)
            Dim s = Sheet()
            Dim nFrozen = Math.Min(s.FrozenColumnCount, s.ColumnCount)
            Dim oRet = Enumerable.Range(0, nFrozen).ToList
            oRet.AddRange(Enumerable.Range(Math.Max(nLeftCol, nFrozen), Math.Max(0, s.ColumnCount - Math.Max(nLeftCol, nFrozen))))
            Return oRet.Where(Function(c) s.oCols(c).Visible).ToList
        End Function

        Private Function FullRows() As Integer
            Dim s = Sheet(), y = HeaderHeight(), n = 0
            For r As Integer = nTopRow To s.RowCount - 1
                If Not s.oRows(r).Visible Then Continue For
                y += CInt(s.oRows(r).Size)
                If y > ViewRect().Height Then Exit For
                n += 1
            Next
            Return n
        End Function

        ''' <summary>The screen rectangle of a cell (spans included), or Empty when it is scrolled away.</summary>
        Friend Function CellBounds(nRow As Integer, nCol As Integer) As Rectangle
            Dim s = Sheet()
            Dim oOrder = ColumnOrder()
            If nRow < nTopRow OrElse Not oOrder.Contains(nCol) OrElse nRow >= s.RowCount Then Return Rectangle.Empty
            Dim y = HeaderHeight(), x = HeaderWidth()
            For r As Integer = nTopRow To nRow - 1
                If s.oRows(r).Visible Then y += CInt(s.oRows(r).Size)
            Next
            For Each c In oOrder.TakeWhile(Function(n) n <> nCol)
                x += CInt(s.oCols(c).Size)
            Next
            Dim d = s.oData.Data(nRow, nCol, False)
            Dim nRS = If(d Is Nothing, 1, d.RowSpan), nCS = If(d Is Nothing, 1, d.ColumnSpan)
            Dim h = 0, w = 0
            For r As Integer = nRow To Math.Min(nRow + nRS, s.RowCount) - 1
                If s.oRows(r).Visible Then h += CInt(s.oRows(r).Size)
            Next
            For c As Integer = nCol To Math.Min(nCol + nCS, s.ColumnCount) - 1
                If s.oCols(c).Visible Then w += CInt(s.oCols(c).Size)
            Next
            Return New Rectangle(x, y, w, h)
        End Function

        Private Enum HitArea
            None
            Corner
            ColumnHeader
            RowHeader
            Cell
        End Enum

        Private Function HitTest(pt As Point, ByRef nRow As Integer, ByRef nCol As Integer) As HitArea
            Dim s = Sheet()
            nRow = -1 : nCol = -1
            Dim v = ViewRect()
            If Not v.Contains(pt) Then Return HitArea.None
            Dim hh = HeaderHeight(), hw = HeaderWidth()
            Dim x = hw
            For Each c In ColumnOrder()
                x += CInt(s.oCols(c).Size)
                If pt.X < x Then nCol = c : Exit For
            Next
            Dim y = hh
            For r As Integer = nTopRow To s.RowCount - 1
                If Not s.oRows(r).Visible Then Continue For
                y += CInt(s.oRows(r).Size)
                If pt.Y < y Then nRow = r : Exit For
            Next
            If pt.Y < hh AndAlso pt.X < hw Then Return HitArea.Corner
            If pt.Y < hh Then Return If(nCol >= 0, HitArea.ColumnHeader, HitArea.None)
            If pt.X < hw Then Return If(nRow >= 0, HitArea.RowHeader, HitArea.None)
            If nRow < 0 OrElse nCol < 0 Then Return HitArea.None
            ' a click inside a span belongs to its anchor cell
            For r As Integer = nRow To Math.Max(0, nRow - 20) Step -1
                For c As Integer = nCol To Math.Max(0, nCol - 20) Step -1
                    Dim d = s.oData.Data(r, c, False)
                    If d IsNot Nothing AndAlso (d.RowSpan > 1 OrElse d.ColumnSpan > 1) AndAlso
                        r + d.RowSpan > nRow AndAlso c + d.ColumnSpan > nCol Then
                        nRow = r : nCol = c : Return HitArea.Cell
                    End If
                Next
            Next
            Return HitArea.Cell
        End Function

        Friend Sub ScrollTo(nRow As Integer, nCol As Integer, ePos As VerticalPosition)
            Dim s = Sheet()
            If nRow >= 0 AndAlso nRow < s.RowCount Then
                If ePos = VerticalPosition.Top OrElse nRow < nTopRow Then
                    nTopRow = nRow
                ElseIf ePos = VerticalPosition.Bottom OrElse nRow >= nTopRow + FullRows() Then
                    ' show the row at the bottom
                    Dim y = ViewRect().Height - HeaderHeight(), r = nRow
                    Do While r >= 0
                        If s.oRows(r).Visible Then y -= CInt(s.oRows(r).Size)
                        If y < 0 Then Exit Do
                        r -= 1
                    Loop
                    nTopRow = Math.Min(nRow, r + 1)
                End If
            End If
            If nCol >= 0 AndAlso nCol < s.ColumnCount Then
                If nCol >= s.FrozenColumnCount Then
                    If nCol < nLeftCol OrElse nLeftCol < s.FrozenColumnCount Then nLeftCol = Math.Max(s.FrozenColumnCount, Math.Min(nCol, nLeftCol))
                    Do While nLeftCol < nCol AndAlso ColumnRight(nCol) > ViewRect().Width
                        nLeftCol += 1
                    Loop
                End If
            End If
            UpdateScrollBars()
            Invalidate()
        End Sub

        Private Function ColumnRight(nCol As Integer) As Integer
            Dim x = HeaderWidth()
            For Each c In ColumnOrder()
                x += CInt(Sheet().oCols(c).Size)
                If c = nCol Then Return x
            Next
            Return Integer.MaxValue
        End Function

        ' ================= drawing =================
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If oSheets.Count = 0 Then Return
            Dim s = Sheet()
            Dim v = ViewRect()
            e.Graphics.Clear(s.GrayAreaBackColor)
            Dim oRowsShown As New List(Of Integer), oColsShown As New List(Of Integer)
            Dim y = HeaderHeight()
            For r As Integer = nTopRow To s.RowCount - 1
                If Not s.oRows(r).Visible Then Continue For
                oRowsShown.Add(r) : y += CInt(s.oRows(r).Size)
                If y >= v.Height Then Exit For
            Next
            Dim x = HeaderWidth()
            For Each c In ColumnOrder()
                oColsShown.Add(c) : x += CInt(s.oCols(c).Size)
                If x >= v.Width Then Exit For
            Next
            e.Graphics.SetClip(v)
            PaintSheet(e.Graphics, s, oRowsShown, oColsShown, s.ColumnHeader.Visible, s.RowHeader.Visible, True, True, 1.0F)
            e.Graphics.ResetClip()
            If BorderStyle <> BorderStyle.None Then ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub

        ''' <summary>Draws the given rows and columns (with headers) at the origin; used on screen and in print.</summary>
        Friend Sub PaintSheet(g As Graphics, s As SheetView, oRowList As List(Of Integer), oColList As List(Of Integer),
                              bColHead As Boolean, bRowHead As Boolean, bScreen As Boolean, bColor As Boolean, k As Single, Optional kFont As Single = 1)
            Dim oHeadBack = If(Not s.ColumnHeader.DefaultStyle.BackColor.IsEmpty, s.ColumnHeader.DefaultStyle.BackColor,
                               If(Skin IsNot Nothing, Skin.HeaderBack, SystemColors.Control))
            Dim oHeadFore = If(s.ColumnHeader.DefaultStyle.ForeColor.IsEmpty, SystemColors.ControlText, s.ColumnHeader.DefaultStyle.ForeColor)
            Dim oActiveHead = If(s.ActiveHeaderBackColor.IsEmpty, ControlPaint.Dark(oHeadBack, 0.05F), s.ActiveHeaderBackColor)
            Dim oGrid = If(bColor, s.GridLineColor, Color.Gray)
            Dim hh = If(bColHead, s.ColumnHeader.oArea.oOwn.Where(Function(a) a.Visible).Sum(Function(a) CInt(a.Size * k)), 0)
            Dim hw = If(bRowHead, s.RowHeader.oArea.oOwn.Where(Function(a) a.Visible).Sum(Function(a) CInt(a.Size * k)), 0)
            Dim oFont As Font = If(bScreen, Font, New Font(Font.FontFamily, Font.Size * k * kFont))
            Dim xs As New Dictionary(Of Integer, Integer), ys As New Dictionary(Of Integer, Integer)
            Dim x = hw
            For Each c In oColList
                xs(c) = x : x += CInt(s.oCols(c).Size * k)
            Next
            Dim y = hh
            For Each r In oRowList
                ys(r) = y : y += CInt(s.oRows(r).Size * k)
            Next
            Dim nRight = x
            Dim fnW = Function(c0 As Integer, n As Integer) Enumerable.Range(c0, Math.Max(0, Math.Min(n, s.ColumnCount - c0))).Where(Function(c) xs.ContainsKey(c)).Sum(Function(c) CInt(s.oCols(c).Size * k))
            Dim fnH = Function(r0 As Integer, n As Integer) Enumerable.Range(r0, Math.Max(0, Math.Min(n, s.RowCount - r0))).Where(Function(r) ys.ContainsKey(r)).Sum(Function(r) CInt(s.oRows(r).Size * k))
            ' cells hidden under a span: data cells, column-header cells, row-header cells
            Dim oCovered As New HashSet(Of Long), oColHeadCovered As New HashSet(Of Long), oRowHeadCovered As New HashSet(Of Long)
            Using oPen As New Pen(oGrid)
                ' data cells
                For Each r In oRowList
                    For Each c In oColList
                        If oCovered.Contains(CLng(r) << 20 Or c) Then Continue For
                        Dim st = s.Style(r, c)
                        For rr As Integer = r To r + st.RowSpan - 1
                            For cc As Integer = c To c + st.ColumnSpan - 1
                                If rr <> r OrElse cc <> c Then oCovered.Add(CLng(rr) << 20 Or cc)
                            Next
                        Next
                        Dim rc As New Rectangle(xs(c), ys(r), fnW(c, st.ColumnSpan), fnH(r, st.RowSpan))
                        Dim oBack = If(st.BackColor.IsEmpty OrElse Not bColor, SystemColors.Window, st.BackColor)
                        Dim oFore = If(st.ForeColor.IsEmpty OrElse Not bColor, SystemColors.WindowText, st.ForeColor)
                        Using b As New SolidBrush(oBack)
                            g.FillRectangle(b, rc)
                        End Using
                        Dim ct = TryCast(st.CellType, BaseCellType)
                        Dim oCellFont = If(st.Font Is Nothing, oFont, If(bScreen, st.Font, New Font(st.Font.FontFamily, st.Font.Size * k * kFont, st.Font.Style)))
                        If ct IsNot Nothing AndAlso Not (bScreen AndAlso oEditor IsNot Nothing AndAlso r = nEditRow AndAlso c = nEditCol) Then
                            ct.Paint(g, rc, s.GetValue(r, c), oCellFont, oFore, st.HAlign, st.VAlign)
                        End If
                        If bScreen AndAlso r = nButtonRow AndAlso c = nButtonCol Then ControlPaint.DrawBorder3D(g, rc, Border3DStyle.Sunken)
                        If bScreen AndAlso (s.IsSelected(r, c) OrElse (s.OperationMode = SheetView.OperationModes.RowMode AndAlso r = s.nActiveRow)) _
                                AndAlso Not (r = s.nActiveRow AndAlso c = s.nActiveCol AndAlso s.OperationMode <> SheetView.OperationModes.RowMode) Then
                            Using b As New SolidBrush(Color.FromArgb(70, s.SelectionBackColor))
                                g.FillRectangle(b, rc)
                            End Using
                        End If
                        g.DrawRectangle(oPen, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
                    Next
                Next
                ' column header
                If bColHead Then
                    Dim yh = 0
                    For hr As Integer = 0 To s.ColumnHeader.RowCount - 1
                        Dim ah = s.ColumnHeader.oArea.oOwn(hr)
                        If Not ah.Visible Then Continue For
                        Dim h = CInt(ah.Size * k)
                        For Each c In oColList
                            Dim d = s.ColumnHeader.oArea.Data(hr, c, False)
                            If oColHeadCovered.Contains(CLng(hr) << 20 Or c) Then Continue For
                            Dim nSpan = If(d Is Nothing, 1, d.ColumnSpan)
                            For cc As Integer = c + 1 To c + nSpan - 1
                                oColHeadCovered.Add(CLng(hr) << 20 Or cc)
                            Next
                            Dim q As String
                            If d IsNot Nothing AndAlso d.Value IsNot Nothing Then
                                q = d.Value.ToString
                            ElseIf hr = s.ColumnHeader.RowCount - 1 Then
                                q = If(s.ReferenceStyle = Model.ReferenceStyle.R1C1, CStr(c + 1), ColumnLetter(c))
                            Else
                                q = ""
                            End If
                            Dim oBack = If(d IsNot Nothing AndAlso Not d.BackColor.IsEmpty, d.BackColor, If(bScreen AndAlso c = s.nActiveCol, oActiveHead, oHeadBack))
                            PaintHeader(g, New Rectangle(xs(c), yh, fnW(c, nSpan), h), q, If(d IsNot Nothing AndAlso d.Font IsNot Nothing, d.Font, oFont), oBack,
                                        If(d IsNot Nothing AndAlso Not d.ForeColor.IsEmpty, d.ForeColor, oHeadFore))
                        Next
                        yh += h
                    Next
                End If
                ' row header
                If bRowHead Then
                    Dim xh = 0
                    For hc As Integer = 0 To s.RowHeader.ColumnCount - 1
                        Dim ah = s.RowHeader.oArea.oOwn(hc)
                        If Not ah.Visible Then Continue For
                        Dim w = CInt(ah.Size * k)
                        For Each r In oRowList
                            Dim d = s.RowHeader.oArea.Data(r, hc, False)
                            If oRowHeadCovered.Contains(CLng(r) << 20 Or hc) Then Continue For
                            Dim nSpan = If(d Is Nothing, 1, d.RowSpan)
                            For rr As Integer = r + 1 To r + nSpan - 1
                                oRowHeadCovered.Add(CLng(rr) << 20 Or hc)
                            Next
                            Dim q = If(d IsNot Nothing AndAlso d.Value IsNot Nothing, d.Value.ToString, If(hc = s.RowHeader.ColumnCount - 1, CStr(r + 1), ""))
                            Dim oBack = If(d IsNot Nothing AndAlso Not d.BackColor.IsEmpty, d.BackColor, If(bScreen AndAlso r = s.nActiveRow, oActiveHead, oHeadBack))
                            PaintHeader(g, New Rectangle(xh, ys(r), w, fnH(r, nSpan)), q, oFont, oBack,
                                        If(d IsNot Nothing AndAlso Not d.ForeColor.IsEmpty, d.ForeColor, oHeadFore))
                        Next
                        xh += w
                    Next
                End If
                If bColHead AndAlso bRowHead Then PaintHeader(g, New Rectangle(0, 0, hw, hh), "", oFont,
                    If(s.SheetCornerStyle.BackColor.IsEmpty, oHeadBack, s.SheetCornerStyle.BackColor), oHeadFore)
            End Using
            ' the active cell
            If bScreen AndAlso s.RowCount > 0 AndAlso s.ColumnCount > 0 AndAlso ys.ContainsKey(s.nActiveRow) AndAlso xs.ContainsKey(s.nActiveCol) Then
                Dim rc = CellBounds(s.nActiveRow, s.nActiveCol)
                If s.OperationMode = SheetView.OperationModes.RowMode Then rc = New Rectangle(hw, rc.Y, nRight - hw, rc.Height)
                Using p As New Pen(If(Focused OrElse oEditor IsNot Nothing, s.ActiveCellColor, Color.Gray), 2)
                    g.DrawRectangle(p, rc.X + 1, rc.Y + 1, rc.Width - 2, rc.Height - 2)
                End Using
            End If
        End Sub

        Private Shared Sub PaintHeader(g As Graphics, rc As Rectangle, qText As String, oFont As Font, oBack As Color, oFore As Color)
            Using b As New SolidBrush(oBack)
                g.FillRectangle(b, rc)
            End Using
            ControlPaint.DrawBorder(g, rc, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            BaseCellType.DrawText(g, rc, qText, oFont, oFore, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, True)
        End Sub

        Private Shared Function ColumnLetter(c As Integer) As String
            Dim q = ""
            c += 1
            Do While c > 0
                q = ChrW(AscW("A"c) + (c - 1) Mod 26) & q
                c = (c - 1) \ 26
            Loop
            Return q
        End Function

        ' ================= active cell and selection =================
        Private Function CanStop(r As Integer, c As Integer) As Boolean
            Dim s = Sheet()
            Return r >= 0 AndAlso c >= 0 AndAlso r < s.RowCount AndAlso c < s.ColumnCount AndAlso
                s.oRows(r).Visible AndAlso s.oCols(c).Visible AndAlso s.Style(r, c).CanFocus.GetValueOrDefault(True)
        End Function

        ''' <summary>Makes a cell active as the user does: LeaveCell (cancelable), selection, scrolling.</summary>
        Friend Function MoveActive(nRow As Integer, nCol As Integer, bExtend As Boolean) As Boolean
            Dim s = Sheet()
            If s.RowCount = 0 OrElse s.ColumnCount = 0 Then Return False
            nRow = Math.Max(0, Math.Min(nRow, s.RowCount - 1))
            nCol = Math.Max(0, Math.Min(nCol, s.ColumnCount - 1))
            EndEdit(True)
            s.nActiveRow = nRow : s.nActiveCol = nCol
            If Not bExtend Then nAnchorRow = nRow : nAnchorCol = nCol
            s.oSelections.Clear()
            If bExtend OrElse s.OperationMode = SheetView.OperationModes.RowMode Then
                Dim r0 = Math.Min(nAnchorRow, nRow), c0 = Math.Min(nAnchorCol, nCol)
                If s.OperationMode = SheetView.OperationModes.RowMode Then
                    s.oSelections.Add(New CellRange(r0, -1, Math.Abs(nAnchorRow - nRow) + 1, -1))
                Else
                    s.oSelections.Add(New CellRange(r0, c0, Math.Abs(nAnchorRow - nRow) + 1, Math.Abs(nAnchorCol - nCol) + 1))
                End If
            End If
            ScrollTo(nRow, nCol, VerticalPosition.Nearest)
            RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs)
            Return True
        End Function

        Private Sub Navigate(dr As Integer, dc As Integer, bExtend As Boolean)
            Dim s = Sheet()
            Dim r = s.nActiveRow, c = s.nActiveCol
            Do
                r += dr : c += dc
                If r < 0 OrElse r >= s.RowCount OrElse c < 0 OrElse c >= s.ColumnCount Then Return
            Loop Until CanStop(r, c)
            MoveActive(r, c, bExtend)
        End Sub

        ''' <summary>Tab order: along the row, then on to the next row.</summary>
        Private Sub TabMove(bBack As Boolean)
            Dim s = Sheet()
            Dim n = s.nActiveRow * s.ColumnCount + s.nActiveCol
            Dim nMax = s.RowCount * s.ColumnCount
            Do
                n += If(bBack, -1, 1)
                If n < 0 OrElse n >= nMax Then Return
            Loop Until CanStop(n \ s.ColumnCount, n Mod s.ColumnCount)
            MoveActive(n \ s.ColumnCount, n Mod s.ColumnCount, False)
        End Sub

        ' ================= editing =================
        Private Function EditorBounds() As Rectangle
            Dim rc = CellBounds(nEditRow, nEditCol)
            If TypeOf oEditor Is TextBox AndAlso Not CType(oEditor, TextBox).Multiline Then rc.Height = Math.Max(rc.Height, oEditor.PreferredSize.Height)
            Return rc
        End Function

        ''' <summary>Opens the in-place editor on the active cell; qInitial replaces its text when given.</summary>
        Friend Sub StartEdit(qInitial As String, Optional bDrop As Boolean = False)
            Dim s = Sheet()
            If oEditor IsNot Nothing OrElse s.RowCount = 0 OrElse s.ColumnCount = 0 Then Return
            If s.OperationMode <> SheetView.OperationModes.Normal Then Return
            Dim r = s.nActiveRow, c = s.nActiveCol
            Dim st = s.Style(r, c)
            Dim ct = TryCast(st.CellType, BaseCellType)
            If ct Is Nothing OrElse Not ct.HasEditor OrElse (st.Locked.GetValueOrDefault) Then Return
            ScrollTo(r, c, VerticalPosition.Nearest)
            nEditRow = r : nEditCol = c
            oEditor = ct.CreateEditor(s.GetValue(r, c), If(st.Font, Font))
            If st.ImeMode <> ImeMode.NoControl Then oEditor.ImeMode = st.ImeMode
            If Not st.BackColor.IsEmpty Then oEditor.BackColor = st.BackColor
            If Not st.ForeColor.IsEmpty Then oEditor.ForeColor = st.ForeColor
            oEditor.Bounds = EditorBounds()
            Controls.Add(oEditor)
            oEditor.Focus()
            Dim t = TryCast(oEditor, TextBox)
            If t IsNot Nothing Then
                If qInitial IsNot Nothing Then t.Text = qInitial
                t.SelectionStart = t.TextLength
            End If
            Invalidate()
            RaiseEvent EditModeOn(Me, EventArgs.Empty)
            If bDrop AndAlso TypeOf oEditor Is ComboBox Then OpenSubEditor()
        End Sub

        ''' <summary>The drop-down of a combo editor (F4, Alt+Down, a click); SubEditorOpening may cancel it.</summary>
        Private Sub OpenSubEditor()
            Dim e As New SubEditorOpeningEventArgs(nEditRow, nEditCol)
            RaiseEvent SubEditorOpening(Me, e)
            If e.Cancel Then Return
            Dim cb = TryCast(oEditor, ComboBox)
            If cb IsNot Nothing Then cb.DroppedDown = True
        End Sub

        ''' <summary>Closes the editor; with bCommit the value goes into the cell (Changed, then Change).</summary>
        Friend Sub EndEdit(bCommit As Boolean)
            If oEditor Is Nothing Then Return
            Dim s = Sheet()
            Dim ct As BaseCellType = s.GetCellType(nEditRow, nEditCol)
            Dim oNew = ct.ValueFromEditor(oEditor)
            Dim bFocus = oEditor.ContainsFocus
            RaiseEvent EditModeOff(Me, EventArgs.Empty)
            Dim o = oEditor
            oEditor = Nothing
            Controls.Remove(o)
            o.Dispose()
            If bFocus Then Focus()
            If bCommit AndAlso Not Object.Equals(s.GetValue(nEditRow, nEditCol), oNew) _
                    AndAlso Not (s.GetValue(nEditRow, nEditCol) Is Nothing AndAlso Object.Equals(oNew, "")) Then
                s.SetValue(nEditRow, nEditCol, oNew)
                RaiseEvent Change(Me, New ChangeEventArgs(nEditRow, nEditCol))
            End If
            Invalidate()
        End Sub

        ''' <summary>Keys that reach the editor and that no handler took: Enter, Tab, Escape, Up/Down, F4.</summary>
        Friend Sub EditorKey(e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Enter
                    If TypeOf oEditor Is TextBox AndAlso CType(oEditor, TextBox).Multiline AndAlso e.Alt Then Return
                    e.Handled = True : e.SuppressKeyPress = True
                    EndEdit(True) : Navigate(If(e.Shift, -1, 1), 0, False)
                Case Keys.Tab
                    e.Handled = True : e.SuppressKeyPress = True
                    EndEdit(True) : TabMove(e.Shift)
                Case Keys.Escape
                    e.Handled = True : e.SuppressKeyPress = True
                    EndEdit(False)
                Case Keys.Up, Keys.Down
                    Dim cb = TryCast(oEditor, ComboBox)
                    If cb IsNot Nothing AndAlso (cb.DroppedDown OrElse e.Alt) Then
                        If e.Alt AndAlso Not cb.DroppedDown Then e.Handled = True : OpenSubEditor()
                        Return
                    End If
                    e.Handled = True : e.SuppressKeyPress = True
                    EndEdit(True) : Navigate(If(e.KeyCode = Keys.Up, -1, 1), 0, False)
                Case Keys.F4
                    e.Handled = True : OpenSubEditor()
            End Select
        End Sub

        ' ================= mouse =================
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Not Focused AndAlso oEditor Is Nothing Then Focus()
            Dim s = Sheet()
            Dim r, c As Integer
            ' column resize from a header's right border
            If e.Button = MouseButtons.Left AndAlso e.Y < HeaderHeight() Then
                Dim nCol = ResizeColumnAt(e.X)
                If nCol >= 0 Then nResizeCol = nCol : nResizeX = e.X : Return
            End If
            Dim eArea = HitTest(e.Location, r, c)
            If eArea = HitArea.None OrElse eArea = HitArea.Corner Then Return
            Dim ea As New CellClickEventArgs(If(eArea = HitArea.ColumnHeader, 0, r), If(eArea = HitArea.RowHeader, 0, c), e.X, e.Y, e.Button,
                                             eArea = HitArea.ColumnHeader, eArea = HitArea.RowHeader)
            RaiseEvent CellClick(Me, ea)
            If ea.Cancel OrElse e.Button <> MouseButtons.Left Then Return
            Select Case eArea
                Case HitArea.ColumnHeader
                    If MoveActive(nTopRow, c, False) Then s.oSelections.Clear() : s.oSelections.Add(New CellRange(-1, c, -1, 1)) : Invalidate()
                Case HitArea.RowHeader
                    If MoveActive(r, If(CanStop(r, s.nActiveCol), s.nActiveCol, 0), False) Then s.oSelections.Clear() : s.oSelections.Add(New CellRange(r, -1, 1, -1)) : Invalidate()
                Case HitArea.Cell
                    If Not CanStop(r, c) Then Return
                    Dim bSame = (r = s.nActiveRow AndAlso c = s.nActiveCol)
                    If Not MoveActive(r, c, (ModifierKeys And Keys.Shift) = Keys.Shift) Then Return
                    bDragging = True
                    Dim st = s.Style(r, c)
                    Dim bLocked = st.Locked.GetValueOrDefault
                    If s.OperationMode = SheetView.OperationModes.ReadOnly OrElse s.OperationMode = SheetView.OperationModes.RowMode Then Return
                    If TypeOf st.CellType Is CheckBoxCellType Then
                        If Not bLocked Then ToggleCheck(r, c)
                    ElseIf TypeOf st.CellType Is ButtonCellType Then
                        If Not bLocked Then nButtonRow = r : nButtonCol = c : Invalidate()
                    ElseIf TypeOf st.CellType Is ComboBoxCellType Then
                        StartEdit(Nothing, True)
                    ElseIf bSame Then
                        StartEdit(Nothing)
                    End If
            End Select
        End Sub

        Private Function ResizeColumnAt(x As Integer) As Integer
            Dim s = Sheet()
            Dim xc = HeaderWidth()
            For Each c In ColumnOrder()
                xc += CInt(s.oCols(c).Size)
                If Math.Abs(x - xc) <= 3 AndAlso s.oCols(c).Resizable Then Return c
                If xc > x + 3 Then Exit For
            Next
            Return -1
        End Function

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If nResizeCol >= 0 Then
                Dim a = Sheet().oCols(nResizeCol)
                a.Size = Math.Max(4, a.Size + e.X - nResizeX) : nResizeX = e.X
                Invalidate() : Return
            End If
            Cursor = If(e.Y < HeaderHeight() AndAlso ResizeColumnAt(e.X) >= 0, Cursors.VSplit, Cursors.Default)
            If bDragging AndAlso e.Button = MouseButtons.Left Then
                Dim r, c As Integer
                If HitTest(e.Location, r, c) = HitArea.Cell AndAlso (r <> Sheet().nActiveRow OrElse c <> Sheet().nActiveCol) Then MoveActive(r, c, True)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            bDragging = False
            If nResizeCol >= 0 Then
                Dim n = nResizeCol
                nResizeCol = -1
                UpdateScrollBars()
                RaiseEvent ColumnWidthChanged(Me, New ColumnWidthChangedEventArgs(n))
            End If
            If nButtonRow >= 0 Then
                Dim r = nButtonRow, c = nButtonCol
                nButtonRow = -1 : nButtonCol = -1
                Invalidate()
                If CellBounds(r, c).Contains(e.Location) Then RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(r, c, Nothing))
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim r, c As Integer
            Dim eArea = HitTest(e.Location, r, c)
            If eArea = HitArea.None OrElse eArea = HitArea.Corner Then Return
            Dim ea As New CellClickEventArgs(If(eArea = HitArea.ColumnHeader, 0, r), If(eArea = HitArea.RowHeader, 0, c), e.X, e.Y, e.Button,
                                             eArea = HitArea.ColumnHeader, eArea = HitArea.RowHeader)
            RaiseEvent CellDoubleClick(Me, ea)
            If Not ea.Cancel AndAlso eArea = HitArea.Cell AndAlso oEditor Is Nothing Then StartEdit(Nothing)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Dim s = Sheet()
            nTopRow = Math.Max(0, Math.Min(s.RowCount - 1, nTopRow - Math.Sign(e.Delta) * 3))
            UpdateScrollBars() : Invalidate()
        End Sub

        Private Sub ToggleCheck(r As Integer, c As Integer)
            Dim s = Sheet()
            s.SetValue(r, c, Not CheckBoxCellType.IsChecked(s.GetValue(r, c)))
            RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(r, c, Nothing))
            RaiseEvent Change(Me, New ChangeEventArgs(r, c))
        End Sub

        ' ================= keyboard =================
        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Enter, Keys.Tab, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse oSheets.Count = 0 Then Return
            Dim s = Sheet()
            Dim bShift = e.Shift
            Dim bLocked = s.IsLocked(s.nActiveRow, s.nActiveCol)
            Dim bEdit = s.OperationMode = SheetView.OperationModes.Normal
            e.Handled = True
            Select Case e.KeyCode
                Case Keys.Up : Navigate(-1, 0, bShift)
                Case Keys.Down : Navigate(1, 0, bShift)
                Case Keys.Left : Navigate(0, -1, bShift)
                Case Keys.Right : Navigate(0, 1, bShift)
                Case Keys.Enter
                    ' in a list (row mode) grid Enter is the forms' "open" key and stays put
                    If s.OperationMode <> SheetView.OperationModes.RowMode Then Navigate(If(bShift, -1, 1), 0, False)
                Case Keys.Tab : TabMove(bShift)
                Case Keys.PageDown : Navigate(Math.Max(1, FullRows() - 1), 0, bShift)
                Case Keys.PageUp : Navigate(-Math.Max(1, FullRows() - 1), 0, bShift)
                Case Keys.Home : MoveActive(If(e.Control, 0, s.nActiveRow), 0, bShift)
                Case Keys.End : MoveActive(If(e.Control, s.RowCount - 1, s.nActiveRow), s.ColumnCount - 1, bShift)
                Case Keys.F2 : If bEdit Then StartEdit(Nothing)
                Case Keys.F4 : If bEdit AndAlso TypeOf s.GetCellType(s.nActiveRow, s.nActiveCol) Is ComboBoxCellType Then StartEdit(Nothing, True)
                Case Keys.Space
                    Dim ct = s.GetCellType(s.nActiveRow, s.nActiveCol)
                    If Not bEdit OrElse bLocked Then
                    ElseIf TypeOf ct Is CheckBoxCellType Then
                        ToggleCheck(s.nActiveRow, s.nActiveCol)
                    ElseIf TypeOf ct Is ButtonCellType Then
                        RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(s.nActiveRow, s.nActiveCol, Nothing))
                    Else
                        e.Handled = False
                    End If
                Case Keys.Delete : If bEdit Then ClearSelected()
                Case Keys.C : If e.Control Then CopySelected() Else e.Handled = False
                Case Keys.X : If e.Control AndAlso bEdit Then CopySelected() : ClearSelected() Else e.Handled = False
                Case Keys.V : If e.Control AndAlso bEdit Then PasteClipboard() Else e.Handled = False
                Case Else : e.Handled = False
            End Select
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse oEditor IsNot Nothing OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = " "c AndAlso
                TypeOf Sheet().GetCellType(Sheet().nActiveRow, Sheet().nActiveCol) Is CheckBoxCellType Then Return
            StartEdit(e.KeyChar.ToString)
            If oEditor IsNot Nothing Then e.Handled = True
        End Sub

        ''' <summary>The selected rectangle, or the active cell.</summary>
        Private Function SelectedRange() As Rectangle
            Dim s = Sheet()
            If s.oSelections.Count = 0 Then Return New Rectangle(s.nActiveCol, s.nActiveRow, 1, 1)
            Dim a = s.oSelections(0)
            Return New Rectangle(If(a.Column < 0, 0, a.Column), If(a.Row < 0, 0, a.Row),
                                 If(a.Column < 0, s.ColumnCount, a.ColumnCount), If(a.Row < 0, s.RowCount, a.RowCount))
        End Function

        Private Sub ClearSelected()
            Dim s = Sheet(), rc = SelectedRange()
            For r As Integer = rc.Top To Math.Min(rc.Bottom, s.RowCount) - 1
                For c As Integer = rc.Left To Math.Min(rc.Right, s.ColumnCount) - 1
                    If Not (s.IsLocked(r, c)) AndAlso s.GetValue(r, c) IsNot Nothing Then s.SetValue(r, c, Nothing)
                Next
            Next
        End Sub

        Private Sub CopySelected()
            Dim s = Sheet(), rc = SelectedRange()
            Dim q As New Text.StringBuilder
            For r As Integer = rc.Top To Math.Min(rc.Bottom, s.RowCount) - 1
                If r > rc.Top Then q.Append(vbCrLf)
                For c As Integer = rc.Left To Math.Min(rc.Right, s.ColumnCount) - 1
                    If c > rc.Left Then q.Append(vbTab)
                    q.Append(s.GetText(r, c))
                Next
            Next
            Try
                Clipboard.SetText(If(q.Length = 0, " ", q.ToString))
            Catch ex As Exception
            End Try
        End Sub

        Private Sub PasteClipboard()
            Dim q As String = ""
            Try
                q = Clipboard.GetText()
            Catch ex As Exception
            End Try
            If q = "" Then Return
            Dim s = Sheet()
            Dim oLines = q.Replace(vbCrLf, vbLf).TrimEnd(ChrW(10)).Split(ChrW(10))
            For i As Integer = 0 To oLines.Length - 1
                Dim oParts = oLines(i).Split(ChrW(9))
                For j As Integer = 0 To oParts.Length - 1
                    Dim r = s.nActiveRow + i, c = s.nActiveCol + j
                    If r < s.RowCount AndAlso c < s.ColumnCount AndAlso Not (s.IsLocked(r, c)) Then s.SetText(r, c, oParts(j))
                Next
            Next
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e) : Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e) : Invalidate()
        End Sub

        ''' <summary>Ends editing when the focus leaves the grid altogether.</summary>
        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            EndEdit(True)
        End Sub

        ' ================= printing =================
        Public Sub PrintSheet(oSheet As SheetView)
            PrintSheet(oSheets.IndexOf(oSheet))
        End Sub

        ''' <summary>Prints (or previews) a sheet on pages through System.Drawing.Printing.</summary>
        Public Sub PrintSheet(nSheet As Integer)
            EndEdit(True)
            Dim s = If(nSheet >= 0 AndAlso nSheet < oSheets.Count, oSheets(nSheet), ActiveSheet)
            Dim pi = If(s.PrintInfo, New PrintInfo)
            Dim r0 = 0, r1 = s.RowCount - 1, c0 = 0, c1 = s.ColumnCount - 1
            ' Only the rows are limited in this stub: all columns are always printed. Spread's
            ' PrintInfo also takes column bounds for a cell-range print.
            If pi.PrintType = PrintType.CellRange Then
                r0 = Math.Max(0, pi.RowStart) : r1 = Math.Min(r1, pi.RowEnd)
            End If
            Dim oRowList = Enumerable.Range(r0, Math.Max(0, r1 - r0 + 1)).Where(Function(r) s.oRows(r).Visible).ToList
            Dim oColList = Enumerable.Range(c0, Math.Max(0, c1 - c0 + 1)).Where(Function(c) s.oCols(c).Visible).ToList
            Dim oDoc As New PrintDocument With {.DocumentName = If(s.SheetName, "Sheet")}
            oDoc.DefaultPageSettings.Landscape = (pi.Orientation = PrintOrientation.Landscape)
            oDoc.DefaultPageSettings.Margins = New Margins(pi.Margin.Left, pi.Margin.Right, pi.Margin.Top, pi.Margin.Bottom)
            Dim nNextRow = 0, nNextCol = 0, bPaper = Not pi.Preview
            AddHandler oDoc.BeginPrint, Sub()
                                            nNextRow = 0 : nNextCol = 0
                                        End Sub
            AddHandler oDoc.PrintPage,
                Sub(sender, e)
                    Dim b = e.MarginBounds
                    Dim hw = If(s.RowHeader.Visible, s.RowHeader.oArea.oOwn.Sum(Function(a) a.Size), 0)
                    Dim hh = If(s.ColumnHeader.Visible, s.ColumnHeader.oArea.oOwn.Sum(Function(a) a.Size), 0)
                    Dim k As Single = 1
                    If pi.UseSmartPrint Then
                        Dim w = hw + oColList.Sum(Function(c) s.oCols(c).Size)
                        If w > b.Width Then k = CSng(b.Width / w)
                    End If
                    ' the columns and rows that fit on this page
                    Dim cols As New List(Of Integer), rows As New List(Of Integer)
                    Dim x = hw * k
                    For i As Integer = nNextCol To oColList.Count - 1
                        x += s.oCols(oColList(i)).Size * k
                        If x > b.Width AndAlso cols.Count > 0 Then Exit For
                        cols.Add(oColList(i))
                    Next
                    Dim y = hh * k
                    For i As Integer = nNextRow To oRowList.Count - 1
                        y += s.oRows(oRowList(i)).Size * k
                        If y > b.Height AndAlso rows.Count > 0 Then Exit For
                        rows.Add(oRowList(i))
                    Next
                    ' Mono's printer graphics misplace text laid out in 1/100 inch: on paper the sheet is drawn in points
                    ' (scaled to 1/100 inch, the fonts kept at their size).
                    Dim sUnit = If(bPaper, 0.72F, 1.0F)
                    If bPaper Then e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ScaleTransform(sUnit, sUnit)
                    e.Graphics.TranslateTransform(b.X, b.Y)
                    PaintSheet(e.Graphics, s, rows, cols, hh > 0, hw > 0, False, pi.ShowColor, k, 1 / sUnit)
                    ' pages go down the rows first, then across to the next columns
                    nNextRow += rows.Count
                    If nNextRow >= oRowList.Count Then nNextRow = 0 : nNextCol += cols.Count
                    e.HasMorePages = nNextCol < oColList.Count AndAlso oRowList.Count > 0
                End Sub
            If pi.Preview Then
                ' Mono's preview draws every page upright: a landscape sheet is shown on the paper turned.
                Dim oSet = oDoc.DefaultPageSettings, oPaper = oSet.PaperSize, bLand = oSet.Landscape
                Dim oTurned = If(bLand, New PaperSize(oPaper.PaperName, oPaper.Height, oPaper.Width), oPaper)
                oSet.PaperSize = oTurned : oSet.Landscape = False
                Using oDlg As New PrintPreviewDialog With {.Document = oDoc}
                    ' Mono's preview dialog leaves its print button (the toolbar's first) empty.
                    For Each oBar In oDlg.Controls.OfType(Of ToolBar)()
                        AddHandler oBar.ButtonClick, Sub(o, ev)
                                                         If oBar.Buttons.IndexOf(ev.Button) <> 0 Then Return
                                                         oSet.PaperSize = oPaper : oSet.Landscape = bLand
                                                         oDoc.PrintController = New StandardPrintController
                                                         bPaper = True : oDoc.Print() : bPaper = False
                                                         oSet.PaperSize = oTurned : oSet.Landscape = False
                                                     End Sub
                    Next
                    Dim ea As New PrintPreviewShowingEventArgs(oDlg)
                    RaiseEvent PrintPreviewShowing(Me, ea)
                    If Not ea.Cancel Then oDlg.ShowDialog(FindForm())
                End Using
            Else
                oDoc.Print()
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then EndEdit(False)
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>The combo box that edits a combo cell in place.</summary>
    Friend Class SpreadComboEditor
        Inherits ComboBox
        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Enter, Keys.Tab, Keys.Escape, Keys.Up, Keys.Down
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Not e.Handled AndAlso TypeOf Parent Is FpSpread Then CType(Parent, FpSpread).EditorKey(e)
        End Sub
        Protected Overrides Sub OnSelectionChangeCommitted(e As EventArgs)
            MyBase.OnSelectionChangeCommitted(e)
            Dim oGrid = TryCast(Parent, FpSpread)
            If oGrid IsNot Nothing Then oGrid.BeginInvoke(Sub() If oGrid.EditingControl Is Me Then oGrid.EndEdit(True))
        End Sub
    End Class

End Namespace
