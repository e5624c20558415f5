<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FirstStepForm2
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
        Me.BtnMes1 = New System.Windows.Forms.Button()
        Me.BtnSts1 = New System.Windows.Forms.Button()
        Me.BtnInf1 = New System.Windows.Forms.Button()
        Me.BtnAdm1 = New System.Windows.Forms.Button()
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
        Me.BtnStt1.Text = "『顧客番スカイ』開始(&S)"
        Me.BtnStt1.UseVisualStyleBackColor = True
        '
        'BtnMes1
        '
        Me.BtnMes1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnMes1.Location = New System.Drawing.Point(24, 224)
        Me.BtnMes1.Name = "BtnMes1"
        Me.BtnMes1.Size = New System.Drawing.Size(275, 40)
        Me.BtnMes1.TabIndex = 3
        Me.BtnMes1.Text = "スカイ伝言(&M)"
        Me.BtnMes1.UseVisualStyleBackColor = True
        '
        'BtnSts1
        '
        Me.BtnSts1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnSts1.Location = New System.Drawing.Point(309, 224)
        Me.BtnSts1.Name = "BtnSts1"
        Me.BtnSts1.Size = New System.Drawing.Size(275, 40)
        Me.BtnSts1.TabIndex = 4
        Me.BtnSts1.Text = "スカイ状況(&T)"
        Me.BtnSts1.UseVisualStyleBackColor = True
        '
        'BtnInf1
        '
        Me.BtnInf1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnInf1.Location = New System.Drawing.Point(24, 272)
        Me.BtnInf1.Name = "BtnInf1"
        Me.BtnInf1.Size = New System.Drawing.Size(275, 40)
        Me.BtnInf1.TabIndex = 5
        Me.BtnInf1.Text = "スカイ情報(&I)"
        Me.BtnInf1.UseVisualStyleBackColor = True
        '
        'BtnAdm1
        '
        Me.BtnAdm1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnAdm1.Location = New System.Drawing.Point(309, 272)
        Me.BtnAdm1.Name = "BtnAdm1"
        Me.BtnAdm1.Size = New System.Drawing.Size(275, 40)
        Me.BtnAdm1.TabIndex = 6
        Me.BtnAdm1.Text = "スカイ管理(&A)"
        Me.BtnAdm1.UseVisualStyleBackColor = True
        '
        'BtnCnv4
        '
        Me.BtnCnv4.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnCnv4.Location = New System.Drawing.Point(24, 320)
        Me.BtnCnv4.Name = "BtnCnv4"
        Me.BtnCnv4.Size = New System.Drawing.Size(275, 40)
        Me.BtnCnv4.TabIndex = 7
        Me.BtnCnv4.Text = "コンバージョン（4.x）(&4)"
        Me.BtnCnv4.UseVisualStyleBackColor = True
        '
        'BtnCnv5
        '
        Me.BtnCnv5.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnCnv5.Location = New System.Drawing.Point(309, 320)
        Me.BtnCnv5.Name = "BtnCnv5"
        Me.BtnCnv5.Size = New System.Drawing.Size(275, 40)
        Me.BtnCnv5.TabIndex = 8
        Me.BtnCnv5.Text = "コンバージョン（5.x）(&5)"
        Me.BtnCnv5.UseVisualStyleBackColor = True
        '
        'StaStr1
        '
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Location = New System.Drawing.Point(0, 377)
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
        'FirstStepForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 402)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.BtnEnd1)
        Me.Controls.Add(Me.LblTtl1)
        Me.Controls.Add(Me.LblApp1)
        Me.Controls.Add(Me.BtnStt1)
        Me.Controls.Add(Me.BtnMes1)
        Me.Controls.Add(Me.BtnSts1)
        Me.Controls.Add(Me.BtnInf1)
        Me.Controls.Add(Me.BtnAdm1)
        Me.Controls.Add(Me.BtnCnv4)
        Me.Controls.Add(Me.BtnCnv5)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "FirstStepForm2"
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
    Friend WithEvents BtnMes1 As Button
    Friend WithEvents BtnSts1 As Button
    Friend WithEvents BtnInf1 As Button
    Friend WithEvents BtnAdm1 As Button
    Friend WithEvents BtnCnv4 As Button
    Friend WithEvents BtnCnv5 As Button
    Friend WithEvents StaStr1 As StatusStrip
    Friend WithEvents StatusLabel As ToolStripStatusLabel
End Class
