<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PersonInfoForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim ImageCellType1 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PersonInfoForm))
        Dim ButtonCellType2 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType3 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ButtonCellType4 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType5 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType6 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType7 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType8 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType9 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType10 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ButtonCellType11 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType12 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType13 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType14 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType15 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType16 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType17 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType3 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType4 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType5 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType6 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType7 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType8 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType9 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType10 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType11 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType12 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ButtonCellType18 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType19 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType20 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Me.HiddenPanel = New System.Windows.Forms.Panel()
        Me.TxtObo2 = New System.Windows.Forms.TextBox()
        Me.TxtObo1 = New System.Windows.Forms.TextBox()
        Me.TxtMyn1 = New System.Windows.Forms.TextBox()
        Me.ExtCheckBox = New System.Windows.Forms.TextBox()
        Me.ExtNumberBox = New System.Windows.Forms.TextBox()
        Me.ExtDateBox = New System.Windows.Forms.TextBox()
        Me.ExtTextBox = New System.Windows.Forms.TextBox()
        Me.XpdRowS = New System.Windows.Forms.TextBox()
        Me.LeftPanel = New System.Windows.Forms.Panel()
        Me.ActionSpread = New FarPoint.Win.Spread.FpSpread()
        Me.XssAab2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.MainSpread = New FarPoint.Win.Spread.FpSpread()
        Me.XssAab1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ClearPanel = New System.Windows.Forms.Panel()
        Me.TxtZ012 = New System.Windows.Forms.TextBox()
        Me.TxtZ011 = New System.Windows.Forms.TextBox()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.HiddenPanel.SuspendLayout()
        Me.LeftPanel.SuspendLayout()
        CType(Me.ActionSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssAab2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssAab1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClearPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'HiddenPanel
        '
        Me.HiddenPanel.BackColor = System.Drawing.Color.Gray
        Me.HiddenPanel.Controls.Add(Me.TxtObo2)
        Me.HiddenPanel.Controls.Add(Me.TxtObo1)
        Me.HiddenPanel.Controls.Add(Me.TxtMyn1)
        Me.HiddenPanel.Controls.Add(Me.ExtCheckBox)
        Me.HiddenPanel.Controls.Add(Me.ExtNumberBox)
        Me.HiddenPanel.Controls.Add(Me.ExtDateBox)
        Me.HiddenPanel.Controls.Add(Me.ExtTextBox)
        Me.HiddenPanel.Controls.Add(Me.XpdRowS)
        Me.HiddenPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.HiddenPanel.Location = New System.Drawing.Point(1055, 0)
        Me.HiddenPanel.Name = "HiddenPanel"
        Me.HiddenPanel.Size = New System.Drawing.Size(98, 735)
        Me.HiddenPanel.TabIndex = 163
        Me.HiddenPanel.Visible = False
        '
        'TxtObo2
        '
        Me.TxtObo2.Location = New System.Drawing.Point(6, 73)
        Me.TxtObo2.Name = "TxtObo2"
        Me.TxtObo2.Size = New System.Drawing.Size(80, 20)
        Me.TxtObo2.TabIndex = 7
        Me.TxtObo2.Tag = "＜覚書2＞"
        '
        'TxtObo1
        '
        Me.TxtObo1.Location = New System.Drawing.Point(6, 47)
        Me.TxtObo1.Name = "TxtObo1"
        Me.TxtObo1.Size = New System.Drawing.Size(80, 20)
        Me.TxtObo1.TabIndex = 6
        Me.TxtObo1.Tag = "＜覚書1＞"
        '
        'TxtMyn1
        '
        Me.TxtMyn1.Location = New System.Drawing.Point(6, 12)
        Me.TxtMyn1.Name = "TxtMyn1"
        Me.TxtMyn1.Size = New System.Drawing.Size(80, 20)
        Me.TxtMyn1.TabIndex = 5
        Me.TxtMyn1.Tag = "＜マイナンバー＞"
        '
        'ExtCheckBox
        '
        Me.ExtCheckBox.Location = New System.Drawing.Point(6, 215)
        Me.ExtCheckBox.Name = "ExtCheckBox"
        Me.ExtCheckBox.Size = New System.Drawing.Size(80, 20)
        Me.ExtCheckBox.TabIndex = 4
        Me.ExtCheckBox.Tag = "＜拡張チェック＞"
        '
        'ExtNumberBox
        '
        Me.ExtNumberBox.Location = New System.Drawing.Point(6, 189)
        Me.ExtNumberBox.Name = "ExtNumberBox"
        Me.ExtNumberBox.Size = New System.Drawing.Size(80, 20)
        Me.ExtNumberBox.TabIndex = 3
        Me.ExtNumberBox.Tag = "＜拡張数値＞"
        '
        'ExtDateBox
        '
        Me.ExtDateBox.Location = New System.Drawing.Point(6, 163)
        Me.ExtDateBox.Name = "ExtDateBox"
        Me.ExtDateBox.Size = New System.Drawing.Size(80, 20)
        Me.ExtDateBox.TabIndex = 2
        Me.ExtDateBox.Tag = "＜拡張日付＞"
        '
        'ExtTextBox
        '
        Me.ExtTextBox.Location = New System.Drawing.Point(6, 137)
        Me.ExtTextBox.Name = "ExtTextBox"
        Me.ExtTextBox.Size = New System.Drawing.Size(80, 20)
        Me.ExtTextBox.TabIndex = 1
        Me.ExtTextBox.Tag = "＜拡張文字＞"
        '
        'XpdRowS
        '
        Me.XpdRowS.Location = New System.Drawing.Point(6, 111)
        Me.XpdRowS.Name = "XpdRowS"
        Me.XpdRowS.Size = New System.Drawing.Size(80, 20)
        Me.XpdRowS.TabIndex = 0
        Me.XpdRowS.Tag = "＜拡張行数＞"
        '
        'LeftPanel
        '
        Me.LeftPanel.Controls.Add(Me.ActionSpread)
        Me.LeftPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftPanel.Name = "LeftPanel"
        Me.LeftPanel.Size = New System.Drawing.Size(156, 735)
        Me.LeftPanel.TabIndex = 164
        '
        'ActionSpread
        '
        Me.ActionSpread.AccessibleDescription = "ActionSpread, Sheet1, Row 0, Column 0, "
        Me.ActionSpread.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ActionSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.ActionSpread.Location = New System.Drawing.Point(0, 3)
        Me.ActionSpread.Name = "ActionSpread"
        Me.ActionSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssAab2_Sheet1})
        Me.ActionSpread.Size = New System.Drawing.Size(153, 689)
        Me.ActionSpread.TabIndex = 163
        Me.ActionSpread.TabStop = False
        Me.ActionSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'XssAab2_Sheet1
        '
        Me.XssAab2_Sheet1.Reset()
        Me.XssAab2_Sheet1.SheetName = "Sheet1"
        Me.XssAab2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssAab2_Sheet1.ColumnCount = 1
        Me.XssAab2_Sheet1.RowCount = 20
        Me.XssAab2_Sheet1.Cells.Get(0, 0).CanFocus = False
        ImageCellType1.Style = FarPoint.Win.RenderStyle.StretchAndScale
        ImageCellType1.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType1.TransparencyTolerance = 0
        Me.XssAab2_Sheet1.Cells.Get(0, 0).CellType = ImageCellType1
        Me.XssAab2_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab2_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Picture = CType(resources.GetObject("ButtonCellType1.Picture"), System.Drawing.Image)
        ButtonCellType1.Text = "画像設定"
        ButtonCellType1.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(1, 0).CellType = ButtonCellType1
        ButtonCellType2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType2.Picture = CType(resources.GetObject("ButtonCellType2.Picture"), System.Drawing.Image)
        ButtonCellType2.Text = "画像消去"
        ButtonCellType2.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(2, 0).CellType = ButtonCellType2
        ButtonCellType3.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType3.Picture = CType(resources.GetObject("ButtonCellType3.Picture"), System.Drawing.Image)
        ButtonCellType3.Text = "画像表示"
        ButtonCellType3.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(3, 0).CellType = ButtonCellType3
        Me.XssAab2_Sheet1.Cells.Get(4, 0).CellType = TextCellType1
        Me.XssAab2_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab2_Sheet1.Cells.Get(4, 0).Locked = True
        Me.XssAab2_Sheet1.Cells.Get(4, 0).Value = "年齢：？歳"
        Me.XssAab2_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab2_Sheet1.Cells.Get(5, 0).CellType = TextCellType2
        Me.XssAab2_Sheet1.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab2_Sheet1.Cells.Get(5, 0).Locked = True
        Me.XssAab2_Sheet1.Cells.Get(5, 0).Value = "年数：？年"
        Me.XssAab2_Sheet1.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ButtonCellType4.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType4.Picture = CType(resources.GetObject("ButtonCellType4.Picture"), System.Drawing.Image)
        ButtonCellType4.Text = "①〒→住所"
        ButtonCellType4.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(6, 0).CellType = ButtonCellType4
        ButtonCellType5.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType5.Picture = CType(resources.GetObject("ButtonCellType5.Picture"), System.Drawing.Image)
        ButtonCellType5.Text = "①住所→〒"
        ButtonCellType5.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(7, 0).CellType = ButtonCellType5
        ButtonCellType6.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType6.Picture = CType(resources.GetObject("ButtonCellType6.Picture"), System.Drawing.Image)
        ButtonCellType6.Text = "②〒→住所"
        ButtonCellType6.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(8, 0).CellType = ButtonCellType6
        ButtonCellType7.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType7.Picture = CType(resources.GetObject("ButtonCellType7.Picture"), System.Drawing.Image)
        ButtonCellType7.Text = "②住所→〒"
        ButtonCellType7.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(9, 0).CellType = ButtonCellType7
        ButtonCellType8.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType8.Picture = CType(resources.GetObject("ButtonCellType8.Picture"), System.Drawing.Image)
        ButtonCellType8.Text = "メーラー起動"
        ButtonCellType8.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(10, 0).CellType = ButtonCellType8
        ButtonCellType9.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType9.Picture = CType(resources.GetObject("ButtonCellType9.Picture"), System.Drawing.Image)
        ButtonCellType9.Text = "独自メーラー"
        ButtonCellType9.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(11, 0).CellType = ButtonCellType9
        ButtonCellType10.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType10.Picture = CType(resources.GetObject("ButtonCellType10.Picture"), System.Drawing.Image)
        ButtonCellType10.Text = "ブラウザー起動"
        ButtonCellType10.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(12, 0).CellType = ButtonCellType10
        Me.XssAab2_Sheet1.Cells.Get(13, 0).CellType = TextCellType3
        Me.XssAab2_Sheet1.Cells.Get(13, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab2_Sheet1.Cells.Get(13, 0).Locked = True
        Me.XssAab2_Sheet1.Cells.Get(13, 0).Value = "更新日：yyyy/mm/dd"
        Me.XssAab2_Sheet1.Cells.Get(13, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ButtonCellType11.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType11.Picture = CType(resources.GetObject("ButtonCellType11.Picture"), System.Drawing.Image)
        ButtonCellType11.Text = "覚書入力"
        ButtonCellType11.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(14, 0).CellType = ButtonCellType11
        ButtonCellType12.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType12.Picture = CType(resources.GetObject("ButtonCellType12.Picture"), System.Drawing.Image)
        ButtonCellType12.Text = "拡張入力"
        ButtonCellType12.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(15, 0).CellType = ButtonCellType12
        ButtonCellType13.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType13.Picture = CType(resources.GetObject("ButtonCellType13.Picture"), System.Drawing.Image)
        ButtonCellType13.Text = "画像管理"
        ButtonCellType13.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(16, 0).CellType = ButtonCellType13
        ButtonCellType14.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType14.Picture = CType(resources.GetObject("ButtonCellType14.Picture"), System.Drawing.Image)
        ButtonCellType14.Text = "PDF管理"
        ButtonCellType14.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(17, 0).CellType = ButtonCellType14
        ButtonCellType15.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType15.Picture = CType(resources.GetObject("ButtonCellType15.Picture"), System.Drawing.Image)
        ButtonCellType15.Text = "地図表示"
        ButtonCellType15.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(18, 0).CellType = ButtonCellType15
        ButtonCellType16.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType16.Picture = CType(resources.GetObject("ButtonCellType16.Picture"), System.Drawing.Image)
        ButtonCellType16.Text = "バーコード表示"
        ButtonCellType16.TextAlign = FarPoint.Win.ButtonTextAlign.TextRightPictureLeft
        Me.XssAab2_Sheet1.Cells.Get(19, 0).CellType = ButtonCellType16
        Me.XssAab2_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAab2_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAab2_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.XssAab2_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAab2_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.XssAab2_Sheet1.ColumnHeader.Visible = False
        Me.XssAab2_Sheet1.Columns.Get(0).Width = 140.0!
        Me.XssAab2_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAab2_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAab2_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssAab2_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAab2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssAab2_Sheet1.RowHeader.Columns.Get(0).Width = 100.0!
        Me.XssAab2_Sheet1.RowHeader.Visible = False
        Me.XssAab2_Sheet1.Rows.Get(0).Height = 120.0!
        Me.XssAab2_Sheet1.Rows.Get(1).Height = 30.0!
        Me.XssAab2_Sheet1.Rows.Get(2).Height = 30.0!
        Me.XssAab2_Sheet1.Rows.Get(3).Height = 30.0!
        Me.XssAab2_Sheet1.Rows.Get(4).Height = 25.0!
        Me.XssAab2_Sheet1.Rows.Get(5).Height = 25.0!
        Me.XssAab2_Sheet1.Rows.Get(6).Height = 30.0!
        Me.XssAab2_Sheet1.Rows.Get(7).Height = 30.0!
        Me.XssAab2_Sheet1.Rows.Get(8).Height = 30.0!
        Me.XssAab2_Sheet1.Rows.Get(9).Height = 30.0!
        ButtonCellType17.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType17.Text = "メーラー起動"
        Me.XssAab2_Sheet1.Rows.Get(10).CellType = ButtonCellType17
        Me.XssAab2_Sheet1.Rows.Get(10).Height = 30.0!
        Me.XssAab2_Sheet1.Rows.Get(11).Height = 30.0!
        Me.XssAab2_Sheet1.Rows.Get(12).Height = 30.0!
        Me.XssAab2_Sheet1.Rows.Get(13).Height = 25.0!
        Me.XssAab2_Sheet1.Rows.Get(14).Height = 30.0!
        Me.XssAab2_Sheet1.Rows.Get(15).Height = 30.0!
        Me.XssAab2_Sheet1.Rows.Get(16).Height = 30.0!
        Me.XssAab2_Sheet1.Rows.Get(17).Height = 30.0!
        Me.XssAab2_Sheet1.Rows.Get(18).Height = 30.0!
        Me.XssAab2_Sheet1.Rows.Get(19).Height = 30.0!
        Me.XssAab2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'MainSpread
        '
        Me.MainSpread.AccessibleDescription = "MainSpread, Sheet1, Row 0, Column 0, "
        Me.MainSpread.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MainSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.MainSpread.Location = New System.Drawing.Point(168, 0)
        Me.MainSpread.Name = "MainSpread"
        Me.MainSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssAab1_Sheet1})
        Me.MainSpread.Size = New System.Drawing.Size(793, 711)
        Me.MainSpread.TabIndex = 165
        Me.MainSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'XssAab1_Sheet1
        '
        Me.XssAab1_Sheet1.Reset()
        Me.XssAab1_Sheet1.SheetName = "Sheet1"
        Me.XssAab1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssAab1_Sheet1.ColumnCount = 9
        Me.XssAab1_Sheet1.RowCount = 36
        Me.XssAab1_Sheet1.Cells.Get(12, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.XssAab1_Sheet1.Cells.Get(13, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.XssAab1_Sheet1.Cells.Get(14, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.XssAab1_Sheet1.Cells.Get(15, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.XssAab1_Sheet1.Cells.Get(16, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.XssAab1_Sheet1.Cells.Get(17, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.XssAab1_Sheet1.Cells.Get(18, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.XssAab1_Sheet1.Cells.Get(19, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.XssAab1_Sheet1.Cells.Get(20, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.XssAab1_Sheet1.Cells.Get(21, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.XssAab1_Sheet1.Cells.Get(22, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.XssAab1_Sheet1.Cells.Get(23, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.XssAab1_Sheet1.Cells.Get(24, 7).CellType = CheckBoxCellType1
        Me.XssAab1_Sheet1.Cells.Get(24, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(24, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(25, 7).CellType = CheckBoxCellType2
        Me.XssAab1_Sheet1.Cells.Get(25, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(25, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(26, 7).CellType = CheckBoxCellType3
        Me.XssAab1_Sheet1.Cells.Get(26, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(26, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(27, 7).CellType = CheckBoxCellType4
        Me.XssAab1_Sheet1.Cells.Get(27, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(27, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(28, 7).CellType = CheckBoxCellType5
        Me.XssAab1_Sheet1.Cells.Get(28, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(28, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(29, 7).CellType = CheckBoxCellType6
        Me.XssAab1_Sheet1.Cells.Get(29, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(29, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(30, 7).CellType = CheckBoxCellType7
        Me.XssAab1_Sheet1.Cells.Get(30, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(30, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(31, 7).CellType = CheckBoxCellType8
        Me.XssAab1_Sheet1.Cells.Get(31, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(31, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(32, 7).CellType = CheckBoxCellType9
        Me.XssAab1_Sheet1.Cells.Get(32, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(32, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(33, 7).CellType = CheckBoxCellType10
        Me.XssAab1_Sheet1.Cells.Get(33, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(33, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(34, 7).CellType = CheckBoxCellType11
        Me.XssAab1_Sheet1.Cells.Get(34, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(34, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(35, 7).CellType = CheckBoxCellType12
        Me.XssAab1_Sheet1.Cells.Get(35, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Cells.Get(35, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAab1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAab1_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.XssAab1_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAab1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAab1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAab1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.XssAab1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAab1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "見出し"
        Me.XssAab1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "文字データ"
        Me.XssAab1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "項目"
        Me.XssAab1_Sheet1.ColumnHeader.Cells.Get(0, 3).ColumnSpan = 3
        Me.XssAab1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "マスター"
        Me.XssAab1_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "見出し"
        Me.XssAab1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "日付／数値／チェックデータ"
        Me.XssAab1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "項目"
        Me.XssAab1_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAab1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAab1_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.XssAab1_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAab1_Sheet1.ColumnHeader.Rows.Get(0).Height = 35.0!
        Me.XssAab1_Sheet1.Columns.Get(0).CanFocus = False
        Me.XssAab1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Columns.Get(0).Label = "見出し"
        Me.XssAab1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Columns.Get(0).Width = 120.0!
        Me.XssAab1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssAab1_Sheet1.Columns.Get(1).Label = "文字データ"
        Me.XssAab1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Columns.Get(1).Width = 160.0!
        Me.XssAab1_Sheet1.Columns.Get(2).CanFocus = False
        Me.XssAab1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Columns.Get(2).Label = "項目"
        Me.XssAab1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Columns.Get(2).Width = 15.0!
        ButtonCellType18.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType18.Text = "呼出"
        Me.XssAab1_Sheet1.Columns.Get(3).CellType = ButtonCellType18
        Me.XssAab1_Sheet1.Columns.Get(3).Label = "マスター"
        Me.XssAab1_Sheet1.Columns.Get(3).Width = 45.0!
        ButtonCellType19.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType19.Text = "登録"
        Me.XssAab1_Sheet1.Columns.Get(4).CellType = ButtonCellType19
        Me.XssAab1_Sheet1.Columns.Get(4).Width = 45.0!
        ButtonCellType20.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType20.Text = "編集"
        Me.XssAab1_Sheet1.Columns.Get(5).CellType = ButtonCellType20
        Me.XssAab1_Sheet1.Columns.Get(5).Width = 45.0!
        Me.XssAab1_Sheet1.Columns.Get(6).CanFocus = False
        Me.XssAab1_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Columns.Get(6).Label = "見出し"
        Me.XssAab1_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Columns.Get(6).Width = 120.0!
        Me.XssAab1_Sheet1.Columns.Get(7).Label = "日付／数値／チェックデータ"
        Me.XssAab1_Sheet1.Columns.Get(7).Width = 160.0!
        Me.XssAab1_Sheet1.Columns.Get(8).CanFocus = False
        Me.XssAab1_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAab1_Sheet1.Columns.Get(8).Label = "項目"
        Me.XssAab1_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAab1_Sheet1.Columns.Get(8).Width = 15.0!
        Me.XssAab1_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAab1_Sheet1.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAab1_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.XssAab1_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAab1_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAab1_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAab1_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.XssAab1_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAab1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAab1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAab1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssAab1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAab1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssAab1_Sheet1.RowHeader.Columns.Get(0).Width = 58.0!
        Me.XssAab1_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAab1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAab1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssAab1_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAab1_Sheet1.RowHeader.Visible = False
        Me.XssAab1_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAab1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAab1_Sheet1.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.XssAab1_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAab1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ClearPanel
        '
        Me.ClearPanel.Controls.Add(Me.ClearButton)
        Me.ClearPanel.Controls.Add(Me.TxtZ012)
        Me.ClearPanel.Controls.Add(Me.TxtZ011)
        Me.ClearPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.ClearPanel.Location = New System.Drawing.Point(967, 0)
        Me.ClearPanel.Name = "ClearPanel"
        Me.ClearPanel.Size = New System.Drawing.Size(88, 735)
        Me.ClearPanel.TabIndex = 166
        Me.ClearPanel.Visible = False
        '
        'TxtZ012
        '
        Me.TxtZ012.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtZ012.BackColor = System.Drawing.Color.Lavender
        Me.TxtZ012.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtZ012.Location = New System.Drawing.Point(8, 643)
        Me.TxtZ012.Multiline = True
        Me.TxtZ012.Name = "TxtZ012"
        Me.TxtZ012.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtZ012.Size = New System.Drawing.Size(74, 89)
        Me.TxtZ012.TabIndex = 2
        '
        'TxtZ011
        '
        Me.TxtZ011.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtZ011.BackColor = System.Drawing.Color.AliceBlue
        Me.TxtZ011.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtZ011.Location = New System.Drawing.Point(8, 3)
        Me.TxtZ011.Multiline = True
        Me.TxtZ011.Name = "TxtZ011"
        Me.TxtZ011.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtZ011.Size = New System.Drawing.Size(74, 609)
        Me.TxtZ011.TabIndex = 0
        '
        'ClearButton
        '
        Me.ClearButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ClearButton.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ClearButton.Location = New System.Drawing.Point(8, 613)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(74, 28)
        Me.ClearButton.TabIndex = 1
        Me.ClearButton.Text = "↑クリア↓"
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'PersonInfoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1153, 735)
        Me.Controls.Add(Me.ClearPanel)
        Me.Controls.Add(Me.MainSpread)
        Me.Controls.Add(Me.LeftPanel)
        Me.Controls.Add(Me.HiddenPanel)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PersonInfoForm"
        Me.Text = "aao1"
        Me.HiddenPanel.ResumeLayout(False)
        Me.HiddenPanel.PerformLayout()
        Me.LeftPanel.ResumeLayout(False)
        CType(Me.ActionSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssAab2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssAab1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClearPanel.ResumeLayout(False)
        Me.ClearPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HiddenPanel As Panel
    Friend WithEvents LeftPanel As Panel
    Friend WithEvents ActionSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssAab2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents XpdRowS As TextBox
    Friend WithEvents ExtCheckBox As TextBox
    Friend WithEvents ExtNumberBox As TextBox
    Friend WithEvents ExtDateBox As TextBox
    Friend WithEvents ExtTextBox As TextBox
    Friend WithEvents TxtMyn1 As TextBox
    Friend WithEvents TxtObo2 As TextBox
    Friend WithEvents TxtObo1 As TextBox
    Friend WithEvents MainSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssAab1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ClearPanel As Panel
    Friend WithEvents TxtZ011 As TextBox
    Friend WithEvents TxtZ012 As TextBox
    Friend WithEvents ClearButton As Button
End Class
