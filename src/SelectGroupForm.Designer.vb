<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectGroupForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectGroupForm))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.BtnEsc1 = New System.Windows.Forms.Button()
        Me.BtnEnt1 = New System.Windows.Forms.Button()
        Me.GroupGrid = New FarPoint.Win.Spread.FpSpread()
        Me.XssSelG_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        CType(Me.GroupGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssSelG_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 213)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(424, 25)
        Me.StaStr1.SizingGrip = False
        Me.StaStr1.TabIndex = 6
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
        Me.PnlTop1.Controls.Add(Me.BtnEsc1)
        Me.PnlTop1.Controls.Add(Me.BtnEnt1)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(424, 56)
        Me.PnlTop1.TabIndex = 7
        '
        'BtnEsc1
        '
        Me.BtnEsc1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnEsc1.Image = CType(resources.GetObject("BtnEsc1.Image"), System.Drawing.Image)
        Me.BtnEsc1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEsc1.Location = New System.Drawing.Point(112, 8)
        Me.BtnEsc1.Name = "BtnEsc1"
        Me.BtnEsc1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnEsc1.Size = New System.Drawing.Size(88, 39)
        Me.BtnEsc1.TabIndex = 51
        Me.BtnEsc1.Text = "取消"
        Me.BtnEsc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEsc1.UseVisualStyleBackColor = True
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
        'GroupGrid
        '
        Me.GroupGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GroupGrid.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.GroupGrid.Location = New System.Drawing.Point(0, 56)
        Me.GroupGrid.Name = "GroupGrid"
        Me.GroupGrid.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssSelG_Sheet1})
        Me.GroupGrid.Size = New System.Drawing.Size(424, 157)
        Me.GroupGrid.TabIndex = 8
        Me.GroupGrid.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'XssSelG_Sheet1
        '
        Me.XssSelG_Sheet1.Reset()
        Me.XssSelG_Sheet1.SheetName = "Sheet1"
        Me.XssSelG_Sheet1.ColumnCount = 1
        Me.XssSelG_Sheet1.RowCount = 3
        Me.XssSelG_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "グループ名"
        Me.XssSelG_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.XssSelG_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.XssSelG_Sheet1.Columns.Get(0).Label = "グループ名"
        Me.XssSelG_Sheet1.Columns.Get(0).Locked = True
        Me.XssSelG_Sheet1.Columns.Get(0).Width = 320.0!
        Me.XssSelG_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssSelG_Sheet1.RowHeader.Columns.Get(0).Width = 50.0!
        Me.XssSelG_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'SelectGroupForm
        '
        Me.AcceptButton = Me.BtnEnt1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnEsc1
        Me.ClientSize = New System.Drawing.Size(424, 238)
        Me.Controls.Add(Me.GroupGrid)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "SelectGroupForm"
        Me.ShowInTaskbar = False
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.PnlTop1.ResumeLayout(False)
        CType(Me.GroupGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssSelG_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaStr1 As StatusStrip
    Friend WithEvents StatusLabel As ToolStripStatusLabel
    Friend WithEvents PnlTop1 As Panel
    Friend WithEvents BtnEsc1 As Button
    Friend WithEvents BtnEnt1 As Button
    Friend WithEvents GroupGrid As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssSelG_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
