<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExportForm))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ButtonCellType3 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType4 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType5 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim CheckBoxCellType6 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.BtnEnt1 = New System.Windows.Forms.Button()
        Me.BtnEsc1 = New System.Windows.Forms.Button()
        Me.ExpandGrid = New FarPoint.Win.Spread.FpSpread()
        Me.ExpandGrid_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        CType(Me.ExpandGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExpandGrid_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 535)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(900, 25)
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
        Me.PnlTop1.Controls.Add(Me.BtnEnt1)
        Me.PnlTop1.Controls.Add(Me.BtnEsc1)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(900, 56)
        Me.PnlTop1.TabIndex = 80
        '
        'BtnEnt1
        '
        Me.BtnEnt1.Image = CType(resources.GetObject("BtnEnt1.Image"), System.Drawing.Image)
        Me.BtnEnt1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEnt1.Location = New System.Drawing.Point(8, 8)
        Me.BtnEnt1.Name = "BtnEnt1"
        Me.BtnEnt1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnEnt1.Size = New System.Drawing.Size(88, 39)
        Me.BtnEnt1.TabIndex = 50
        Me.BtnEnt1.Text = "決定"
        Me.BtnEnt1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEnt1.UseVisualStyleBackColor = True
        '
        'BtnEsc1
        '
        Me.BtnEsc1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnEsc1.Image = CType(resources.GetObject("BtnEsc1.Image"), System.Drawing.Image)
        Me.BtnEsc1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEsc1.Location = New System.Drawing.Point(104, 8)
        Me.BtnEsc1.Name = "BtnEsc1"
        Me.BtnEsc1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnEsc1.Size = New System.Drawing.Size(88, 39)
        Me.BtnEsc1.TabIndex = 51
        Me.BtnEsc1.Text = "取消"
        Me.BtnEsc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEsc1.UseVisualStyleBackColor = True
        '
        'ExpandGrid
        '
        Me.ExpandGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ExpandGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExpandGrid.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.ExpandGrid.Location = New System.Drawing.Point(0, 56)
        Me.ExpandGrid.Name = "XssXpd1"
        Me.ExpandGrid.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.ExpandGrid_Sheet1})
        Me.ExpandGrid.Size = New System.Drawing.Size(900, 479)
        Me.ExpandGrid.TabIndex = 1
        Me.ExpandGrid.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'ExpandGrid_Sheet1
        '
        Me.ExpandGrid_Sheet1.Reset()
        Me.ExpandGrid_Sheet1.SheetName = "Sheet1"
        Me.ExpandGrid_Sheet1.ColumnCount = 8
        Me.ExpandGrid_Sheet1.RowCount = 1
        Me.ExpandGrid_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "項目"
        Me.ExpandGrid_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "拡張文字"
        Me.ExpandGrid_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = ""
        Me.ExpandGrid_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = ""
        Me.ExpandGrid_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = ""
        Me.ExpandGrid_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "拡張日付"
        Me.ExpandGrid_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "拡張数値"
        Me.ExpandGrid_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "拡張チェック"
        Me.ExpandGrid_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.ExpandGrid_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.ExpandGrid_Sheet1.Columns.Get(0).Label = "項目"
        Me.ExpandGrid_Sheet1.Columns.Get(0).Locked = True
        Me.ExpandGrid_Sheet1.Columns.Get(0).Width = 120.0!
        Me.ExpandGrid_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.ExpandGrid_Sheet1.Columns.Get(1).Label = "拡張文字"
        Me.ExpandGrid_Sheet1.Columns.Get(1).Locked = False
        Me.ExpandGrid_Sheet1.Columns.Get(1).Width = 360.0!
        ButtonCellType3.Text = "呼出"
        Me.ExpandGrid_Sheet1.Columns.Get(2).CellType = ButtonCellType3
        Me.ExpandGrid_Sheet1.Columns.Get(2).Label = ""
        Me.ExpandGrid_Sheet1.Columns.Get(2).Locked = False
        Me.ExpandGrid_Sheet1.Columns.Get(2).Width = 10.0!
        ButtonCellType4.Text = "登録"
        Me.ExpandGrid_Sheet1.Columns.Get(3).CellType = ButtonCellType4
        Me.ExpandGrid_Sheet1.Columns.Get(3).Label = ""
        Me.ExpandGrid_Sheet1.Columns.Get(3).Locked = False
        Me.ExpandGrid_Sheet1.Columns.Get(3).Width = 10.0!
        ButtonCellType5.Text = "編集"
        Me.ExpandGrid_Sheet1.Columns.Get(4).CellType = ButtonCellType5
        Me.ExpandGrid_Sheet1.Columns.Get(4).Label = ""
        Me.ExpandGrid_Sheet1.Columns.Get(4).Locked = False
        Me.ExpandGrid_Sheet1.Columns.Get(4).Width = 10.0!
        Me.ExpandGrid_Sheet1.Columns.Get(5).Label = "拡張日付"
        Me.ExpandGrid_Sheet1.Columns.Get(5).Locked = False
        Me.ExpandGrid_Sheet1.Columns.Get(5).Width = 120.0!
        Me.ExpandGrid_Sheet1.Columns.Get(6).Label = "拡張数値"
        Me.ExpandGrid_Sheet1.Columns.Get(6).Locked = False
        Me.ExpandGrid_Sheet1.Columns.Get(6).Width = 120.0!
        Me.ExpandGrid_Sheet1.Columns.Get(7).CellType = CheckBoxCellType6
        Me.ExpandGrid_Sheet1.Columns.Get(7).Label = "拡張チェック"
        Me.ExpandGrid_Sheet1.Columns.Get(7).Locked = False
        Me.ExpandGrid_Sheet1.Columns.Get(7).Width = 80.0!
        Me.ExpandGrid_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.ExpandGrid_Sheet1.RowHeader.Columns.Get(0).Width = 50.0!
        Me.ExpandGrid_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ExportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnEsc1
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.ExpandGrid)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "ExportForm"
        Me.ShowInTaskbar = False
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        CType(Me.ExpandGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExpandGrid_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaStr1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents BtnEnt1 As System.Windows.Forms.Button
    Friend WithEvents BtnEsc1 As System.Windows.Forms.Button
    Friend WithEvents ExpandGrid As FarPoint.Win.Spread.FpSpread
    Friend WithEvents ExpandGrid_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
