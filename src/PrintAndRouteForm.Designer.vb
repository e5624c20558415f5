<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintAndRouteForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintAndRouteForm))
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.BtnPrn1 = New System.Windows.Forms.Button()
        Me.BtnPrv1 = New System.Windows.Forms.Button()
        Me.BtnPdf1 = New System.Windows.Forms.Button()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.LblPrf1 = New System.Windows.Forms.Label()
        Me.FormatComboBox = New System.Windows.Forms.ComboBox()
        Me.LblRng1 = New System.Windows.Forms.Label()
        Me.FromTextBox = New System.Windows.Forms.TextBox()
        Me.LblRng2 = New System.Windows.Forms.Label()
        Me.ToTextBox = New System.Windows.Forms.TextBox()
        Me.RowCountLabel = New System.Windows.Forms.Label()
        Me.LblPos1 = New System.Windows.Forms.Label()
        Me.PositionTextBox = New System.Windows.Forms.TextBox()
        Me.LblPos2 = New System.Windows.Forms.Label()
        Me.LblCpy1 = New System.Windows.Forms.Label()
        Me.CopiesTextBox = New System.Windows.Forms.TextBox()
        Me.MonoCheckBox = New System.Windows.Forms.CheckBox()
        Me.PrinterCheckBox = New System.Windows.Forms.CheckBox()
        Me.BtnXss1 = New System.Windows.Forms.Button()
        Me.SheetMonoCheckBox = New System.Windows.Forms.CheckBox()
        Me.SmartCheckBox = New System.Windows.Forms.CheckBox()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 305)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(560, 25)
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
        Me.PnlTop1.Controls.Add(Me.BtnPrn1)
        Me.PnlTop1.Controls.Add(Me.BtnPrv1)
        Me.PnlTop1.Controls.Add(Me.BtnPdf1)
        Me.PnlTop1.Controls.Add(Me.BtnClo1)
        Me.PnlTop1.Controls.Add(Me.HelpButton)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(560, 56)
        Me.PnlTop1.TabIndex = 80
        '
        'BtnPrn1
        '
        Me.BtnPrn1.Image = CType(resources.GetObject("BtnPrn1.Image"), System.Drawing.Image)
        Me.BtnPrn1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn1.Location = New System.Drawing.Point(8, 8)
        Me.BtnPrn1.Name = "BtnPrn1"
        Me.BtnPrn1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnPrn1.Size = New System.Drawing.Size(88, 39)
        Me.BtnPrn1.TabIndex = 50
        Me.BtnPrn1.Text = "印刷"
        Me.BtnPrn1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPrn1.UseVisualStyleBackColor = True
        '
        'BtnPrv1
        '
        Me.BtnPrv1.Image = CType(resources.GetObject("BtnPrv1.Image"), System.Drawing.Image)
        Me.BtnPrv1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrv1.Location = New System.Drawing.Point(104, 8)
        Me.BtnPrv1.Name = "BtnPrv1"
        Me.BtnPrv1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnPrv1.Size = New System.Drawing.Size(100, 39)
        Me.BtnPrv1.TabIndex = 51
        Me.BtnPrv1.Text = "プレビュー"
        Me.BtnPrv1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPrv1.UseVisualStyleBackColor = True
        '
        'BtnPdf1
        '
        Me.BtnPdf1.Image = CType(resources.GetObject("BtnPdf1.Image"), System.Drawing.Image)
        Me.BtnPdf1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPdf1.Location = New System.Drawing.Point(212, 8)
        Me.BtnPdf1.Name = "BtnPdf1"
        Me.BtnPdf1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnPdf1.Size = New System.Drawing.Size(88, 39)
        Me.BtnPdf1.TabIndex = 52
        Me.BtnPdf1.Text = "PDF"
        Me.BtnPdf1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPdf1.UseVisualStyleBackColor = True
        '
        'BtnClo1
        '
        Me.BtnClo1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClo1.Image = CType(resources.GetObject("BtnClo1.Image"), System.Drawing.Image)
        Me.BtnClo1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClo1.Location = New System.Drawing.Point(308, 8)
        Me.BtnClo1.Name = "BtnClo1"
        Me.BtnClo1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnClo1.Size = New System.Drawing.Size(88, 39)
        Me.BtnClo1.TabIndex = 53
        Me.BtnClo1.Text = "閉じる"
        Me.BtnClo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClo1.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.Image = CType(resources.GetObject("BtnHlp1.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(508, 8)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(40, 39)
        Me.HelpButton.TabIndex = 54
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'LblPrf1
        '
        Me.LblPrf1.AutoSize = True
        Me.LblPrf1.Location = New System.Drawing.Point(16, 72)
        Me.LblPrf1.Name = "LblPrf1"
        Me.LblPrf1.Size = New System.Drawing.Size(90, 13)
        Me.LblPrf1.TabIndex = 1
        Me.LblPrf1.Text = "印刷書式"
        '
        'FormatComboBox
        '
        Me.FormatComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormatComboBox.FormattingEnabled = True
        Me.FormatComboBox.Location = New System.Drawing.Point(120, 68)
        Me.FormatComboBox.Name = "FormatComboBox"
        Me.FormatComboBox.Size = New System.Drawing.Size(300, 21)
        Me.FormatComboBox.TabIndex = 2
        '
        'LblRng1
        '
        Me.LblRng1.AutoSize = True
        Me.LblRng1.Location = New System.Drawing.Point(16, 104)
        Me.LblRng1.Name = "LblRng1"
        Me.LblRng1.Size = New System.Drawing.Size(90, 13)
        Me.LblRng1.TabIndex = 3
        Me.LblRng1.Text = "印刷範囲（行）"
        '
        'FromTextBox
        '
        Me.FromTextBox.MaxLength = 6
        Me.FromTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.FromTextBox.Location = New System.Drawing.Point(120, 100)
        Me.FromTextBox.Name = "FromTextBox"
        Me.FromTextBox.Size = New System.Drawing.Size(80, 20)
        Me.FromTextBox.TabIndex = 4
        '
        'LblRng2
        '
        Me.LblRng2.AutoSize = True
        Me.LblRng2.Location = New System.Drawing.Point(208, 104)
        Me.LblRng2.Name = "LblRng2"
        Me.LblRng2.Size = New System.Drawing.Size(20, 13)
        Me.LblRng2.TabIndex = 5
        Me.LblRng2.Text = "～"
        '
        'ToTextBox
        '
        Me.ToTextBox.MaxLength = 6
        Me.ToTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ToTextBox.Location = New System.Drawing.Point(232, 100)
        Me.ToTextBox.Name = "ToTextBox"
        Me.ToTextBox.Size = New System.Drawing.Size(80, 20)
        Me.ToTextBox.TabIndex = 6
        '
        'RowCountLabel
        '
        Me.RowCountLabel.AutoSize = True
        Me.RowCountLabel.Location = New System.Drawing.Point(320, 104)
        Me.RowCountLabel.Name = "RowCountLabel"
        Me.RowCountLabel.Size = New System.Drawing.Size(120, 13)
        Me.RowCountLabel.TabIndex = 7
        Me.RowCountLabel.Text = ""
        '
        'LblPos1
        '
        Me.LblPos1.AutoSize = True
        Me.LblPos1.Location = New System.Drawing.Point(16, 136)
        Me.LblPos1.Name = "LblPos1"
        Me.LblPos1.Size = New System.Drawing.Size(90, 13)
        Me.LblPos1.TabIndex = 8
        Me.LblPos1.Text = "開始位置"
        '
        'PositionTextBox
        '
        Me.PositionTextBox.MaxLength = 3
        Me.PositionTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.PositionTextBox.Location = New System.Drawing.Point(120, 132)
        Me.PositionTextBox.Name = "PositionTextBox"
        Me.PositionTextBox.Size = New System.Drawing.Size(80, 20)
        Me.PositionTextBox.TabIndex = 9
        '
        'LblPos2
        '
        Me.LblPos2.AutoSize = True
        Me.LblPos2.Location = New System.Drawing.Point(208, 136)
        Me.LblPos2.Name = "LblPos2"
        Me.LblPos2.Size = New System.Drawing.Size(220, 13)
        Me.LblPos2.TabIndex = 10
        Me.LblPos2.Text = "（タックの何枚目から印刷するか）"
        '
        'LblCpy1
        '
        Me.LblCpy1.AutoSize = True
        Me.LblCpy1.Location = New System.Drawing.Point(16, 168)
        Me.LblCpy1.Name = "LblCpy1"
        Me.LblCpy1.Size = New System.Drawing.Size(90, 13)
        Me.LblCpy1.TabIndex = 11
        Me.LblCpy1.Text = "印刷部数"
        '
        'CopiesTextBox
        '
        Me.CopiesTextBox.MaxLength = 3
        Me.CopiesTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.CopiesTextBox.Location = New System.Drawing.Point(120, 164)
        Me.CopiesTextBox.Name = "CopiesTextBox"
        Me.CopiesTextBox.Size = New System.Drawing.Size(80, 20)
        Me.CopiesTextBox.TabIndex = 12
        '
        'MonoCheckBox
        '
        Me.MonoCheckBox.AutoSize = True
        Me.MonoCheckBox.Location = New System.Drawing.Point(120, 196)
        Me.MonoCheckBox.Name = "MonoCheckBox"
        Me.MonoCheckBox.Size = New System.Drawing.Size(200, 17)
        Me.MonoCheckBox.TabIndex = 13
        Me.MonoCheckBox.Text = "モノクロ印刷"
        Me.MonoCheckBox.UseVisualStyleBackColor = True
        '
        'PrinterCheckBox
        '
        Me.PrinterCheckBox.AutoSize = True
        Me.PrinterCheckBox.Location = New System.Drawing.Point(120, 220)
        Me.PrinterCheckBox.Name = "PrinterCheckBox"
        Me.PrinterCheckBox.Size = New System.Drawing.Size(260, 17)
        Me.PrinterCheckBox.TabIndex = 14
        Me.PrinterCheckBox.Text = "印刷前にプリンターを切り替える"
        Me.PrinterCheckBox.UseVisualStyleBackColor = True
        '
        'BtnXss1
        '
        Me.BtnXss1.Location = New System.Drawing.Point(16, 256)
        Me.BtnXss1.Name = "BtnXss1"
        Me.BtnXss1.Size = New System.Drawing.Size(200, 32)
        Me.BtnXss1.TabIndex = 15
        Me.BtnXss1.Text = "画面印刷（プレビュー）"
        Me.BtnXss1.UseVisualStyleBackColor = True
        '
        'SheetMonoCheckBox
        '
        Me.SheetMonoCheckBox.AutoSize = True
        Me.SheetMonoCheckBox.Location = New System.Drawing.Point(232, 264)
        Me.SheetMonoCheckBox.Name = "SheetMonoCheckBox"
        Me.SheetMonoCheckBox.Size = New System.Drawing.Size(80, 17)
        Me.SheetMonoCheckBox.TabIndex = 16
        Me.SheetMonoCheckBox.Text = "白黒"
        Me.SheetMonoCheckBox.UseVisualStyleBackColor = True
        '
        'SmartCheckBox
        '
        Me.SmartCheckBox.AutoSize = True
        Me.SmartCheckBox.Location = New System.Drawing.Point(320, 264)
        Me.SmartCheckBox.Name = "SmartCheckBox"
        Me.SmartCheckBox.Size = New System.Drawing.Size(140, 17)
        Me.SmartCheckBox.TabIndex = 17
        Me.SmartCheckBox.Text = "スマート印刷"
        Me.SmartCheckBox.UseVisualStyleBackColor = True
        '
        'PrintAndRouteForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClo1
        Me.ClientSize = New System.Drawing.Size(560, 330)
        Me.Controls.Add(Me.LblPrf1)
        Me.Controls.Add(Me.FormatComboBox)
        Me.Controls.Add(Me.LblRng1)
        Me.Controls.Add(Me.FromTextBox)
        Me.Controls.Add(Me.LblRng2)
        Me.Controls.Add(Me.ToTextBox)
        Me.Controls.Add(Me.RowCountLabel)
        Me.Controls.Add(Me.LblPos1)
        Me.Controls.Add(Me.PositionTextBox)
        Me.Controls.Add(Me.LblPos2)
        Me.Controls.Add(Me.LblCpy1)
        Me.Controls.Add(Me.CopiesTextBox)
        Me.Controls.Add(Me.MonoCheckBox)
        Me.Controls.Add(Me.PrinterCheckBox)
        Me.Controls.Add(Me.BtnXss1)
        Me.Controls.Add(Me.SheetMonoCheckBox)
        Me.Controls.Add(Me.SmartCheckBox)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrintAndRouteForm"
        Me.ShowInTaskbar = False
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaStr1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrn1 As System.Windows.Forms.Button
    Friend WithEvents BtnPrv1 As System.Windows.Forms.Button
    Friend WithEvents BtnPdf1 As System.Windows.Forms.Button
    Friend WithEvents BtnClo1 As System.Windows.Forms.Button
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents LblPrf1 As System.Windows.Forms.Label
    Friend WithEvents FormatComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LblRng1 As System.Windows.Forms.Label
    Friend WithEvents FromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LblRng2 As System.Windows.Forms.Label
    Friend WithEvents ToTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RowCountLabel As System.Windows.Forms.Label
    Friend WithEvents LblPos1 As System.Windows.Forms.Label
    Friend WithEvents PositionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LblPos2 As System.Windows.Forms.Label
    Friend WithEvents LblCpy1 As System.Windows.Forms.Label
    Friend WithEvents CopiesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MonoCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PrinterCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BtnXss1 As System.Windows.Forms.Button
    Friend WithEvents SheetMonoCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SmartCheckBox As System.Windows.Forms.CheckBox
End Class
