<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LogoPicture = New System.Windows.Forms.PictureBox()
        Me.PicImg1 = New System.Windows.Forms.PictureBox()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.CopyrightLabel = New System.Windows.Forms.Label()
        Me.SupportedOsLabel = New System.Windows.Forms.Label()
        Me.LimitsSpread = New FarPoint.Win.Spread.FpSpread()
        Me.XssVer1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.FreeEditionPicture = New System.Windows.Forms.PictureBox()
        Me.StaStr1.SuspendLayout()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicImg1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LimitsSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssVer1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FreeEditionPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 384)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(566, 25)
        Me.StaStr1.SizingGrip = False
        Me.StaStr1.TabIndex = 7
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(22, 20)
        Me.StatusLabel.Text = "　"
        '
        'LogoPicture
        '
        Me.LogoPicture.Image = CType(resources.GetObject("PicCop1.Image"), System.Drawing.Image)
        Me.LogoPicture.Location = New System.Drawing.Point(472, 8)
        Me.LogoPicture.Name = "LogoPicture"
        Me.LogoPicture.Size = New System.Drawing.Size(80, 40)
        Me.LogoPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LogoPicture.TabIndex = 80
        Me.LogoPicture.TabStop = False
        '
        'PicImg1
        '
        Me.PicImg1.Image = CType(resources.GetObject("PicImg1.Image"), System.Drawing.Image)
        Me.PicImg1.Location = New System.Drawing.Point(12, 109)
        Me.PicImg1.Name = "PicImg1"
        Me.PicImg1.Size = New System.Drawing.Size(48, 48)
        Me.PicImg1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicImg1.TabIndex = 81
        Me.PicImg1.TabStop = False
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.BackColor = System.Drawing.Color.DarkGreen
        Me.ProductNameLabel.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ProductNameLabel.ForeColor = System.Drawing.Color.AliceBlue
        Me.ProductNameLabel.Location = New System.Drawing.Point(8, 56)
        Me.ProductNameLabel.Name = "ProductNameLabel"
        Me.ProductNameLabel.Size = New System.Drawing.Size(552, 56)
        Me.ProductNameLabel.TabIndex = 82
        Me.ProductNameLabel.Text = "  『顧客番？？？ハイパ・10ユーザー 6.0☆』"
        Me.ProductNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CopyrightLabel
        '
        Me.CopyrightLabel.BackColor = System.Drawing.Color.DarkGreen
        Me.CopyrightLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CopyrightLabel.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.CopyrightLabel.Location = New System.Drawing.Point(8, 136)
        Me.CopyrightLabel.Name = "CopyrightLabel"
        Me.CopyrightLabel.Size = New System.Drawing.Size(552, 24)
        Me.CopyrightLabel.TabIndex = 84
        Me.CopyrightLabel.Text = "Copyright(C) 1998-2020 TorviVik.☆"
        Me.CopyrightLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SupportedOsLabel
        '
        Me.SupportedOsLabel.BackColor = System.Drawing.Color.DarkGreen
        Me.SupportedOsLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SupportedOsLabel.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.SupportedOsLabel.Location = New System.Drawing.Point(8, 112)
        Me.SupportedOsLabel.Name = "SupportedOsLabel"
        Me.SupportedOsLabel.Size = New System.Drawing.Size(552, 24)
        Me.SupportedOsLabel.TabIndex = 83
        Me.SupportedOsLabel.Text = "稼働対象OS：日本語 Windows 10(バージョン制限考慮)☆"
        Me.SupportedOsLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LimitsSpread
        '
        Me.LimitsSpread.AccessibleDescription = "LimitsSpread, Sheet1, Row 0, Column 0, "
        Me.LimitsSpread.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LimitsSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.LimitsSpread.Location = New System.Drawing.Point(8, 176)
        Me.LimitsSpread.Name = "LimitsSpread"
        Me.LimitsSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssVer1_Sheet1})
        Me.LimitsSpread.Size = New System.Drawing.Size(560, 203)
        Me.LimitsSpread.TabIndex = 85
        Me.LimitsSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'XssVer1_Sheet1
        '
        Me.XssVer1_Sheet1.Reset()
        Me.XssVer1_Sheet1.SheetName = "Sheet1"
        Me.XssVer1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssVer1_Sheet1.ColumnCount = 2
        Me.XssVer1_Sheet1.RowCount = 10
        Me.XssVer1_Sheet1.Cells.Get(0, 1).CellType = TextCellType7
        Me.XssVer1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.XssVer1_Sheet1.Cells.Get(0, 1).Value = "（グループを任意に決めて、自由に管理できます）"
        Me.XssVer1_Sheet1.Cells.Get(1, 1).CellType = TextCellType8
        Me.XssVer1_Sheet1.Cells.Get(1, 1).Locked = True
        Me.XssVer1_Sheet1.Cells.Get(1, 1).Value = "（1グループ内の保存数です）"
        Me.XssVer1_Sheet1.Cells.Get(2, 1).CellType = TextCellType9
        Me.XssVer1_Sheet1.Cells.Get(2, 1).Locked = True
        Me.XssVer1_Sheet1.Cells.Get(2, 1).Value = "（最大グループ数×最大1グループ保存数です）"
        Me.XssVer1_Sheet1.Cells.Get(3, 1).CellType = TextCellType10
        Me.XssVer1_Sheet1.Cells.Get(3, 1).Locked = True
        Me.XssVer1_Sheet1.Cells.Get(3, 1).Value = "（「履歴入力」での入力行数です）"
        Me.XssVer1_Sheet1.Cells.Get(4, 1).CellType = TextCellType11
        Me.XssVer1_Sheet1.Cells.Get(4, 1).Locked = True
        Me.XssVer1_Sheet1.Cells.Get(4, 1).Value = "（1顧客あたりの拡張入力行数です）"
        Me.XssVer1_Sheet1.Cells.Get(5, 1).CellType = TextCellType12
        Me.XssVer1_Sheet1.Cells.Get(5, 1).Locked = True
        Me.XssVer1_Sheet1.Cells.Get(5, 1).Value = "（1顧客あたりの、ローカルでの画像管理数です）"
        Me.XssVer1_Sheet1.Cells.Get(6, 1).CellType = TextCellType13
        Me.XssVer1_Sheet1.Cells.Get(6, 1).Locked = True
        Me.XssVer1_Sheet1.Cells.Get(6, 1).Value = "（1顧客あたりの、ローカルでのPDF管理数です）"
        Me.XssVer1_Sheet1.Cells.Get(7, 1).CellType = TextCellType14
        Me.XssVer1_Sheet1.Cells.Get(7, 1).Locked = True
        Me.XssVer1_Sheet1.Cells.Get(7, 1).Value = "（各項目ごとで、各々の登録数まで管理できます）"
        Me.XssVer1_Sheet1.Cells.Get(8, 1).CellType = TextCellType15
        Me.XssVer1_Sheet1.Cells.Get(8, 1).Locked = True
        Me.XssVer1_Sheet1.Cells.Get(8, 1).Value = "（複数管理でき、印刷パターンを切り替えることもできます）"
        Me.XssVer1_Sheet1.Cells.Get(9, 1).CellType = TextCellType16
        Me.XssVer1_Sheet1.Cells.Get(9, 1).Locked = True
        Me.XssVer1_Sheet1.Cells.Get(9, 1).Value = "（複数の異なる項目を管理でき、切り替えて使用できます）"
        '
        'XssVer1_Sheet1.ColumnFooterSheetCornerStyle
        '
        Me.XssVer1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssVer1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssVer1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.XssVer1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssVer1_Sheet1.ColumnHeader.Visible = False
        Me.XssVer1_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.Honeydew
        Me.XssVer1_Sheet1.Columns.Get(0).CanFocus = False
        Me.XssVer1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.XssVer1_Sheet1.Columns.Get(0).Width = 80.0!
        Me.XssVer1_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.Gainsboro
        Me.XssVer1_Sheet1.Columns.Get(1).CanFocus = False
        Me.XssVer1_Sheet1.Columns.Get(1).CellType = TextCellType17
        Me.XssVer1_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.XssVer1_Sheet1.Columns.Get(1).Locked = False
        Me.XssVer1_Sheet1.Columns.Get(1).Width = 310.0!
        '
        'XssVer1_Sheet1.RowHeader
        '
        Me.XssVer1_Sheet1.RowHeader.Cells.Get(0, 0).Value = "最大グループ数"
        Me.XssVer1_Sheet1.RowHeader.Cells.Get(1, 0).Value = "最大1グループ保存数"
        Me.XssVer1_Sheet1.RowHeader.Cells.Get(2, 0).Value = "最大保存数"
        Me.XssVer1_Sheet1.RowHeader.Cells.Get(3, 0).Value = "最大履歴行数"
        Me.XssVer1_Sheet1.RowHeader.Cells.Get(4, 0).Value = "最大拡張行数"
        Me.XssVer1_Sheet1.RowHeader.Cells.Get(5, 0).Value = "最大画像管理数"
        Me.XssVer1_Sheet1.RowHeader.Cells.Get(6, 0).Value = "最大PDF管理数"
        Me.XssVer1_Sheet1.RowHeader.Cells.Get(7, 0).Value = "最大マスター登録数"
        Me.XssVer1_Sheet1.RowHeader.Cells.Get(8, 0).Value = "最大印刷書式数"
        Me.XssVer1_Sheet1.RowHeader.Cells.Get(9, 0).Value = "最大クラス数"
        '
        'XssVer1_Sheet1.RowHeader.Columns.Default
        '
        Me.XssVer1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssVer1_Sheet1.RowHeader.Columns.Get(0).Width = 160.0!
        Me.XssVer1_Sheet1.Rows.Get(6).Label = "最大PDF管理数"
        Me.XssVer1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'BtnClo1
        '
        Me.BtnClo1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClo1.Image = CType(resources.GetObject("BtnClo1.Image"), System.Drawing.Image)
        Me.BtnClo1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClo1.Location = New System.Drawing.Point(16, 8)
        Me.BtnClo1.Name = "BtnClo1"
        Me.BtnClo1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnClo1.Size = New System.Drawing.Size(96, 39)
        Me.BtnClo1.TabIndex = 86
        Me.BtnClo1.Text = "閉じる"
        Me.BtnClo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClo1.UseVisualStyleBackColor = True
        '
        'FreeEditionPicture
        '
        Me.FreeEditionPicture.Image = CType(resources.GetObject("PicFre1.Image"), System.Drawing.Image)
        Me.FreeEditionPicture.Location = New System.Drawing.Point(492, 109)
        Me.FreeEditionPicture.Name = "FreeEditionPicture"
        Me.FreeEditionPicture.Size = New System.Drawing.Size(60, 24)
        Me.FreeEditionPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.FreeEditionPicture.TabIndex = 87
        Me.FreeEditionPicture.TabStop = False
        Me.FreeEditionPicture.Visible = False
        '
        'AboutForm
        '
        Me.AcceptButton = Me.BtnClo1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClo1
        Me.ClientSize = New System.Drawing.Size(566, 409)
        Me.Controls.Add(Me.FreeEditionPicture)
        Me.Controls.Add(Me.BtnClo1)
        Me.Controls.Add(Me.PicImg1)
        Me.Controls.Add(Me.LimitsSpread)
        Me.Controls.Add(Me.SupportedOsLabel)
        Me.Controls.Add(Me.CopyrightLabel)
        Me.Controls.Add(Me.ProductNameLabel)
        Me.Controls.Add(Me.LogoPicture)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutForm"
        Me.ShowInTaskbar = False
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicImg1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LimitsSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssVer1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FreeEditionPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaStr1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LogoPicture As System.Windows.Forms.PictureBox
    Friend WithEvents PicImg1 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductNameLabel As System.Windows.Forms.Label
    Friend WithEvents CopyrightLabel As System.Windows.Forms.Label
    Friend WithEvents SupportedOsLabel As System.Windows.Forms.Label
    Friend WithEvents LimitsSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssVer1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents BtnClo1 As System.Windows.Forms.Button
    Friend WithEvents FreeEditionPicture As System.Windows.Forms.PictureBox
End Class
