' Stand-in for the FarPoint Spread library (see README.md): the sheet, its cells, rows, columns,
' headers and data model. Written from the program's own calls; only what they use is here.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    Public Enum CellHorizontalAlignment
        General
        [Default] = General
        Left
        Center
        Right
    End Enum

    Public Enum CellVerticalAlignment
        General
        [Default] = General
        Top
        Center
        Bottom
    End Enum

    ' One cell's (or one row's, column's, style's) own settings; Nothing/Empty = inherited.
    Friend Class CellData
        Public Value As Object
        Public CellType As ICellType
        Public Locked As Boolean?
        Public CanFocus As Boolean?
        Public BackColor As Color = Color.Empty
        Public ForeColor As Color = Color.Empty
        Public Font As Font
        Public HAlign As CellHorizontalAlignment = CellHorizontalAlignment.General
        Public VAlign As CellVerticalAlignment = CellVerticalAlignment.General
        Public ImeMode As ImeMode = ImeMode.NoControl
        Public ColumnSpan As Integer = 1
        Public RowSpan As Integer = 1
    End Class

    ' A row or column of the sheet or of a header: size, visibility, own style, and its cells
    ' (data cells keyed by column for sheet rows, header cells keyed by header index).
    Friend Class AxisData
        Public Size As Single
        Public Visible As Boolean = True
        Public Resizable As Boolean = True
        Public Style As New CellData
        Public Cells As New Dictionary(Of Integer, CellData)
        Public Head As New Dictionary(Of Integer, CellData)
        Public Sub New(nSize As Single)
            Size = nSize
        End Sub
    End Class

    ' A cell area: the sheet's data cells, the column header or the row header.
    Friend MustInherit Class CellArea
        Public Sheet As SheetView
        Friend MustOverride Function Data(nRow As Integer, nCol As Integer, bCreate As Boolean) As CellData
        Friend Overridable Sub Changed(nRow As Integer, nCol As Integer, bValue As Boolean)
            Sheet.Repaint()
        End Sub
    End Class

    Friend Class DataArea
        Inherits CellArea
        Friend Overrides Function Data(nRow As Integer, nCol As Integer, bCreate As Boolean) As CellData
            If nRow < 0 OrElse nRow >= Sheet.oRows.Count OrElse nCol < 0 OrElse nCol >= Sheet.oCols.Count Then
                If bCreate Then Throw New ArgumentOutOfRangeException("row/column", nRow & "," & nCol)
                Return Nothing
            End If
            Dim d As CellData = Nothing
            Dim oCells = Sheet.oRows(nRow).Cells
            If Not oCells.TryGetValue(nCol, d) AndAlso bCreate Then
                d = New CellData : oCells(nCol) = d
            End If
            Return d
        End Function
        Friend Overrides Sub Changed(nRow As Integer, nCol As Integer, bValue As Boolean)
            If bValue Then Sheet.Models.Data.RaiseChanged(nRow, nCol)
            Sheet.Repaint()
        End Sub
    End Class

    Friend Class HeaderArea
        Inherits CellArea
        Public bColumnHeader As Boolean
        Public oOwn As New List(Of AxisData)  ' header rows (column header) or header columns (row header)
        Friend Overrides Function Data(nRow As Integer, nCol As Integer, bCreate As Boolean) As CellData
            Dim oAxis As List(Of AxisData) = If(bColumnHeader, Sheet.oCols, Sheet.oRows)
            Dim nSheet As Integer = If(bColumnHeader, nCol, nRow)
            Dim nOwn As Integer = If(bColumnHeader, nRow, nCol)
            If nSheet < 0 OrElse nSheet >= oAxis.Count OrElse nOwn < 0 OrElse nOwn >= oOwn.Count Then
                If bCreate Then Throw New ArgumentOutOfRangeException("row/column", nRow & "," & nCol)
                Return Nothing
            End If
            Dim d As CellData = Nothing
            If Not oAxis(nSheet).Head.TryGetValue(nOwn, d) AndAlso bCreate Then
                d = New CellData : oAxis(nSheet).Head(nOwn) = d
            End If
            Return d
        End Function
    End Class

    ''' <summary>A cell or a rectangle of cells; reading gives the first cell, writing sets them all.</summary>
    Public Class Cell
        Friend oArea As CellArea
        Friend nR1, nC1, nR2, nC2 As Integer
        Friend Sub New(oArea As CellArea, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            Me.oArea = oArea : nR1 = r1 : nC1 = c1 : nR2 = r2 : nC2 = c2
        End Sub
        Private Function First() As CellData
            Return If(oArea.Data(nR1, nC1, False), New CellData)
        End Function
        Private Sub SetAll(a As Action(Of CellData), Optional bValue As Boolean = False)
            For r As Integer = nR1 To nR2
                For c As Integer = nC1 To nC2
                    a(oArea.Data(r, c, True))
                    If bValue Then oArea.Changed(r, c, True)
                Next
            Next
            If Not bValue Then oArea.Changed(nR1, nC1, False)
        End Sub
        Public Property Value As Object
            Get
                Return First().Value
            End Get
            Set(v As Object)
                SetAll(Sub(d) d.Value = v, True)
            End Set
        End Property
        Public Property Text As String
            Get
                If TypeOf oArea Is DataArea Then Return oArea.Sheet.GetText(nR1, nC1)
                Dim v = First().Value
                Return If(v Is Nothing, "", v.ToString)
            End Get
            Set(v As String)
                If TypeOf oArea Is DataArea Then
                    For r As Integer = nR1 To nR2
                        For c As Integer = nC1 To nC2
                            oArea.Sheet.SetText(r, c, v)
                        Next
                    Next
                Else
                    Value = v
                End If
            End Set
        End Property
        Public Property CellType As ICellType
            Get
                Return First().CellType
            End Get
            Set(v As ICellType)
                SetAll(Sub(d) d.CellType = v)
            End Set
        End Property
        Public Property Locked As Boolean
            Get
                If TypeOf oArea Is DataArea Then Return oArea.Sheet.IsLocked(nR1, nC1)
                Return First().Locked.GetValueOrDefault
            End Get
            Set(v As Boolean)
                SetAll(Sub(d) d.Locked = v)
            End Set
        End Property
        Public Property CanFocus As Boolean
            Get
                Return First().CanFocus.GetValueOrDefault(True)
            End Get
            Set(v As Boolean)
                SetAll(Sub(d) d.CanFocus = v)
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return First().BackColor
            End Get
            Set(v As Color)
                SetAll(Sub(d) d.BackColor = v)
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return First().ForeColor
            End Get
            Set(v As Color)
                SetAll(Sub(d) d.ForeColor = v)
            End Set
        End Property
        Public Property Font As Font
            Get
                Return First().Font
            End Get
            Set(v As Font)
                SetAll(Sub(d) d.Font = v)
            End Set
        End Property
        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return First().HAlign
            End Get
            Set(v As CellHorizontalAlignment)
                SetAll(Sub(d) d.HAlign = v)
            End Set
        End Property
        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return First().VAlign
            End Get
            Set(v As CellVerticalAlignment)
                SetAll(Sub(d) d.VAlign = v)
            End Set
        End Property
        Public Property ImeMode As ImeMode
            Get
                If TypeOf oArea Is DataArea Then Return oArea.Sheet.Style(nR1, nC1).ImeMode
                Return First().ImeMode
            End Get
            Set(v As ImeMode)
                SetAll(Sub(d) d.ImeMode = v)
            End Set
        End Property
        Public Property ColumnSpan As Integer
            Get
                Return First().ColumnSpan
            End Get
            Set(v As Integer)
                SetAll(Sub(d) d.ColumnSpan = Math.Max(1, v))
            End Set
        End Property
        Public Property RowSpan As Integer
            Get
                Return First().RowSpan
            End Get
            Set(v As Integer)
                SetAll(Sub(d) d.RowSpan = Math.Max(1, v))
            End Set
        End Property
    End Class

    Public Class Cells
        Friend oArea As CellArea
        Friend Sub New(oArea As CellArea)
            Me.oArea = oArea
        End Sub
        Default Public ReadOnly Property Item(nRow As Integer, nCol As Integer) As Cell
            Get
                Return New Cell(oArea, nRow, nCol, nRow, nCol)
            End Get
        End Property
        Default Public ReadOnly Property Item(nRow As Integer, nCol As Integer, nRow2 As Integer, nCol2 As Integer) As Cell
            Get
                Return New Cell(oArea, nRow, nCol, nRow2, nCol2)
            End Get
        End Property
        Public Function [Get](nRow As Integer, nCol As Integer) As Cell
            Return Item(nRow, nCol)
        End Function
    End Class

    ''' <summary>A row or column of the sheet or of a header.</summary>
    Public MustInherit Class AxisItem
        Friend oSheet As SheetView
        Friend nIndex As Integer
        Friend oList As List(Of AxisData)
        Friend Function Data() As AxisData
            Return oList(nIndex)
        End Function
        Public Property Visible As Boolean
            Get
                Return Data().Visible
            End Get
            Set(v As Boolean)
                Data().Visible = v : oSheet.Repaint(True)
            End Set
        End Property
        Public Property Resizable As Boolean
            Get
                Return Data().Resizable
            End Get
            Set(v As Boolean)
                Data().Resizable = v
            End Set
        End Property
        Public Property CellType As ICellType
            Get
                Return Data().Style.CellType
            End Get
            Set(v As ICellType)
                Data().Style.CellType = v : oSheet.Repaint()
            End Set
        End Property
        Public Property Locked As Boolean
            Get
                Return Data().Style.Locked.GetValueOrDefault
            End Get
            Set(v As Boolean)
                Data().Style.Locked = v
            End Set
        End Property
        Public Property CanFocus As Boolean
            Get
                Return Data().Style.CanFocus.GetValueOrDefault(True)
            End Get
            Set(v As Boolean)
                Data().Style.CanFocus = v
            End Set
        End Property
        Public Property BackColor As Color
            Get
                Return Data().Style.BackColor
            End Get
            Set(v As Color)
                Data().Style.BackColor = v : oSheet.Repaint()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return Data().Style.ForeColor
            End Get
            Set(v As Color)
                Data().Style.ForeColor = v : oSheet.Repaint()
            End Set
        End Property
        Public Property Font As Font
            Get
                Return Data().Style.Font
            End Get
            Set(v As Font)
                Data().Style.Font = v : oSheet.Repaint()
            End Set
        End Property
        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return Data().Style.HAlign
            End Get
            Set(v As CellHorizontalAlignment)
                Data().Style.HAlign = v : oSheet.Repaint()
            End Set
        End Property
        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return Data().Style.VAlign
            End Get
            Set(v As CellVerticalAlignment)
                Data().Style.VAlign = v : oSheet.Repaint()
            End Set
        End Property
        Public Property ImeMode As ImeMode
            Get
                Return Data().Style.ImeMode
            End Get
            Set(v As ImeMode)
                Data().Style.ImeMode = v
            End Set
        End Property
    End Class

    Public Class Column
        Inherits AxisItem
        Friend Sub New(oSheet As SheetView, nIndex As Integer, Optional oList As List(Of AxisData) = Nothing)
            Me.oSheet = oSheet : Me.nIndex = nIndex : Me.oList = If(oList, oSheet.oCols)
        End Sub
        Public Property Width As Single
            Get
                Return Data().Size
            End Get
            Set(v As Single)
                Data().Size = v : oSheet.Repaint(True)
            End Set
        End Property
        ''' <summary>The text of the column header's last row.</summary>
        Public Property Label As String
            Get
                Return oSheet.ColumnHeader.Cells(oSheet.ColumnHeader.RowCount - 1, nIndex).Text
            End Get
            Set(v As String)
                oSheet.ColumnHeader.Cells(oSheet.ColumnHeader.RowCount - 1, nIndex).Value = v
            End Set
        End Property
    End Class

    Public Class Row
        Inherits AxisItem
        Friend Sub New(oSheet As SheetView, nIndex As Integer, Optional oList As List(Of AxisData) = Nothing)
            Me.oSheet = oSheet : Me.nIndex = nIndex : Me.oList = If(oList, oSheet.oRows)
        End Sub
        Public Property Height As Single
            Get
                Return Data().Size
            End Get
            Set(v As Single)
                Data().Size = v : oSheet.Repaint(True)
            End Set
        End Property
        ''' <summary>The text of the row header's last column.</summary>
        Public Property Label As String
            Get
                Return oSheet.RowHeader.Cells(nIndex, oSheet.RowHeader.ColumnCount - 1).Text
            End Get
            Set(v As String)
                oSheet.RowHeader.Cells(nIndex, oSheet.RowHeader.ColumnCount - 1).Value = v
            End Set
        End Property
    End Class

    Public Class Columns
        Friend oSheet As SheetView
        Friend oList As List(Of AxisData)
        Friend Sub New(oSheet As SheetView, oList As List(Of AxisData))
            Me.oSheet = oSheet : Me.oList = oList
        End Sub
        Default Public ReadOnly Property Item(nIndex As Integer) As Column
            Get
                If nIndex < 0 OrElse nIndex >= oList.Count Then Throw New ArgumentOutOfRangeException("index")
                Return New Column(oSheet, nIndex, oList)
            End Get
        End Property
        Public Function [Get](nIndex As Integer) As Column
            Return Item(nIndex)
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return oList.Count
            End Get
        End Property
        ''' <summary>Settings for every column: kept on a separate record.</summary>
        Public ReadOnly Property [Default] As Column
            Get
                Return New Column(oSheet, 0, oSheet.oDefaultCol)
            End Get
        End Property
    End Class

    Public Class Rows
        Friend oSheet As SheetView
        Friend oList As List(Of AxisData)
        Friend Sub New(oSheet As SheetView, oList As List(Of AxisData))
            Me.oSheet = oSheet : Me.oList = oList
        End Sub
        Default Public ReadOnly Property Item(nIndex As Integer) As Row
            Get
                If nIndex < 0 OrElse nIndex >= oList.Count Then Throw New ArgumentOutOfRangeException("index")
                Return New Row(oSheet, nIndex, oList)
            End Get
        End Property
        Public Function [Get](nIndex As Integer) As Row
            Return Item(nIndex)
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return oList.Count
            End Get
        End Property
        Public ReadOnly Property [Default] As Row
            Get
                Return New Row(oSheet, 0, oSheet.oDefaultRow)
            End Get
        End Property
    End Class

    ''' <summary>A named style: the designers set it; the drawing uses colours and alignment.</summary>
    Public Class StyleInfo
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property NoteIndicatorColor As Color = Color.Red
        Public Property Parent As String = ""
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property Font As Font
        Public Property CellType As ICellType
        Public Property Locked As Boolean
    End Class

    Public Class ColumnFooter
        Public ReadOnly Property DefaultStyle As New StyleInfo
        Public Property Visible As Boolean
    End Class

    Public Class FilterBar
        Public ReadOnly Property DefaultStyle As New StyleInfo
    End Class

    ''' <summary>The column header (rows of its own over the sheet's columns).</summary>
    Public Class ColumnHeader
        Friend oArea As HeaderArea
        Friend Sub New(oSheet As SheetView)
            oArea = New HeaderArea With {.Sheet = oSheet, .bColumnHeader = True}
            oArea.oOwn.Add(New AxisData(20))
        End Sub
        Public Property Visible As Boolean = True
        Public ReadOnly Property DefaultStyle As New StyleInfo
        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(oArea)
            End Get
        End Property
        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(oArea.Sheet, oArea.oOwn)
            End Get
        End Property
        Public ReadOnly Property Columns As Columns
            Get
                Return oArea.Sheet.Columns
            End Get
        End Property
        Public Property RowCount As Integer
            Get
                Return oArea.oOwn.Count
            End Get
            Set(v As Integer)
                SheetView.Resize(oArea.oOwn, v, 20)
            End Set
        End Property
    End Class

    ''' <summary>The row header (columns of its own beside the sheet's rows).</summary>
    Public Class RowHeader
        Friend oArea As HeaderArea
        Friend Sub New(oSheet As SheetView)
            oArea = New HeaderArea With {.Sheet = oSheet, .bColumnHeader = False}
            oArea.oOwn.Add(New AxisData(40))
        End Sub
        Public Property Visible As Boolean = True
        Public ReadOnly Property DefaultStyle As New StyleInfo
        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(oArea)
            End Get
        End Property
        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(oArea.Sheet, oArea.oOwn)
            End Get
        End Property
        Public ReadOnly Property Rows As Rows
            Get
                Return oArea.Sheet.Rows
            End Get
        End Property
        Public Property ColumnCount As Integer
            Get
                Return oArea.oOwn.Count
            End Get
            Set(v As Integer)
                SheetView.Resize(oArea.oOwn, v, 40)
            End Set
        End Property
    End Class

    ''' <summary>A rectangle of cells (selections).</summary>
    Friend Class CellRange
        Public ReadOnly Row, Column, RowCount, ColumnCount As Integer
        Public Sub New(nRow As Integer, nCol As Integer, nRowCount As Integer, nColCount As Integer)
            Row = nRow : Column = nCol : RowCount = nRowCount : ColumnCount = nColCount
        End Sub
        Friend Function Contains(r As Integer, c As Integer) As Boolean
            Return (Row < 0 OrElse (r >= Row AndAlso r < Row + RowCount)) AndAlso
                   (Column < 0 OrElse (c >= Column AndAlso c < Column + ColumnCount))
        End Function
    End Class

    ''' <summary>A sheet: the cells, rows, columns and headers that an FpSpread shows.</summary>
    Public Class SheetView
        Implements System.ComponentModel.ISupportInitialize

        Friend oRows As New List(Of AxisData)
        Friend oCols As New List(Of AxisData)
        Friend oDefaultRow As New List(Of AxisData) From {New AxisData(20)}
        Friend oDefaultCol As New List(Of AxisData) From {New AxisData(60)}
        Friend oData As DataArea
        Friend oSelections As New List(Of CellRange)
        Friend nActiveRow, nActiveCol As Integer
        Friend oOwner As FpSpread
        Private oColumnHeader As ColumnHeader
        Private oRowHeader As RowHeader

        Public Sub New()
            oData = New DataArea With {.Sheet = Me}
            oColumnHeader = New ColumnHeader(Me)
            oRowHeader = New RowHeader(Me)
            oModels = New DocumentModels(Me)
            ' A new sheet starts with 3 rows and 3 columns in this stub, unlike the library, whose
            ' new sheet has 500 rows and 26 columns.
            RowCount = 3 : ColumnCount = 3
        End Sub

        Public Property SheetName As String = "Sheet1"
        Public Property ReferenceStyle As ReferenceStyle
        Public Property GrayAreaBackColor As Color = Color.Gray
        Public Property SelectionBackColor As Color = SystemColors.Highlight
        Public Property GridLineColor As Color = Color.LightGray
        Public Property ActiveHeaderBackColor As Color = Color.Empty
        Public Property ActiveCellColor As Color = Color.Black
        ''' <summary>Leading columns that stay in place when the sheet scrolls sideways.</summary>
        Public Property FrozenColumnCount As Integer
        Public Property PrintInfo As New PrintInfo
        Public Property AutoGenerateColumns As Boolean = True
        Private oModels As DocumentModels
        ''' <summary>The sheet's models; a designer's serialized set (Nothing here) leaves them as they are.</summary>
        Public Property Models As DocumentModels
            Get
                Return oModels
            End Get
            Set(v As DocumentModels)
                If v IsNot Nothing Then oModels = v
            End Set
        End Property

        Public Class DocumentModels
            Friend Sub New(oSheet As SheetView)
                Data = New DefaultSheetDataModel
            End Sub
            Public ReadOnly Property Data As DefaultSheetDataModel
        End Class

        Public Enum OperationModes
            Normal
            [ReadOnly]
            RowMode
            SingleSelect
        End Enum
        ''' <summary>Normal (edit cells), ReadOnly, RowMode (whole rows selected, no editing), SingleSelect.</summary>
        Public Property OperationMode As OperationModes

        Public Class AlternatingRow
            Public Property BackColor As Color = Color.Empty
        End Class
        ''' <summary>Back colours that alternate by row (index 0 = even rows, 1 = odd rows).</summary>
        Public ReadOnly Property AlternatingRows As AlternatingRow() = {New AlternatingRow, New AlternatingRow}
        Public ReadOnly Property DefaultStyle As New StyleInfo
        Public ReadOnly Property SheetCornerStyle As New StyleInfo
        Public ReadOnly Property ColumnFooterSheetCornerStyle As New StyleInfo
        Public ReadOnly Property FilterBarHeaderStyle As New StyleInfo
        Public ReadOnly Property ColumnFooter As New ColumnFooter
        Public ReadOnly Property FilterBar As New FilterBar
        Public ReadOnly Property ColumnHeader As ColumnHeader
            Get
                Return oColumnHeader
            End Get
        End Property
        Public ReadOnly Property RowHeader As RowHeader
            Get
                Return oRowHeader
            End Get
        End Property
        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(oData)
            End Get
        End Property
        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Me, oCols)
            End Get
        End Property
        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Me, oRows)
            End Get
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>Back to an empty default sheet (the designers call it first).</summary>
        Public Sub Reset()
            ' Only the rows, columns, selections and active cell go back to their defaults here.
            ' Sheet and header styles, colours, header row and column counts and the other
            ' properties keep their values, whereas the library's Reset returns every sheet
            ' setting to its default.
            oRows.Clear() : oCols.Clear() : oSelections.Clear()
            RowCount = 3 : ColumnCount = 3
            nActiveRow = 0 : nActiveCol = 0
        End Sub

        Friend Shared Sub Resize(oList As List(Of AxisData), n As Integer, sSize As Single)
            If n < 0 Then n = 0
            While oList.Count < n
                oList.Add(New AxisData(sSize))
            End While
            If oList.Count > n Then oList.RemoveRange(n, oList.Count - n)
        End Sub

        Public Property RowCount As Integer
            Get
                Return oRows.Count
            End Get
            Set(v As Integer)
                Resize(oRows, v, oDefaultRow(0).Size)
                ClampActive()
                Repaint(True)
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return oCols.Count
            End Get
            Set(v As Integer)
                Resize(oCols, v, oDefaultCol(0).Size)
                For Each r In oRows
                    For Each k In r.Cells.Keys.Where(Function(c) c >= v).ToList
                        r.Cells.Remove(k)
                    Next
                Next
                ClampActive()
                Repaint(True)
            End Set
        End Property

        Private Sub ClampActive()
            If nActiveRow >= oRows.Count Then nActiveRow = Math.Max(0, oRows.Count - 1)
            If nActiveCol >= oCols.Count Then nActiveCol = Math.Max(0, oCols.Count - 1)
        End Sub

        Friend Sub Repaint(Optional bLayout As Boolean = False)
            If oOwner IsNot Nothing AndAlso oOwner.ActiveSheet Is Me Then oOwner.SheetChanged(bLayout)
        End Sub

        ' ---- the effective settings of a cell: cell, then row, then column, then sheet default
        Friend Function Style(r As Integer, c As Integer) As CellData
            Dim s As New CellData
            Dim oList As New List(Of CellData)
            Dim d = oData.Data(r, c, False)
            If d IsNot Nothing Then oList.Add(d)
            If r >= 0 AndAlso r < oRows.Count Then oList.Add(oRows(r).Style)
            If c >= 0 AndAlso c < oCols.Count Then oList.Add(oCols(c).Style)
            oList.Add(New CellData With {.BackColor = AlternatingRows(Math.Abs(r) Mod 2).BackColor})
            oList.Add(oDefaultRow(0).Style) : oList.Add(oDefaultCol(0).Style)
            For Each x In oList
                If s.CellType Is Nothing Then s.CellType = x.CellType
                If Not s.Locked.HasValue Then s.Locked = x.Locked
                If Not s.CanFocus.HasValue Then s.CanFocus = x.CanFocus
                If s.BackColor.IsEmpty Then s.BackColor = x.BackColor
                If s.ForeColor.IsEmpty Then s.ForeColor = x.ForeColor
                If s.Font Is Nothing Then s.Font = x.Font
                If s.HAlign = CellHorizontalAlignment.General Then s.HAlign = x.HAlign
                If s.VAlign = CellVerticalAlignment.General Then s.VAlign = x.VAlign
                If s.ImeMode = ImeMode.NoControl Then s.ImeMode = x.ImeMode
            Next
            If s.CellType Is Nothing Then s.CellType = If(DefaultStyle.CellType, GeneralCellType.Shared)
            If Not s.Locked.HasValue Then s.Locked = DefaultStyle.Locked
            If s.BackColor.IsEmpty Then s.BackColor = DefaultStyle.BackColor
            If s.ForeColor.IsEmpty Then s.ForeColor = DefaultStyle.ForeColor
            If d IsNot Nothing Then s.ColumnSpan = d.ColumnSpan : s.RowSpan = d.RowSpan
            Return s
        End Function

        Friend Function IsLocked(r As Integer, c As Integer) As Boolean
            Return Style(r, c).Locked.GetValueOrDefault
        End Function

        Public Function GetCellType(nRow As Integer, nCol As Integer) As ICellType
            Return Style(nRow, nCol).CellType
        End Function

        Public Function GetValue(nRow As Integer, nCol As Integer) As Object
            Dim d = oData.Data(nRow, nCol, False)
            Return If(d Is Nothing, Nothing, d.Value)
        End Function

        Public Sub SetValue(nRow As Integer, nCol As Integer, oValue As Object)
            oData.Data(nRow, nCol, True).Value = oValue
            oData.Changed(nRow, nCol, True)
        End Sub

        ''' <summary>The value as its cell type shows it.</summary>
        Public Function GetText(nRow As Integer, nCol As Integer) As String
            Return GetCellType(nRow, nCol).Format(GetValue(nRow, nCol))
        End Function

        ''' <summary>Sets the value that the text gives under the cell's type.</summary>
        Public Sub SetText(nRow As Integer, nCol As Integer, qText As String)
            SetValue(nRow, nCol, GetCellType(nRow, nCol).Parse(qText))
        End Sub

        ' ---- rows and columns
        Public Sub AddRows(nRow As Integer, nCount As Integer)
            For i As Integer = 1 To nCount
                oRows.Insert(Math.Min(nRow, oRows.Count), New AxisData(oDefaultRow(0).Size))
            Next
            Models.Data.RaiseChanged(nRow, -1)
            Repaint(True)
        End Sub

        Public Sub RemoveRows(nRow As Integer, nCount As Integer)
            nCount = Math.Min(nCount, oRows.Count - nRow)
            If nCount <= 0 Then Return
            oRows.RemoveRange(nRow, nCount)
            ClampActive()
            Models.Data.RaiseChanged(nRow, -1)
            Repaint(True)
        End Sub

        ''' <summary>Sorts the rows (whole rows move, row headers stay) on one column; empty cells last.</summary>
        Public Function SortRows(nCol As Integer, bAscending As Boolean, bShowIndicator As Boolean) As Boolean
            ' bShowIndicator is ignored here, so no sort glyph appears in the column header,
            ' unlike the library, which shows one when it is True.
            Dim oHeads = oRows.Select(Function(r) r.Head).ToList
            Dim oKeys = oRows.Select(Function(r, i) New With {.Row = r, .Index = i, .Key = SortKey(GetValue(i, nCol))}).ToList
            oKeys.Sort(Function(x, y)
                           If x.Key Is Nothing OrElse y.Key Is Nothing Then
                               Dim n = If(x.Key Is Nothing, 1, 0) - If(y.Key Is Nothing, 1, 0)
                               Return If(n <> 0, n, x.Index - y.Index)
                           End If
                           Dim k = CompareKeys(x.Key, y.Key)
                           If Not bAscending Then k = -k
                           Return If(k <> 0, k, x.Index - y.Index)
                       End Function)
            oRows.Clear()
            oRows.AddRange(oKeys.Select(Function(k) k.Row))
            For i As Integer = 0 To oRows.Count - 1
                oRows(i).Head = oHeads(i)
            Next
            Models.Data.RaiseChanged(0, -1)
            Repaint()
            Return True
        End Function

        Private Shared Function SortKey(v As Object) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull OrElse (TypeOf v Is String AndAlso CStr(v) = "") Then Return Nothing
            Return v
        End Function

        Private Shared Function CompareKeys(x As Object, y As Object) As Integer
            If IsNumeric(x) AndAlso IsNumeric(y) AndAlso Not TypeOf x Is Boolean Then Return CDbl(x).CompareTo(CDbl(y))
            If TypeOf x Is Date AndAlso TypeOf y Is Date Then Return CDate(x).CompareTo(CDate(y))
            Return String.CompareOrdinal(x.ToString, y.ToString)
        End Function

        ' ---- active cell, selections, scrolling (the control does the showing)
        Public Property ActiveRowIndex As Integer
            Get
                Return nActiveRow
            End Get
            Set(v As Integer)
                SetActiveCell(v, nActiveCol)
            End Set
        End Property

        Public Property ActiveColumnIndex As Integer
            Get
                Return nActiveCol
            End Get
            Set(v As Integer)
                SetActiveCell(nActiveRow, v)
            End Set
        End Property

        Public Sub SetActiveCell(nRow As Integer, nCol As Integer)
            If oOwner IsNot Nothing Then oOwner.EndEdit(True)
            nActiveRow = Math.Max(0, Math.Min(nRow, oRows.Count - 1))
            nActiveCol = Math.Max(0, Math.Min(nCol, oCols.Count - 1))
            Repaint()
        End Sub

        Public Sub ShowRow(nActiveView As Integer, nRow As Integer, ePos As VerticalPosition)
            ' nActiveView is ignored here, unlike the library, which scrolls only the given
            ' viewport.
            If oOwner IsNot Nothing Then oOwner.ScrollTo(nRow, -1, ePos)
        End Sub
        Public Sub ShowColumn(nActiveView As Integer, nCol As Integer, ePos As HorizontalPosition)
            ' Both nActiveView and ePos are ignored here: the column is always requested with
            ' VerticalPosition.Nearest, unlike the library, which places the column left, centre
            ' or right as ePos says, in the given viewport.
            If oOwner IsNot Nothing Then oOwner.ScrollTo(-1, nCol, VerticalPosition.Nearest)
        End Sub
        Public Sub AddSelection(nRow As Integer, nCol As Integer, nRowCount As Integer, nColCount As Integer)
            oSelections.Add(New CellRange(nRow, nCol, nRowCount, nColCount))
            Repaint()
        End Sub
        Public Sub ClearSelection()
            oSelections.Clear()
            Repaint()
        End Sub
        Friend Function IsSelected(nRow As Integer, nCol As Integer) As Boolean
            Return oSelections.Any(Function(s) s.Contains(nRow, nCol))
        End Function

        ''' <summary>Clears values in a rectangle (formats stay).</summary>
        Public Sub ClearRange(nRow As Integer, nCol As Integer, nRowCount As Integer, nColCount As Integer, bDataOnly As Boolean)
            ' bDataOnly is ignored, so formats always stay, unlike the library, which also clears
            ' formatting when it is False.
            For r As Integer = nRow To Math.Min(nRow + nRowCount, oRows.Count) - 1
                For c As Integer = nCol To Math.Min(nCol + nColCount, oCols.Count) - 1
                    Dim d = oData.Data(r, c, False)
                    If d IsNot Nothing AndAlso d.Value IsNot Nothing Then
                        d.Value = Nothing
                        oData.Changed(r, c, True)
                    End If
                Next
            Next
        End Sub

        ' ---- data binding: a snapshot of the first table (or DataMember) into the cells
        Private oSource As Object
        Public Property DataSource As Object
            Get
                Return oSource
            End Get
            Set(v As Object)
                ' Only a DataTable or the first table of a DataSet is read, and any other source
                ' leaves the cells untouched, unlike the library, which also binds other sources
                ' such as a DataView or a list. Values edited in the cells are not written back to
                ' the table, unlike the library's binding.
                oSource = v
                Dim t = BoundTable()
                If t Is Nothing Then Return
                For Each r In oRows
                    For Each d In r.Cells.Values
                        d.Value = Nothing
                    Next
                Next
                RowCount = t.Rows.Count
                If AutoGenerateColumns Then
                    ColumnCount = t.Columns.Count
                    For c As Integer = 0 To t.Columns.Count - 1
                        BindDataColumn(c, t.Columns(c).ColumnName)
                    Next
                End If
            End Set
        End Property

        Private Function BoundTable() As DataTable
            If TypeOf oSource Is DataTable Then Return oSource
            Dim ds = TryCast(oSource, DataSet)
            If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return Nothing
            Return ds.Tables(0)
        End Function

        ''' <summary>Fills a column from the bound table's field.</summary>
        Public Sub BindDataColumn(nCol As Integer, qField As String)
            Dim t = BoundTable()
            If t Is Nothing OrElse Not t.Columns.Contains(qField) Then Return
            If nCol >= oCols.Count Then ColumnCount = nCol + 1
            If t.Rows.Count > oRows.Count Then RowCount = t.Rows.Count
            For r As Integer = 0 To t.Rows.Count - 1
                Dim v = t.Rows(r)(qField)
                oData.Data(r, nCol, True).Value = If(TypeOf v Is DBNull, Nothing, v)
            Next
            Repaint()
        End Sub
    End Class

    Public Enum VerticalPosition
        Nearest
        Top
        Center
        Bottom
    End Enum

    Public Enum HorizontalPosition
        Nearest
        Left
        Center
        Right
    End Enum

    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)
        Private oOwner As FpSpread
        Friend Sub New(oOwner As FpSpread)
            Me.oOwner = oOwner
        End Sub
        Public Sub AddRange(oSheets As SheetView())
            For Each s In oSheets
                Add(s)
            Next
        End Sub
        Protected Overrides Sub InsertItem(nIndex As Integer, oSheet As SheetView)
            oSheet.oOwner = oOwner
            MyBase.InsertItem(nIndex, oSheet)
            oOwner.SheetChanged(True)
        End Sub
    End Class

End Namespace

Namespace FarPoint.Win.Spread.Model

    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

    Public Class SheetDataModelEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public Sub New(nRow As Integer, nCol As Integer)
            Row = nRow : Column = nCol
        End Sub
    End Class

    Public Delegate Sub SheetDataModelEventHandler(sender As Object, e As SheetDataModelEventArgs)

    ''' <summary>The sheet's values; raises Changed whenever one changes (Column -1 = whole rows).</summary>
    Public Class DefaultSheetDataModel
        Public Event Changed As SheetDataModelEventHandler
        Friend Sub RaiseChanged(nRow As Integer, nCol As Integer)
            RaiseEvent Changed(Me, New SheetDataModelEventArgs(nRow, nCol))
        End Sub
    End Class

End Namespace
