<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AppendForm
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
        Me.LblApp1 = New System.Windows.Forms.Label()
        Me.LblApn1 = New System.Windows.Forms.Label()
        Me.LblUsr1 = New System.Windows.Forms.Label()
        Me.BtnUsr1 = New System.Windows.Forms.Button()
        Me.BtnEnd1 = New System.Windows.Forms.Button()
        Me.LblKey1 = New System.Windows.Forms.Label()
        Me.TxtKey1 = New System.Windows.Forms.TextBox()
        Me.BtnReg1 = New System.Windows.Forms.Button()
        Me.LblCod1 = New System.Windows.Forms.Label()
        Me.TxtCod1 = New System.Windows.Forms.TextBox()
        Me.BtnCst1 = New System.Windows.Forms.Button()
        Me.BtnPay1 = New System.Windows.Forms.Button()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaStr1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblApp1
        '
        Me.LblApp1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblApp1.Location = New System.Drawing.Point(16, 12)
        Me.LblApp1.Name = "LblApp1"
        Me.LblApp1.Size = New System.Drawing.Size(528, 24)
        Me.LblApp1.TabIndex = 1
        Me.LblApp1.Text = "　"
        '
        'LblApn1
        '
        Me.LblApn1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblApn1.Location = New System.Drawing.Point(16, 40)
        Me.LblApn1.Name = "LblApn1"
        Me.LblApn1.Size = New System.Drawing.Size(528, 22)
        Me.LblApn1.TabIndex = 2
        Me.LblApn1.Text = "　"
        '
        'LblUsr1
        '
        Me.LblUsr1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblUsr1.Location = New System.Drawing.Point(16, 64)
        Me.LblUsr1.Name = "LblUsr1"
        Me.LblUsr1.Size = New System.Drawing.Size(528, 22)
        Me.LblUsr1.TabIndex = 3
        Me.LblUsr1.Text = "　"
        '
        'BtnUsr1
        '
        Me.BtnUsr1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnUsr1.Location = New System.Drawing.Point(16, 96)
        Me.BtnUsr1.Name = "BtnUsr1"
        Me.BtnUsr1.Size = New System.Drawing.Size(260, 40)
        Me.BtnUsr1.TabIndex = 4
        Me.BtnUsr1.Text = "利用者登録（Web）(&U)"
        Me.BtnUsr1.UseVisualStyleBackColor = True
        '
        'BtnEnd1
        '
        Me.BtnEnd1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnd1.Location = New System.Drawing.Point(284, 96)
        Me.BtnEnd1.Name = "BtnEnd1"
        Me.BtnEnd1.Size = New System.Drawing.Size(260, 40)
        Me.BtnEnd1.TabIndex = 5
        Me.BtnEnd1.Text = "閉じる(&X)"
        Me.BtnEnd1.UseVisualStyleBackColor = True
        '
        'LblKey1
        '
        Me.LblKey1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKey1.Location = New System.Drawing.Point(16, 152)
        Me.LblKey1.Name = "LblKey1"
        Me.LblKey1.Size = New System.Drawing.Size(528, 22)
        Me.LblKey1.TabIndex = 6
        Me.LblKey1.Text = "製品番号変更（新しいライセンスキー）"
        '
        'TxtKey1
        '
        Me.TxtKey1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtKey1.Location = New System.Drawing.Point(16, 176)
        Me.TxtKey1.Name = "TxtKey1"
        Me.TxtKey1.Size = New System.Drawing.Size(360, 27)
        Me.TxtKey1.TabIndex = 7
        Me.TxtKey1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtKey1.MaxLength = 30
        '
        'BtnReg1
        '
        Me.BtnReg1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnReg1.Location = New System.Drawing.Point(384, 170)
        Me.BtnReg1.Name = "BtnReg1"
        Me.BtnReg1.Size = New System.Drawing.Size(160, 40)
        Me.BtnReg1.TabIndex = 8
        Me.BtnReg1.Text = "変更(&R)"
        Me.BtnReg1.UseVisualStyleBackColor = True
        '
        'LblCod1
        '
        Me.LblCod1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblCod1.Location = New System.Drawing.Point(16, 222)
        Me.LblCod1.Name = "LblCod1"
        Me.LblCod1.Size = New System.Drawing.Size(528, 22)
        Me.LblCod1.TabIndex = 9
        Me.LblCod1.Text = "サービスコード"
        '
        'TxtCod1
        '
        Me.TxtCod1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtCod1.Location = New System.Drawing.Point(16, 246)
        Me.TxtCod1.Name = "TxtCod1"
        Me.TxtCod1.Size = New System.Drawing.Size(528, 27)
        Me.TxtCod1.TabIndex = 10
        Me.TxtCod1.ImeMode = System.Windows.Forms.ImeMode.Disable
        '
        'BtnCst1
        '
        Me.BtnCst1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnCst1.Location = New System.Drawing.Point(16, 282)
        Me.BtnCst1.Name = "BtnCst1"
        Me.BtnCst1.Size = New System.Drawing.Size(260, 40)
        Me.BtnCst1.TabIndex = 11
        Me.BtnCst1.Text = "カスタマイズコード確認(&C)"
        Me.BtnCst1.UseVisualStyleBackColor = True
        '
        'BtnPay1
        '
        Me.BtnPay1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnPay1.Location = New System.Drawing.Point(284, 282)
        Me.BtnPay1.Name = "BtnPay1"
        Me.BtnPay1.Size = New System.Drawing.Size(260, 40)
        Me.BtnPay1.TabIndex = 12
        Me.BtnPay1.Text = "有料サービスコード確認(&P)"
        Me.BtnPay1.UseVisualStyleBackColor = True
        '
        'StaStr1
        '
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Location = New System.Drawing.Point(0, 337)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(560, 25)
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
        'AppendForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 362)
        Me.Controls.Add(Me.LblApp1)
        Me.Controls.Add(Me.LblApn1)
        Me.Controls.Add(Me.LblUsr1)
        Me.Controls.Add(Me.BtnUsr1)
        Me.Controls.Add(Me.BtnEnd1)
        Me.Controls.Add(Me.LblKey1)
        Me.Controls.Add(Me.TxtKey1)
        Me.Controls.Add(Me.BtnReg1)
        Me.Controls.Add(Me.LblCod1)
        Me.Controls.Add(Me.TxtCod1)
        Me.Controls.Add(Me.BtnCst1)
        Me.Controls.Add(Me.BtnPay1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "AppendForm"
        Me.CancelButton = Me.BtnEnd1
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblApp1 As Label
    Friend WithEvents LblApn1 As Label
    Friend WithEvents LblUsr1 As Label
    Friend WithEvents BtnUsr1 As Button
    Friend WithEvents BtnEnd1 As Button
    Friend WithEvents LblKey1 As Label
    Friend WithEvents TxtKey1 As TextBox
    Friend WithEvents BtnReg1 As Button
    Friend WithEvents LblCod1 As Label
    Friend WithEvents TxtCod1 As TextBox
    Friend WithEvents BtnCst1 As Button
    Friend WithEvents BtnPay1 As Button
    Friend WithEvents StaStr1 As StatusStrip
    Friend WithEvents StatusLabel As ToolStripStatusLabel
End Class
