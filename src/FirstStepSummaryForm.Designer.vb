<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FirstStepSummaryForm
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
        Me.LblApn1 = New System.Windows.Forms.Label()
        Me.HelpButton2 = New System.Windows.Forms.Button()
        Me.TxtApn1 = New System.Windows.Forms.TextBox()
        Me.ChkMry1 = New System.Windows.Forms.CheckBox()
        Me.BtnCnn1 = New System.Windows.Forms.Button()
        Me.BtnOff1 = New System.Windows.Forms.Button()
        Me.FreeFrameLabel = New System.Windows.Forms.Label()
        Me.PayFrameLabel = New System.Windows.Forms.Label()
        Me.OffFrameLabel = New System.Windows.Forms.Label()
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
        Me.BtnHyp1.Location = New System.Drawing.Point(40, 130)
        Me.BtnHyp1.Name = "BtnHyp1"
        Me.BtnHyp1.Size = New System.Drawing.Size(250, 40)
        Me.BtnHyp1.TabIndex = 1
        Me.BtnHyp1.Text = "ハイパ 無料版で開始(&H)"
        Me.BtnHyp1.UseVisualStyleBackColor = True
        '
        'BtnLit1
        '
        Me.BtnLit1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnLit1.Location = New System.Drawing.Point(310, 130)
        Me.BtnLit1.Name = "BtnLit1"
        Me.BtnLit1.Size = New System.Drawing.Size(250, 40)
        Me.BtnLit1.TabIndex = 2
        Me.BtnLit1.Text = "ライト 無料版で開始(&L)"
        Me.BtnLit1.UseVisualStyleBackColor = True
        '
        'LblApn1
        '
        Me.LblApn1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblApn1.Location = New System.Drawing.Point(40, 232)
        Me.LblApn1.Name = "LblApn1"
        Me.LblApn1.Size = New System.Drawing.Size(440, 22)
        Me.LblApn1.TabIndex = 3
        Me.LblApn1.Text = "製品番号（ご契約された方）"
        Me.LblApn1.BackColor = System.Drawing.Color.MediumAquamarine
        '
        'HelpButton2
        '
        Me.HelpButton2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HelpButton2.Location = New System.Drawing.Point(496, 212)
        Me.HelpButton2.Name = "HelpButton2"
        Me.HelpButton2.Size = New System.Drawing.Size(64, 38)
        Me.HelpButton2.TabIndex = 84
        Me.HelpButton2.Text = "ヘルプ"
        Me.HelpButton2.UseVisualStyleBackColor = True
        '
        'TxtApn1
        '
        Me.TxtApn1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtApn1.Location = New System.Drawing.Point(40, 258)
        Me.TxtApn1.Name = "TxtApn1"
        Me.TxtApn1.Size = New System.Drawing.Size(520, 27)
        Me.TxtApn1.TabIndex = 4
        Me.TxtApn1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtApn1.MaxLength = 60
        '
        'ChkMry1
        '
        Me.ChkMry1.AutoSize = True
        Me.ChkMry1.BackColor = System.Drawing.Color.MediumAquamarine
        Me.ChkMry1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkMry1.Location = New System.Drawing.Point(40, 296)
        Me.ChkMry1.Name = "ChkMry1"
        Me.ChkMry1.Size = New System.Drawing.Size(200, 24)
        Me.ChkMry1.TabIndex = 5
        Me.ChkMry1.Text = "製品番号を記憶する(&M)"
        Me.ChkMry1.UseVisualStyleBackColor = False
        '
        'BtnCnn1
        '
        Me.BtnCnn1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnCnn1.Location = New System.Drawing.Point(310, 290)
        Me.BtnCnn1.Name = "BtnCnn1"
        Me.BtnCnn1.Size = New System.Drawing.Size(250, 40)
        Me.BtnCnn1.TabIndex = 6
        Me.BtnCnn1.Text = "スカイ接続(&C)"
        Me.BtnCnn1.UseVisualStyleBackColor = True
        '
        'BtnOff1
        '
        Me.BtnOff1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnOff1.Location = New System.Drawing.Point(310, 380)
        Me.BtnOff1.Name = "BtnOff1"
        Me.BtnOff1.Size = New System.Drawing.Size(250, 40)
        Me.BtnOff1.TabIndex = 7
        Me.BtnOff1.Text = "オフライン暫定接続(&O)"
        Me.BtnOff1.UseVisualStyleBackColor = True
        '
        'FreeFrameLabel
        '
        Me.FreeFrameLabel.BackColor = System.Drawing.Color.MediumAquamarine
        Me.FreeFrameLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FreeFrameLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FreeFrameLabel.ForeColor = System.Drawing.Color.Black
        Me.FreeFrameLabel.Location = New System.Drawing.Point(24, 90)
        Me.FreeFrameLabel.Name = "FreeFrameLabel"
        Me.FreeFrameLabel.Padding = New System.Windows.Forms.Padding(8, 4, 8, 4)
        Me.FreeFrameLabel.Size = New System.Drawing.Size(560, 100)
        Me.FreeFrameLabel.TabIndex = 111
        Me.FreeFrameLabel.Text = "無料版（試用制限付き）"
        '
        'PayFrameLabel
        '
        Me.PayFrameLabel.BackColor = System.Drawing.Color.MediumAquamarine
        Me.PayFrameLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PayFrameLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PayFrameLabel.ForeColor = System.Drawing.Color.Black
        Me.PayFrameLabel.Location = New System.Drawing.Point(24, 202)
        Me.PayFrameLabel.Name = "PayFrameLabel"
        Me.PayFrameLabel.Padding = New System.Windows.Forms.Padding(8, 4, 8, 4)
        Me.PayFrameLabel.Size = New System.Drawing.Size(560, 146)
        Me.PayFrameLabel.TabIndex = 112
        Me.PayFrameLabel.Text = "製品版"
        '
        'OffFrameLabel
        '
        Me.OffFrameLabel.BackColor = System.Drawing.Color.DarkSlateGray
        Me.OffFrameLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OffFrameLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OffFrameLabel.ForeColor = System.Drawing.Color.Honeydew
        Me.OffFrameLabel.Location = New System.Drawing.Point(24, 360)
        Me.OffFrameLabel.Name = "OffFrameLabel"
        Me.OffFrameLabel.Padding = New System.Windows.Forms.Padding(8, 4, 8, 4)
        Me.OffFrameLabel.Size = New System.Drawing.Size(560, 80)
        Me.OffFrameLabel.TabIndex = 113
        Me.OffFrameLabel.Text = "前回終了グループのファイルで暫定使用"
        '
        'StaStr1
        '
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Location = New System.Drawing.Point(0, 455)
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
        'FirstStepSummaryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 480)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.BtnEnd1)
        Me.Controls.Add(Me.LblTtl1)
        Me.Controls.Add(Me.BtnHyp1)
        Me.Controls.Add(Me.BtnLit1)
        Me.Controls.Add(Me.LblApn1)
        Me.Controls.Add(Me.HelpButton2)
        Me.Controls.Add(Me.TxtApn1)
        Me.Controls.Add(Me.ChkMry1)
        Me.Controls.Add(Me.BtnCnn1)
        Me.Controls.Add(Me.BtnOff1)
        Me.Controls.Add(Me.FreeFrameLabel)
        Me.Controls.Add(Me.PayFrameLabel)
        Me.Controls.Add(Me.OffFrameLabel)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "FirstStepSummaryForm"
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
    Friend WithEvents LblApn1 As Label
    Friend WithEvents HelpButton2 As Button
    Friend WithEvents TxtApn1 As TextBox
    Friend WithEvents ChkMry1 As CheckBox
    Friend WithEvents BtnCnn1 As Button
    Friend WithEvents BtnOff1 As Button
    Friend WithEvents FreeFrameLabel As Label
    Friend WithEvents PayFrameLabel As Label
    Friend WithEvents OffFrameLabel As Label
    Friend WithEvents StaStr1 As StatusStrip
    Friend WithEvents StatusLabel As ToolStripStatusLabel
End Class
