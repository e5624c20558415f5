<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsForm))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType3 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim CheckBoxCellType4 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType5 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType6 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType7 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim CheckBoxCellType8 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType9 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType10 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType11 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType12 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType13 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType14 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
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
        Dim CheckBoxCellType15 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType16 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType17 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType18 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType19 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim GcTextBoxCellType1 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GcTextBoxCellType2 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
        Dim CheckBoxCellType20 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType21 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType22 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.BtnSve1 = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.TabPageM = New System.Windows.Forms.TabPage()
        Me.BtnPay1 = New System.Windows.Forms.Button()
        Me.ServiceLabel = New System.Windows.Forms.Label()
        Me.BodyTextBox = New System.Windows.Forms.TextBox()
        Me.BodyLabel = New System.Windows.Forms.Label()
        Me.MailSheet = New FarPoint.Win.Spread.FpSpread()
        Me.XssMal1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPageS = New System.Windows.Forms.TabPage()
        Me.StandardSheet = New FarPoint.Win.Spread.FpSpread()
        Me.XssStd1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabIni1 = New System.Windows.Forms.TabControl()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        Me.TabPageM.SuspendLayout()
        CType(Me.MailSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssMal1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageS.SuspendLayout()
        CType(Me.StandardSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssStd1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabIni1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 686)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(736, 25)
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
        'PnlTop1
        '
        Me.PnlTop1.Controls.Add(Me.BtnClo1)
        Me.PnlTop1.Controls.Add(Me.BtnSve1)
        Me.PnlTop1.Controls.Add(Me.HelpButton)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(736, 56)
        Me.PnlTop1.TabIndex = 11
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
        Me.HelpButton.Location = New System.Drawing.Point(684, 8)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(40, 38)
        Me.HelpButton.TabIndex = 86
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'TabPageM
        '
        Me.TabPageM.Controls.Add(Me.BtnPay1)
        Me.TabPageM.Controls.Add(Me.ServiceLabel)
        Me.TabPageM.Controls.Add(Me.BodyTextBox)
        Me.TabPageM.Controls.Add(Me.BodyLabel)
        Me.TabPageM.Controls.Add(Me.MailSheet)
        Me.TabPageM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPageM.Location = New System.Drawing.Point(4, 25)
        Me.TabPageM.Name = "TabPageM"
        Me.TabPageM.Size = New System.Drawing.Size(716, 587)
        Me.TabPageM.TabIndex = 6
        Me.TabPageM.Text = "メール"
        Me.TabPageM.UseVisualStyleBackColor = True
        '
        'BtnPay1
        '
        Me.BtnPay1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnPay1.Image = CType(resources.GetObject("BtnPay1.Image"), System.Drawing.Image)
        Me.BtnPay1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPay1.Location = New System.Drawing.Point(527, 226)
        Me.BtnPay1.Name = "BtnPay1"
        Me.BtnPay1.Size = New System.Drawing.Size(124, 40)
        Me.BtnPay1.TabIndex = 89
        Me.BtnPay1.Text = "有料サービス" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "お問い合わせ"
        Me.BtnPay1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPay1.UseVisualStyleBackColor = True
        '
        'ServiceLabel
        '
        Me.ServiceLabel.BackColor = System.Drawing.Color.LavenderBlush
        Me.ServiceLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ServiceLabel.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ServiceLabel.Location = New System.Drawing.Point(78, 222)
        Me.ServiceLabel.Name = "ServiceLabel"
        Me.ServiceLabel.Size = New System.Drawing.Size(593, 48)
        Me.ServiceLabel.TabIndex = 4
        Me.ServiceLabel.Text = "　（有料サービスの）弊社サーバー送信／弊社サーバー一括送信の場合、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　SM" &
    "TP情報等を入力することなく、簡単にメールを送信することができます。"
        Me.ServiceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BodyTextBox
        '
        Me.BodyTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.BodyTextBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BodyTextBox.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.BodyTextBox.Location = New System.Drawing.Point(8, 284)
        Me.BodyTextBox.Multiline = True
        Me.BodyTextBox.Name = "BodyTextBox"
        Me.BodyTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.BodyTextBox.Size = New System.Drawing.Size(700, 296)
        Me.BodyTextBox.TabIndex = 7
        '
        'BodyLabel
        '
        Me.BodyLabel.AutoSize = True
        Me.BodyLabel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BodyLabel.Location = New System.Drawing.Point(12, 266)
        Me.BodyLabel.Name = "BodyLabel"
        Me.BodyLabel.Size = New System.Drawing.Size(45, 15)
        Me.BodyLabel.TabIndex = 6
        Me.BodyLabel.Text = "本文："
        '
        'MailSheet
        '
        Me.MailSheet.AccessibleDescription = "MailSheet, Sheet1, Row 0, Column 0, "
        Me.MailSheet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MailSheet.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.MailSheet.Location = New System.Drawing.Point(8, 8)
        Me.MailSheet.Name = "MailSheet"
        Me.MailSheet.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssMal1_Sheet1})
        Me.MailSheet.Size = New System.Drawing.Size(707, 216)
        Me.MailSheet.TabIndex = 3
        Me.MailSheet.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'XssMal1_Sheet1
        '
        Me.XssMal1_Sheet1.Reset()
        Me.XssMal1_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.XssMal1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssMal1_Sheet1.ColumnCount = 2
        Me.XssMal1_Sheet1.RowCount = 9
        Me.XssMal1_Sheet1.Cells.Get(0, 1).CellType = TextCellType1
        Me.XssMal1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.XssMal1_Sheet1.Cells.Get(0, 1).Value = "（メールアドレス）"
        Me.XssMal1_Sheet1.Cells.Get(1, 1).CellType = TextCellType2
        Me.XssMal1_Sheet1.Cells.Get(1, 1).Locked = True
        Me.XssMal1_Sheet1.Cells.Get(1, 1).Value = "（名前）"
        Me.XssMal1_Sheet1.Cells.Get(2, 1).CellType = TextCellType3
        Me.XssMal1_Sheet1.Cells.Get(2, 1).Locked = True
        Me.XssMal1_Sheet1.Cells.Get(2, 1).Value = "（件名）"
        CheckBoxCellType1.Caption = "名前1～3を、本文の最初に反映する"
        Me.XssMal1_Sheet1.Cells.Get(3, 0).CellType = CheckBoxCellType1
        Me.XssMal1_Sheet1.Cells.Get(4, 1).CellType = TextCellType4
        Me.XssMal1_Sheet1.Cells.Get(4, 1).Locked = True
        Me.XssMal1_Sheet1.Cells.Get(4, 1).Value = "（例：""send.server.jp""）"
        Me.XssMal1_Sheet1.Cells.Get(5, 1).CellType = TextCellType5
        Me.XssMal1_Sheet1.Cells.Get(5, 1).Locked = True
        Me.XssMal1_Sheet1.Cells.Get(5, 1).Value = "（例：""587""）"
        Me.XssMal1_Sheet1.Cells.Get(6, 1).CellType = TextCellType6
        Me.XssMal1_Sheet1.Cells.Get(6, 1).Locked = True
        Me.XssMal1_Sheet1.Cells.Get(6, 1).Value = "（例：""user"",""mail@sample.jp""）"
        Me.XssMal1_Sheet1.Cells.Get(7, 1).CellType = TextCellType7
        Me.XssMal1_Sheet1.Cells.Get(7, 1).Locked = True
        Me.XssMal1_Sheet1.Cells.Get(7, 1).Value = "（例：""password""）"
        CheckBoxCellType2.Caption = "差出人メールアドレスを、Bccに設定する"
        Me.XssMal1_Sheet1.Cells.Get(8, 0).CellType = CheckBoxCellType2
        Me.XssMal1_Sheet1.Cells.Get(8, 1).CellType = TextCellType8
        Me.XssMal1_Sheet1.Cells.Get(8, 1).Locked = True
        Me.XssMal1_Sheet1.Cells.Get(8, 1).Value = "（メール管理に便利です）"
        Me.XssMal1_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssMal1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssMal1_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.XssMal1_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.XssMal1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssMal1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssMal1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.XssMal1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.XssMal1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "メールデータ"
        Me.XssMal1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = " "
        Me.XssMal1_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssMal1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssMal1_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.XssMal1_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.XssMal1_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.XssMal1_Sheet1.Columns.Get(0).CellType = TextCellType9
        Me.XssMal1_Sheet1.Columns.Get(0).Label = "メールデータ"
        Me.XssMal1_Sheet1.Columns.Get(0).Width = 320.0!
        Me.XssMal1_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.Gainsboro
        Me.XssMal1_Sheet1.Columns.Get(1).CanFocus = False
        Me.XssMal1_Sheet1.Columns.Get(1).CellType = TextCellType10
        Me.XssMal1_Sheet1.Columns.Get(1).Label = " "
        Me.XssMal1_Sheet1.Columns.Get(1).Locked = True
        Me.XssMal1_Sheet1.Columns.Get(1).Width = 180.0!
        Me.XssMal1_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssMal1_Sheet1.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssMal1_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.XssMal1_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.XssMal1_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssMal1_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssMal1_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.XssMal1_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.XssMal1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssMal1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssMal1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssMal1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.XssMal1_Sheet1.RowHeader.Cells.Get(0, 0).Value = "差出人"
        Me.XssMal1_Sheet1.RowHeader.Cells.Get(1, 0).Value = "差出人名"
        Me.XssMal1_Sheet1.RowHeader.Cells.Get(2, 0).Value = "タイトル"
        Me.XssMal1_Sheet1.RowHeader.Cells.Get(3, 0).Value = "名前適用"
        Me.XssMal1_Sheet1.RowHeader.Cells.Get(4, 0).Value = "SMTPサーバー"
        Me.XssMal1_Sheet1.RowHeader.Cells.Get(5, 0).Value = "SMTPポート番号"
        Me.XssMal1_Sheet1.RowHeader.Cells.Get(6, 0).Value = "認証用ユーザー名（アカウント名）"
        Me.XssMal1_Sheet1.RowHeader.Cells.Get(7, 0).Value = "認証用パスワード"
        Me.XssMal1_Sheet1.RowHeader.Cells.Get(8, 0).Value = "差出人Bcc"
        Me.XssMal1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssMal1_Sheet1.RowHeader.Columns.Get(0).Width = 200.0!
        Me.XssMal1_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssMal1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssMal1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssMal1_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.XssMal1_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssMal1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssMal1_Sheet1.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.XssMal1_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        '  Reset to default reference style
        Me.XssMal1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TabPageS
        '
        Me.TabPageS.Controls.Add(Me.StandardSheet)
        Me.TabPageS.Location = New System.Drawing.Point(4, 25)
        Me.TabPageS.Name = "TabPageS"
        Me.TabPageS.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageS.Size = New System.Drawing.Size(716, 587)
        Me.TabPageS.TabIndex = 0
        Me.TabPageS.Text = "標準"
        Me.TabPageS.UseVisualStyleBackColor = True
        '
        'StandardSheet
        '
        Me.StandardSheet.AccessibleDescription = "StandardSheet, Sheet1, Row 0, Column 0, "
        Me.StandardSheet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.StandardSheet.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.StandardSheet.Location = New System.Drawing.Point(8, 8)
        Me.StandardSheet.Name = "StandardSheet"
        Me.StandardSheet.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssStd1_Sheet1})
        Me.StandardSheet.Size = New System.Drawing.Size(682, 560)
        Me.StandardSheet.TabIndex = 2
        Me.StandardSheet.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        '
        'XssStd1_Sheet1
        '
        Me.XssStd1_Sheet1.Reset()
        Me.XssStd1_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.XssStd1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssStd1_Sheet1.ColumnCount = 3
        Me.XssStd1_Sheet1.RowCount = 40
        ComboBoxCellType1.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType1.AllowEditorVerticalAlign = True
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType1.Items = New String() {"基本入力", "履歴入力"}
        Me.XssStd1_Sheet1.Cells.Get(0, 0).CellType = ComboBoxCellType1
        Me.XssStd1_Sheet1.Cells.Get(0, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(1, 0).CellType = NumberCellType1
        Me.XssStd1_Sheet1.Cells.Get(1, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(1, 1).CellType = NumberCellType2
        Me.XssStd1_Sheet1.Cells.Get(1, 2).CellType = TextCellType11
        Me.XssStd1_Sheet1.Cells.Get(1, 2).Value = "（1～???）"
        Me.XssStd1_Sheet1.Cells.Get(2, 0).CellType = NumberCellType3
        Me.XssStd1_Sheet1.Cells.Get(2, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(2, 1).CellType = NumberCellType4
        Me.XssStd1_Sheet1.Cells.Get(2, 2).CellType = TextCellType12
        Me.XssStd1_Sheet1.Cells.Get(2, 2).Value = "（1～??）"
        Me.XssStd1_Sheet1.Cells.Get(3, 0).CellType = NumberCellType5
        Me.XssStd1_Sheet1.Cells.Get(3, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(3, 1).CellType = NumberCellType6
        Me.XssStd1_Sheet1.Cells.Get(3, 2).CellType = TextCellType13
        Me.XssStd1_Sheet1.Cells.Get(3, 2).Locked = True
        Me.XssStd1_Sheet1.Cells.Get(3, 2).Value = "（0～??）"
        CheckBoxCellType3.Caption = "検索の入力文字は、漢字入力する"
        Me.XssStd1_Sheet1.Cells.Get(4, 0).CellType = CheckBoxCellType3
        Me.XssStd1_Sheet1.Cells.Get(4, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(4, 1).CellType = GeneralCellType1
        Me.XssStd1_Sheet1.Cells.Get(4, 2).RowSpan = 5
        CheckBoxCellType4.Caption = "検索時、あいまい検索する"
        Me.XssStd1_Sheet1.Cells.Get(5, 0).CellType = CheckBoxCellType4
        Me.XssStd1_Sheet1.Cells.Get(5, 0).ColumnSpan = 2
        CheckBoxCellType5.Caption = "一発検索時、あいまい検索する"
        Me.XssStd1_Sheet1.Cells.Get(6, 0).CellType = CheckBoxCellType5
        Me.XssStd1_Sheet1.Cells.Get(6, 0).ColumnSpan = 2
        CheckBoxCellType6.Caption = "一発検索合致後、「基本入力」画面に移動する"
        Me.XssStd1_Sheet1.Cells.Get(7, 0).CellType = CheckBoxCellType6
        Me.XssStd1_Sheet1.Cells.Get(7, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(7, 0).Value = False
        ComboBoxCellType2.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType2.AllowEditorVerticalAlign = True
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType2.Items = New String() {"EAN_8(JAN8)", "EAN_13(JAN13)", "Code39", "Code_128_A(Code128)", "Code25intlv(ITF)14", "Codabar(NW7)", "QRCode", "JapanesePostal(郵便バーコード)"}
        Me.XssStd1_Sheet1.Cells.Get(8, 0).CellType = ComboBoxCellType2
        Me.XssStd1_Sheet1.Cells.Get(8, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(9, 0).CellType = NumberCellType7
        Me.XssStd1_Sheet1.Cells.Get(9, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(9, 2).CellType = TextCellType14
        Me.XssStd1_Sheet1.Cells.Get(9, 2).Locked = True
        Me.XssStd1_Sheet1.Cells.Get(9, 2).Value = "（1～999）"
        CheckBoxCellType7.Caption = "チェックデジットを付加する"
        Me.XssStd1_Sheet1.Cells.Get(10, 0).CellType = CheckBoxCellType7
        Me.XssStd1_Sheet1.Cells.Get(10, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(10, 0).Value = False
        Me.XssStd1_Sheet1.Cells.Get(10, 2).RowSpan = 7
        ComboBoxCellType3.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType3.AllowEditorVerticalAlign = True
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType3.Items = New String() {"＜何もしない＞", "最後の１文字削除", "最初の１文字と最後の１文字削除", "最初の１文字と最後の２文字削除"}
        Me.XssStd1_Sheet1.Cells.Get(11, 0).CellType = ComboBoxCellType3
        Me.XssStd1_Sheet1.Cells.Get(11, 0).ColumnSpan = 2
        CheckBoxCellType8.Caption = "バーコード照合合致後、「基本入力」画面に移動する"
        Me.XssStd1_Sheet1.Cells.Get(12, 0).CellType = CheckBoxCellType8
        Me.XssStd1_Sheet1.Cells.Get(12, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(12, 0).Value = False
        CheckBoxCellType9.Caption = "「一覧選択」画面で列表示する"
        Me.XssStd1_Sheet1.Cells.Get(13, 0).CellType = CheckBoxCellType9
        Me.XssStd1_Sheet1.Cells.Get(13, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(13, 0).Value = False
        CheckBoxCellType10.Caption = "「一覧選択」画面で列表示する"
        Me.XssStd1_Sheet1.Cells.Get(14, 0).CellType = CheckBoxCellType10
        Me.XssStd1_Sheet1.Cells.Get(14, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(14, 0).Value = False
        CheckBoxCellType11.Caption = "都道府県名を付加する"
        Me.XssStd1_Sheet1.Cells.Get(15, 0).CellType = CheckBoxCellType11
        Me.XssStd1_Sheet1.Cells.Get(15, 0).ColumnSpan = 2
        CheckBoxCellType12.Caption = "郵便番号を全角変換する"
        Me.XssStd1_Sheet1.Cells.Get(16, 0).CellType = CheckBoxCellType12
        Me.XssStd1_Sheet1.Cells.Get(16, 0).ColumnSpan = 2
        CheckBoxCellType13.Caption = "Tabキーで、次のセルに移動する"
        Me.XssStd1_Sheet1.Cells.Get(17, 0).CellType = CheckBoxCellType13
        Me.XssStd1_Sheet1.Cells.Get(17, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(17, 2).BackColor = System.Drawing.Color.Silver
        Me.XssStd1_Sheet1.Cells.Get(17, 2).CellType = TextCellType15
        Me.XssStd1_Sheet1.Cells.Get(17, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssStd1_Sheet1.Cells.Get(17, 2).Locked = True
        Me.XssStd1_Sheet1.Cells.Get(17, 2).RowSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(17, 2).Value = "（再起動後に有効）"
        Me.XssStd1_Sheet1.Cells.Get(17, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        CheckBoxCellType14.Caption = "Enterキーで、次のセルに移動する"
        Me.XssStd1_Sheet1.Cells.Get(18, 0).CellType = CheckBoxCellType14
        Me.XssStd1_Sheet1.Cells.Get(18, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(19, 0).CellType = NumberCellType8
        Me.XssStd1_Sheet1.Cells.Get(19, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(19, 2).CellType = TextCellType16
        Me.XssStd1_Sheet1.Cells.Get(19, 2).Locked = True
        Me.XssStd1_Sheet1.Cells.Get(19, 2).Value = "日前（0:当日,～99）"
        ComboBoxCellType4.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType4.AllowEditorVerticalAlign = True
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType4.Items = New String() {"原寸左上表示", "原寸中央表示", "拡大縮小枠内表示", "拡大縮小比率保持表示"}
        Me.XssStd1_Sheet1.Cells.Get(20, 0).CellType = ComboBoxCellType4
        Me.XssStd1_Sheet1.Cells.Get(20, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(21, 0).CellType = TextCellType17
        Me.XssStd1_Sheet1.Cells.Get(21, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(21, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.XssStd1_Sheet1.Cells.Get(21, 2).CellType = TextCellType18
        Me.XssStd1_Sheet1.Cells.Get(21, 2).Locked = True
        Me.XssStd1_Sheet1.Cells.Get(21, 2).Value = "法人用1"
        Me.XssStd1_Sheet1.Cells.Get(22, 0).CellType = TextCellType19
        Me.XssStd1_Sheet1.Cells.Get(22, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(22, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.XssStd1_Sheet1.Cells.Get(22, 2).CellType = TextCellType20
        Me.XssStd1_Sheet1.Cells.Get(22, 2).Locked = True
        Me.XssStd1_Sheet1.Cells.Get(22, 2).Value = "法人用2"
        Me.XssStd1_Sheet1.Cells.Get(23, 0).CellType = TextCellType21
        Me.XssStd1_Sheet1.Cells.Get(23, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(23, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.XssStd1_Sheet1.Cells.Get(23, 2).CellType = TextCellType22
        Me.XssStd1_Sheet1.Cells.Get(23, 2).Locked = True
        Me.XssStd1_Sheet1.Cells.Get(23, 2).Value = "法人用3"
        Me.XssStd1_Sheet1.Cells.Get(24, 0).CellType = TextCellType23
        Me.XssStd1_Sheet1.Cells.Get(24, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(24, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.XssStd1_Sheet1.Cells.Get(24, 2).CellType = TextCellType24
        Me.XssStd1_Sheet1.Cells.Get(24, 2).Locked = True
        Me.XssStd1_Sheet1.Cells.Get(24, 2).Value = "個人用1"
        Me.XssStd1_Sheet1.Cells.Get(25, 0).CellType = TextCellType25
        Me.XssStd1_Sheet1.Cells.Get(25, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(25, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.XssStd1_Sheet1.Cells.Get(25, 2).CellType = TextCellType26
        Me.XssStd1_Sheet1.Cells.Get(25, 2).Locked = True
        Me.XssStd1_Sheet1.Cells.Get(25, 2).Value = "個人用2"
        Me.XssStd1_Sheet1.Cells.Get(26, 0).CellType = TextCellType27
        Me.XssStd1_Sheet1.Cells.Get(26, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(26, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.XssStd1_Sheet1.Cells.Get(26, 2).CellType = TextCellType28
        Me.XssStd1_Sheet1.Cells.Get(26, 2).Locked = True
        Me.XssStd1_Sheet1.Cells.Get(26, 2).Value = "個人用3"
        CheckBoxCellType15.Caption = "アプリ側で制御する"
        Me.XssStd1_Sheet1.Cells.Get(27, 0).CellType = CheckBoxCellType15
        Me.XssStd1_Sheet1.Cells.Get(27, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(27, 0).Value = False
        CheckBoxCellType16.Caption = "保存及び登録時に完了表示する"
        Me.XssStd1_Sheet1.Cells.Get(28, 0).CellType = CheckBoxCellType16
        Me.XssStd1_Sheet1.Cells.Get(28, 0).ColumnSpan = 2
        CheckBoxCellType17.Caption = "削除前に確認表示する"
        Me.XssStd1_Sheet1.Cells.Get(29, 0).CellType = CheckBoxCellType17
        Me.XssStd1_Sheet1.Cells.Get(29, 0).ColumnSpan = 2
        CheckBoxCellType18.Caption = "ゼロ表示する"
        Me.XssStd1_Sheet1.Cells.Get(30, 0).CellType = CheckBoxCellType18
        Me.XssStd1_Sheet1.Cells.Get(30, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(30, 0).Value = False
        CheckBoxCellType19.Caption = "詳細設定ダイアログを表示する"
        Me.XssStd1_Sheet1.Cells.Get(31, 0).CellType = CheckBoxCellType19
        Me.XssStd1_Sheet1.Cells.Get(31, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(31, 0).Value = False
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "参照"
        Me.XssStd1_Sheet1.Cells.Get(35, 0).CellType = ButtonCellType1
        GcTextBoxCellType1.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
        GcTextBoxCellType1.ClearCollection = True
        GcTextBoxCellType1.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
        Me.XssStd1_Sheet1.Cells.Get(35, 1).CellType = GcTextBoxCellType1
        Me.XssStd1_Sheet1.Cells.Get(35, 2).BackColor = System.Drawing.Color.Silver
        Me.XssStd1_Sheet1.Cells.Get(35, 2).CellType = TextCellType29
        Me.XssStd1_Sheet1.Cells.Get(35, 2).Locked = True
        Me.XssStd1_Sheet1.Cells.Get(35, 2).RowSpan = 5
        Me.XssStd1_Sheet1.Cells.Get(35, 2).Value = "（ローカルPCで有効）"
        Me.XssStd1_Sheet1.Cells.Get(35, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        GcTextBoxCellType2.BackgroundImage = New FarPoint.Win.Picture(Nothing, FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
        GcTextBoxCellType2.ClearCollection = True
        GcTextBoxCellType2.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
        Me.XssStd1_Sheet1.Cells.Get(36, 0).CellType = GcTextBoxCellType2
        Me.XssStd1_Sheet1.Cells.Get(36, 0).ColumnSpan = 2
        CheckBoxCellType20.Caption = "法人用名前を使用する"
        Me.XssStd1_Sheet1.Cells.Get(37, 0).CellType = CheckBoxCellType20
        Me.XssStd1_Sheet1.Cells.Get(37, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(37, 0).Value = False
        CheckBoxCellType21.Caption = "アプリ側で制御する"
        Me.XssStd1_Sheet1.Cells.Get(38, 0).CellType = CheckBoxCellType21
        Me.XssStd1_Sheet1.Cells.Get(38, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(38, 0).Value = False
        CheckBoxCellType22.Caption = "クライアント側パッシブモード（通常は、チェックオン）"
        Me.XssStd1_Sheet1.Cells.Get(39, 0).CellType = CheckBoxCellType22
        Me.XssStd1_Sheet1.Cells.Get(39, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.Cells.Get(39, 0).Value = False
        Me.XssStd1_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssStd1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssStd1_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.XssStd1_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.XssStd1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssStd1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssStd1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.XssStd1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.XssStd1_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 2
        Me.XssStd1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "標準データ"
        Me.XssStd1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = " "
        Me.XssStd1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = " "
        Me.XssStd1_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssStd1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssStd1_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.XssStd1_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.XssStd1_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.XssStd1_Sheet1.Columns.Get(0).Label = "標準データ"
        Me.XssStd1_Sheet1.Columns.Get(0).Width = 70.0!
        Me.XssStd1_Sheet1.Columns.Get(1).Label = " "
        Me.XssStd1_Sheet1.Columns.Get(1).Width = 300.0!
        Me.XssStd1_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.Gainsboro
        Me.XssStd1_Sheet1.Columns.Get(2).CanFocus = False
        Me.XssStd1_Sheet1.Columns.Get(2).Label = " "
        Me.XssStd1_Sheet1.Columns.Get(2).Width = 130.0!
        Me.XssStd1_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssStd1_Sheet1.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssStd1_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.XssStd1_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.XssStd1_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssStd1_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssStd1_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.XssStd1_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.XssStd1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssStd1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssStd1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssStd1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(0, 0).Value = "顧客開始画面"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(1, 0).Value = "一覧選択ジャンプ移動量"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(2, 0).Value = "プレビュージャンプ移動量"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(3, 0).Value = "一覧選択固定列数"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(4, 0).Value = "検索入力"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(5, 0).Value = "あいまい検索"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(6, 0).Value = "一発検索"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(7, 0).Value = "一発検索移動"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(8, 0).Value = "バーコード種類"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(9, 0).Value = "バーコード読み取り桁数"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(10, 0).Value = "バーコードチェックデジット"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(11, 0).Value = "バーコード照合編集"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(12, 0).Value = "バーコード照合移動"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(13, 0).Value = "履歴情報"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(14, 0).Value = "更新日情報"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(15, 0).Value = "郵便番号→住所"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(16, 0).Value = "住所→郵便番号"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(17, 0).RowSpan = 2
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(17, 0).Value = "基本入力／履歴入力" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "での移動"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(19, 0).Value = "事前お知らせ"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(20, 0).Value = "拡大画像表示"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(21, 0).RowSpan = 3
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(21, 0).Value = "法人用名前"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(24, 0).RowSpan = 3
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(24, 0).Value = "個人用名前"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(27, 0).Value = "用紙設定制御"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(28, 0).Value = "保存登録完了表示確認"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(29, 0).Value = "削除確認"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(30, 0).Value = "小数桁ゼロ表示"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(31, 0).Value = "PDF出力詳細設定"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(35, 0).Value = "入出力処理フォルダー"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(36, 0).Value = "入出力ファイル名"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(37, 0).Value = "敬称付加"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(38, 0).Value = "用紙設定制御"
        Me.XssStd1_Sheet1.RowHeader.Cells.Get(39, 0).Value = "データ転送制御"
        Me.XssStd1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssStd1_Sheet1.RowHeader.Columns.Get(0).Width = 160.0!
        Me.XssStd1_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssStd1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssStd1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssStd1_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.XssStd1_Sheet1.Rows.Get(27).Height = 12.0!
        Me.XssStd1_Sheet1.Rows.Get(27).Label = "用紙設定制御"
        Me.XssStd1_Sheet1.Rows.Get(30).Height = 12.0!
        Me.XssStd1_Sheet1.Rows.Get(30).Label = "小数桁ゼロ表示"
        Me.XssStd1_Sheet1.Rows.Get(31).Height = 12.0!
        Me.XssStd1_Sheet1.Rows.Get(31).Label = "PDF出力詳細設定"
        Me.XssStd1_Sheet1.Rows.Get(32).Height = 12.0!
        Me.XssStd1_Sheet1.Rows.Get(33).Height = 12.0!
        Me.XssStd1_Sheet1.Rows.Get(34).Height = 12.0!
        Me.XssStd1_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssStd1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssStd1_Sheet1.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.XssStd1_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        '  Reset to default reference style
        Me.XssStd1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TabIni1
        '
        Me.TabIni1.Controls.Add(Me.TabPageS)
        Me.TabIni1.Controls.Add(Me.TabPageM)
        Me.TabIni1.HotTrack = True
        Me.TabIni1.ItemSize = New System.Drawing.Size(104, 21)
        Me.TabIni1.Location = New System.Drawing.Point(8, 64)
        Me.TabIni1.Name = "TabIni1"
        Me.TabIni1.SelectedIndex = 0
        Me.TabIni1.Size = New System.Drawing.Size(724, 616)
        Me.TabIni1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabIni1.TabIndex = 12
        '
        'SettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(736, 711)
        Me.Controls.Add(Me.TabIni1)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "SettingsForm"
        Me.ShowInTaskbar = False
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        Me.TabPageM.ResumeLayout(False)
        Me.TabPageM.PerformLayout()
        CType(Me.MailSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssMal1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageS.ResumeLayout(False)
        CType(Me.StandardSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssStd1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabIni1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaStr1 As StatusStrip
    Friend WithEvents StatusLabel As ToolStripStatusLabel
    Friend WithEvents PnlTop1 As Panel
    Friend WithEvents BtnClo1 As Button
    Friend WithEvents BtnSve1 As Button
    Friend WithEvents HelpButton As Button
    Friend WithEvents TabPageM As TabPage
    Friend WithEvents ServiceLabel As Label
    Friend WithEvents BodyTextBox As TextBox
    Friend WithEvents BodyLabel As Label
    Friend WithEvents MailSheet As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssMal1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TabPageS As TabPage
    Friend WithEvents StandardSheet As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssStd1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents TabIni1 As TabControl
    Friend WithEvents BtnPay1 As Button
End Class
