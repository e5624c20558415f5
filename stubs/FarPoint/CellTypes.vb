' Stand-in for the FarPoint Spread library and the GrapeCity InputMan cell type (see README.md):
' the cell types, which turn values into text, parse text back, draw cells and give editors.
Imports FarPoint.Win.Spread

Namespace FarPoint.Win

    Public Enum ButtonAlign
        Left
        Right
    End Enum

    Public Enum ButtonTextAlign
        TextBottomPictureTop
        TextTopPictureBottom
        TextLeftPictureRight
        TextRightPictureLeft
    End Enum

    Public Enum RenderStyle
        Normal
        Stretch
        Tile
        StretchAndScale
    End Enum

    Public Enum HorizontalAlignment
        Left
        Center
        Right
    End Enum

    Public Enum VerticalAlignment
        Top
        Center
        Bottom
    End Enum

    ''' <summary>An image with how to draw it.</summary>
    Public Class Picture
        Public ReadOnly Property Image As Image
        Public ReadOnly Property Style As RenderStyle
        ''' <summary>
        ''' Only the image and the render style are kept; this stub ignores the transparency color,
        ''' the tolerance and both alignments, whereas FarPoint's Picture keeps them for drawing.
        ''' </summary>
        Public Sub New(oImage As Image, eStyle As RenderStyle, oTransparency As Color, nTolerance As Integer,
                       eHorz As HorizontalAlignment, eVert As VerticalAlignment)
            Image = oImage : Style = eStyle
        End Sub
    End Class

End Namespace

Namespace FarPoint.Win.SuperEdit
    Public Enum AcceptsArrowKeys
        None
        No
        AllArrows
    End Enum
End Namespace

Namespace FarPoint.Win.Spread.CellType

    Public Enum EditorValue
        [String]
        Index
        ItemData
    End Enum

    ''' <summary>What the sheet and the grid ask of a cell type.</summary>
    Public Interface ICellType
        Function Format(oValue As Object) As String
        Function Parse(qText As String) As Object
    End Interface

    Public MustInherit Class BaseCellType
        Implements ICellType

        Public Overridable Function Format(oValue As Object) As String Implements ICellType.Format
            If oValue Is Nothing OrElse TypeOf oValue Is DBNull Then Return ""
            Return oValue.ToString
        End Function

        Public Overridable Function Parse(qText As String) As Object Implements ICellType.Parse
            Return qText
        End Function

        ''' <summary>False for cells that act on a click instead of an editor (button, check box, image).</summary>
        Friend Overridable ReadOnly Property HasEditor As Boolean
            Get
                Return True
            End Get
        End Property

        Friend Overridable ReadOnly Property NaturalAlign As CellHorizontalAlignment
            Get
                Return CellHorizontalAlignment.Left
            End Get
        End Property

        Friend Overridable Sub Paint(g As Graphics, r As Rectangle, oValue As Object, oFont As Font, oFore As Color,
                                     eH As CellHorizontalAlignment, eV As CellVerticalAlignment)
            DrawText(g, r, Format(oValue), oFont, oFore, If(eH = CellHorizontalAlignment.General, NaturalAlign, eH), eV, False)
        End Sub

        Friend Shared Sub DrawText(g As Graphics, r As Rectangle, qText As String, oFont As Font, oFore As Color,
                                   eH As CellHorizontalAlignment, eV As CellVerticalAlignment, bWrap As Boolean)
            Dim f As TextFormatFlags = TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis
            Select Case eH
                Case CellHorizontalAlignment.Center : f = f Or TextFormatFlags.HorizontalCenter
                Case CellHorizontalAlignment.Right : f = f Or TextFormatFlags.Right
            End Select
            Select Case eV
                Case CellVerticalAlignment.Top : f = f Or TextFormatFlags.Top
                Case CellVerticalAlignment.Bottom : f = f Or TextFormatFlags.Bottom
                Case Else : f = f Or TextFormatFlags.VerticalCenter
            End Select
            If bWrap OrElse qText.Contains(vbLf) Then f = f Or TextFormatFlags.WordBreak Else f = f Or TextFormatFlags.SingleLine
            r.Inflate(-2, 0)
            TextRenderer.DrawText(g, qText, oFont, r, oFore, f)
        End Sub

        ''' <summary>The in-place editor, holding the cell's value.</summary>
        Friend Overridable Function CreateEditor(oValue As Object, oFont As Font) As Control
            Dim t As New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxEditingControl
            t.Font = oFont
            t.Text = Format(oValue)
            Return t
        End Function

        Friend Overridable Function ValueFromEditor(oEditor As Control) As Object
            Return Parse(oEditor.Text)
        End Function
    End Class

    ''' <summary>Shows whatever value the cell holds; edits it as text.</summary>
    Public Class GeneralCellType
        Inherits BaseCellType
        Friend Shared ReadOnly [Shared] As New GeneralCellType
        Friend Overrides ReadOnly Property NaturalAlign As CellHorizontalAlignment
            Get
                Return CellHorizontalAlignment.Left
            End Get
        End Property
        Public Overrides Function Parse(qText As String) As Object
            If qText = "" Then Return Nothing
            Return qText
        End Function
    End Class

    Public Class TextCellType
        Inherits BaseCellType
        Public Property Multiline As Boolean
        Public Property MaxLength As Integer = 32767
        Public Property PasswordChar As Char = ChrW(0)
        Public Property [ReadOnly] As Boolean

        Public Overrides Function Format(oValue As Object) As String
            Dim q = MyBase.Format(oValue)
            If PasswordChar <> ChrW(0) Then Return New String(PasswordChar, q.Length)
            Return q
        End Function

        Friend Overrides Sub Paint(g As Graphics, r As Rectangle, oValue As Object, oFont As Font, oFore As Color,
                                   eH As CellHorizontalAlignment, eV As CellVerticalAlignment)
            DrawText(g, r, Format(oValue), oFont, oFore, If(eH = CellHorizontalAlignment.General, CellHorizontalAlignment.Left, eH), eV, Multiline)
        End Sub

        Friend Overrides Function CreateEditor(oValue As Object, oFont As Font) As Control
            Dim t As TextBox = MyBase.CreateEditor(Nothing, oFont)
            t.Multiline = Multiline
            t.MaxLength = If(MaxLength > 0, MaxLength, 32767)
            t.PasswordChar = PasswordChar
            t.ReadOnly = [ReadOnly]
            t.Text = MyBase.Format(oValue)
            Return t
        End Function
    End Class

    Public Class NumberCellType
        Inherits BaseCellType
        Public Property DecimalPlaces As Integer = 2
        Public Property ShowSeparator As Boolean
        Public Property FixedPoint As Boolean = True
        Public Property MinimumValue As Double = -99999999999999.0
        Public Property MaximumValue As Double = 99999999999999.0
        ''' <summary>
        ''' Nothing in this stub reads SpinButton, so no spin buttons ever appear, unlike FarPoint's
        ''' number cell, which shows them when this is set.
        ''' </summary>
        Public Property SpinButton As Boolean

        Friend Overrides ReadOnly Property NaturalAlign As CellHorizontalAlignment
            Get
                Return CellHorizontalAlignment.Right
            End Get
        End Property

        Public Overrides Function Format(oValue As Object) As String
            If oValue Is Nothing OrElse TypeOf oValue Is DBNull Then Return ""
            Dim d As Double
            If Not Double.TryParse(oValue.ToString, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, d) Then Return oValue.ToString
            Dim q = If(ShowSeparator, "#,##0", "0")
            If DecimalPlaces > 0 Then q &= "." & New String(If(FixedPoint, "0"c, "#"c), DecimalPlaces)
            Return d.ToString(q, Globalization.CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function Parse(qText As String) As Object
            Dim q = If(qText, "").Replace(",", "").Trim
            If q = "" Then Return Nothing
            Dim d As Double
            If Not Double.TryParse(q, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, d) Then Return Nothing
            d = Math.Round(Math.Max(MinimumValue, Math.Min(MaximumValue, d)), Math.Min(15, Math.Max(0, DecimalPlaces)))
            Return d
        End Function

        Friend Overrides Function CreateEditor(oValue As Object, oFont As Font) As Control
            Dim t As Control = MyBase.CreateEditor(Nothing, oFont)
            Dim v = Parse(Format(oValue))
            t.Text = If(v Is Nothing, "", CDbl(v).ToString(Globalization.CultureInfo.InvariantCulture))
            CType(t, TextBox).TextAlign = Windows.Forms.HorizontalAlignment.Right
            Return t
        End Function
    End Class

    ''' <summary>A date shown and typed in one format (yyyy/MM/dd unless set).</summary>
    Public Class DateTimeCellType
        Inherits BaseCellType
        Public Property UserDefinedFormat As String = "yyyy/MM/dd"

        Public Overrides Function Format(oValue As Object) As String
            If TypeOf oValue Is Date Then Return CDate(oValue).ToString(UserDefinedFormat, Globalization.CultureInfo.InvariantCulture)
            Return MyBase.Format(oValue)
        End Function

        Public Overrides Function Parse(qText As String) As Object
            Dim d As Date
            If If(qText, "").Trim = "" Then Return Nothing
            If Date.TryParseExact(qText.Trim, UserDefinedFormat, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) _
                OrElse Date.TryParse(qText.Trim, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function
    End Class

    Public Class CheckBoxCellType
        Inherits BaseCellType
        Public Property Caption As String = ""

        Friend Overrides ReadOnly Property HasEditor As Boolean
            Get
                Return False
            End Get
        End Property

        Friend Shared Function IsChecked(oValue As Object) As Boolean
            If oValue Is Nothing OrElse TypeOf oValue Is DBNull Then Return False
            If TypeOf oValue Is Boolean Then Return CBool(oValue)
            Dim q = oValue.ToString.Trim
            Return q.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse (IsNumeric(q) AndAlso Val(q) <> 0)
        End Function

        Public Overrides Function Format(oValue As Object) As String
            If oValue Is Nothing OrElse TypeOf oValue Is DBNull Then Return ""
            Return IsChecked(oValue).ToString
        End Function

        Public Overrides Function Parse(qText As String) As Object
            If If(qText, "").Trim = "" Then Return Nothing
            Return IsChecked(qText)
        End Function

        Friend Overrides Sub Paint(g As Graphics, r As Rectangle, oValue As Object, oFont As Font, oFore As Color,
                                   eH As CellHorizontalAlignment, eV As CellVerticalAlignment)
            Dim nBox As Integer = Math.Min(13, r.Height - 2)
            Dim w As Integer = nBox + If(Caption = "", 0, TextRenderer.MeasureText(Caption, oFont).Width + 2)
            Dim x As Integer
            Select Case eH
                Case CellHorizontalAlignment.Left : x = r.X + 2
                Case CellHorizontalAlignment.Right : x = r.Right - w - 2
                Case Else : x = r.X + (r.Width - w) \ 2
            End Select
            ControlPaint.DrawCheckBox(g, x, r.Y + (r.Height - nBox) \ 2, nBox, nBox,
                                      If(IsChecked(oValue), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
            If Caption <> "" Then DrawText(g, New Rectangle(x + nBox, r.Y, r.Right - x - nBox, r.Height), Caption, oFont, oFore, CellHorizontalAlignment.Left, eV, False)
        End Sub
    End Class

    Public Class ComboBoxCellType
        Inherits BaseCellType
        Public Property Items As String() = {}
        Public Property ItemData As String() = {}
        Public Property EditorValue As EditorValue = EditorValue.String
        Public Property Editable As Boolean
        Public Property MaxDrop As Integer = 8
        Public Property ButtonAlign As ButtonAlign = ButtonAlign.Right
        Public Property AcceptsArrowKeys As SuperEdit.AcceptsArrowKeys
        Public Property AllowEditorVerticalAlign As Boolean

        ''' <summary>The item index that a stored value stands for; -1 if none.</summary>
        Friend Function IndexOf(oValue As Object) As Integer
            If oValue Is Nothing OrElse TypeOf oValue Is DBNull Then Return -1
            Select Case EditorValue
                Case EditorValue.Index
                    If Not IsNumeric(oValue) Then Return Array.IndexOf(Items, oValue.ToString)
                    Dim n = CInt(oValue)
                    Return If(n >= 0 AndAlso n < Items.Length, n, -1)
                Case EditorValue.ItemData
                    ' An item with no item data stands for its own text.
                    Dim nDat = Array.IndexOf(If(ItemData, {}), oValue.ToString)
                    Return If(nDat >= 0, nDat, Array.IndexOf(Items, oValue.ToString))
                Case Else
                    Return Array.IndexOf(Items, oValue.ToString)
            End Select
        End Function

        Friend Function ValueOf(nIndex As Integer, qText As String) As Object
            If nIndex < 0 Then Return If(EditorValue = EditorValue.String AndAlso qText <> "", qText, Nothing)
            Select Case EditorValue
                Case EditorValue.Index : Return nIndex
                Case EditorValue.ItemData : Return If(ItemData IsNot Nothing AndAlso nIndex < ItemData.Length, ItemData(nIndex), Items(nIndex))
                Case Else : Return Items(nIndex)
            End Select
        End Function

        Public Overrides Function Format(oValue As Object) As String
            Dim n = IndexOf(oValue)
            If n >= 0 Then Return Items(n)
            If EditorValue = EditorValue.String Then Return MyBase.Format(oValue)
            Return ""
        End Function

        ''' <summary>An item's text, or (Index / ItemData) the stored value written out, as clips carry it.</summary>
        Public Overrides Function Parse(qText As String) As Object
            Dim n = Array.IndexOf(Items, qText)
            If n < 0 AndAlso EditorValue = EditorValue.Index AndAlso Integer.TryParse(qText, n) AndAlso (n < 0 OrElse n >= Items.Length) Then n = -1
            If n < 0 AndAlso EditorValue = EditorValue.ItemData Then n = Array.IndexOf(If(ItemData, {}), qText)
            Return ValueOf(n, qText)
        End Function

        Friend Overrides Sub Paint(g As Graphics, r As Rectangle, oValue As Object, oFont As Font, oFore As Color,
                                   eH As CellHorizontalAlignment, eV As CellVerticalAlignment)
            Dim b As Integer = Math.Min(16, r.Width \ 3)
            Dim rb As New Rectangle(If(ButtonAlign = ButtonAlign.Left, r.X, r.Right - b), r.Y, b, r.Height)
            ControlPaint.DrawComboButton(g, rb, ButtonState.Flat)
            Dim rt As New Rectangle(If(ButtonAlign = ButtonAlign.Left, r.X + b, r.X), r.Y, r.Width - b, r.Height)
            MyBase.Paint(g, rt, oValue, oFont, oFore, eH, eV)
        End Sub

        Friend Overrides Function CreateEditor(oValue As Object, oFont As Font) As Control
            Dim c As New SpreadComboEditor With {.Font = oFont, .MaxDropDownItems = Math.Max(1, MaxDrop),
                .DropDownStyle = If(Editable, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)}
            c.Items.AddRange(Items)
            Dim n = IndexOf(oValue)
            If n >= 0 Then c.SelectedIndex = n Else If Editable Then c.Text = MyBase.Format(oValue)
            Return c
        End Function

        Friend Overrides Function ValueFromEditor(oEditor As Control) As Object
            Dim c As ComboBox = oEditor
            Return ValueOf(If(c.SelectedIndex >= 0, c.SelectedIndex, Array.IndexOf(Items, c.Text)), c.Text)
        End Function
    End Class

    Public Class ButtonCellType
        Inherits BaseCellType
        Public Property Text As String = ""
        ''' <summary>
        ''' Paint in this stub never reads TextAlign or ButtonColor2: it always draws a plain system
        ''' button with the picture at the left and the text centred, whereas FarPoint's button cell
        ''' places text and picture by TextAlign and uses ButtonColor2 in the button's colors.
        ''' </summary>
        Public Property TextAlign As ButtonTextAlign
        Public Property Picture As Image
        Public Property ButtonColor2 As Color

        Friend Overrides ReadOnly Property HasEditor As Boolean
            Get
                Return False
            End Get
        End Property

        Friend Overrides Sub Paint(g As Graphics, r As Rectangle, oValue As Object, oFont As Font, oFore As Color,
                                   eH As CellHorizontalAlignment, eV As CellVerticalAlignment)
            Dim rb = r
            rb.Inflate(-1, -1)
            ControlPaint.DrawButton(g, rb, ButtonState.Normal)
            Dim rt = rb
            If Picture IsNot Nothing Then
                Dim n = Math.Min(rb.Height - 4, Picture.Height)
                g.DrawImage(Picture, rb.X + 3, rb.Y + (rb.Height - n) \ 2, n, n)
                rt = New Rectangle(rb.X + n + 4, rb.Y, rb.Width - n - 4, rb.Height)
            End If
            DrawText(g, rt, Text, oFont, SystemColors.ControlText, CellHorizontalAlignment.Center, CellVerticalAlignment.Center, True)
        End Sub
    End Class

    Public Class ImageCellType
        Inherits BaseCellType
        Public Property Style As RenderStyle
        ''' <summary>
        ''' Stored only: Paint in this stub draws the image without making any color transparent,
        ''' unlike FarPoint's image cell, which uses these two settings when drawing.
        ''' </summary>
        Public Property TransparencyColor As Color
        Public Property TransparencyTolerance As Integer

        Friend Overrides ReadOnly Property HasEditor As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Function Format(oValue As Object) As String
            If TypeOf oValue Is Image Then Return ""
            Return MyBase.Format(oValue)
        End Function

        Friend Overrides Sub Paint(g As Graphics, r As Rectangle, oValue As Object, oFont As Font, oFore As Color,
                                   eH As CellHorizontalAlignment, eV As CellVerticalAlignment)
            Dim img = TryCast(oValue, Image)
            If img Is Nothing Then Return
            Select Case Style
                Case RenderStyle.Stretch
                    g.DrawImage(img, r)
                Case RenderStyle.StretchAndScale
                    Dim k = Math.Min(r.Width / img.Width, r.Height / img.Height)
                    Dim w = CInt(img.Width * k), h = CInt(img.Height * k)
                    g.DrawImage(img, r.X + (r.Width - w) \ 2, r.Y + (r.Height - h) \ 2, w, h)
                Case RenderStyle.Tile
                    Using b As New TextureBrush(img)
                        g.FillRectangle(b, r)
                    End Using
                Case Else
                    Dim s = g.Save()
                    g.SetClip(r)
                    Dim x = If(eH = CellHorizontalAlignment.Center, r.X + (r.Width - img.Width) \ 2, r.X)
                    Dim y = If(eV = CellVerticalAlignment.Center, r.Y + (r.Height - img.Height) \ 2, r.Y)
                    g.DrawImage(img, x, y, img.Width, img.Height)
                    g.Restore(s)
            End Select
        End Sub
    End Class

End Namespace

Namespace GrapeCity.Win.Spread.InputMan.CellType

    Public Class ShortcutDictionaryEntry
        Public ReadOnly Property Key As Keys
        Public ReadOnly Property Value As String
        Public Sub New(eKey As Keys, qAction As String)
            Key = eKey : Value = qAction
        End Sub
    End Class

    ''' <summary>The text box that edits a cell in place (and the InputMan cell's editor).</summary>
    Public Class GcTextBoxEditingControl
        Inherits TextBox
        Friend oShortcuts As New List(Of ShortcutDictionaryEntry)
        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Enter, Keys.Tab, Keys.Escape, Keys.Up, Keys.Down, Keys.Left, Keys.Right
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            For Each s In oShortcuts
                ' This stub acts only on the ShortcutClear action; a key mapped to any other
                ' action name falls through as an ordinary key, whereas InputMan's shortcut keys
                ' carry a wider set of actions.
                If s.Key = e.KeyData AndAlso s.Value = "ShortcutClear" Then
                    Clear() : e.Handled = True : Return
                End If
            Next
            MyBase.OnKeyDown(e)
            If Not e.Handled AndAlso TypeOf Parent Is FarPoint.Win.Spread.FpSpread Then CType(Parent, FarPoint.Win.Spread.FpSpread).EditorKey(e)
        End Sub
    End Class

    ''' <summary>An InputMan text cell: a text cell with shortcut keys (F2 = clear).</summary>
    Public Class GcTextBoxCellType
        Inherits FarPoint.Win.Spread.CellType.TextCellType
        Public Property ClearCollection As Boolean
        ''' <summary>
        ''' Never drawn in this stub, unlike InputMan's text cell, which paints its background image
        ''' behind the text.
        ''' </summary>
        Public Property BackgroundImage As FarPoint.Win.Picture
        Public ReadOnly Property ShortcutKeys As New List(Of ShortcutDictionaryEntry)
        Friend Overrides Function CreateEditor(oValue As Object, oFont As Font) As Control
            Dim t As GcTextBoxEditingControl = MyBase.CreateEditor(oValue, oFont)
            t.oShortcuts.AddRange(ShortcutKeys)
            Return t
        End Function
    End Class

End Namespace
