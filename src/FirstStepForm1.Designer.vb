<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FirstStepForm1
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
        Me.LblApp1 = New System.Windows.Forms.Label()
        Me.BtnStt1 = New System.Windows.Forms.Button()
        Me.BtnFol1 = New System.Windows.Forms.Button()
        Me.BtnFol2 = New System.Windows.Forms.Button()
        Me.BtnBak1 = New System.Windows.Forms.Button()
        Me.BtnRst1 = New System.Windows.Forms.Button()
        Me.BtnExc1 = New System.Windows.Forms.Button()
        Me.BtnLic1 = New System.Windows.Forms.Button()
        Me.BtnCnv4 = New System.Windows.Forms.Button()
        Me.BtnCnv5 = New System.Windows.Forms.Button()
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
        'LblApp1
        '
        Me.LblApp1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblApp1.Location = New System.Drawing.Point(24, 100)
        Me.LblApp1.Name = "LblApp1"
        Me.LblApp1.Size = New System.Drawing.Size(560, 48)
        Me.LblApp1.TabIndex = 1
        Me.LblApp1.Text = "　"
        Me.LblApp1.AutoSize = False
        '
        'BtnStt1
        '
        Me.BtnStt1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnStt1.Location = New System.Drawing.Point(24, 156)
        Me.BtnStt1.Name = "BtnStt1"
        Me.BtnStt1.Size = New System.Drawing.Size(560, 48)
        Me.BtnStt1.TabIndex = 2
        Me.BtnStt1.Text = "『顧客番エバー』開始(&S)"
        Me.BtnStt1.UseVisualStyleBackColor = True
        '
        'BtnFol1
        '
        Me.BtnFol1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnFol1.Location = New System.Drawing.Point(24, 224)
        Me.BtnFol1.Name = "BtnFol1"
        Me.BtnFol1.Size = New System.Drawing.Size(275, 40)
        Me.BtnFol1.TabIndex = 3
        Me.BtnFol1.Text = "データフォルダー変更(&F)"
        Me.BtnFol1.UseVisualStyleBackColor = True
        '
        'BtnFol2
        '
        Me.BtnFol2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnFol2.Location = New System.Drawing.Point(309, 224)
        Me.BtnFol2.Name = "BtnFol2"
        Me.BtnFol2.Size = New System.Drawing.Size(275, 40)
        Me.BtnFol2.TabIndex = 4
        Me.BtnFol2.Text = "データフォルダー既定値(&D)"
        Me.BtnFol2.UseVisualStyleBackColor = True
        '
        'BtnBak1
        '
        Me.BtnBak1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnBak1.Location = New System.Drawing.Point(24, 272)
        Me.BtnBak1.Name = "BtnBak1"
        Me.BtnBak1.Size = New System.Drawing.Size(275, 40)
        Me.BtnBak1.TabIndex = 5
        Me.BtnBak1.Text = "エバーバックアップ(&B)"
        Me.BtnBak1.UseVisualStyleBackColor = True
        '
        'BtnRst1
        '
        Me.BtnRst1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnRst1.Location = New System.Drawing.Point(309, 272)
        Me.BtnRst1.Name = "BtnRst1"
        Me.BtnRst1.Size = New System.Drawing.Size(275, 40)
        Me.BtnRst1.TabIndex = 6
        Me.BtnRst1.Text = "エバーリストア(&R)"
        Me.BtnRst1.UseVisualStyleBackColor = True
        '
        'BtnExc1
        '
        Me.BtnExc1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnExc1.Location = New System.Drawing.Point(24, 320)
        Me.BtnExc1.Name = "BtnExc1"
        Me.BtnExc1.Size = New System.Drawing.Size(275, 40)
        Me.BtnExc1.TabIndex = 7
        Me.BtnExc1.Text = "排他管理全クリア(&E)"
        Me.BtnExc1.UseVisualStyleBackColor = True
        '
        'BtnLic1
        '
        Me.BtnLic1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnLic1.Location = New System.Drawing.Point(309, 320)
        Me.BtnLic1.Name = "BtnLic1"
        Me.BtnLic1.Size = New System.Drawing.Size(275, 40)
        Me.BtnLic1.TabIndex = 8
        Me.BtnLic1.Text = "ライセンス解除(&L)"
        Me.BtnLic1.UseVisualStyleBackColor = True
        '
        'BtnCnv4
        '
        Me.BtnCnv4.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnCnv4.Location = New System.Drawing.Point(24, 368)
        Me.BtnCnv4.Name = "BtnCnv4"
        Me.BtnCnv4.Size = New System.Drawing.Size(275, 40)
        Me.BtnCnv4.TabIndex = 9
        Me.BtnCnv4.Text = "コンバージョン（4.x）(&4)"
        Me.BtnCnv4.UseVisualStyleBackColor = True
        '
        'BtnCnv5
        '
        Me.BtnCnv5.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnCnv5.Location = New System.Drawing.Point(309, 368)
        Me.BtnCnv5.Name = "BtnCnv5"
        Me.BtnCnv5.Size = New System.Drawing.Size(275, 40)
        Me.BtnCnv5.TabIndex = 10
        Me.BtnCnv5.Text = "コンバージョン（5.x）(&5)"
        Me.BtnCnv5.UseVisualStyleBackColor = True
        '
        'StaStr1
        '
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Location = New System.Drawing.Point(0, 425)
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
        'FirstStepForm1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 450)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.BtnEnd1)
        Me.Controls.Add(Me.LblTtl1)
        Me.Controls.Add(Me.LblApp1)
        Me.Controls.Add(Me.BtnStt1)
        Me.Controls.Add(Me.BtnFol1)
        Me.Controls.Add(Me.BtnFol2)
        Me.Controls.Add(Me.BtnBak1)
        Me.Controls.Add(Me.BtnRst1)
        Me.Controls.Add(Me.BtnExc1)
        Me.Controls.Add(Me.BtnLic1)
        Me.Controls.Add(Me.BtnCnv4)
        Me.Controls.Add(Me.BtnCnv5)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "FirstStepForm1"
        Me.AcceptButton = Me.BtnStt1
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpButton As Button
    Friend WithEvents BtnEnd1 As Button
    Friend WithEvents LblTtl1 As Label
    Friend WithEvents LblApp1 As Label
    Friend WithEvents BtnStt1 As Button
    Friend WithEvents BtnFol1 As Button
    Friend WithEvents BtnFol2 As Button
    Friend WithEvents BtnBak1 As Button
    Friend WithEvents BtnRst1 As Button
    Friend WithEvents BtnExc1 As Button
    Friend WithEvents BtnLic1 As Button
    Friend WithEvents BtnCnv4 As Button
    Friend WithEvents BtnCnv5 As Button
    Friend WithEvents StaStr1 As StatusStrip
    Friend WithEvents StatusLabel As ToolStripStatusLabel
End Class
