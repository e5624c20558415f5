<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SpeedForm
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
        Me.BtnSml1 = New System.Windows.Forms.Button()
        Me.BtnLrg1 = New System.Windows.Forms.Button()
        Me.LblDwl1 = New System.Windows.Forms.Label()
        Me.LblUpl1 = New System.Windows.Forms.Label()
        Me.BtnEnd1 = New System.Windows.Forms.Button()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaStr1.SuspendLayout()
        Me.SuspendLayout()
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HelpButton.Location = New System.Drawing.Point(444, 8)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(64, 38)
        Me.HelpButton.TabIndex = 83
        Me.HelpButton.Text = "ヘルプ"
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'BtnSml1
        '
        Me.BtnSml1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnSml1.Location = New System.Drawing.Point(16, 8)
        Me.BtnSml1.Name = "BtnSml1"
        Me.BtnSml1.Size = New System.Drawing.Size(200, 40)
        Me.BtnSml1.TabIndex = 1
        Me.BtnSml1.Text = "速度確認（小）(&S)"
        Me.BtnSml1.UseVisualStyleBackColor = True
        '
        'BtnLrg1
        '
        Me.BtnLrg1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnLrg1.Location = New System.Drawing.Point(224, 8)
        Me.BtnLrg1.Name = "BtnLrg1"
        Me.BtnLrg1.Size = New System.Drawing.Size(200, 40)
        Me.BtnLrg1.TabIndex = 2
        Me.BtnLrg1.Text = "速度確認（大）(&L)"
        Me.BtnLrg1.UseVisualStyleBackColor = True
        '
        'LblDwl1
        '
        Me.LblDwl1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblDwl1.Location = New System.Drawing.Point(16, 64)
        Me.LblDwl1.Name = "LblDwl1"
        Me.LblDwl1.Size = New System.Drawing.Size(488, 24)
        Me.LblDwl1.TabIndex = 3
        Me.LblDwl1.Text = "　"
        '
        'LblUpl1
        '
        Me.LblUpl1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblUpl1.Location = New System.Drawing.Point(16, 92)
        Me.LblUpl1.Name = "LblUpl1"
        Me.LblUpl1.Size = New System.Drawing.Size(488, 24)
        Me.LblUpl1.TabIndex = 4
        Me.LblUpl1.Text = "　"
        '
        'BtnEnd1
        '
        Me.BtnEnd1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnd1.Location = New System.Drawing.Point(344, 128)
        Me.BtnEnd1.Name = "BtnEnd1"
        Me.BtnEnd1.Size = New System.Drawing.Size(160, 40)
        Me.BtnEnd1.TabIndex = 5
        Me.BtnEnd1.Text = "閉じる(&X)"
        Me.BtnEnd1.UseVisualStyleBackColor = True
        '
        'StaStr1
        '
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Location = New System.Drawing.Point(0, 175)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(520, 25)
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
        'SpeedForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 200)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.BtnSml1)
        Me.Controls.Add(Me.BtnLrg1)
        Me.Controls.Add(Me.LblDwl1)
        Me.Controls.Add(Me.LblUpl1)
        Me.Controls.Add(Me.BtnEnd1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "SpeedForm"
        Me.CancelButton = Me.BtnEnd1
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpButton As Button
    Friend WithEvents BtnSml1 As Button
    Friend WithEvents BtnLrg1 As Button
    Friend WithEvents LblDwl1 As Label
    Friend WithEvents LblUpl1 As Label
    Friend WithEvents BtnEnd1 As Button
    Friend WithEvents StaStr1 As StatusStrip
    Friend WithEvents StatusLabel As ToolStripStatusLabel
End Class
