<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OneShotMailForm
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
        Dim CellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType2 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType3 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType4 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType5 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ButtonCellType6 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim CellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OneShotMailForm))
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.ServerSendLabel = New System.Windows.Forms.Label()
        Me.SentCountLabel = New System.Windows.Forms.Label()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.ServerNoticeLabel = New System.Windows.Forms.Label()
        Me.ServerSendButton = New System.Windows.Forms.Button()
        Me.BtnSnd1 = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.MailGrid = New FarPoint.Win.Spread.FpSpread()
        Me.MailGrid_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.AttachmentNoticeLabel = New System.Windows.Forms.Label()
        Me.BodyTextBox = New System.Windows.Forms.TextBox()
        Me.BodyLabel = New System.Windows.Forms.Label()
        Me.BtnPay1 = New System.Windows.Forms.Button()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        CType(Me.MailGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MailGrid_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 680)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(722, 25)
        Me.StaStr1.SizingGrip = False
        Me.StaStr1.TabIndex = 12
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
        Me.PnlTop1.Controls.Add(Me.BtnPay1)
        Me.PnlTop1.Controls.Add(Me.ServerSendLabel)
        Me.PnlTop1.Controls.Add(Me.SentCountLabel)
        Me.PnlTop1.Controls.Add(Me.BtnClo1)
        Me.PnlTop1.Controls.Add(Me.ServerNoticeLabel)
        Me.PnlTop1.Controls.Add(Me.ServerSendButton)
        Me.PnlTop1.Controls.Add(Me.BtnSnd1)
        Me.PnlTop1.Controls.Add(Me.HelpButton)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(722, 146)
        Me.PnlTop1.TabIndex = 13
        '
        'ServerSendLabel
        '
        Me.ServerSendLabel.BackColor = System.Drawing.Color.Thistle
        Me.ServerSendLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ServerSendLabel.Location = New System.Drawing.Point(18, 106)
        Me.ServerSendLabel.Name = "ServerSendLabel"
        Me.ServerSendLabel.Size = New System.Drawing.Size(343, 25)
        Me.ServerSendLabel.TabIndex = 92
        Me.ServerSendLabel.Text = "20??/??/??  弊社サーバー一括送信： ???? / ????"
        Me.ServerSendLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SentCountLabel
        '
        Me.SentCountLabel.BackColor = System.Drawing.Color.OliveDrab
        Me.SentCountLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SentCountLabel.ForeColor = System.Drawing.Color.Honeydew
        Me.SentCountLabel.Location = New System.Drawing.Point(276, 18)
        Me.SentCountLabel.Name = "SentCountLabel"
        Me.SentCountLabel.Size = New System.Drawing.Size(262, 21)
        Me.SentCountLabel.TabIndex = 91
        Me.SentCountLabel.Text = "配信メール数：??????"
        Me.SentCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnClo1
        '
        Me.BtnClo1.Image = CType(resources.GetObject("BtnClo1.Image"), System.Drawing.Image)
        Me.BtnClo1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClo1.Location = New System.Drawing.Point(144, 8)
        Me.BtnClo1.Name = "BtnClo1"
        Me.BtnClo1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnClo1.Size = New System.Drawing.Size(96, 39)
        Me.BtnClo1.TabIndex = 85
        Me.BtnClo1.Text = "閉じる"
        Me.BtnClo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClo1.UseVisualStyleBackColor = True
        '
        'ServerNoticeLabel
        '
        Me.ServerNoticeLabel.BackColor = System.Drawing.Color.LavenderBlush
        Me.ServerNoticeLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ServerNoticeLabel.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ServerNoticeLabel.Location = New System.Drawing.Point(16, 50)
        Me.ServerNoticeLabel.Name = "ServerNoticeLabel"
        Me.ServerNoticeLabel.Size = New System.Drawing.Size(692, 47)
        Me.ServerNoticeLabel.TabIndex = 87
        Me.ServerNoticeLabel.Text = "（有料サービスの）［弊社サーバー一括送信］は、SMTP情報等を入力することなく、簡単にメール一括送信できます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "スカイサーバー使" & _
    "用のため スカイ製品のみの機能で、送信数の制限もございます。詳細は［有料サービスは こちら］で。"
        Me.ServerNoticeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ServerSendButton
        '
        Me.ServerSendButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ServerSendButton.Image = CType(resources.GetObject("BtnSvx1.Image"), System.Drawing.Image)
        Me.ServerSendButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ServerSendButton.Location = New System.Drawing.Point(367, 99)
        Me.ServerSendButton.Name = "ServerSendButton"
        Me.ServerSendButton.Padding = New System.Windows.Forms.Padding(4, 4, 0, 4)
        Me.ServerSendButton.Size = New System.Drawing.Size(211, 39)
        Me.ServerSendButton.TabIndex = 88
        Me.ServerSendButton.Text = "弊社サーバー一括送信（スカイ）"
        Me.ServerSendButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ServerSendButton.UseVisualStyleBackColor = True
        '
        'BtnSnd1
        '
        Me.BtnSnd1.Image = CType(resources.GetObject("BtnSnd1.Image"), System.Drawing.Image)
        Me.BtnSnd1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSnd1.Location = New System.Drawing.Point(16, 8)
        Me.BtnSnd1.Name = "BtnSnd1"
        Me.BtnSnd1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnSnd1.Size = New System.Drawing.Size(113, 39)
        Me.BtnSnd1.TabIndex = 84
        Me.BtnSnd1.Text = "一括送信"
        Me.BtnSnd1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSnd1.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.AutoSize = True
        Me.HelpButton.Image = CType(resources.GetObject("BtnHlp1.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(670, 8)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(40, 38)
        Me.HelpButton.TabIndex = 86
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'MailGrid
        '
        Me.MailGrid.AccessibleDescription = "MailGrid, Sheet1, Row 0, Column 0, "
        Me.MailGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MailGrid.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.MailGrid.Location = New System.Drawing.Point(12, 152)
        Me.MailGrid.Name = "MailGrid"
        Me.MailGrid.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.MailGrid_Sheet1})
        Me.MailGrid.Size = New System.Drawing.Size(704, 284)
        Me.MailGrid.TabIndex = 14
        Me.MailGrid.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'MailGrid_Sheet1
        '
        Me.MailGrid_Sheet1.Reset()
        Me.MailGrid_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.MailGrid_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.MailGrid_Sheet1.ColumnCount = 3
        Me.MailGrid_Sheet1.RowCount = 15
        Me.MailGrid_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.Gainsboro
        Me.MailGrid_Sheet1.Cells.Get(0, 1).CanFocus = False
        Me.MailGrid_Sheet1.Cells.Get(0, 1).CellType = CellType1
        Me.MailGrid_Sheet1.Cells.Get(0, 1).ColumnSpan = 2
        Me.MailGrid_Sheet1.Cells.Get(0, 1).Locked = False
        Me.MailGrid_Sheet1.Cells.Get(0, 1).RowSpan = 3
        Me.MailGrid_Sheet1.Cells.Get(0, 1).Value = "（メールアドレス）"
        Me.MailGrid_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "参照"
        Me.MailGrid_Sheet1.Cells.Get(3, 1).CellType = ButtonCellType1
        ButtonCellType2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType2.Text = "表示"
        Me.MailGrid_Sheet1.Cells.Get(3, 2).CellType = ButtonCellType2
        ButtonCellType3.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType3.Text = "参照"
        Me.MailGrid_Sheet1.Cells.Get(4, 1).CellType = ButtonCellType3
        ButtonCellType4.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType4.Text = "表示"
        Me.MailGrid_Sheet1.Cells.Get(4, 2).CellType = ButtonCellType4
        ButtonCellType5.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType5.Text = "参照"
        Me.MailGrid_Sheet1.Cells.Get(5, 1).CellType = ButtonCellType5
        ButtonCellType6.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType6.Text = "表示"
        Me.MailGrid_Sheet1.Cells.Get(5, 2).CellType = ButtonCellType6
        Me.MailGrid_Sheet1.Cells.Get(6, 1).BackColor = System.Drawing.Color.Gainsboro
        Me.MailGrid_Sheet1.Cells.Get(6, 1).CanFocus = False
        Me.MailGrid_Sheet1.Cells.Get(6, 1).CellType = CellType2
        Me.MailGrid_Sheet1.Cells.Get(6, 1).ColumnSpan = 2
        Me.MailGrid_Sheet1.Cells.Get(6, 1).Locked = False
        Me.MailGrid_Sheet1.Cells.Get(6, 1).Value = "（メールアドレス）"
        Me.MailGrid_Sheet1.Cells.Get(7, 1).BackColor = System.Drawing.Color.Gainsboro
        Me.MailGrid_Sheet1.Cells.Get(7, 1).CanFocus = False
        Me.MailGrid_Sheet1.Cells.Get(7, 1).CellType = CellType3
        Me.MailGrid_Sheet1.Cells.Get(7, 1).ColumnSpan = 2
        Me.MailGrid_Sheet1.Cells.Get(7, 1).Locked = False
        Me.MailGrid_Sheet1.Cells.Get(7, 1).Value = "（名前）"
        Me.MailGrid_Sheet1.Cells.Get(8, 1).BackColor = System.Drawing.Color.Gainsboro
        Me.MailGrid_Sheet1.Cells.Get(8, 1).CanFocus = False
        Me.MailGrid_Sheet1.Cells.Get(8, 1).CellType = CellType4
        Me.MailGrid_Sheet1.Cells.Get(8, 1).ColumnSpan = 2
        Me.MailGrid_Sheet1.Cells.Get(8, 1).Locked = False
        Me.MailGrid_Sheet1.Cells.Get(8, 1).Value = "（件名）"
        CheckBoxCellType1.Caption = "名前1～3を、本文の最初に反映する"
        Me.MailGrid_Sheet1.Cells.Get(9, 0).CellType = CheckBoxCellType1
        Me.MailGrid_Sheet1.Cells.Get(9, 1).BackColor = System.Drawing.Color.Gainsboro
        Me.MailGrid_Sheet1.Cells.Get(9, 1).CanFocus = False
        Me.MailGrid_Sheet1.Cells.Get(9, 1).ColumnSpan = 2
        Me.MailGrid_Sheet1.Cells.Get(9, 1).Locked = False
        Me.MailGrid_Sheet1.Cells.Get(10, 1).BackColor = System.Drawing.Color.Gainsboro
        Me.MailGrid_Sheet1.Cells.Get(10, 1).CanFocus = False
        Me.MailGrid_Sheet1.Cells.Get(10, 1).CellType = CellType5
        Me.MailGrid_Sheet1.Cells.Get(10, 1).ColumnSpan = 2
        Me.MailGrid_Sheet1.Cells.Get(10, 1).Locked = False
        Me.MailGrid_Sheet1.Cells.Get(10, 1).Value = "（例：""send.server.jp""）"
        Me.MailGrid_Sheet1.Cells.Get(11, 1).BackColor = System.Drawing.Color.Gainsboro
        Me.MailGrid_Sheet1.Cells.Get(11, 1).CanFocus = False
        Me.MailGrid_Sheet1.Cells.Get(11, 1).CellType = CellType6
        Me.MailGrid_Sheet1.Cells.Get(11, 1).ColumnSpan = 2
        Me.MailGrid_Sheet1.Cells.Get(11, 1).Locked = False
        Me.MailGrid_Sheet1.Cells.Get(11, 1).Value = "（例：""587""）"
        Me.MailGrid_Sheet1.Cells.Get(12, 1).BackColor = System.Drawing.Color.Gainsboro
        Me.MailGrid_Sheet1.Cells.Get(12, 1).CanFocus = False
        Me.MailGrid_Sheet1.Cells.Get(12, 1).CellType = CellType7
        Me.MailGrid_Sheet1.Cells.Get(12, 1).ColumnSpan = 2
        Me.MailGrid_Sheet1.Cells.Get(12, 1).Locked = False
        Me.MailGrid_Sheet1.Cells.Get(12, 1).Value = "（例：""user"",""mail@sample.jp""）"
        Me.MailGrid_Sheet1.Cells.Get(13, 1).BackColor = System.Drawing.Color.Gainsboro
        Me.MailGrid_Sheet1.Cells.Get(13, 1).CanFocus = False
        Me.MailGrid_Sheet1.Cells.Get(13, 1).CellType = CellType8
        Me.MailGrid_Sheet1.Cells.Get(13, 1).ColumnSpan = 2
        Me.MailGrid_Sheet1.Cells.Get(13, 1).Locked = False
        Me.MailGrid_Sheet1.Cells.Get(13, 1).Value = "（例：""password""）"
        CheckBoxCellType2.Caption = "差出人メールアドレスを、Bccに設定する"
        Me.MailGrid_Sheet1.Cells.Get(14, 0).CellType = CheckBoxCellType2
        Me.MailGrid_Sheet1.Cells.Get(14, 1).BackColor = System.Drawing.Color.Gainsboro
        Me.MailGrid_Sheet1.Cells.Get(14, 1).CanFocus = False
        Me.MailGrid_Sheet1.Cells.Get(14, 1).CellType = CellType9
        Me.MailGrid_Sheet1.Cells.Get(14, 1).ColumnSpan = 2
        Me.MailGrid_Sheet1.Cells.Get(14, 1).Locked = False
        Me.MailGrid_Sheet1.Cells.Get(14, 1).Value = "（メール管理に便利です）"
        Me.MailGrid_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.MailGrid_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.MailGrid_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.MailGrid_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.MailGrid_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "メールデータ"
        Me.MailGrid_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 2
        Me.MailGrid_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = " "
        Me.MailGrid_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.MailGrid_Sheet1.Columns.Get(0).CellType = CellType10
        Me.MailGrid_Sheet1.Columns.Get(0).Label = "メールデータ"
        Me.MailGrid_Sheet1.Columns.Get(0).Width = 320.0!
        Me.MailGrid_Sheet1.Columns.Get(1).CellType = CellType11
        Me.MailGrid_Sheet1.Columns.Get(1).Label = " "
        Me.MailGrid_Sheet1.Columns.Get(1).Locked = False
        Me.MailGrid_Sheet1.Columns.Get(1).Width = 90.0!
        Me.MailGrid_Sheet1.Columns.Get(2).Width = 90.0!
        Me.MailGrid_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.MailGrid_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.MailGrid_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.MailGrid_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.MailGrid_Sheet1.RowHeader.Cells.Get(0, 0).Value = "宛先"
        Me.MailGrid_Sheet1.RowHeader.Cells.Get(1, 0).Value = "Cc"
        Me.MailGrid_Sheet1.RowHeader.Cells.Get(2, 0).Value = "Bcc"
        Me.MailGrid_Sheet1.RowHeader.Cells.Get(3, 0).Value = "添付ファイル1"
        Me.MailGrid_Sheet1.RowHeader.Cells.Get(4, 0).Value = "添付ファイル2"
        Me.MailGrid_Sheet1.RowHeader.Cells.Get(5, 0).Value = "添付ファイル3"
        Me.MailGrid_Sheet1.RowHeader.Cells.Get(6, 0).Value = "差出人"
        Me.MailGrid_Sheet1.RowHeader.Cells.Get(7, 0).Value = "差出人名"
        Me.MailGrid_Sheet1.RowHeader.Cells.Get(8, 0).Value = "タイトル"
        Me.MailGrid_Sheet1.RowHeader.Cells.Get(9, 0).Value = "名前適用"
        Me.MailGrid_Sheet1.RowHeader.Cells.Get(10, 0).Value = "SMTPサーバー"
        Me.MailGrid_Sheet1.RowHeader.Cells.Get(11, 0).Value = "SMTPポート番号"
        Me.MailGrid_Sheet1.RowHeader.Cells.Get(12, 0).Value = "認証用ユーザー名（アカウント名）"
        Me.MailGrid_Sheet1.RowHeader.Cells.Get(13, 0).Value = "認証用パスワード"
        Me.MailGrid_Sheet1.RowHeader.Cells.Get(14, 0).Value = "差出人Bcc"
        Me.MailGrid_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.MailGrid_Sheet1.RowHeader.Columns.Get(0).Width = 200.0!
        Me.MailGrid_Sheet1.Rows.Get(0).Height = 10.0!
        Me.MailGrid_Sheet1.Rows.Get(0).Label = "宛先"
        Me.MailGrid_Sheet1.Rows.Get(1).Height = 10.0!
        Me.MailGrid_Sheet1.Rows.Get(1).Label = "Cc"
        Me.MailGrid_Sheet1.Rows.Get(2).Height = 10.0!
        Me.MailGrid_Sheet1.Rows.Get(2).Label = "Bcc"
        Me.MailGrid_Sheet1.Rows.Get(9).Height = 10.0!
        Me.MailGrid_Sheet1.Rows.Get(9).Label = "名前適用"
        Me.MailGrid_Sheet1.Rows.Get(14).Height = 10.0!
        Me.MailGrid_Sheet1.Rows.Get(14).Label = "差出人Bcc"
        Me.MailGrid_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'AttachmentNoticeLabel
        '
        Me.AttachmentNoticeLabel.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.AttachmentNoticeLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AttachmentNoticeLabel.ForeColor = System.Drawing.Color.Honeydew
        Me.AttachmentNoticeLabel.Location = New System.Drawing.Point(14, 438)
        Me.AttachmentNoticeLabel.Name = "AttachmentNoticeLabel"
        Me.AttachmentNoticeLabel.Size = New System.Drawing.Size(699, 51)
        Me.AttachmentNoticeLabel.TabIndex = 15
        Me.AttachmentNoticeLabel.Text = "ご利用中のメールサーバーですが、送信数の制限（一日500通まで、一時間50通まで、等）は大丈夫でしょうか。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その可能性が考えられる場合は、サーバー会" & _
    "社やサーバー管理者にご確認なさることをおすすめいたします。"
        Me.AttachmentNoticeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BodyTextBox
        '
        Me.BodyTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BodyTextBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BodyTextBox.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.BodyTextBox.Location = New System.Drawing.Point(10, 511)
        Me.BodyTextBox.Multiline = True
        Me.BodyTextBox.Name = "BodyTextBox"
        Me.BodyTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.BodyTextBox.Size = New System.Drawing.Size(701, 158)
        Me.BodyTextBox.TabIndex = 17
        '
        'BodyLabel
        '
        Me.BodyLabel.AutoSize = True
        Me.BodyLabel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BodyLabel.Location = New System.Drawing.Point(14, 493)
        Me.BodyLabel.Name = "BodyLabel"
        Me.BodyLabel.Size = New System.Drawing.Size(45, 15)
        Me.BodyLabel.TabIndex = 16
        Me.BodyLabel.Text = "本文："
        '
        'BtnPay1
        '
        Me.BtnPay1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnPay1.Image = CType(resources.GetObject("BtnPay1.Image"), System.Drawing.Image)
        Me.BtnPay1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPay1.Location = New System.Drawing.Point(584, 100)
        Me.BtnPay1.Name = "BtnPay1"
        Me.BtnPay1.Size = New System.Drawing.Size(124, 40)
        Me.BtnPay1.TabIndex = 89
        Me.BtnPay1.Text = "有料サービス" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "お問い合わせ"
        Me.BtnPay1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPay1.UseVisualStyleBackColor = True
        '
        'OneShotMailForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(722, 705)
        Me.Controls.Add(Me.BodyTextBox)
        Me.Controls.Add(Me.BodyLabel)
        Me.Controls.Add(Me.AttachmentNoticeLabel)
        Me.Controls.Add(Me.MailGrid)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OneShotMailForm"
        Me.ShowInTaskbar = False
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        CType(Me.MailGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MailGrid_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaStr1 As StatusStrip
    Friend WithEvents StatusLabel As ToolStripStatusLabel
    Friend WithEvents PnlTop1 As Panel
    Friend WithEvents BtnClo1 As Button
    Friend WithEvents ServerNoticeLabel As Label
    Friend WithEvents ServerSendButton As Button
    Friend WithEvents BtnSnd1 As Button
    Friend WithEvents HelpButton As Button
    Friend WithEvents MailGrid As FarPoint.Win.Spread.FpSpread
    Friend WithEvents MailGrid_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents AttachmentNoticeLabel As Label
    Friend WithEvents BodyTextBox As TextBox
    Friend WithEvents BodyLabel As Label
    Friend WithEvents SentCountLabel As Label
    Friend WithEvents ServerSendLabel As Label
    Friend WithEvents BtnPay1 As Button
End Class
