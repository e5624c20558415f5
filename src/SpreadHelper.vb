Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

''' <summary>
''' スプレッド（グリッド）共通処理。
''' Every member takes the grid first, then column and row, both 1-based; -1 stands for every row
''' (or every column) of the active sheet.
''' </summary>
Public Module SpreadHelper

#Region "共通定数・変数"
    ''' <summary>The "no date" text: an empty Date as ToShortDateString gives it ("0001/01/01" under ja-JP).</summary>
    Public ReadOnly z0DteNon As String = New Date().ToShortDateString

    ''' <summary>Grid colour theme handed to aXss_ClrXss (slots 1-6, 10, 11).</summary>
    Public o0XssClrA() As Color

    ''' <summary>One print-profile row as bXss_PrfGet reads it.</summary>
    Public Structure PrfStr
        Dim qDat As String          '値（データ・フラグ・フォント）
        Dim sCoL As Single          '左（mm）
        Dim sCoT As Single          '上（mm）
        Dim sCoR As Single          '右（mm）
        Dim sCoB As Single          '下（mm）
        Dim sSiz As Single          '線幅
        Dim qClr As String          '色 "RRRGGGBBB"
        Dim qFntNme As String       'フォント名
        Dim sFntSiz As Single       'フォントサイズ（pt）
        Dim bFntB As Boolean        '太字
        Dim bFntU As Boolean        '下線
        Dim bFntI As Boolean        '斜体
    End Structure

    ''' <summary>The shared scratch record that every print-profile lookup refills.</summary>
    Public o0PrfT As PrfStr

    ' aXss_DelCpyPst runs inside Changed handlers; this keeps its own writes from re-entering it.
    Private b1DelCpyPst As Boolean
#End Region

#Region "内部処理"
    ''' <summary>The targets of (nCol, nRow): one cell, or a column / row / the whole sheet for -1.</summary>
    Private Function oXss_Targets(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer) As List(Of Object)
        Dim oRet As New List(Of Object)
        With oXss.ActiveSheet
            If nCol = -1 AndAlso nRow = -1 Then
                For c As Integer = 0 To .ColumnCount - 1
                    oRet.Add(.Columns(c))
                Next
                If .RowCount > 0 AndAlso .ColumnCount > 0 Then oRet.Add(.Cells(0, 0, .RowCount - 1, .ColumnCount - 1))
            ElseIf nRow = -1 Then
                If nCol < 1 OrElse nCol > .ColumnCount Then Return oRet
                oRet.Add(.Columns(nCol - 1))
                If .RowCount > 0 Then oRet.Add(.Cells(0, nCol - 1, .RowCount - 1, nCol - 1))
            ElseIf nCol = -1 Then
                If nRow < 1 OrElse nRow > .RowCount Then Return oRet
                oRet.Add(.Rows(nRow - 1))
                If .ColumnCount > 0 Then oRet.Add(.Cells(nRow - 1, 0, nRow - 1, .ColumnCount - 1))
            ElseIf nCol >= 1 AndAlso nRow >= 1 AndAlso nCol <= .ColumnCount AndAlso nRow <= .RowCount Then
                oRet.Add(.Cells(nRow - 1, nCol - 1))
            End If
        End With
        Return oRet
    End Function

    ''' <summary>The cell type that a target shows now (its first cell's).</summary>
    Private Function oXss_TypeAt(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer) As ICellType
        With oXss.ActiveSheet
            If .RowCount = 0 OrElse .ColumnCount = 0 Then Return Nothing
            Return .GetCellType(Math.Max(nRow, 1) - 1, Math.Max(nCol, 1) - 1)
        End With
    End Function

    Private Function bXss_In(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer) As Boolean
        With oXss.ActiveSheet
            Return nCol >= 1 AndAlso nRow >= 1 AndAlso nCol <= .ColumnCount AndAlso nRow <= .RowCount
        End With
    End Function
#End Region

#Region "初期化・書式"
    ''' <summary>
    ''' Base behaviour of a grid. nMode 1 = edit grid, 2 = display only, 3 = list (whole-row selection).
    ''' b1 lets the user resize columns; the other flags are passed alike everywhere and keep the
    ''' designer's settings. The record and history grids get the settings' Tab / Enter moves.
    ''' </summary>
    Public Sub aXss_Ini(ByVal oXss As FpSpread, ByVal nMode As Integer, ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean,
                        ByVal b4 As Boolean, ByVal b5 As Boolean, ByVal b6 As Boolean, ByVal b7 As Boolean)
        With oXss.ActiveSheet
            Select Case nMode
                Case 2 : .OperationMode = SheetView.OperationModes.ReadOnly
                Case 3 : .OperationMode = SheetView.OperationModes.RowMode
                Case Else : .OperationMode = SheetView.OperationModes.Normal
            End Select
            For nCol As Integer = 0 To .ColumnCount - 1
                .Columns(nCol).Resizable = b1
            Next
        End With
        ' 基本入力／履歴入力: Tab and Enter follow the settings outside edit mode too
        If oXss Is FormLauncher.EntryWindow.MainSpread OrElse oXss Is FormLauncher.HistoryWindow.XssAah1 Then
            RemoveHandler oXss.KeyDown, AddressOf aXss_EdtKeyDwn
            AddHandler oXss.KeyDown, AddressOf aXss_EdtKeyDwn
        End If
    End Sub

    ''' <summary>A text cell: IME on/off, maximum length (0 = unlimited), password mask.</summary>
    Public Sub aXss_FmtTxt(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal bIme As Boolean, ByVal nMaxLen As Integer,
                           ByVal bPassword As Boolean, ByVal qText As String, ByVal bFlag As Boolean)
        Dim oTyp As New TextCellType
        If nMaxLen > 0 Then oTyp.MaxLength = nMaxLen
        If bPassword Then oTyp.PasswordChar = "*"c
        For Each o In oXss_Targets(oXss, nCol, nRow)
            o.CellType = oTyp
            o.ImeMode = If(bIme, ImeMode.On, ImeMode.Disable)
        Next
    End Sub

    ''' <summary>A number cell: separator, fixed decimals, bounds (0, 0 = the app's limit).</summary>
    Public Sub aXss_FmtNum(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal bComma As Boolean, ByVal bFixedPoint As Boolean,
                           ByVal b6 As Boolean, ByVal bImeOff As Boolean, ByVal nDecimals As Integer, ByVal b9 As Boolean,
                           ByVal dMin As Double, ByVal dMax As Double, ByVal b12 As Boolean)
        Dim dLimit As Double = If(AppSettings.KtaLimit = 0, 9999999999.9999, CDbl(AppSettings.KtaLimit))
        Dim oTyp As New NumberCellType
        oTyp.ShowSeparator = bComma
        oTyp.FixedPoint = bFixedPoint
        oTyp.DecimalPlaces = nDecimals
        If dMin = 0 AndAlso dMax = 0 Then
            oTyp.MinimumValue = -dLimit
            oTyp.MaximumValue = dLimit
        Else
            oTyp.MinimumValue = dMin
            oTyp.MaximumValue = dMax
        End If
        For Each o In oXss_Targets(oXss, nCol, nRow)
            o.CellType = oTyp
            If bImeOff Then o.ImeMode = ImeMode.Disable
        Next
    End Sub

    ''' <summary>A check-box cell.</summary>
    Public Sub aXss_FmtChk(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal bFlag As Boolean)
        Dim oTyp As New CheckBoxCellType
        For Each o In oXss_Targets(oXss, nCol, nRow)
            o.CellType = oTyp
        Next
    End Sub

    ''' <summary>
    ''' A list-only combo cell with the items the designer gave it. Over a whole column or row each
    ''' cell keeps its own designer combo; cells without one take the first combo found there.
    ''' </summary>
    Public Sub aXss_FmtCbo(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal bFlag As Boolean)
        Dim oCells As New List(Of Point)
        With oXss.ActiveSheet
            For r As Integer = If(nRow = -1, 1, nRow) To If(nRow = -1, .RowCount, nRow)
                For c As Integer = If(nCol = -1, 1, nCol) To If(nCol = -1, .ColumnCount, nCol)
                    If bXss_In(oXss, c, r) Then oCells.Add(New Point(c - 1, r - 1))
                Next
            Next
            Dim oDef As ComboBoxCellType = oCells.Select(Function(p) TryCast(.GetCellType(p.Y, p.X), ComboBoxCellType)).FirstOrDefault(Function(t) t IsNot Nothing)
            If oDef Is Nothing Then oDef = New ComboBoxCellType
            oDef.Editable = Not bFlag
            For Each o In oXss_Targets(oXss, nCol, nRow).Where(Function(x) Not TypeOf x Is Cell)
                o.CellType = oDef
            Next
            For Each p In oCells
                Dim oTyp = TryCast(.GetCellType(p.Y, p.X), ComboBoxCellType)
                If oTyp Is Nothing Then
                    .Cells(p.Y, p.X).CellType = oDef
                Else
                    oTyp.Editable = Not bFlag
                End If
            Next
        End With
    End Sub

    ''' <summary>A combo cell with the items qItems(1..nItemCount).</summary>
    Public Sub aXss_FmtCboSet(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal nMaxDrop As Integer, ByVal qItems() As String,
                              ByVal nItemCount As Integer, ByVal bListOnly As Boolean, ByVal b8 As Boolean, ByVal b9 As Boolean)
        Dim oTyp As New ComboBoxCellType
        Dim qBuf(nItemCount - 1) As String
        For n As Integer = 1 To nItemCount
            qBuf(n - 1) = If(n < qItems.Length, qItems(n), "")
        Next
        oTyp.Items = qBuf
        oTyp.MaxDrop = nMaxDrop
        oTyp.Editable = Not bListOnly
        oTyp.EditorValue = EditorValue.Index
        For Each o In oXss_Targets(oXss, nCol, nRow)
            o.CellType = oTyp
        Next
    End Sub

    ''' <summary>A date cell shown as yyyy/MM/dd.</summary>
    Public Sub aXss_FmtDte(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal b4 As Boolean, ByVal b5 As Boolean)
        Dim oTyp As New DateTimeCellType
        oTyp.UserDefinedFormat = "yyyy/MM/dd"
        For Each o In oXss_Targets(oXss, nCol, nRow)
            o.CellType = oTyp
            o.ImeMode = ImeMode.Disable
        Next
    End Sub

    ''' <summary>A read-only label cell, optionally with a back colour.</summary>
    Public Sub aXss_FmtLbl(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal b4 As Boolean, ByVal b5 As Boolean,
                           Optional ByVal oClr As Color = Nothing)
        Dim oTyp As New GeneralCellType
        For Each o In oXss_Targets(oXss, nCol, nRow)
            o.CellType = oTyp
            o.Locked = True
            If Not oClr.IsEmpty Then o.BackColor = oClr
        Next
    End Sub

    ''' <summary>Cell font; nStyle is a FontStyle (0 = regular).</summary>
    Public Sub aXss_Fnt(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal nStyle As Integer, ByVal sSize As Single, ByVal qFontName As String)
        Dim oFnt As New Font(qFontName, sSize, CType(nStyle, FontStyle))
        For Each o In oXss_Targets(oXss, nCol, nRow)
            o.Font = oFnt
        Next
    End Sub

    ''' <summary>Alignment in numeric-keypad terms: 7/8/9 top, 4/5/6 middle, 1/2/3 bottom.</summary>
    Public Sub aXss_Align(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal nAlign As Integer)
        Dim eH As CellHorizontalAlignment
        Dim eV As CellVerticalAlignment
        Select Case nAlign Mod 3
            Case 1 : eH = CellHorizontalAlignment.Left
            Case 2 : eH = CellHorizontalAlignment.Center
            Case Else : eH = CellHorizontalAlignment.Right
        End Select
        Select Case nAlign
            Case 7, 8, 9 : eV = CellVerticalAlignment.Top
            Case 1, 2, 3 : eV = CellVerticalAlignment.Bottom
            Case Else : eV = CellVerticalAlignment.Center
        End Select
        For Each o In oXss_Targets(oXss, nCol, nRow)
            o.HorizontalAlignment = eH
            o.VerticalAlignment = eV
        Next
    End Sub

    ''' <summary>Text and back colour.</summary>
    Public Sub aXss_Clr(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal oFore As Color, ByVal oBack As Color)
        For Each o In oXss_Targets(oXss, nCol, nRow)
            o.ForeColor = oFore
            o.BackColor = oBack
        Next
    End Sub

    ''' <summary>
    ''' The app's colour theme: 1 header back, 2 header text, 3 selection, 4 sheet corner, 5 grid
    ''' lines, 6 active header, 10 gray area, 11 active-cell frame. The header colours cover all
    ''' header rows and columns, so nHedColS / nHedRowS need no handling of their own.
    ''' </summary>
    Public Sub aXss_ClrXss(ByVal oXss As FpSpread, ByVal oClrA() As Color, ByVal nHedColS As Integer, ByVal nHedRowS As Integer)
        With oXss.ActiveSheet
            .ColumnHeader.DefaultStyle.BackColor = oClrA(1)
            .RowHeader.DefaultStyle.BackColor = oClrA(1)
            .ColumnHeader.DefaultStyle.ForeColor = oClrA(2)
            .RowHeader.DefaultStyle.ForeColor = oClrA(2)
            .SelectionBackColor = oClrA(3)
            .SheetCornerStyle.BackColor = oClrA(4)
            .GridLineColor = oClrA(5)
            .ActiveHeaderBackColor = oClrA(6)
            .GrayAreaBackColor = oClrA(10)
            .ActiveCellColor = oClrA(11)
        End With
        oXss.Invalidate()
    End Sub

    ''' <summary>Alternating row back colours; Nothing, Nothing gives white and a light grey.</summary>
    Public Sub aXss_RowAlternation(ByVal oXss As FpSpread, ByVal oClr1 As Color, ByVal oClr2 As Color)
        With oXss.ActiveSheet
            .AlternatingRows(0).BackColor = If(oClr1.IsEmpty, Color.White, oClr1)
            .AlternatingRows(1).BackColor = If(oClr2.IsEmpty, Color.WhiteSmoke, oClr2)
        End With
        oXss.Invalidate()
    End Sub

    ''' <summary>Locks cells against editing; a colour other than Nothing also paints them.</summary>
    Public Sub aXss_CelLok(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, Optional ByVal oClr As Color = Nothing)
        For Each o In oXss_Targets(oXss, nCol, nRow)
            o.Locked = True
            If Not oClr.IsEmpty Then o.BackColor = oClr
        Next
    End Sub

    ''' <summary>列幅調整: the last visible column takes up any width left over on the right.</summary>
    Public Sub aXss_ColWidAdj(ByVal oXss As FpSpread)
        Dim nLast As Integer = -1
        Dim sSum As Single = 0
        With oXss.ActiveSheet
            If .RowHeader.Visible Then
                For n As Integer = 0 To .RowHeader.ColumnCount - 1
                    sSum += .RowHeader.Columns(n).Width
                Next
            End If
            For nCol As Integer = 0 To .ColumnCount - 1
                If .Columns(nCol).Visible Then
                    sSum += .Columns(nCol).Width
                    nLast = nCol
                End If
            Next
            ' 縦スクロールバーの分を残す
            Dim sRoom As Single = oXss.ClientSize.Width - SystemInformation.VerticalScrollBarWidth - 2 - sSum
            If nLast >= 0 AndAlso sRoom > 0 Then .Columns(nLast).Width += sRoom
        End With
    End Sub

    ''' <summary>Column widths as TAB-separated pixels: nMode 2 copies columns 1..nColCount into qWidths, 1 sets them.</summary>
    Public Sub aXss_ColWidFil(ByVal oXss As FpSpread, ByVal nMode As Integer, ByVal nColCount As Integer, ByRef qWidths As String)
        With oXss.ActiveSheet
            Select Case nMode
                Case 2
                    Dim qBuf As New List(Of String)
                    For nCol As Integer = 1 To Math.Min(nColCount, .ColumnCount)
                        qBuf.Add(CInt(.Columns(nCol - 1).Width).ToString)
                    Next
                    qWidths = String.Join(vbTab, qBuf)
                Case 1
                    If String.IsNullOrEmpty(qWidths) Then Exit Sub
                    Dim qA() As String = qWidths.Split(CChar(vbTab))
                    For nCol As Integer = 1 To Math.Min(Math.Min(nColCount, .ColumnCount), qA.Length)
                        If IsNumeric(qA(nCol - 1)) AndAlso Val(qA(nCol - 1)) > 0 Then .Columns(nCol - 1).Width = CSng(Val(qA(nCol - 1)))
                    Next
            End Select
        End With
    End Sub

    ''' <summary>Column headers numbered 1..ColumnCount.</summary>
    Public Sub aXss_ColHedNum(ByVal oXss As FpSpread)
        With oXss.ActiveSheet
            For nCol As Integer = 1 To .ColumnCount
                .Columns(nCol - 1).Label = nCol.ToString
            Next
        End With
    End Sub

    Public Sub aXss_SetHedCol(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal qText As String)
        With oXss.ActiveSheet
            If nCol >= 1 AndAlso nCol <= .ColumnCount Then .Columns(nCol - 1).Label = qText
        End With
    End Sub

    Public Sub aXss_SetHedRow(ByVal oXss As FpSpread, ByVal nRow As Integer, ByVal qText As String)
        With oXss.ActiveSheet
            If nRow >= 1 AndAlso nRow <= .RowCount Then .Rows(nRow - 1).Label = qText
        End With
    End Sub
#End Region

#Region "セル読込"
    ''' <summary>The cell's text as shown; "" for an empty or missing cell.</summary>
    Public Function qXss_GetTxt(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer) As String
        If Not bXss_In(oXss, nCol, nRow) Then Return ""
        Return If(oXss.ActiveSheet.GetText(nRow - 1, nCol - 1), "")
    End Function

    ''' <summary>A date cell as yyyy/MM/dd; "" when empty.</summary>
    Public Function qXss_GetDte(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer) As String
        If Not bXss_In(oXss, nCol, nRow) Then Return ""
        Dim oVal As Object = oXss.ActiveSheet.GetValue(nRow - 1, nCol - 1)
        If TypeOf oVal Is Date Then Return CDate(oVal).ToString("yyyy\/MM\/dd")
        Dim qTxt As String = qXss_GetTxt(oXss, nCol, nRow).Trim
        Dim dDte As Date
        If qTxt <> "" AndAlso Date.TryParse(qTxt, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dDte) Then
            Return dDte.ToString("yyyy\/MM\/dd")
        End If
        Return qTxt
    End Function

    ''' <summary>A number (or number text) as Integer; empty gives 0.</summary>
    Public Function nXss_GetNum(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer) As Integer
        Return CInt(Math.Round(dXss_GetNum(oXss, nCol, nRow)))
    End Function

    Public Function dXss_GetNum(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer) As Double
        If Not bXss_In(oXss, nCol, nRow) Then Return 0
        Dim oVal As Object = oXss.ActiveSheet.GetValue(nRow - 1, nCol - 1)
        If oVal Is Nothing OrElse TypeOf oVal Is DBNull Then Return 0
        If TypeOf oVal Is Boolean Then Return If(CBool(oVal), 1, 0)
        Dim qTxt As String = oVal.ToString.Replace(",", "").Trim
        Dim dRet As Double
        If Double.TryParse(qTxt, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, dRet) Then Return dRet
        Return 0
    End Function

    ''' <summary>A check box's state; empty gives False.</summary>
    Public Function bXss_GetChk(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer) As Boolean
        If Not bXss_In(oXss, nCol, nRow) Then Return False
        Dim oVal As Object = oXss.ActiveSheet.GetValue(nRow - 1, nCol - 1)
        If oVal Is Nothing OrElse TypeOf oVal Is DBNull Then Return False
        If TypeOf oVal Is Boolean Then Return CBool(oVal)
        Dim qTxt As String = oVal.ToString.Trim
        Return qTxt.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse (IsNumeric(qTxt) AndAlso Val(qTxt) <> 0)
    End Function

    ''' <summary>The 1-based index of the chosen combo item; 0 when nothing is chosen.</summary>
    Public Function nXss_GetCboIdx(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer) As Integer
        If Not bXss_In(oXss, nCol, nRow) Then Return 0
        Dim oTyp = TryCast(oXss.ActiveSheet.GetCellType(nRow - 1, nCol - 1), ComboBoxCellType)
        If oTyp Is Nothing Then Return 0
        Return Array.IndexOf(oTyp.Items, qXss_GetTxt(oXss, nCol, nRow)) + 1
    End Function

    ''' <summary>The rectangle as a clip: TAB between columns, CRLF between rows, no trailing CRLF; index combos give their index.</summary>
    Public Function qXss_GetClp(ByVal oXss As FpSpread, ByVal nCol1 As Integer, ByVal nRow1 As Integer, ByVal nCol2 As Integer, ByVal nRow2 As Integer,
                                ByVal bFlag As Boolean) As String
        Dim oBuf As New System.Text.StringBuilder
        For nRow As Integer = nRow1 To nRow2
            If nRow > nRow1 Then oBuf.Append(vbCrLf)
            For nCol As Integer = nCol1 To nCol2
                If nCol > nCol1 Then oBuf.Append(vbTab)
                oBuf.Append(qXss_ClpTxt(oXss, nCol, nRow))
            Next
        Next
        Return oBuf.ToString
    End Function

    ''' <summary>A cell as a clip carries it: a combo that stores an index or item data gives that value, other cells their text.</summary>
    Private Function qXss_ClpTxt(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer) As String
        If Not bXss_In(oXss, nCol, nRow) Then Return ""
        With oXss.ActiveSheet
            Dim oTyp = TryCast(.GetCellType(nRow - 1, nCol - 1), ComboBoxCellType)
            If oTyp IsNot Nothing AndAlso oTyp.EditorValue <> EditorValue.String Then
                Dim oVal As Object = .GetValue(nRow - 1, nCol - 1)
                Return If(oVal Is Nothing, "", oVal.ToString)
            End If
        End With
        Return qXss_GetTxt(oXss, nCol, nRow)
    End Function

    ''' <summary>Header text: nKind 1 = column header of nIndex, 2 = row header of nIndex.</summary>
    Public Function qXss_GetHedNme(ByVal oXss As FpSpread, ByVal nKind As Integer, ByVal nIndex As Integer) As String
        With oXss.ActiveSheet
            Select Case nKind
                Case 1 : If nIndex >= 1 AndAlso nIndex <= .ColumnCount Then Return .Columns(nIndex - 1).Label
                Case 2 : If nIndex >= 1 AndAlso nIndex <= .RowCount Then Return .Rows(nIndex - 1).Label
            End Select
        End With
        Return ""
    End Function

    ''' <summary>The caption of a button cell.</summary>
    Public Function qXss_BtnCap(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer) As String
        If Not bXss_In(oXss, nCol, nRow) Then Return ""
        Dim oTyp = TryCast(oXss.ActiveSheet.GetCellType(nRow - 1, nCol - 1), ButtonCellType)
        Return If(oTyp Is Nothing, "", oTyp.Text)
    End Function

    ''' <summary>The record id (qIdz) of a list row: nCol 0 = the id column 85, nRow 0 = the active row.</summary>
    Public Function qXss_Idz(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer) As String
        If nCol = 0 Then nCol = 85
        If nRow = 0 Then nRow = oXss.ActiveSheet.ActiveRowIndex + 1
        Return qXss_GetTxt(oXss, nCol, nRow).Trim
    End Function
#End Region

#Region "セル書込"
    Public Sub aXss_SetTxt(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal qText As String)
        If Not bXss_In(oXss, nCol, nRow) Then Exit Sub
        oXss.ActiveSheet.SetText(nRow - 1, nCol - 1, qText)
    End Sub

    Public Sub aXss_SetChk(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal bValue As Boolean)
        If Not bXss_In(oXss, nCol, nRow) Then Exit Sub
        oXss.ActiveSheet.SetValue(nRow - 1, nCol - 1, bValue)
    End Sub

    ''' <summary>Chooses the 1-based combo item nIndex; 0 clears the choice.</summary>
    Public Sub aXss_SetCboIdx(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal nIndex As Integer)
        If Not bXss_In(oXss, nCol, nRow) Then Exit Sub
        With oXss.ActiveSheet
            Dim oTyp = TryCast(.GetCellType(nRow - 1, nCol - 1), ComboBoxCellType)
            If oTyp IsNot Nothing AndAlso nIndex >= 1 AndAlso nIndex <= oTyp.Items.Length Then
                .SetText(nRow - 1, nCol - 1, oTyp.Items(nIndex - 1))
            Else
                .SetValue(nRow - 1, nCol - 1, Nothing)
            End If
        End With
    End Sub

    ''' <summary>Chooses a combo item by its text.</summary>
    Public Sub aXss_SetCboStr(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal qText As String)
        aXss_SetTxt(oXss, nCol, nRow, qText)
    End Sub

    ''' <summary>
    ''' Pastes a clip (TAB / CRLF) into the rectangle, row by row from its top left. Cells of the
    ''' rectangle that a shorter clip does not reach are emptied (the program stores its clips
    ''' trimmed, so a record's empty last rows must not keep the previous record's text); one
    ''' trailing CRLF is not a row.
    ''' </summary>
    Public Sub aXss_SetClp(ByVal oXss As FpSpread, ByVal nCol1 As Integer, ByVal nRow1 As Integer, ByVal nCol2 As Integer, ByVal nRow2 As Integer,
                           ByVal qClip As String, ByVal b7 As Boolean, ByVal b8 As Boolean)
        If qClip Is Nothing Then Exit Sub
        If qClip.EndsWith(vbCrLf) Then qClip = qClip.Substring(0, qClip.Length - 2)
        Dim qRows() As String = qClip.Split({vbCrLf}, StringSplitOptions.None)
        For i As Integer = 0 To Math.Min(nRow2 - nRow1, oXss.ActiveSheet.RowCount - nRow1)
            Dim qCols() As String = If(i < qRows.Length, qRows(i).Split(CChar(vbTab)), New String() {})
            For j As Integer = 0 To Math.Min(nCol2 - nCol1, oXss.ActiveSheet.ColumnCount - nCol1)
                aXss_SetTxt(oXss, nCol1 + j, nRow1 + i, If(j < qCols.Length, qCols(j), ""))
            Next
        Next
    End Sub

    ''' <summary>The same paste as aXss_SetClp (used where a whole column is loaded at once).</summary>
    Public Sub aXss_SetClpFst(ByVal oXss As FpSpread, ByVal nCol1 As Integer, ByVal nRow1 As Integer, ByVal nCol2 As Integer, ByVal nRow2 As Integer,
                              ByVal qClip As String, ByVal b7 As Boolean, ByVal b8 As Boolean)
        aXss_SetClp(oXss, nCol1, nRow1, nCol2, nRow2, qClip, b7, b8)
    End Sub

    ''' <summary>Shows an image file in an image cell (nStyle 2 = fit, keeping the aspect); the file is not kept open.</summary>
    Public Sub aXss_SetImgFil(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal qFile As String, ByVal nStyle As Integer)
        If Not bXss_In(oXss, nCol, nRow) Then Exit Sub
        Dim oImg As Image = Nothing
        Try
            Using oStm As New IO.FileStream(qFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite Or IO.FileShare.Delete)
                Using oTmp As Image = Image.FromStream(oStm)
                    oImg = New Bitmap(oTmp)
                End Using
            End Using
        Catch ex As Exception
            oImg = Nothing
        End Try
        With oXss.ActiveSheet
            Dim oTyp = TryCast(.GetCellType(nRow - 1, nCol - 1), ImageCellType)
            If oTyp Is Nothing Then
                oTyp = New ImageCellType
                .Cells(nRow - 1, nCol - 1).CellType = oTyp
            End If
            oTyp.Style = If(nStyle = 2, FarPoint.Win.RenderStyle.StretchAndScale, FarPoint.Win.RenderStyle.Normal)
            .SetValue(nRow - 1, nCol - 1, oImg)
        End With
    End Sub

    ''' <summary>Clears the values in the rectangle.</summary>
    Public Sub aXss_Cls(ByVal oXss As FpSpread, ByVal nCol1 As Integer, ByVal nRow1 As Integer, ByVal nCol2 As Integer, ByVal nRow2 As Integer, ByVal bFlag As Boolean)
        With oXss.ActiveSheet
            If nCol1 < 1 OrElse nRow1 < 1 Then Exit Sub
            .ClearRange(nRow1 - 1, nCol1 - 1, nRow2 - nRow1 + 1, nCol2 - nCol1 + 1, True)
        End With
    End Sub
#End Region

#Region "移動・編集"
    ''' <summary>セル移動: active cell, optional row selection, scrolled into view (bBottom: at the bottom).</summary>
    Public Sub aXss_CelMve(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer, ByVal bFocus As Boolean, ByVal bSelect As Boolean, ByVal bBottom As Boolean)
        With oXss.ActiveSheet
            If .RowCount = 0 OrElse .ColumnCount = 0 Then Exit Sub
            nCol = Math.Max(1, Math.Min(nCol, .ColumnCount))
            nRow = Math.Max(1, Math.Min(nRow, .RowCount))
            .SetActiveCell(nRow - 1, nCol - 1)
            If bSelect Then
                .ClearSelection()
                .AddSelection(nRow - 1, -1, 1, -1)
            End If
            .ShowRow(0, nRow - 1, If(bBottom, VerticalPosition.Bottom, VerticalPosition.Nearest))
            .ShowColumn(0, nCol - 1, HorizontalPosition.Nearest)
        End With
        If bFocus Then oXss.Focus()
    End Sub

    ''' <summary>現在セル取得 (1-based).</summary>
    Public Sub aXss_CelNow(ByVal oXss As FpSpread, ByRef nRetCol As Integer, ByRef nRetRow As Integer)
        nRetCol = oXss.ActiveSheet.ActiveColumnIndex + 1
        nRetRow = oXss.ActiveSheet.ActiveRowIndex + 1
    End Sub

    ''' <summary>Selects the row of a list grid at the cell, scrolls to it and focuses the grid.</summary>
    Public Sub aXss_SelFoc(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal nRow As Integer)
        aXss_CelMve(oXss, nCol, nRow, True, True, False)
    End Sub

    ''' <summary>Row commands: "del" removes nCount rows at nRow, "ins" inserts before nRow, "add" appends.</summary>
    Public Sub aXss_RowEdt(ByVal oXss As FpSpread, ByVal qOp As String, ByVal nRow As Integer, ByVal nCount As Integer, ByVal oExtra As Object)
        With oXss.ActiveSheet
            Select Case qOp
                Case "del"
                    If nRow >= 1 AndAlso nRow <= .RowCount Then .RemoveRows(nRow - 1, nCount)
                Case "ins"
                    .AddRows(Math.Max(0, Math.Min(nRow - 1, .RowCount)), nCount)
                Case "add"
                    .AddRows(.RowCount, nCount)
            End Select
        End With
    End Sub

    ''' <summary>Sorts the rows on a 1-based column.</summary>
    Public Sub aXss_Srt(ByVal oXss As FpSpread, ByVal nCol As Integer, ByVal bAscending As Boolean)
        With oXss.ActiveSheet
            If nCol >= 1 AndAlso nCol <= .ColumnCount Then .SortRows(nCol - 1, bAscending, True)
        End With
    End Sub

    ''' <summary>
    ''' After DEL, paste or cut: a cleared check box becomes False again, and a pasted text that is
    ''' no item of its combo is dropped.
    ''' </summary>
    Public Sub aXss_DelCpyPst(ByVal oXss As FpSpread)
        If b1DelCpyPst Then Exit Sub
        b1DelCpyPst = True
        Try
            With oXss.ActiveSheet
                For nRow As Integer = 0 To .RowCount - 1
                    For nCol As Integer = 0 To .ColumnCount - 1
                        Dim oTyp As ICellType = .GetCellType(nRow, nCol)
                        Dim oVal As Object = .GetValue(nRow, nCol)
                        If TypeOf oTyp Is CheckBoxCellType Then
                            If Not TypeOf oVal Is Boolean Then .SetValue(nRow, nCol, bXss_GetChk(oXss, nCol + 1, nRow + 1))
                        ElseIf TypeOf oTyp Is ComboBoxCellType Then
                            With CType(oTyp, ComboBoxCellType)
                                If oVal IsNot Nothing AndAlso Not .Editable AndAlso .Items.Length > 0 AndAlso
                                        nXss_GetCboIdx(oXss, nCol + 1, nRow + 1) = 0 Then oXss.ActiveSheet.SetValue(nRow, nCol, Nothing)
                            End With
                        End If
                    Next
                Next
            End With
        Finally
            b1DelCpyPst = False
        End Try
    End Sub

    ''' <summary>
    ''' 編集中のキー処理 (and, for the record and history grids, their own keys): in those grids (基本入力, 履歴入力) Tab and Enter go on to
    ''' the next cell only where the settings say so (基本入力／履歴入力での移動), else Enter just stores
    ''' the edit and Tab goes on to the next control; Left/Right at the ends of the text move to the neighbouring cell, and a function
    ''' key first stores the edit so the form's command sees the typed value.
    ''' </summary>
    Public Sub aXss_EdtKeyDwn(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim oEdt = TryCast(sender, Control)
        If oEdt Is Nothing Then Exit Sub
        Dim oXss = If(TryCast(oEdt, FpSpread), TryCast(oEdt.Parent, FpSpread))
        If oXss Is Nothing Then Exit Sub
        Dim oTxt = TryCast(oEdt, TextBox)
        Dim bEntry As Boolean = (oXss Is FormLauncher.EntryWindow.MainSpread OrElse oXss Is FormLauncher.HistoryWindow.XssAah1)
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Enter
                If Not bEntry Then Exit Sub
                If If(e.KeyCode = Keys.Tab, AccessRowExporter.Ini.bChkMovTab, AccessRowExporter.Ini.MoveEntryEnabled) Then Exit Sub
                e.Handled = True
                e.SuppressKeyPress = True
                oXss.StopCellEditing()
                ' Tab then moves on to the next control, as in a form
                If e.KeyCode = Keys.Tab AndAlso oXss.Parent IsNot Nothing Then oXss.Parent.SelectNextControl(oXss, Not e.Shift, True, True, True)
            Case Keys.Left, Keys.Right
                If oTxt Is Nothing OrElse e.Shift Then Exit Sub
                Dim bAtEnd As Boolean = If(e.KeyCode = Keys.Left, oTxt.SelectionStart = 0, oTxt.SelectionStart >= oTxt.TextLength) AndAlso oTxt.SelectionLength = 0
                If Not bAtEnd Then Exit Sub
                e.Handled = True
                e.SuppressKeyPress = True
                Dim nCol As Integer = 0
                Dim nRow As Integer = 0
                oXss.StopCellEditing()
                Call aXss_CelNow(oXss, nCol, nRow)
                Call aXss_CelMve(oXss, nCol + If(e.KeyCode = Keys.Left, -1, 1), nRow, True, False, False)
            Case Keys.F1 To Keys.F12
                If e.KeyCode <> Keys.F2 AndAlso e.KeyCode <> Keys.F4 Then oXss.StopCellEditing()
        End Select
    End Sub
#End Region

#Region "印刷書式"
    ''' <summary>
    ''' Finds the print-profile row whose row label is qName and fills oRetPrf from its columns
    ''' (1 value, 4-7 left/top/right/bottom, 8 line width, 9 colour, 10 font, 11 size, 12-14 bold/underline/italic).
    ''' </summary>
    Public Function bXss_PrfGet(ByVal oXss As FpSpread, ByVal qName As String, ByRef oRetPrf As PrfStr) As Boolean
        Dim oNumOf = Function(nCol As Integer, nRow As Integer) CSng(Val(qXss_GetTxt(oXss, nCol, nRow).Replace(",", "")))
        With oXss.ActiveSheet
            For nRow As Integer = 1 To .RowCount
                If .Rows(nRow - 1).Label = qName Then
                    oRetPrf.qDat = qXss_GetTxt(oXss, 1, nRow)
                    oRetPrf.sCoL = oNumOf(4, nRow)
                    oRetPrf.sCoT = oNumOf(5, nRow)
                    oRetPrf.sCoR = oNumOf(6, nRow)
                    oRetPrf.sCoB = oNumOf(7, nRow)
                    oRetPrf.sSiz = oNumOf(8, nRow)
                    oRetPrf.qClr = qXss_GetTxt(oXss, 9, nRow)
                    oRetPrf.qFntNme = qXss_GetTxt(oXss, 10, nRow)
                    oRetPrf.sFntSiz = oNumOf(11, nRow)
                    oRetPrf.bFntB = bXss_GetChk(oXss, 12, nRow)
                    oRetPrf.bFntU = bXss_GetChk(oXss, 13, nRow)
                    oRetPrf.bFntI = bXss_GetChk(oXss, 14, nRow)
                    Return True
                End If
            Next
        End With
        Return False
    End Function
#End Region

End Module
