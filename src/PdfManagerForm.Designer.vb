<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PdfManagerForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PdfManagerForm))
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType2 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType3 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.LblSrv1 = New System.Windows.Forms.Label()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.BtnHlp1 = New System.Windows.Forms.Button()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StaLbl1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.XssPdf1 = New FarPoint.Win.Spread.FpSpread()
        Me.XssPdf1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PnlTop1.SuspendLayout()
        Me.StaStr1.SuspendLayout()
        CType(Me.XssPdf1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssPdf1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnlTop1
        '
        Me.PnlTop1.Controls.Add(Me.LblSrv1)
        Me.PnlTop1.Controls.Add(Me.BtnClo1)
        Me.PnlTop1.Controls.Add(Me.BtnHlp1)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(811, 56)
        Me.PnlTop1.TabIndex = 18
        '
        'LblSrv1
        '
        Me.LblSrv1.BackColor = System.Drawing.Color.OldLace
        Me.LblSrv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSrv1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblSrv1.Location = New System.Drawing.Point(138, 17)
        Me.LblSrv1.Name = "LblSrv1"
        Me.LblSrv1.Size = New System.Drawing.Size(300, 21)
        Me.LblSrv1.TabIndex = 7
        Me.LblSrv1.Text = "PDFは共有されず、ローカルPCに保存されます。"
        Me.LblSrv1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnClo1
        '
        Me.BtnClo1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClo1.Image = CType(resources.GetObject("BtnClo1.Image"), System.Drawing.Image)
        Me.BtnClo1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClo1.Location = New System.Drawing.Point(12, 7)
        Me.BtnClo1.Name = "BtnClo1"
        Me.BtnClo1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnClo1.Size = New System.Drawing.Size(96, 39)
        Me.BtnClo1.TabIndex = 2
        Me.BtnClo1.Text = "閉じる"
        Me.BtnClo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClo1.UseVisualStyleBackColor = True
        '
        'BtnHlp1
        '
        Me.BtnHlp1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnHlp1.AutoSize = True
        Me.BtnHlp1.Image = CType(resources.GetObject("BtnHlp1.Image"), System.Drawing.Image)
        Me.BtnHlp1.Location = New System.Drawing.Point(759, 8)
        Me.BtnHlp1.Name = "BtnHlp1"
        Me.BtnHlp1.Size = New System.Drawing.Size(40, 38)
        Me.BtnHlp1.TabIndex = 11
        Me.BtnHlp1.UseVisualStyleBackColor = True
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StaLbl1})
        Me.StaStr1.Location = New System.Drawing.Point(0, 297)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(811, 25)
        Me.StaStr1.SizingGrip = False
        Me.StaStr1.TabIndex = 17
        '
        'StaLbl1
        '
        Me.StaLbl1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StaLbl1.ForeColor = System.Drawing.Color.White
        Me.StaLbl1.Name = "StaLbl1"
        Me.StaLbl1.Size = New System.Drawing.Size(22, 20)
        Me.StaLbl1.Text = "　"
        '
        'XssPdf1
        '
        Me.XssPdf1.AccessibleDescription = "XssPdf1, Sheet1, Row 0, Column 0, "
        Me.XssPdf1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.XssPdf1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.XssPdf1.Location = New System.Drawing.Point(0, 62)
        Me.XssPdf1.Name = "XssPdf1"
        Me.XssPdf1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssPdf1_Sheet1})
        Me.XssPdf1.Size = New System.Drawing.Size(811, 236)
        Me.XssPdf1.TabIndex = 19
        Me.XssPdf1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'XssPdf1_Sheet1
        '
        Me.XssPdf1_Sheet1.Reset()
        Me.XssPdf1_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.XssPdf1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssPdf1_Sheet1.ColumnCount = 5
        Me.XssPdf1_Sheet1.RowCount = 99
        Me.XssPdf1_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssPdf1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssPdf1_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.XssPdf1_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssPdf1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssPdf1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssPdf1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.XssPdf1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssPdf1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "存在"
        Me.XssPdf1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "PDF説明"
        Me.XssPdf1_Sheet1.ColumnHeader.Cells.Get(0, 2).ColumnSpan = 3
        Me.XssPdf1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "PDFファイル"
        Me.XssPdf1_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssPdf1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssPdf1_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.XssPdf1_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssPdf1_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.XssPdf1_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.XssPdf1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssPdf1_Sheet1.Columns.Get(0).Label = "存在"
        Me.XssPdf1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssPdf1_Sheet1.Columns.Get(0).Width = 50.0!
        Me.XssPdf1_Sheet1.Columns.Get(1).Label = "PDF説明"
        Me.XssPdf1_Sheet1.Columns.Get(1).Width = 480.0!
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "設定"
        Me.XssPdf1_Sheet1.Columns.Get(2).CellType = ButtonCellType1
        Me.XssPdf1_Sheet1.Columns.Get(2).Label = "PDFファイル"
        ButtonCellType2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType2.Text = "消去"
        Me.XssPdf1_Sheet1.Columns.Get(3).CellType = ButtonCellType2
        ButtonCellType3.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType3.Text = "表示"
        Me.XssPdf1_Sheet1.Columns.Get(4).CellType = ButtonCellType3
        Me.XssPdf1_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssPdf1_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssPdf1_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.XssPdf1_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssPdf1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssPdf1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssPdf1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssPdf1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssPdf1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssPdf1_Sheet1.RowHeader.Columns.Get(0).Width = 80.0!
        Me.XssPdf1_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssPdf1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssPdf1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssPdf1_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssPdf1_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssPdf1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssPdf1_Sheet1.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.XssPdf1_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssPdf1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PdfManagerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(811, 322)
        Me.Controls.Add(Me.XssPdf1)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PdfManagerForm"
        Me.ShowInTaskbar = False
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        CType(Me.XssPdf1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssPdf1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents LblSrv1 As System.Windows.Forms.Label
    Friend WithEvents BtnClo1 As System.Windows.Forms.Button
    Friend WithEvents BtnHlp1 As System.Windows.Forms.Button
    Friend WithEvents StaStr1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StaLbl1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents XssPdf1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssPdf1_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
