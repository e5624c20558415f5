<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemLookupForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemLookupForm))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.FilterGroup = New System.Windows.Forms.GroupBox()
        Me.BtnFlt1 = New System.Windows.Forms.Button()
        Me.FilterStatusLabel = New System.Windows.Forms.Label()
        Me.BarcodeGroup = New System.Windows.Forms.GroupBox()
        Me.BarcodeMatchButton = New System.Windows.Forms.Button()
        Me.BarcodeBox = New System.Windows.Forms.TextBox()
        Me.BarcodeClearButton = New System.Windows.Forms.Button()
        Me.QuickSearchGroup = New System.Windows.Forms.GroupBox()
        Me.QuickClearButton = New System.Windows.Forms.Button()
        Me.QuickSearchButton = New System.Windows.Forms.Button()
        Me.TxtIpf1 = New System.Windows.Forms.TextBox()
        Me.QuickItemButton = New System.Windows.Forms.Button()
        Me.QuickSearchLabel = New System.Windows.Forms.Label()
        Me.BtnGrp1 = New System.Windows.Forms.Button()
        Me.ProcessingLabel = New System.Windows.Forms.Label()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.LblDev0 = New System.Windows.Forms.Label()
        Me.ResultSpread = New FarPoint.Win.Spread.FpSpread()
        Me.XssAas1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PnlTop1.SuspendLayout()
        Me.FilterGroup.SuspendLayout()
        Me.BarcodeGroup.SuspendLayout()
        Me.QuickSearchGroup.SuspendLayout()
        Me.BottomPanel.SuspendLayout()
        CType(Me.ResultSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssAas1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnlTop1
        '
        Me.PnlTop1.Controls.Add(Me.FilterGroup)
        Me.PnlTop1.Controls.Add(Me.BarcodeGroup)
        Me.PnlTop1.Controls.Add(Me.QuickSearchGroup)
        Me.PnlTop1.Controls.Add(Me.BtnGrp1)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(1098, 55)
        Me.PnlTop1.TabIndex = 3
        '
        'FilterGroup
        '
        Me.FilterGroup.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.FilterGroup.Controls.Add(Me.BtnFlt1)
        Me.FilterGroup.Controls.Add(Me.FilterStatusLabel)
        Me.FilterGroup.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FilterGroup.Location = New System.Drawing.Point(150, 4)
        Me.FilterGroup.Name = "FilterGroup"
        Me.FilterGroup.Size = New System.Drawing.Size(202, 44)
        Me.FilterGroup.TabIndex = 31
        Me.FilterGroup.TabStop = False
        Me.FilterGroup.Text = "絞り込み"
        '
        'BtnFlt1
        '
        Me.BtnFlt1.Enabled = False
        Me.BtnFlt1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnFlt1.Location = New System.Drawing.Point(148, 16)
        Me.BtnFlt1.Name = "BtnFlt1"
        Me.BtnFlt1.Size = New System.Drawing.Size(48, 24)
        Me.BtnFlt1.TabIndex = 1
        Me.BtnFlt1.Text = "解除"
        Me.BtnFlt1.UseVisualStyleBackColor = True
        '
        'FilterStatusLabel
        '
        Me.FilterStatusLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FilterStatusLabel.ForeColor = System.Drawing.Color.Black
        Me.FilterStatusLabel.Location = New System.Drawing.Point(8, 16)
        Me.FilterStatusLabel.Name = "FilterStatusLabel"
        Me.FilterStatusLabel.Size = New System.Drawing.Size(138, 24)
        Me.FilterStatusLabel.TabIndex = 0
        Me.FilterStatusLabel.Text = "未実行"
        Me.FilterStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BarcodeGroup
        '
        Me.BarcodeGroup.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.BarcodeGroup.Controls.Add(Me.BarcodeMatchButton)
        Me.BarcodeGroup.Controls.Add(Me.BarcodeBox)
        Me.BarcodeGroup.Controls.Add(Me.BarcodeClearButton)
        Me.BarcodeGroup.Location = New System.Drawing.Point(834, 4)
        Me.BarcodeGroup.Name = "BarcodeGroup"
        Me.BarcodeGroup.Size = New System.Drawing.Size(237, 44)
        Me.BarcodeGroup.TabIndex = 33
        Me.BarcodeGroup.TabStop = False
        Me.BarcodeGroup.Text = "バーコード照合"
        '
        'BarcodeMatchButton
        '
        Me.BarcodeMatchButton.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BarcodeMatchButton.Location = New System.Drawing.Point(184, 16)
        Me.BarcodeMatchButton.Name = "BarcodeMatchButton"
        Me.BarcodeMatchButton.Size = New System.Drawing.Size(48, 24)
        Me.BarcodeMatchButton.TabIndex = 6
        Me.BarcodeMatchButton.Text = "照合"
        Me.BarcodeMatchButton.UseVisualStyleBackColor = True
        '
        'BarcodeBox
        '
        Me.BarcodeBox.BackColor = System.Drawing.Color.Ivory
        Me.BarcodeBox.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BarcodeBox.Location = New System.Drawing.Point(54, 17)
        Me.BarcodeBox.Name = "BarcodeBox"
        Me.BarcodeBox.Size = New System.Drawing.Size(130, 22)
        Me.BarcodeBox.TabIndex = 5
        '
        'BarcodeClearButton
        '
        Me.BarcodeClearButton.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BarcodeClearButton.Location = New System.Drawing.Point(6, 16)
        Me.BarcodeClearButton.Name = "BarcodeClearButton"
        Me.BarcodeClearButton.Size = New System.Drawing.Size(48, 24)
        Me.BarcodeClearButton.TabIndex = 4
        Me.BarcodeClearButton.Text = "クリア"
        Me.BarcodeClearButton.UseVisualStyleBackColor = True
        '
        'QuickSearchGroup
        '
        Me.QuickSearchGroup.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.QuickSearchGroup.Controls.Add(Me.QuickClearButton)
        Me.QuickSearchGroup.Controls.Add(Me.QuickSearchButton)
        Me.QuickSearchGroup.Controls.Add(Me.TxtIpf1)
        Me.QuickSearchGroup.Controls.Add(Me.QuickItemButton)
        Me.QuickSearchGroup.Controls.Add(Me.QuickSearchLabel)
        Me.QuickSearchGroup.Location = New System.Drawing.Point(358, 4)
        Me.QuickSearchGroup.Name = "QuickSearchGroup"
        Me.QuickSearchGroup.Size = New System.Drawing.Size(470, 44)
        Me.QuickSearchGroup.TabIndex = 32
        Me.QuickSearchGroup.TabStop = False
        Me.QuickSearchGroup.Text = "一発検索"
        '
        'QuickClearButton
        '
        Me.QuickClearButton.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.QuickClearButton.Location = New System.Drawing.Point(209, 16)
        Me.QuickClearButton.Name = "QuickClearButton"
        Me.QuickClearButton.Size = New System.Drawing.Size(48, 24)
        Me.QuickClearButton.TabIndex = 3
        Me.QuickClearButton.Text = "クリア"
        Me.QuickClearButton.UseVisualStyleBackColor = True
        '
        'QuickSearchButton
        '
        Me.QuickSearchButton.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.QuickSearchButton.Location = New System.Drawing.Point(417, 16)
        Me.QuickSearchButton.Name = "QuickSearchButton"
        Me.QuickSearchButton.Size = New System.Drawing.Size(48, 24)
        Me.QuickSearchButton.TabIndex = 5
        Me.QuickSearchButton.Text = "検索"
        Me.QuickSearchButton.UseVisualStyleBackColor = True
        '
        'TxtIpf1
        '
        Me.TxtIpf1.BackColor = System.Drawing.Color.Ivory
        Me.TxtIpf1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtIpf1.Location = New System.Drawing.Point(257, 17)
        Me.TxtIpf1.Name = "TxtIpf1"
        Me.TxtIpf1.Size = New System.Drawing.Size(160, 22)
        Me.TxtIpf1.TabIndex = 4
        '
        'QuickItemButton
        '
        Me.QuickItemButton.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.QuickItemButton.Location = New System.Drawing.Point(153, 16)
        Me.QuickItemButton.Name = "QuickItemButton"
        Me.QuickItemButton.Size = New System.Drawing.Size(48, 24)
        Me.QuickItemButton.TabIndex = 2
        Me.QuickItemButton.Text = "項目"
        Me.QuickItemButton.UseVisualStyleBackColor = True
        '
        'QuickSearchLabel
        '
        Me.QuickSearchLabel.BackColor = System.Drawing.Color.YellowGreen
        Me.QuickSearchLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QuickSearchLabel.ForeColor = System.Drawing.Color.Black
        Me.QuickSearchLabel.Location = New System.Drawing.Point(6, 16)
        Me.QuickSearchLabel.Name = "QuickSearchLabel"
        Me.QuickSearchLabel.Size = New System.Drawing.Size(146, 24)
        Me.QuickSearchLabel.TabIndex = 1
        Me.QuickSearchLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnGrp1
        '
        Me.BtnGrp1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnGrp1.Image = CType(resources.GetObject("BtnGrp1.Image"), System.Drawing.Image)
        Me.BtnGrp1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnGrp1.Location = New System.Drawing.Point(8, 8)
        Me.BtnGrp1.Name = "BtnGrp1"
        Me.BtnGrp1.Size = New System.Drawing.Size(136, 40)
        Me.BtnGrp1.TabIndex = 28
        Me.BtnGrp1.Text = "グループ変更"
        Me.BtnGrp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnGrp1.UseVisualStyleBackColor = True
        '
        'ProcessingLabel
        '
        Me.ProcessingLabel.BackColor = System.Drawing.Color.DodgerBlue
        Me.ProcessingLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ProcessingLabel.ForeColor = System.Drawing.Color.White
        Me.ProcessingLabel.Location = New System.Drawing.Point(8, 70)
        Me.ProcessingLabel.Name = "ProcessingLabel"
        Me.ProcessingLabel.Size = New System.Drawing.Size(296, 24)
        Me.ProcessingLabel.TabIndex = 29
        Me.ProcessingLabel.Text = "スカイ処理中です・・・"
        Me.ProcessingLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ProcessingLabel.Visible = False
        '
        'BottomPanel
        '
        Me.BottomPanel.Controls.Add(Me.LblDev0)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomPanel.Location = New System.Drawing.Point(0, 390)
        Me.BottomPanel.Name = "BottomPanel"
        Me.BottomPanel.Size = New System.Drawing.Size(1098, 47)
        Me.BottomPanel.TabIndex = 31
        Me.BottomPanel.Visible = False
        '
        'LblDev0
        '
        Me.LblDev0.AutoSize = True
        Me.LblDev0.BackColor = System.Drawing.Color.Orchid
        Me.LblDev0.Location = New System.Drawing.Point(25, 16)
        Me.LblDev0.Name = "LblDev0"
        Me.LblDev0.Size = New System.Drawing.Size(167, 13)
        Me.LblDev0.TabIndex = 0
        Me.LblDev0.Text = "＜将来のカスタマイズ開発用＞"
        '
        'ResultSpread
        '
        Me.ResultSpread.AccessibleDescription = "ResultSpread, Sheet1, Row 0, Column 0, "
        Me.ResultSpread.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.ResultSpread.Location = New System.Drawing.Point(16, 86)
        Me.ResultSpread.Name = "ResultSpread"
        Me.ResultSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssAas1_Sheet1})
        Me.ResultSpread.Size = New System.Drawing.Size(1069, 176)
        Me.ResultSpread.TabIndex = 32
        Me.ResultSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'XssAas1_Sheet1
        '
        Me.XssAas1_Sheet1.Reset()
        Me.XssAas1_Sheet1.SheetName = "Sheet1"
        Me.XssAas1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssAas1_Sheet1.ColumnCount = 85
        Me.XssAas1_Sheet1.RowCount = 5
        Me.XssAas1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAas1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAas1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.XssAas1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "<条件検索>"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "文字1"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 36).Value = "文字36"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 37).Value = "日付1"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 48).Value = "日付12"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 49).Value = "数値1"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 60).Value = "数値12"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 61).Value = "チェック1"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 72).Value = "チェック12"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 73).Value = "履歴行数"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 74).Value = "履歴チェック数"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 75).Value = "履歴最後日付"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 76).Value = "履歴累計数値"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 77).Value = "<!>"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 78).Value = "<!>"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 79).Value = "<!>"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 80).Value = "更新日"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 81).Value = "<!>"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 82).Value = "<!>"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 83).Value = "<!>"
        Me.XssAas1_Sheet1.ColumnHeader.Cells.Get(0, 84).Value = "<idz>"
        Me.XssAas1_Sheet1.ColumnHeader.Rows.Get(0).Height = 35.0!
        Me.XssAas1_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.White
        Me.XssAas1_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.XssAas1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAas1_Sheet1.Columns.Get(0).Label = "<条件検索>"
        Me.XssAas1_Sheet1.Columns.Get(0).Locked = False
        Me.XssAas1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAas1_Sheet1.Columns.Get(0).Width = 20.0!
        Me.XssAas1_Sheet1.Columns.Get(1).Label = "文字1"
        Me.XssAas1_Sheet1.Columns.Get(1).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(2).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(3).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(4).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(5).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(6).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(7).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(8).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(9).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(10).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(11).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(12).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(13).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(14).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(15).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(16).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(17).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(18).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(19).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(20).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(21).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(22).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(23).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(24).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(25).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(26).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(27).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(28).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(29).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(30).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(31).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(32).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(33).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(34).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(35).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(36).Label = "文字36"
        Me.XssAas1_Sheet1.Columns.Get(36).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(37).Label = "日付1"
        Me.XssAas1_Sheet1.Columns.Get(37).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(38).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(39).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(40).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(41).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(42).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(43).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(44).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(45).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(46).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(47).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(48).Label = "日付12"
        Me.XssAas1_Sheet1.Columns.Get(48).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(49).Label = "数値1"
        Me.XssAas1_Sheet1.Columns.Get(49).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(50).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(51).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(52).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(53).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(54).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(55).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(56).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(57).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(58).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(59).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(60).Label = "数値12"
        Me.XssAas1_Sheet1.Columns.Get(60).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(61).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAas1_Sheet1.Columns.Get(61).Label = "チェック1"
        Me.XssAas1_Sheet1.Columns.Get(61).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(62).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAas1_Sheet1.Columns.Get(62).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(63).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAas1_Sheet1.Columns.Get(63).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(64).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAas1_Sheet1.Columns.Get(64).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(65).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAas1_Sheet1.Columns.Get(65).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(66).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAas1_Sheet1.Columns.Get(66).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(67).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAas1_Sheet1.Columns.Get(67).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(68).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAas1_Sheet1.Columns.Get(68).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(69).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAas1_Sheet1.Columns.Get(69).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(70).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAas1_Sheet1.Columns.Get(70).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(71).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAas1_Sheet1.Columns.Get(71).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(72).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAas1_Sheet1.Columns.Get(72).Label = "チェック12"
        Me.XssAas1_Sheet1.Columns.Get(72).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(73).Label = "履歴行数"
        Me.XssAas1_Sheet1.Columns.Get(73).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(74).Label = "履歴チェック数"
        Me.XssAas1_Sheet1.Columns.Get(74).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(75).Label = "履歴最後日付"
        Me.XssAas1_Sheet1.Columns.Get(75).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(76).Label = "履歴累計数値"
        Me.XssAas1_Sheet1.Columns.Get(76).Width = 30.0!
        Me.XssAas1_Sheet1.Columns.Get(77).Label = "<!>"
        Me.XssAas1_Sheet1.Columns.Get(77).Width = 20.0!
        Me.XssAas1_Sheet1.Columns.Get(78).Label = "<!>"
        Me.XssAas1_Sheet1.Columns.Get(78).Width = 20.0!
        Me.XssAas1_Sheet1.Columns.Get(79).Label = "<!>"
        Me.XssAas1_Sheet1.Columns.Get(79).Width = 20.0!
        Me.XssAas1_Sheet1.Columns.Get(80).CellType = TextCellType2
        Me.XssAas1_Sheet1.Columns.Get(80).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssAas1_Sheet1.Columns.Get(80).Label = "更新日"
        Me.XssAas1_Sheet1.Columns.Get(80).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAas1_Sheet1.Columns.Get(81).CellType = TextCellType3
        Me.XssAas1_Sheet1.Columns.Get(81).Label = "<!>"
        Me.XssAas1_Sheet1.Columns.Get(81).Width = 20.0!
        Me.XssAas1_Sheet1.Columns.Get(82).CellType = TextCellType4
        Me.XssAas1_Sheet1.Columns.Get(82).Label = "<!>"
        Me.XssAas1_Sheet1.Columns.Get(82).Width = 20.0!
        Me.XssAas1_Sheet1.Columns.Get(83).CellType = TextCellType5
        Me.XssAas1_Sheet1.Columns.Get(83).Label = "<!>"
        Me.XssAas1_Sheet1.Columns.Get(83).Width = 20.0!
        Me.XssAas1_Sheet1.Columns.Get(84).CellType = TextCellType6
        Me.XssAas1_Sheet1.Columns.Get(84).Label = "<idz>"
        Me.XssAas1_Sheet1.Columns.Get(84).Width = 20.0!
        Me.XssAas1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAas1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAas1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssAas1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAas1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssAas1_Sheet1.RowHeader.Columns.Get(0).Width = 50.0!
        Me.XssAas1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ItemLookupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1098, 437)
        Me.Controls.Add(Me.ResultSpread)
        Me.Controls.Add(Me.BottomPanel)
        Me.Controls.Add(Me.ProcessingLabel)
        Me.Controls.Add(Me.PnlTop1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ItemLookupForm"
        Me.PnlTop1.ResumeLayout(False)
        Me.FilterGroup.ResumeLayout(False)
        Me.BarcodeGroup.ResumeLayout(False)
        Me.BarcodeGroup.PerformLayout()
        Me.QuickSearchGroup.ResumeLayout(False)
        Me.QuickSearchGroup.PerformLayout()
        Me.BottomPanel.ResumeLayout(False)
        Me.BottomPanel.PerformLayout()
        CType(Me.ResultSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssAas1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents BtnGrp1 As System.Windows.Forms.Button
    Friend WithEvents ProcessingLabel As System.Windows.Forms.Label
    Friend WithEvents QuickSearchGroup As System.Windows.Forms.GroupBox
    Friend WithEvents QuickSearchLabel As System.Windows.Forms.Label
    Friend WithEvents QuickSearchButton As System.Windows.Forms.Button
    Friend WithEvents TxtIpf1 As System.Windows.Forms.TextBox
    Friend WithEvents QuickItemButton As System.Windows.Forms.Button
    Friend WithEvents QuickClearButton As System.Windows.Forms.Button
    Friend WithEvents BarcodeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents BarcodeMatchButton As System.Windows.Forms.Button
    Friend WithEvents BarcodeBox As System.Windows.Forms.TextBox
    Friend WithEvents BarcodeClearButton As System.Windows.Forms.Button
    Friend WithEvents BottomPanel As System.Windows.Forms.Panel
    Friend WithEvents LblDev0 As System.Windows.Forms.Label
    Friend WithEvents ResultSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssAas1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FilterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents BtnFlt1 As System.Windows.Forms.Button
    Friend WithEvents FilterStatusLabel As System.Windows.Forms.Label
End Class
