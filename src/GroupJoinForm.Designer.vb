<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GroupJoinForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GroupJoinForm))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.GroupGrid = New FarPoint.Win.Spread.FpSpread()
        Me.GroupGrid_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        CType(Me.GroupGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupGrid_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 455)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(640, 25)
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
        Me.PnlTop1.Controls.Add(Me.BtnClo1)
        Me.PnlTop1.Controls.Add(Me.HelpButton)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(640, 56)
        Me.PnlTop1.TabIndex = 80
        '
        'BtnClo1
        '
        Me.BtnClo1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClo1.Image = CType(resources.GetObject("BtnClo1.Image"), System.Drawing.Image)
        Me.BtnClo1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClo1.Location = New System.Drawing.Point(8, 8)
        Me.BtnClo1.Name = "BtnClo1"
        Me.BtnClo1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnClo1.Size = New System.Drawing.Size(88, 39)
        Me.BtnClo1.TabIndex = 50
        Me.BtnClo1.Text = "閉じる"
        Me.BtnClo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClo1.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.Image = CType(resources.GetObject("BtnHlp1.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(588, 8)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(40, 39)
        Me.HelpButton.TabIndex = 51
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'GroupGrid
        '
        Me.GroupGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GroupGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupGrid.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.GroupGrid.Location = New System.Drawing.Point(0, 56)
        Me.GroupGrid.Name = "XssGrj1"
        Me.GroupGrid.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.GroupGrid_Sheet1})
        Me.GroupGrid.Size = New System.Drawing.Size(640, 399)
        Me.GroupGrid.TabIndex = 1
        Me.GroupGrid.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'GroupGrid_Sheet1
        '
        Me.GroupGrid_Sheet1.Reset()
        Me.GroupGrid_Sheet1.SheetName = "Sheet1"
        Me.GroupGrid_Sheet1.ColumnCount = 3
        Me.GroupGrid_Sheet1.RowCount = 3
        Me.GroupGrid_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "クラス"
        Me.GroupGrid_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "グループ名"
        Me.GroupGrid_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "顧客ファイル数"
        Me.GroupGrid_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.GroupGrid_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.GroupGrid_Sheet1.Columns.Get(0).Label = "クラス"
        Me.GroupGrid_Sheet1.Columns.Get(0).Locked = True
        Me.GroupGrid_Sheet1.Columns.Get(0).Width = 200.0!
        Me.GroupGrid_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.GroupGrid_Sheet1.Columns.Get(1).Label = "グループ名"
        Me.GroupGrid_Sheet1.Columns.Get(1).Locked = True
        Me.GroupGrid_Sheet1.Columns.Get(1).Width = 260.0!
        Me.GroupGrid_Sheet1.Columns.Get(2).Label = "顧客ファイル数"
        Me.GroupGrid_Sheet1.Columns.Get(2).Locked = True
        Me.GroupGrid_Sheet1.Columns.Get(2).Width = 100.0!
        Me.GroupGrid_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.GroupGrid_Sheet1.RowHeader.Columns.Get(0).Width = 50.0!
        Me.GroupGrid_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'GroupJoinForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClo1
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.GroupGrid)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "GroupJoinForm"
        Me.ShowInTaskbar = False
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        CType(Me.GroupGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupGrid_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaStr1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents BtnClo1 As System.Windows.Forms.Button
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents GroupGrid As FarPoint.Win.Spread.FpSpread
    Friend WithEvents GroupGrid_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
