<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SortSettingsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SortSettingsForm))
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.BtnEnt1 = New System.Windows.Forms.Button()
        Me.BtnEsc1 = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.SortGrid = New FarPoint.Win.Spread.FpSpread()
        Me.SortGrid_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        CType(Me.SortGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SortGrid_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 150)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(538, 25)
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
        Me.PnlTop1.Controls.Add(Me.HelpButton)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(538, 56)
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
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.Image = CType(resources.GetObject("BtnHlp1.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(486, 8)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(40, 39)
        Me.HelpButton.TabIndex = 52
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'SortGrid
        '
        Me.SortGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SortGrid.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.SortGrid.Location = New System.Drawing.Point(8, 64)
        Me.SortGrid.Name = "XssSrt1"
        Me.SortGrid.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SortGrid_Sheet1})
        Me.SortGrid.Size = New System.Drawing.Size(528, 98)
        Me.SortGrid.TabIndex = 1
        Me.SortGrid.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'SortGrid_Sheet1
        '
        Me.SortGrid_Sheet1.Reset()
        Me.SortGrid_Sheet1.SheetName = "Sheet1"
        Me.SortGrid_Sheet1.ColumnCount = 2
        Me.SortGrid_Sheet1.RowCount = 3
        Me.SortGrid_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "並べ替える項目"
        Me.SortGrid_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "順序"
        Me.SortGrid_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        ComboBoxCellType1.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        Me.SortGrid_Sheet1.Columns.Get(0).CellType = ComboBoxCellType1
        Me.SortGrid_Sheet1.Columns.Get(0).Label = "並べ替える項目"
        Me.SortGrid_Sheet1.Columns.Get(0).Locked = False
        Me.SortGrid_Sheet1.Columns.Get(0).Width = 300.0!
        ComboBoxCellType2.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType2.Items = New String() {"昇順", "降順"}
        Me.SortGrid_Sheet1.Columns.Get(1).CellType = ComboBoxCellType2
        Me.SortGrid_Sheet1.Columns.Get(1).Label = "順序"
        Me.SortGrid_Sheet1.Columns.Get(1).Locked = False
        Me.SortGrid_Sheet1.Columns.Get(1).Width = 80.0!
        Me.SortGrid_Sheet1.RowHeader.Cells.Get(0, 0).Value = "第1キー"
        Me.SortGrid_Sheet1.RowHeader.Cells.Get(1, 0).Value = "第2キー"
        Me.SortGrid_Sheet1.RowHeader.Cells.Get(2, 0).Value = "第3キー"
        Me.SortGrid_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.SortGrid_Sheet1.RowHeader.Columns.Get(0).Width = 100.0!
        Me.SortGrid_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'SortSettingsForm
        '
        Me.AcceptButton = Me.BtnEnt1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnEsc1
        Me.ClientSize = New System.Drawing.Size(538, 175)
        Me.Controls.Add(Me.SortGrid)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SortSettingsForm"
        Me.ShowInTaskbar = False
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        CType(Me.SortGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SortGrid_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaStr1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents BtnEnt1 As System.Windows.Forms.Button
    Friend WithEvents BtnEsc1 As System.Windows.Forms.Button
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents SortGrid As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SortGrid_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
