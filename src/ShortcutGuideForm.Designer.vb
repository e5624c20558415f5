<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ShortcutGuideForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShortcutGuideForm))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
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
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ShortcutSpread = New FarPoint.Win.Spread.FpSpread()
        Me.ShortcutSpread_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PnlTop1.SuspendLayout()
        Me.StaStr1.SuspendLayout()
        CType(Me.ShortcutSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShortcutSpread_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnlTop1
        '
        Me.PnlTop1.Controls.Add(Me.HelpButton)
        Me.PnlTop1.Controls.Add(Me.BtnClo1)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(412, 56)
        Me.PnlTop1.TabIndex = 11
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.AutoSize = True
        Me.HelpButton.Image = CType(resources.GetObject("BtnHlp1.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(360, 8)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(40, 38)
        Me.HelpButton.TabIndex = 83
        Me.HelpButton.UseVisualStyleBackColor = True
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
        Me.BtnClo1.TabIndex = 51
        Me.BtnClo1.Text = "閉じる"
        Me.BtnClo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClo1.UseVisualStyleBackColor = True
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 631)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(412, 25)
        Me.StaStr1.SizingGrip = False
        Me.StaStr1.TabIndex = 10
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(22, 20)
        Me.StatusLabel.Text = "　"
        '
        'ShortcutSpread
        '
        Me.ShortcutSpread.AccessibleDescription = "ShortcutSpread, Sheet1, Row 0, Column 0, ▽画面共通"
        Me.ShortcutSpread.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ShortcutSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.ShortcutSpread.Location = New System.Drawing.Point(16, 62)
        Me.ShortcutSpread.Name = "ShortcutSpread"
        Me.ShortcutSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.ShortcutSpread_Sheet1})
        Me.ShortcutSpread.Size = New System.Drawing.Size(385, 561)
        Me.ShortcutSpread.TabIndex = 12
        Me.ShortcutSpread.TabStop = False
        Me.ShortcutSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'ShortcutSpread_Sheet1
        '
        Me.ShortcutSpread_Sheet1.Reset()
        Me.ShortcutSpread_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        Me.ShortcutSpread_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.ShortcutSpread_Sheet1.ColumnCount = 2
        Me.ShortcutSpread_Sheet1.RowCount = 21
        Me.ShortcutSpread_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ShortcutSpread_Sheet1.Cells.Get(0, 0).CellType = TextCellType1
        Me.ShortcutSpread_Sheet1.Cells.Get(0, 0).ColumnSpan = 2
        Me.ShortcutSpread_Sheet1.Cells.Get(0, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(0, 0).Value = "▽画面共通"
        Me.ShortcutSpread_Sheet1.Cells.Get(1, 0).CellType = TextCellType2
        Me.ShortcutSpread_Sheet1.Cells.Get(1, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(1, 0).Value = "[F1]"
        Me.ShortcutSpread_Sheet1.Cells.Get(1, 1).CellType = TextCellType3
        Me.ShortcutSpread_Sheet1.Cells.Get(1, 1).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(1, 1).Value = "各画面ヘルプ"
        Me.ShortcutSpread_Sheet1.Cells.Get(2, 0).CellType = TextCellType4
        Me.ShortcutSpread_Sheet1.Cells.Get(2, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(2, 0).Value = "[F11]"
        Me.ShortcutSpread_Sheet1.Cells.Get(2, 1).CellType = TextCellType5
        Me.ShortcutSpread_Sheet1.Cells.Get(2, 1).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(2, 1).Value = "「一覧選択」画面"
        Me.ShortcutSpread_Sheet1.Cells.Get(3, 0).CellType = TextCellType6
        Me.ShortcutSpread_Sheet1.Cells.Get(3, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(3, 0).Value = "[F12]"
        Me.ShortcutSpread_Sheet1.Cells.Get(3, 1).CellType = TextCellType7
        Me.ShortcutSpread_Sheet1.Cells.Get(3, 1).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(3, 1).Value = "「基本入力」画面"
        Me.ShortcutSpread_Sheet1.Cells.Get(4, 0).CellType = TextCellType8
        Me.ShortcutSpread_Sheet1.Cells.Get(4, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(4, 0).Value = "[Shift]+[F12]"
        Me.ShortcutSpread_Sheet1.Cells.Get(4, 1).CellType = TextCellType9
        Me.ShortcutSpread_Sheet1.Cells.Get(4, 1).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(4, 1).Value = "「履歴入力」画面"
        Me.ShortcutSpread_Sheet1.Cells.Get(5, 0).CellType = TextCellType10
        Me.ShortcutSpread_Sheet1.Cells.Get(5, 0).Value = "[Ctrl]+[P]"
        Me.ShortcutSpread_Sheet1.Cells.Get(5, 1).Value = "印刷"
        Me.ShortcutSpread_Sheet1.Cells.Get(6, 0).CellType = TextCellType11
        Me.ShortcutSpread_Sheet1.Cells.Get(6, 0).Value = "[Ctrl]+[Shift]+[P]"
        Me.ShortcutSpread_Sheet1.Cells.Get(6, 1).Value = "プレビュー"
        Me.ShortcutSpread_Sheet1.Cells.Get(7, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ShortcutSpread_Sheet1.Cells.Get(7, 0).CellType = TextCellType12
        Me.ShortcutSpread_Sheet1.Cells.Get(7, 0).ColumnSpan = 2
        Me.ShortcutSpread_Sheet1.Cells.Get(7, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(7, 0).Value = "▽「一覧選択」画面"
        Me.ShortcutSpread_Sheet1.Cells.Get(8, 0).CellType = TextCellType13
        Me.ShortcutSpread_Sheet1.Cells.Get(8, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(8, 0).Value = "[Ctrl]+[N]"
        Me.ShortcutSpread_Sheet1.Cells.Get(8, 1).CellType = TextCellType14
        Me.ShortcutSpread_Sheet1.Cells.Get(8, 1).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(8, 1).Value = "新規作成"
        Me.ShortcutSpread_Sheet1.Cells.Get(9, 0).CellType = TextCellType15
        Me.ShortcutSpread_Sheet1.Cells.Get(9, 0).Value = "[F2]"
        Me.ShortcutSpread_Sheet1.Cells.Get(9, 1).Value = "グループ変更"
        Me.ShortcutSpread_Sheet1.Cells.Get(10, 0).CellType = TextCellType16
        Me.ShortcutSpread_Sheet1.Cells.Get(10, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(10, 0).Value = "[F4]"
        Me.ShortcutSpread_Sheet1.Cells.Get(10, 1).CellType = TextCellType17
        Me.ShortcutSpread_Sheet1.Cells.Get(10, 1).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(10, 1).Value = "一発検索"
        Me.ShortcutSpread_Sheet1.Cells.Get(11, 0).CellType = TextCellType18
        Me.ShortcutSpread_Sheet1.Cells.Get(11, 0).Value = "[F6]"
        Me.ShortcutSpread_Sheet1.Cells.Get(11, 1).Value = "条件検索"
        Me.ShortcutSpread_Sheet1.Cells.Get(12, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ShortcutSpread_Sheet1.Cells.Get(12, 0).CellType = TextCellType19
        Me.ShortcutSpread_Sheet1.Cells.Get(12, 0).ColumnSpan = 2
        Me.ShortcutSpread_Sheet1.Cells.Get(12, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(12, 0).Value = "▽「基本入力／履歴入力」画面"
        Me.ShortcutSpread_Sheet1.Cells.Get(13, 0).CellType = TextCellType20
        Me.ShortcutSpread_Sheet1.Cells.Get(13, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(13, 0).Value = "[Ctrl]+[S]"
        Me.ShortcutSpread_Sheet1.Cells.Get(13, 1).CellType = TextCellType21
        Me.ShortcutSpread_Sheet1.Cells.Get(13, 1).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(13, 1).Value = "保存"
        Me.ShortcutSpread_Sheet1.Cells.Get(14, 0).CellType = TextCellType22
        Me.ShortcutSpread_Sheet1.Cells.Get(14, 0).Value = "[F5]"
        Me.ShortcutSpread_Sheet1.Cells.Get(14, 1).Value = "マスター呼出"
        Me.ShortcutSpread_Sheet1.Cells.Get(15, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ShortcutSpread_Sheet1.Cells.Get(15, 0).CellType = TextCellType23
        Me.ShortcutSpread_Sheet1.Cells.Get(15, 0).ColumnSpan = 2
        Me.ShortcutSpread_Sheet1.Cells.Get(15, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(15, 0).Value = "▽「一覧選択／履歴入力」画面"
        Me.ShortcutSpread_Sheet1.Cells.Get(16, 0).CellType = TextCellType24
        Me.ShortcutSpread_Sheet1.Cells.Get(16, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(16, 0).Value = "[Ctrl]+[F]"
        Me.ShortcutSpread_Sheet1.Cells.Get(16, 1).CellType = TextCellType25
        Me.ShortcutSpread_Sheet1.Cells.Get(16, 1).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(16, 1).Value = "検索"
        Me.ShortcutSpread_Sheet1.Cells.Get(17, 0).CellType = TextCellType26
        Me.ShortcutSpread_Sheet1.Cells.Get(17, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(17, 0).Value = "[F3]"
        Me.ShortcutSpread_Sheet1.Cells.Get(17, 1).CellType = TextCellType27
        Me.ShortcutSpread_Sheet1.Cells.Get(17, 1).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(17, 1).Value = "次を検索"
        Me.ShortcutSpread_Sheet1.Cells.Get(18, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ShortcutSpread_Sheet1.Cells.Get(18, 0).CellType = TextCellType28
        Me.ShortcutSpread_Sheet1.Cells.Get(18, 0).ColumnSpan = 2
        Me.ShortcutSpread_Sheet1.Cells.Get(18, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(18, 0).Value = "▽「基本入力」画面"
        Me.ShortcutSpread_Sheet1.Cells.Get(19, 0).CellType = TextCellType29
        Me.ShortcutSpread_Sheet1.Cells.Get(19, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(19, 0).Value = "[Ctrl]+[F6]"
        Me.ShortcutSpread_Sheet1.Cells.Get(19, 1).CellType = TextCellType30
        Me.ShortcutSpread_Sheet1.Cells.Get(19, 1).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(19, 1).Value = "①郵便番号→住所変換"
        Me.ShortcutSpread_Sheet1.Cells.Get(20, 0).CellType = TextCellType31
        Me.ShortcutSpread_Sheet1.Cells.Get(20, 0).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(20, 0).Value = "[Shift]+[F6]"
        Me.ShortcutSpread_Sheet1.Cells.Get(20, 1).CellType = TextCellType32
        Me.ShortcutSpread_Sheet1.Cells.Get(20, 1).Locked = True
        Me.ShortcutSpread_Sheet1.Cells.Get(20, 1).Value = "①住所→郵便番号変換"
        Me.ShortcutSpread_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.ShortcutSpread_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.ShortcutSpread_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.ShortcutSpread_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.ShortcutSpread_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ShortcutSpread_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ショートカットキー"
        Me.ShortcutSpread_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ShortcutSpread_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "処理"
        Me.ShortcutSpread_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.ShortcutSpread_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.Snow
        Me.ShortcutSpread_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.ShortcutSpread_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.ShortcutSpread_Sheet1.Columns.Get(0).Label = "ショートカットキー"
        Me.ShortcutSpread_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.ShortcutSpread_Sheet1.Columns.Get(0).Width = 210.0!
        Me.ShortcutSpread_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.Linen
        Me.ShortcutSpread_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.ShortcutSpread_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.ShortcutSpread_Sheet1.Columns.Get(1).Label = "処理"
        Me.ShortcutSpread_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.ShortcutSpread_Sheet1.Columns.Get(1).Width = 170.0!
        Me.ShortcutSpread_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.ShortcutSpread_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.ShortcutSpread_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.ShortcutSpread_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.ShortcutSpread_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.ShortcutSpread_Sheet1.RowHeader.Columns.Get(0).Width = 50.0!
        Me.ShortcutSpread_Sheet1.RowHeader.Visible = False
        Me.ShortcutSpread_Sheet1.Rows.Get(0).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(1).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(2).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(3).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(4).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(5).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(6).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(7).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(8).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(9).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(10).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(11).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(12).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(13).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(14).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(15).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(16).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(17).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(18).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(19).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(20).CellType = TextCellType33
        Me.ShortcutSpread_Sheet1.Rows.Get(20).Height = 25.0!
        Me.ShortcutSpread_Sheet1.Rows.Get(20).Locked = True
        Me.ShortcutSpread_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ShortcutGuideForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClo1
        Me.ClientSize = New System.Drawing.Size(412, 656)
        Me.Controls.Add(Me.ShortcutSpread)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ShortcutGuideForm"
        Me.ShowInTaskbar = False
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        CType(Me.ShortcutSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShortcutSpread_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PnlTop1 As System.Windows.Forms.Panel
    Friend Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents BtnClo1 As System.Windows.Forms.Button
    Friend WithEvents StaStr1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ShortcutSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents ShortcutSpread_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
