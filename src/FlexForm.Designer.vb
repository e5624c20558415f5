<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FlexForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FlexForm))
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.BtnEnt1 = New System.Windows.Forms.Button()
        Me.BtnEsc1 = New System.Windows.Forms.Button()
        Me.BtnAll1 = New System.Windows.Forms.Button()
        Me.BtnClr1 = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.FlexGrid = New FarPoint.Win.Spread.FpSpread()
        Me.FlexGrid_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlexGrid_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PnlTop1.Controls.Add(Me.BtnAll1)
        Me.PnlTop1.Controls.Add(Me.BtnClr1)
        Me.PnlTop1.Controls.Add(Me.HelpButton)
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
        'BtnAll1
        '
        Me.BtnAll1.Location = New System.Drawing.Point(224, 8)
        Me.BtnAll1.Name = "BtnAll1"
        Me.BtnAll1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnAll1.Size = New System.Drawing.Size(88, 39)
        Me.BtnAll1.TabIndex = 52
        Me.BtnAll1.Text = "全選択"
        Me.BtnAll1.UseVisualStyleBackColor = True
        '
        'BtnClr1
        '
        Me.BtnClr1.Location = New System.Drawing.Point(320, 8)
        Me.BtnClr1.Name = "BtnClr1"
        Me.BtnClr1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnClr1.Size = New System.Drawing.Size(88, 39)
        Me.BtnClr1.TabIndex = 53
        Me.BtnClr1.Text = "全解除"
        Me.BtnClr1.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.Image = CType(resources.GetObject("BtnHlp1.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(848, 8)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(40, 39)
        Me.HelpButton.TabIndex = 54
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'FlexGrid
        '
        Me.FlexGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FlexGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlexGrid.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FlexGrid.Location = New System.Drawing.Point(0, 56)
        Me.FlexGrid.Name = "FlexGrid"
        Me.FlexGrid.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FlexGrid_Sheet1})
        Me.FlexGrid.Size = New System.Drawing.Size(900, 479)
        Me.FlexGrid.TabIndex = 1
        Me.FlexGrid.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FlexGrid_Sheet1
        '
        Me.FlexGrid_Sheet1.Reset()
        Me.FlexGrid_Sheet1.SheetName = "Sheet1"
        Me.FlexGrid_Sheet1.ColumnCount = 85
        Me.FlexGrid_Sheet1.RowCount = 1
        Me.FlexGrid_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "選択"
        Me.FlexGrid_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.FlexGrid_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.FlexGrid_Sheet1.Columns.Get(0).Label = "選択"
        Me.FlexGrid_Sheet1.Columns.Get(0).Locked = False
        Me.FlexGrid_Sheet1.Columns.Get(0).Width = 50.0!
        Me.FlexGrid_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FlexGrid_Sheet1.RowHeader.Columns.Get(0).Width = 50.0!
        Me.FlexGrid_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FlexForm
        '
        Me.AcceptButton = Me.BtnEnt1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnEsc1
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.FlexGrid)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "FlexForm"
        Me.ShowInTaskbar = False
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlexGrid_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaStr1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents BtnEnt1 As System.Windows.Forms.Button
    Friend WithEvents BtnEsc1 As System.Windows.Forms.Button
    Friend WithEvents BtnAll1 As System.Windows.Forms.Button
    Friend WithEvents BtnClr1 As System.Windows.Forms.Button
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents FlexGrid As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FlexGrid_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
