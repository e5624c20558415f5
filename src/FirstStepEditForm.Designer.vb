<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FirstStepEditForm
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
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.BtnEnd1 = New System.Windows.Forms.Button()
        Me.LblTtl1 = New System.Windows.Forms.Label()
        Me.BtnHyp1 = New System.Windows.Forms.Button()
        Me.BtnLit1 = New System.Windows.Forms.Button()
        Me.LblKey1 = New System.Windows.Forms.Label()
        Me.TxtKey1 = New System.Windows.Forms.TextBox()
        Me.BtnReg1 = New System.Windows.Forms.Button()
        Me.BtnBuy1 = New System.Windows.Forms.Button()
        Me.FreeFrameLabel = New System.Windows.Forms.Label()
        Me.LicenseFrameLabel = New System.Windows.Forms.Label()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaStr1.SuspendLayout()
        Me.SuspendLayout()
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HelpButton.Location = New System.Drawing.Point(531, 7)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(64, 38)
        Me.HelpButton.TabIndex = 83
        Me.HelpButton.Text = "ヘルプ"
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'BtnEnd1
        '
        Me.BtnEnd1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnd1.Location = New System.Drawing.Point(427, 51)
        Me.BtnEnd1.Name = "BtnEnd1"
        Me.BtnEnd1.Size = New System.Drawing.Size(168, 40)
        Me.BtnEnd1.TabIndex = 108
        Me.BtnEnd1.Text = "『顧客番』終了(&X)"
        Me.BtnEnd1.UseVisualStyleBackColor = True
        '
        'LblTtl1
        '
        Me.LblTtl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblTtl1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblTtl1.ForeColor = System.Drawing.Color.White
        Me.LblTtl1.Location = New System.Drawing.Point(12, 11)
        Me.LblTtl1.Name = "LblTtl1"
        Me.LblTtl1.Size = New System.Drawing.Size(400, 40)
        Me.LblTtl1.TabIndex = 105
        Me.LblTtl1.Text = "　"
        Me.LblTtl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnHyp1
        '
        Me.BtnHyp1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnHyp1.Location = New System.Drawing.Point(40, 150)
        Me.BtnHyp1.Name = "BtnHyp1"
        Me.BtnHyp1.Size = New System.Drawing.Size(250, 40)
        Me.BtnHyp1.TabIndex = 1
        Me.BtnHyp1.Text = "ハイパ 無料版で開始(&H)"
        Me.BtnHyp1.UseVisualStyleBackColor = True
        '
        'BtnLit1
        '
        Me.BtnLit1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnLit1.Location = New System.Drawing.Point(310, 150)
        Me.BtnLit1.Name = "BtnLit1"
        Me.BtnLit1.Size = New System.Drawing.Size(250, 40)
        Me.BtnLit1.TabIndex = 2
        Me.BtnLit1.Text = "ライト 無料版で開始(&L)"
        Me.BtnLit1.UseVisualStyleBackColor = True
        '
        'LblKey1
        '
        Me.LblKey1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKey1.Location = New System.Drawing.Point(40, 262)
        Me.LblKey1.Name = "LblKey1"
        Me.LblKey1.Size = New System.Drawing.Size(520, 22)
        Me.LblKey1.TabIndex = 3
        Me.LblKey1.Text = "ライセンスキー（ご購入された方）"
        Me.LblKey1.ForeColor = System.Drawing.Color.Honeydew
        Me.LblKey1.BackColor = System.Drawing.Color.ForestGreen
        '
        'TxtKey1
        '
        Me.TxtKey1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKey1.Location = New System.Drawing.Point(40, 288)
        Me.TxtKey1.Name = "TxtKey1"
        Me.TxtKey1.Size = New System.Drawing.Size(520, 27)
        Me.TxtKey1.TabIndex = 4
        Me.TxtKey1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKey1.MaxLength = 30
        '
        'BtnReg1
        '
        Me.BtnReg1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnReg1.Location = New System.Drawing.Point(310, 324)
        Me.BtnReg1.Name = "BtnReg1"
        Me.BtnReg1.Size = New System.Drawing.Size(250, 40)
        Me.BtnReg1.TabIndex = 5
        Me.BtnReg1.Text = "ライセンス登録(&R)"
        Me.BtnReg1.UseVisualStyleBackColor = True
        '
        'BtnBuy1
        '
        Me.BtnBuy1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnBuy1.Location = New System.Drawing.Point(40, 324)
        Me.BtnBuy1.Name = "BtnBuy1"
        Me.BtnBuy1.Size = New System.Drawing.Size(250, 40)
        Me.BtnBuy1.TabIndex = 6
        Me.BtnBuy1.Text = "ご購入サイト表示(&B)"
        Me.BtnBuy1.UseVisualStyleBackColor = True
        '
        'FreeFrameLabel
        '
        Me.FreeFrameLabel.BackColor = System.Drawing.Color.ForestGreen
        Me.FreeFrameLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FreeFrameLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FreeFrameLabel.ForeColor = System.Drawing.Color.Honeydew
        Me.FreeFrameLabel.Location = New System.Drawing.Point(24, 100)
        Me.FreeFrameLabel.Name = "FreeFrameLabel"
        Me.FreeFrameLabel.Padding = New System.Windows.Forms.Padding(8, 4, 8, 4)
        Me.FreeFrameLabel.Size = New System.Drawing.Size(560, 110)
        Me.FreeFrameLabel.TabIndex = 111
        Me.FreeFrameLabel.Text = "無料版（試用制限付き）：グループ 1、顧客 10件まで"
        '
        'LicenseFrameLabel
        '
        Me.LicenseFrameLabel.BackColor = System.Drawing.Color.ForestGreen
        Me.LicenseFrameLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LicenseFrameLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LicenseFrameLabel.ForeColor = System.Drawing.Color.Honeydew
        Me.LicenseFrameLabel.Location = New System.Drawing.Point(24, 226)
        Me.LicenseFrameLabel.Name = "LicenseFrameLabel"
        Me.LicenseFrameLabel.Padding = New System.Windows.Forms.Padding(8, 4, 8, 4)
        Me.LicenseFrameLabel.Size = New System.Drawing.Size(560, 152)
        Me.LicenseFrameLabel.TabIndex = 112
        Me.LicenseFrameLabel.Text = "製品版"
        '
        'StaStr1
        '
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Location = New System.Drawing.Point(0, 395)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(607, 25)
        Me.StaStr1.SizingGrip = False
        Me.StaStr1.TabIndex = 9
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(22, 20)
        Me.StatusLabel.Text = "　"
        '
        'FirstStepEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 420)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.BtnEnd1)
        Me.Controls.Add(Me.LblTtl1)
        Me.Controls.Add(Me.BtnHyp1)
        Me.Controls.Add(Me.BtnLit1)
        Me.Controls.Add(Me.LblKey1)
        Me.Controls.Add(Me.TxtKey1)
        Me.Controls.Add(Me.BtnReg1)
        Me.Controls.Add(Me.BtnBuy1)
        Me.Controls.Add(Me.FreeFrameLabel)
        Me.Controls.Add(Me.LicenseFrameLabel)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "FirstStepEditForm"
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpButton As Button
    Friend WithEvents BtnEnd1 As Button
    Friend WithEvents LblTtl1 As Label
    Friend WithEvents BtnHyp1 As Button
    Friend WithEvents BtnLit1 As Button
    Friend WithEvents LblKey1 As Label
    Friend WithEvents TxtKey1 As TextBox
    Friend WithEvents BtnReg1 As Button
    Friend WithEvents BtnBuy1 As Button
    Friend WithEvents FreeFrameLabel As Label
    Friend WithEvents LicenseFrameLabel As Label
    Friend WithEvents StaStr1 As StatusStrip
    Friend WithEvents StatusLabel As ToolStripStatusLabel
End Class
