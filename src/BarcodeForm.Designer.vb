<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BarcodeForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BarcodeForm))
        Dim ImageCellType1 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim ImageCellType2 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim ImageCellType3 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim ImageCellType4 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim ImageCellType5 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim ImageCellType6 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim ImageCellType7 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim ImageCellType8 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.BtnPrn1 = New System.Windows.Forms.Button()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BarcodeSpread = New FarPoint.Win.Spread.FpSpread()
        Me.BarcodeSpread_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PnlTop1.SuspendLayout()
        Me.StaStr1.SuspendLayout()
        CType(Me.BarcodeSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarcodeSpread_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnlTop1
        '
        Me.PnlTop1.Controls.Add(Me.BtnPrn1)
        Me.PnlTop1.Controls.Add(Me.BtnClo1)
        Me.PnlTop1.Controls.Add(Me.HelpButton)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(476, 56)
        Me.PnlTop1.TabIndex = 14
        '
        'BtnPrn1
        '
        Me.BtnPrn1.Image = CType(resources.GetObject("BtnPrn1.Image"), System.Drawing.Image)
        Me.BtnPrn1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn1.Location = New System.Drawing.Point(122, 11)
        Me.BtnPrn1.Name = "BtnPrn1"
        Me.BtnPrn1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnPrn1.Size = New System.Drawing.Size(88, 39)
        Me.BtnPrn1.TabIndex = 87
        Me.BtnPrn1.Text = "印刷"
        Me.BtnPrn1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPrn1.UseVisualStyleBackColor = True
        '
        'BtnClo1
        '
        Me.BtnClo1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClo1.Image = CType(resources.GetObject("BtnClo1.Image"), System.Drawing.Image)
        Me.BtnClo1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClo1.Location = New System.Drawing.Point(12, 11)
        Me.BtnClo1.Name = "BtnClo1"
        Me.BtnClo1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnClo1.Size = New System.Drawing.Size(96, 39)
        Me.BtnClo1.TabIndex = 85
        Me.BtnClo1.Text = "閉じる"
        Me.BtnClo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClo1.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.AutoSize = True
        Me.HelpButton.Image = CType(resources.GetObject("BtnHlp1.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(424, 8)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(40, 38)
        Me.HelpButton.TabIndex = 90
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 681)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(476, 25)
        Me.StaStr1.SizingGrip = False
        Me.StaStr1.TabIndex = 13
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(22, 20)
        Me.StatusLabel.Text = "　"
        '
        'BarcodeSpread
        '
        Me.BarcodeSpread.AccessibleDescription = "BarcodeSpread, Sheet1, Row 0, Column 0, "
        Me.BarcodeSpread.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BarcodeSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.BarcodeSpread.Location = New System.Drawing.Point(0, 62)
        Me.BarcodeSpread.Name = "BarcodeSpread"
        Me.BarcodeSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.BarcodeSpread_Sheet1})
        Me.BarcodeSpread.Size = New System.Drawing.Size(477, 586)
        Me.BarcodeSpread.TabIndex = 25
        Me.BarcodeSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'BarcodeSpread_Sheet1
        '
        Me.BarcodeSpread_Sheet1.Reset()
        Me.BarcodeSpread_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.BarcodeSpread_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.BarcodeSpread_Sheet1.ColumnCount = 1
        Me.BarcodeSpread_Sheet1.RowCount = 13
        Me.BarcodeSpread_Sheet1.Cells.Get(5, 0).CanFocus = True
        ImageCellType1.Style = FarPoint.Win.RenderStyle.Normal
        ImageCellType1.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType1.TransparencyTolerance = 0
        Me.BarcodeSpread_Sheet1.Cells.Get(5, 0).CellType = ImageCellType1
        Me.BarcodeSpread_Sheet1.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BarcodeSpread_Sheet1.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BarcodeSpread_Sheet1.Cells.Get(6, 0).CanFocus = True
        ImageCellType2.Style = FarPoint.Win.RenderStyle.Normal
        ImageCellType2.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType2.TransparencyTolerance = 0
        Me.BarcodeSpread_Sheet1.Cells.Get(6, 0).CellType = ImageCellType2
        Me.BarcodeSpread_Sheet1.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BarcodeSpread_Sheet1.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BarcodeSpread_Sheet1.Cells.Get(7, 0).CanFocus = True
        ImageCellType3.Style = FarPoint.Win.RenderStyle.Normal
        ImageCellType3.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType3.TransparencyTolerance = 0
        Me.BarcodeSpread_Sheet1.Cells.Get(7, 0).CellType = ImageCellType3
        Me.BarcodeSpread_Sheet1.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BarcodeSpread_Sheet1.Cells.Get(7, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BarcodeSpread_Sheet1.Cells.Get(8, 0).CanFocus = True
        ImageCellType4.Style = FarPoint.Win.RenderStyle.Normal
        ImageCellType4.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType4.TransparencyTolerance = 0
        Me.BarcodeSpread_Sheet1.Cells.Get(8, 0).CellType = ImageCellType4
        Me.BarcodeSpread_Sheet1.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BarcodeSpread_Sheet1.Cells.Get(8, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BarcodeSpread_Sheet1.Cells.Get(9, 0).CanFocus = True
        ImageCellType5.Style = FarPoint.Win.RenderStyle.Normal
        ImageCellType5.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType5.TransparencyTolerance = 0
        Me.BarcodeSpread_Sheet1.Cells.Get(9, 0).CellType = ImageCellType5
        Me.BarcodeSpread_Sheet1.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BarcodeSpread_Sheet1.Cells.Get(9, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BarcodeSpread_Sheet1.Cells.Get(10, 0).CanFocus = True
        ImageCellType6.Style = FarPoint.Win.RenderStyle.Normal
        ImageCellType6.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType6.TransparencyTolerance = 0
        Me.BarcodeSpread_Sheet1.Cells.Get(10, 0).CellType = ImageCellType6
        Me.BarcodeSpread_Sheet1.Cells.Get(10, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BarcodeSpread_Sheet1.Cells.Get(10, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BarcodeSpread_Sheet1.Cells.Get(11, 0).CanFocus = True
        ImageCellType7.Style = FarPoint.Win.RenderStyle.Normal
        ImageCellType7.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType7.TransparencyTolerance = 0
        Me.BarcodeSpread_Sheet1.Cells.Get(11, 0).CellType = ImageCellType7
        Me.BarcodeSpread_Sheet1.Cells.Get(11, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BarcodeSpread_Sheet1.Cells.Get(11, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BarcodeSpread_Sheet1.Cells.Get(12, 0).CanFocus = True
        ImageCellType8.Style = FarPoint.Win.RenderStyle.Normal
        ImageCellType8.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType8.TransparencyTolerance = 0
        Me.BarcodeSpread_Sheet1.Cells.Get(12, 0).CellType = ImageCellType8
        Me.BarcodeSpread_Sheet1.Cells.Get(12, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BarcodeSpread_Sheet1.Cells.Get(12, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BarcodeSpread_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.BarcodeSpread_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BarcodeSpread_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.BarcodeSpread_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.BarcodeSpread_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.BarcodeSpread_Sheet1.ColumnHeader.Visible = False
        Me.BarcodeSpread_Sheet1.Columns.Get(0).Width = 300.0!
        Me.BarcodeSpread_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.BarcodeSpread_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BarcodeSpread_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.BarcodeSpread_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.BarcodeSpread_Sheet1.RowHeader.Cells.Get(0, 0).Value = "バーコードの値"
        Me.BarcodeSpread_Sheet1.RowHeader.Cells.Get(1, 0).Value = "郵便バーコードの値"
        Me.BarcodeSpread_Sheet1.RowHeader.Cells.Get(5, 0).Value = "EAN_8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(JAN8" & Global.Microsoft.VisualBasic.ChrW(41)
        Me.BarcodeSpread_Sheet1.RowHeader.Cells.Get(6, 0).Value = "EAN_13" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(JAN13" & Global.Microsoft.VisualBasic.ChrW(41)
        Me.BarcodeSpread_Sheet1.RowHeader.Cells.Get(7, 0).Value = "Code39"
        Me.BarcodeSpread_Sheet1.RowHeader.Cells.Get(8, 0).Value = "Code_128_A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Code128" & Global.Microsoft.VisualBasic.ChrW(41)
        Me.BarcodeSpread_Sheet1.RowHeader.Cells.Get(9, 0).Value = "Code25intlv" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(ITF" & Global.Microsoft.VisualBasic.ChrW(41)
        Me.BarcodeSpread_Sheet1.RowHeader.Cells.Get(10, 0).Value = "Codabar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(NW7" & Global.Microsoft.VisualBasic.ChrW(41)
        Me.BarcodeSpread_Sheet1.RowHeader.Cells.Get(11, 0).Value = "QRCode"
        Me.BarcodeSpread_Sheet1.RowHeader.Cells.Get(12, 0).Value = "郵便バーコード"
        Me.BarcodeSpread_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.BarcodeSpread_Sheet1.RowHeader.Columns.Get(0).Width = 160.0!
        Me.BarcodeSpread_Sheet1.Rows.Get(2).Height = 10.0!
        Me.BarcodeSpread_Sheet1.Rows.Get(3).Height = 10.0!
        Me.BarcodeSpread_Sheet1.Rows.Get(4).Height = 10.0!
        Me.BarcodeSpread_Sheet1.Rows.Get(5).Height = 80.0!
        Me.BarcodeSpread_Sheet1.Rows.Get(5).Label = "EAN_8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(JAN8" & Global.Microsoft.VisualBasic.ChrW(41)
        Me.BarcodeSpread_Sheet1.Rows.Get(6).Height = 80.0!
        Me.BarcodeSpread_Sheet1.Rows.Get(6).Label = "EAN_13" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(JAN13" & Global.Microsoft.VisualBasic.ChrW(41)
        Me.BarcodeSpread_Sheet1.Rows.Get(7).Height = 80.0!
        Me.BarcodeSpread_Sheet1.Rows.Get(7).Label = "Code39"
        Me.BarcodeSpread_Sheet1.Rows.Get(8).Height = 80.0!
        Me.BarcodeSpread_Sheet1.Rows.Get(8).Label = "Code_128_A" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Code128" & Global.Microsoft.VisualBasic.ChrW(41)
        Me.BarcodeSpread_Sheet1.Rows.Get(9).Height = 80.0!
        Me.BarcodeSpread_Sheet1.Rows.Get(9).Label = "Code25intlv" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(ITF" & Global.Microsoft.VisualBasic.ChrW(41)
        Me.BarcodeSpread_Sheet1.Rows.Get(10).Height = 80.0!
        Me.BarcodeSpread_Sheet1.Rows.Get(10).Label = "Codabar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(NW7" & Global.Microsoft.VisualBasic.ChrW(41)
        Me.BarcodeSpread_Sheet1.Rows.Get(11).Height = 180.0!
        Me.BarcodeSpread_Sheet1.Rows.Get(11).Label = "QRCode"
        Me.BarcodeSpread_Sheet1.Rows.Get(12).Height = 80.0!
        Me.BarcodeSpread_Sheet1.Rows.Get(12).Label = "郵便バーコード"
        Me.BarcodeSpread_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'BarcodeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClo1
        Me.ClientSize = New System.Drawing.Size(476, 706)
        Me.Controls.Add(Me.BarcodeSpread)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "BarcodeForm"
        Me.ShowInTaskbar = False
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        CType(Me.BarcodeSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarcodeSpread_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrn1 As System.Windows.Forms.Button
    Friend WithEvents BtnClo1 As System.Windows.Forms.Button
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents StaStr1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BarcodeSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents BarcodeSpread_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
