<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SkyStatusForm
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SkyStatusForm))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.BtnRfs1 = New System.Windows.Forms.Button()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.PcGrid = New FarPoint.Win.Spread.FpSpread()
        Me.PcGrid_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        CType(Me.PcGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PcGrid_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 395)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(860, 25)
        Me.StaStr1.SizingGrip = False
        Me.StaStr1.TabIndex = 90
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(22, 20)
        Me.StatusLabel.Text = "　"
        '
        'PnlTop1
        '
        Me.PnlTop1.Controls.Add(Me.BtnRfs1)
        Me.PnlTop1.Controls.Add(Me.BtnClo1)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(860, 56)
        Me.PnlTop1.TabIndex = 80
        '
        'BtnRfs1
        '
        Me.BtnRfs1.Image = CType(resources.GetObject("BtnRfs1.Image"), System.Drawing.Image)
        Me.BtnRfs1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnRfs1.Location = New System.Drawing.Point(8, 8)
        Me.BtnRfs1.Name = "BtnRfs1"
        Me.BtnRfs1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnRfs1.Size = New System.Drawing.Size(88, 39)
        Me.BtnRfs1.TabIndex = 50
        Me.BtnRfs1.Text = "再表示"
        Me.BtnRfs1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnRfs1.UseVisualStyleBackColor = True
        '
        'BtnClo1
        '
        Me.BtnClo1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClo1.Image = CType(resources.GetObject("BtnClo1.Image"), System.Drawing.Image)
        Me.BtnClo1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClo1.Location = New System.Drawing.Point(104, 8)
        Me.BtnClo1.Name = "BtnClo1"
        Me.BtnClo1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnClo1.Size = New System.Drawing.Size(88, 39)
        Me.BtnClo1.TabIndex = 51
        Me.BtnClo1.Text = "閉じる"
        Me.BtnClo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClo1.UseVisualStyleBackColor = True
        '
        'PcGrid
        '
        Me.PcGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PcGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PcGrid.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.PcGrid.Location = New System.Drawing.Point(0, 56)
        Me.PcGrid.Name = "XssSkp1"
        Me.PcGrid.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.PcGrid_Sheet1})
        Me.PcGrid.Size = New System.Drawing.Size(860, 339)
        Me.PcGrid.TabIndex = 1
        Me.PcGrid.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'PcGrid_Sheet1
        '
        Me.PcGrid_Sheet1.Reset()
        Me.PcGrid_Sheet1.SheetName = "Sheet1"
        Me.PcGrid_Sheet1.ColumnCount = 7
        Me.PcGrid_Sheet1.RowCount = 1
        Me.PcGrid_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "許可PC名"
        Me.PcGrid_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "メモ"
        Me.PcGrid_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "使用中"
        Me.PcGrid_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "稼働グループ"
        Me.PcGrid_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "稼働グループ一時"
        Me.PcGrid_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "使用日時"
        Me.PcGrid_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "予備"
        Me.PcGrid_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.PcGrid_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.PcGrid_Sheet1.Columns.Get(0).Label = "許可PC名"
        Me.PcGrid_Sheet1.Columns.Get(0).Locked = True
        Me.PcGrid_Sheet1.Columns.Get(0).Width = 160.0!
        Me.PcGrid_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.PcGrid_Sheet1.Columns.Get(1).Label = "メモ"
        Me.PcGrid_Sheet1.Columns.Get(1).Locked = True
        Me.PcGrid_Sheet1.Columns.Get(1).Width = 200.0!
        Me.PcGrid_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.PcGrid_Sheet1.Columns.Get(2).Label = "使用中"
        Me.PcGrid_Sheet1.Columns.Get(2).Locked = True
        Me.PcGrid_Sheet1.Columns.Get(2).Width = 60.0!
        Me.PcGrid_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.PcGrid_Sheet1.Columns.Get(3).Label = "稼働グループ"
        Me.PcGrid_Sheet1.Columns.Get(3).Locked = True
        Me.PcGrid_Sheet1.Columns.Get(3).Width = 90.0!
        Me.PcGrid_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.PcGrid_Sheet1.Columns.Get(4).Label = "稼働グループ一時"
        Me.PcGrid_Sheet1.Columns.Get(4).Locked = True
        Me.PcGrid_Sheet1.Columns.Get(4).Width = 110.0!
        Me.PcGrid_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.PcGrid_Sheet1.Columns.Get(5).Label = "使用日時"
        Me.PcGrid_Sheet1.Columns.Get(5).Locked = True
        Me.PcGrid_Sheet1.Columns.Get(5).Width = 150.0!
        Me.PcGrid_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.PcGrid_Sheet1.Columns.Get(6).Label = "予備"
        Me.PcGrid_Sheet1.Columns.Get(6).Locked = True
        Me.PcGrid_Sheet1.Columns.Get(6).Width = 60.0!
        Me.PcGrid_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.PcGrid_Sheet1.RowHeader.Columns.Get(0).Width = 50.0!
        Me.PcGrid_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'SkyStatusForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClo1
        Me.ClientSize = New System.Drawing.Size(860, 420)
        Me.Controls.Add(Me.PcGrid)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "SkyStatusForm"
        Me.ShowInTaskbar = False
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        CType(Me.PcGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PcGrid_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaStr1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents BtnRfs1 As System.Windows.Forms.Button
    Friend WithEvents BtnClo1 As System.Windows.Forms.Button
    Friend WithEvents PcGrid As FarPoint.Win.Spread.FpSpread
    Friend WithEvents PcGrid_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
