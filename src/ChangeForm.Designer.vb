<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangeForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChangeForm))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.BtnSve1 = New System.Windows.Forms.Button()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.LblFld1 = New System.Windows.Forms.Label()
        Me.FieldComboBox = New System.Windows.Forms.ComboBox()
        Me.LblFnd1 = New System.Windows.Forms.Label()
        Me.FindTextBox = New System.Windows.Forms.TextBox()
        Me.LblRpl1 = New System.Windows.Forms.Label()
        Me.ReplaceTextBox = New System.Windows.Forms.TextBox()
        Me.BtnRpl1 = New System.Windows.Forms.Button()
        Me.ChangeGrid = New FarPoint.Win.Spread.FpSpread()
        Me.ChangeGrid_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        CType(Me.ChangeGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChangeGrid_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 575)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(960, 25)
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
        Me.PnlTop1.Controls.Add(Me.BtnSve1)
        Me.PnlTop1.Controls.Add(Me.BtnClo1)
        Me.PnlTop1.Controls.Add(Me.HelpButton)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(960, 56)
        Me.PnlTop1.TabIndex = 80
        '
        'BtnSve1
        '
        Me.BtnSve1.Image = CType(resources.GetObject("BtnSve1.Image"), System.Drawing.Image)
        Me.BtnSve1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSve1.Location = New System.Drawing.Point(8, 8)
        Me.BtnSve1.Name = "BtnSve1"
        Me.BtnSve1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnSve1.Size = New System.Drawing.Size(88, 39)
        Me.BtnSve1.TabIndex = 50
        Me.BtnSve1.Text = "保存"
        Me.BtnSve1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSve1.UseVisualStyleBackColor = True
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
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.Image = CType(resources.GetObject("BtnHlp1.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(908, 8)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(40, 39)
        Me.HelpButton.TabIndex = 52
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'LblFld1
        '
        Me.LblFld1.AutoSize = True
        Me.LblFld1.Location = New System.Drawing.Point(8, 68)
        Me.LblFld1.Name = "LblFld1"
        Me.LblFld1.Size = New System.Drawing.Size(60, 13)
        Me.LblFld1.TabIndex = 1
        Me.LblFld1.Text = "置換項目"
        '
        'FieldComboBox
        '
        Me.FieldComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FieldComboBox.FormattingEnabled = True
        Me.FieldComboBox.Location = New System.Drawing.Point(72, 64)
        Me.FieldComboBox.Name = "FieldComboBox"
        Me.FieldComboBox.Size = New System.Drawing.Size(200, 21)
        Me.FieldComboBox.TabIndex = 2
        '
        'LblFnd1
        '
        Me.LblFnd1.AutoSize = True
        Me.LblFnd1.Location = New System.Drawing.Point(288, 68)
        Me.LblFnd1.Name = "LblFnd1"
        Me.LblFnd1.Size = New System.Drawing.Size(60, 13)
        Me.LblFnd1.TabIndex = 3
        Me.LblFnd1.Text = "検索文字"
        '
        'FindTextBox
        '
        Me.FindTextBox.ImeMode = System.Windows.Forms.ImeMode.On
        Me.FindTextBox.Location = New System.Drawing.Point(352, 64)
        Me.FindTextBox.Name = "FindTextBox"
        Me.FindTextBox.Size = New System.Drawing.Size(180, 20)
        Me.FindTextBox.TabIndex = 4
        '
        'LblRpl1
        '
        Me.LblRpl1.AutoSize = True
        Me.LblRpl1.Location = New System.Drawing.Point(548, 68)
        Me.LblRpl1.Name = "LblRpl1"
        Me.LblRpl1.Size = New System.Drawing.Size(60, 13)
        Me.LblRpl1.TabIndex = 5
        Me.LblRpl1.Text = "置換文字"
        '
        'ReplaceTextBox
        '
        Me.ReplaceTextBox.ImeMode = System.Windows.Forms.ImeMode.On
        Me.ReplaceTextBox.Location = New System.Drawing.Point(612, 64)
        Me.ReplaceTextBox.Name = "ReplaceTextBox"
        Me.ReplaceTextBox.Size = New System.Drawing.Size(180, 20)
        Me.ReplaceTextBox.TabIndex = 6
        '
        'BtnRpl1
        '
        Me.BtnRpl1.Location = New System.Drawing.Point(808, 60)
        Me.BtnRpl1.Name = "BtnRpl1"
        Me.BtnRpl1.Size = New System.Drawing.Size(88, 28)
        Me.BtnRpl1.TabIndex = 7
        Me.BtnRpl1.Text = "置換"
        Me.BtnRpl1.UseVisualStyleBackColor = True
        '
        'ChangeGrid
        '
        Me.ChangeGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChangeGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ChangeGrid.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.ChangeGrid.Location = New System.Drawing.Point(0, 96)
        Me.ChangeGrid.Name = "XssChg1"
        Me.ChangeGrid.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.ChangeGrid_Sheet1})
        Me.ChangeGrid.Size = New System.Drawing.Size(960, 479)
        Me.ChangeGrid.TabIndex = 8
        Me.ChangeGrid.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'ChangeGrid_Sheet1
        '
        Me.ChangeGrid_Sheet1.Reset()
        Me.ChangeGrid_Sheet1.SheetName = "Sheet1"
        Me.ChangeGrid_Sheet1.ColumnCount = 86
        Me.ChangeGrid_Sheet1.RowCount = 1
        Me.ChangeGrid_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = ""
        Me.ChangeGrid_Sheet1.ColumnHeader.Cells.Get(0, 85).Value = "変更"
        Me.ChangeGrid_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.ChangeGrid_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.ChangeGrid_Sheet1.Columns.Get(0).Label = ""
        Me.ChangeGrid_Sheet1.Columns.Get(0).Locked = True
        Me.ChangeGrid_Sheet1.Columns.Get(0).Width = 50.0!
        Me.ChangeGrid_Sheet1.Columns.Get(85).CellType = CheckBoxCellType2
        Me.ChangeGrid_Sheet1.Columns.Get(85).Label = "変更"
        Me.ChangeGrid_Sheet1.Columns.Get(85).Locked = False
        Me.ChangeGrid_Sheet1.Columns.Get(85).Width = 50.0!
        Me.ChangeGrid_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.ChangeGrid_Sheet1.RowHeader.Columns.Get(0).Width = 50.0!
        Me.ChangeGrid_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ChangeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClo1
        Me.ClientSize = New System.Drawing.Size(960, 600)
        Me.Controls.Add(Me.ChangeGrid)
        Me.Controls.Add(Me.LblFld1)
        Me.Controls.Add(Me.FieldComboBox)
        Me.Controls.Add(Me.LblFnd1)
        Me.Controls.Add(Me.FindTextBox)
        Me.Controls.Add(Me.LblRpl1)
        Me.Controls.Add(Me.ReplaceTextBox)
        Me.Controls.Add(Me.BtnRpl1)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "ChangeForm"
        Me.ShowInTaskbar = False
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        CType(Me.ChangeGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChangeGrid_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaStr1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents BtnSve1 As System.Windows.Forms.Button
    Friend WithEvents BtnClo1 As System.Windows.Forms.Button
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents LblFld1 As System.Windows.Forms.Label
    Friend WithEvents FieldComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LblFnd1 As System.Windows.Forms.Label
    Friend WithEvents FindTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LblRpl1 As System.Windows.Forms.Label
    Friend WithEvents ReplaceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BtnRpl1 As System.Windows.Forms.Button
    Friend WithEvents ChangeGrid As FarPoint.Win.Spread.FpSpread
    Friend WithEvents ChangeGrid_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
