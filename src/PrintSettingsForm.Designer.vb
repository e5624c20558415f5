<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PrintSettingsForm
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
        Me.components = New System.ComponentModel.Container()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintSettingsForm))
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.PreviewSpread = New FarPoint.Win.Spread.FpSpread()
        Me.XssRng1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FormatNoticeLabel = New System.Windows.Forms.Label()
        Me.FormatComboBox = New System.Windows.Forms.ComboBox()
        Me.FormatLabel = New System.Windows.Forms.Label()
        Me.BackgroundLabel = New System.Windows.Forms.Label()
        Me.PreviewButton = New System.Windows.Forms.Button()
        Me.BtnPst1 = New System.Windows.Forms.Button()
        Me.CopyButton = New System.Windows.Forms.Button()
        Me.BtnDioI = New System.Windows.Forms.Button()
        Me.BtnDioO = New System.Windows.Forms.Button()
        Me.BtnRst1 = New System.Windows.Forms.Button()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.BtnSve1 = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.EditExitTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FormatSpread = New FarPoint.Win.Spread.FpSpread()
        Me.XssPrf1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.FontPicker = New System.Windows.Forms.FontDialog()
        Me.ColorPicker = New System.Windows.Forms.ColorDialog()
        Me.PnlTop1.SuspendLayout()
        CType(Me.PreviewSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssRng1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StaStr1.SuspendLayout()
        CType(Me.FormatSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssPrf1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnlTop1
        '
        Me.PnlTop1.Controls.Add(Me.PreviewSpread)
        Me.PnlTop1.Controls.Add(Me.FormatNoticeLabel)
        Me.PnlTop1.Controls.Add(Me.FormatComboBox)
        Me.PnlTop1.Controls.Add(Me.FormatLabel)
        Me.PnlTop1.Controls.Add(Me.BackgroundLabel)
        Me.PnlTop1.Controls.Add(Me.PreviewButton)
        Me.PnlTop1.Controls.Add(Me.BtnPst1)
        Me.PnlTop1.Controls.Add(Me.CopyButton)
        Me.PnlTop1.Controls.Add(Me.BtnDioI)
        Me.PnlTop1.Controls.Add(Me.BtnDioO)
        Me.PnlTop1.Controls.Add(Me.BtnRst1)
        Me.PnlTop1.Controls.Add(Me.BtnClo1)
        Me.PnlTop1.Controls.Add(Me.BtnSve1)
        Me.PnlTop1.Controls.Add(Me.HelpButton)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(1103, 99)
        Me.PnlTop1.TabIndex = 14
        '
        'PreviewSpread
        '
        Me.PreviewSpread.AccessibleDescription = "XssPra2, Sheet1, Row 0, Column 0, "
        Me.PreviewSpread.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PreviewSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.PreviewSpread.Location = New System.Drawing.Point(726, 8)
        Me.PreviewSpread.Name = "XssRng1"
        Me.PreviewSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssRng1_Sheet1})
        Me.PreviewSpread.Size = New System.Drawing.Size(193, 44)
        Me.PreviewSpread.TabIndex = 96
        Me.PreviewSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'XssRng1_Sheet1
        '
        Me.XssRng1_Sheet1.Reset()
        Me.XssRng1_Sheet1.SheetName = "Sheet1"
        Me.XssRng1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssRng1_Sheet1.ColumnCount = 3
        Me.XssRng1_Sheet1.RowCount = 1
        NumberCellType1.SpinButton = True
        Me.XssRng1_Sheet1.Cells.Get(0, 0).CellType = NumberCellType1
        Me.XssRng1_Sheet1.Cells.Get(0, 1).CellType = TextCellType1
        Me.XssRng1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssRng1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.XssRng1_Sheet1.Cells.Get(0, 1).Value = "～"
        Me.XssRng1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NumberCellType2.SpinButton = True
        Me.XssRng1_Sheet1.Cells.Get(0, 2).CellType = NumberCellType2
        Me.XssRng1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssRng1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssRng1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.XssRng1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssRng1_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 3
        Me.XssRng1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "プレビュー表示範囲"
        Me.XssRng1_Sheet1.Columns.Get(0).Label = "プレビュー表示範囲"
        Me.XssRng1_Sheet1.Columns.Get(0).Width = 80.0!
        Me.XssRng1_Sheet1.Columns.Get(1).Width = 30.0!
        Me.XssRng1_Sheet1.Columns.Get(2).Width = 80.0!
        Me.XssRng1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssRng1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssRng1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssRng1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssRng1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssRng1_Sheet1.RowHeader.Columns.Get(0).Width = 140.0!
        Me.XssRng1_Sheet1.RowHeader.Visible = False
        Me.XssRng1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FormatNoticeLabel
        '
        Me.FormatNoticeLabel.BackColor = System.Drawing.Color.DarkKhaki
        Me.FormatNoticeLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormatNoticeLabel.ForeColor = System.Drawing.Color.Maroon
        Me.FormatNoticeLabel.Location = New System.Drawing.Point(270, 60)
        Me.FormatNoticeLabel.Name = "LblPrf2"
        Me.FormatNoticeLabel.Size = New System.Drawing.Size(450, 21)
        Me.FormatNoticeLabel.TabIndex = 101
        Me.FormatNoticeLabel.Text = "（複数の書式がありますので、目的の書式を選択して 設定してください）"
        Me.FormatNoticeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormatComboBox
        '
        Me.FormatComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormatComboBox.FormattingEnabled = True
        Me.FormatComboBox.Location = New System.Drawing.Point(137, 60)
        Me.FormatComboBox.Name = "CboPrf1"
        Me.FormatComboBox.Size = New System.Drawing.Size(127, 21)
        Me.FormatComboBox.TabIndex = 100
        '
        'FormatLabel
        '
        Me.FormatLabel.BackColor = System.Drawing.Color.Olive
        Me.FormatLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormatLabel.ForeColor = System.Drawing.Color.White
        Me.FormatLabel.Location = New System.Drawing.Point(25, 60)
        Me.FormatLabel.Name = "LblPrf1"
        Me.FormatLabel.Size = New System.Drawing.Size(106, 21)
        Me.FormatLabel.TabIndex = 99
        Me.FormatLabel.Text = "書式選択"
        Me.FormatLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BackgroundLabel
        '
        Me.BackgroundLabel.BackColor = System.Drawing.Color.DarkKhaki
        Me.BackgroundLabel.Location = New System.Drawing.Point(17, 56)
        Me.BackgroundLabel.Name = "LblBak1"
        Me.BackgroundLabel.Size = New System.Drawing.Size(703, 28)
        Me.BackgroundLabel.TabIndex = 102
        '
        'PreviewButton
        '
        Me.PreviewButton.Image = CType(resources.GetObject("BtnPrv1.Image"), System.Drawing.Image)
        Me.PreviewButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PreviewButton.Location = New System.Drawing.Point(616, 8)
        Me.PreviewButton.Name = "BtnPrv1"
        Me.PreviewButton.Padding = New System.Windows.Forms.Padding(4)
        Me.PreviewButton.Size = New System.Drawing.Size(104, 39)
        Me.PreviewButton.TabIndex = 95
        Me.PreviewButton.Text = "プレビュー"
        Me.PreviewButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PreviewButton.UseVisualStyleBackColor = True
        '
        'BtnPst1
        '
        Me.BtnPst1.Location = New System.Drawing.Point(528, 16)
        Me.BtnPst1.Name = "BtnPst1"
        Me.BtnPst1.Size = New System.Drawing.Size(64, 31)
        Me.BtnPst1.TabIndex = 94
        Me.BtnPst1.Text = "貼り付け"
        Me.BtnPst1.UseVisualStyleBackColor = True
        '
        'CopyButton
        '
        Me.CopyButton.Location = New System.Drawing.Point(464, 16)
        Me.CopyButton.Name = "BtnCpy1"
        Me.CopyButton.Size = New System.Drawing.Size(64, 31)
        Me.CopyButton.TabIndex = 93
        Me.CopyButton.Text = "コピー"
        Me.CopyButton.UseVisualStyleBackColor = True
        '
        'BtnDioI
        '
        Me.BtnDioI.Location = New System.Drawing.Point(384, 16)
        Me.BtnDioI.Name = "BtnDioI"
        Me.BtnDioI.Size = New System.Drawing.Size(64, 31)
        Me.BtnDioI.TabIndex = 92
        Me.BtnDioI.Text = "入力"
        Me.BtnDioI.UseVisualStyleBackColor = True
        '
        'BtnDioO
        '
        Me.BtnDioO.Location = New System.Drawing.Point(320, 16)
        Me.BtnDioO.Name = "BtnDioO"
        Me.BtnDioO.Size = New System.Drawing.Size(64, 31)
        Me.BtnDioO.TabIndex = 91
        Me.BtnDioO.Text = "出力"
        Me.BtnDioO.UseVisualStyleBackColor = True
        '
        'BtnRst1
        '
        Me.BtnRst1.Location = New System.Drawing.Point(240, 16)
        Me.BtnRst1.Name = "BtnRst1"
        Me.BtnRst1.Size = New System.Drawing.Size(64, 31)
        Me.BtnRst1.TabIndex = 90
        Me.BtnRst1.Text = "リセット"
        Me.BtnRst1.UseVisualStyleBackColor = True
        '
        'BtnClo1
        '
        Me.BtnClo1.Image = CType(resources.GetObject("BtnClo1.Image"), System.Drawing.Image)
        Me.BtnClo1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClo1.Location = New System.Drawing.Point(120, 8)
        Me.BtnClo1.Name = "BtnClo1"
        Me.BtnClo1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnClo1.Size = New System.Drawing.Size(96, 39)
        Me.BtnClo1.TabIndex = 85
        Me.BtnClo1.Text = "閉じる"
        Me.BtnClo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClo1.UseVisualStyleBackColor = True
        '
        'BtnSve1
        '
        Me.BtnSve1.Image = CType(resources.GetObject("BtnSve1.Image"), System.Drawing.Image)
        Me.BtnSve1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSve1.Location = New System.Drawing.Point(16, 8)
        Me.BtnSve1.Name = "BtnSve1"
        Me.BtnSve1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnSve1.Size = New System.Drawing.Size(88, 39)
        Me.BtnSve1.TabIndex = 84
        Me.BtnSve1.Text = "保存"
        Me.BtnSve1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSve1.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.AutoSize = True
        Me.HelpButton.Image = CType(resources.GetObject("BtnHlp1.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(1051, 8)
        Me.HelpButton.Name = "BtnHlp1"
        Me.HelpButton.Size = New System.Drawing.Size(40, 38)
        Me.HelpButton.TabIndex = 96
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 681)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(1103, 25)
        Me.StaStr1.SizingGrip = False
        Me.StaStr1.TabIndex = 13
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Name = "StaLbl1"
        Me.StatusLabel.Size = New System.Drawing.Size(22, 20)
        Me.StatusLabel.Text = "　"
        '
        'FormatSpread
        '
        Me.FormatSpread.AccessibleDescription = "XssPrf1, Sheet1, Row 0, Column 0, "
        Me.FormatSpread.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FormatSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FormatSpread.Location = New System.Drawing.Point(11, 105)
        Me.FormatSpread.Name = "XssPrf1"
        Me.FormatSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssPrf1_Sheet1})
        Me.FormatSpread.Size = New System.Drawing.Size(1080, 528)
        Me.FormatSpread.TabIndex = 95
        Me.FormatSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'XssPrf1_Sheet1
        '
        Me.XssPrf1_Sheet1.Reset()
        Me.XssPrf1_Sheet1.SheetName = "Sheet1"
        Me.XssPrf1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssPrf1_Sheet1.ColumnCount = 14
        Me.XssPrf1_Sheet1.RowCount = 97
        Me.XssPrf1_Sheet1.Models = CType(resources.GetObject("XssPrf1_Sheet1.Models"), FarPoint.Win.Spread.SheetView.DocumentModels)
        AppModule.SetPrintLabels(Me.XssPrf1_Sheet1)
        Me.XssPrf1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PrintSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1103, 706)
        Me.Controls.Add(Me.FormatSpread)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "prs1"
        Me.ShowInTaskbar = False
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        CType(Me.PreviewSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssRng1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        CType(Me.FormatSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssPrf1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PnlTop1 As Panel
    Friend WithEvents PreviewButton As Button
    Friend WithEvents BtnPst1 As Button
    Friend WithEvents CopyButton As Button
    Friend WithEvents BtnDioI As Button
    Friend WithEvents BtnDioO As Button
    Friend WithEvents BtnRst1 As Button
    Friend WithEvents BtnClo1 As Button
    Friend WithEvents BtnSve1 As Button
    Friend WithEvents HelpButton As Button
    Friend WithEvents StaStr1 As StatusStrip
    Friend WithEvents StatusLabel As ToolStripStatusLabel
    Friend WithEvents EditExitTimer As Timer
    Friend WithEvents FormatNoticeLabel As Label
    Friend WithEvents FormatComboBox As ComboBox
    Friend WithEvents FormatLabel As Label
    Friend WithEvents BackgroundLabel As Label
    Friend WithEvents FormatSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssPrf1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FontPicker As FontDialog
    Friend WithEvents ColorPicker As ColorDialog
    Friend WithEvents PreviewSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssRng1_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
