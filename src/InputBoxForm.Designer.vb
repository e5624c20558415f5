<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class InputBoxForm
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
        Me.LblMsg1 = New System.Windows.Forms.Label()
        Me.LblInp1 = New System.Windows.Forms.Label()
        Me.TxtInp1 = New System.Windows.Forms.TextBox()
        Me.BtnEnt1 = New System.Windows.Forms.Button()
        Me.BtnEsc1 = New System.Windows.Forms.Button()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StaStr1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblMsg1
        '
        Me.LblMsg1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMsg1.Location = New System.Drawing.Point(16, 12)
        Me.LblMsg1.Name = "LblMsg1"
        Me.LblMsg1.Size = New System.Drawing.Size(448, 156)
        Me.LblMsg1.TabIndex = 0
        Me.LblMsg1.Text = "　"
        Me.LblMsg1.AutoSize = False
        '
        'LblInp1
        '
        Me.LblInp1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblInp1.Location = New System.Drawing.Point(16, 176)
        Me.LblInp1.Name = "LblInp1"
        Me.LblInp1.Size = New System.Drawing.Size(448, 20)
        Me.LblInp1.TabIndex = 1
        Me.LblInp1.Text = "　"
        '
        'TxtInp1
        '
        Me.TxtInp1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtInp1.Location = New System.Drawing.Point(16, 200)
        Me.TxtInp1.Name = "TxtInp1"
        Me.TxtInp1.Size = New System.Drawing.Size(448, 27)
        Me.TxtInp1.TabIndex = 2
        '
        'BtnEnt1
        '
        Me.BtnEnt1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnt1.Location = New System.Drawing.Point(256, 240)
        Me.BtnEnt1.Name = "BtnEnt1"
        Me.BtnEnt1.Size = New System.Drawing.Size(100, 36)
        Me.BtnEnt1.TabIndex = 3
        Me.BtnEnt1.Text = "決定(&O)"
        Me.BtnEnt1.UseVisualStyleBackColor = True
        '
        'BtnEsc1
        '
        Me.BtnEsc1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEsc1.Location = New System.Drawing.Point(364, 240)
        Me.BtnEsc1.Name = "BtnEsc1"
        Me.BtnEsc1.Size = New System.Drawing.Size(100, 36)
        Me.BtnEsc1.TabIndex = 4
        Me.BtnEsc1.Text = "取消(&C)"
        Me.BtnEsc1.UseVisualStyleBackColor = True
        '
        'StaStr1
        '
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Location = New System.Drawing.Point(0, 288)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(480, 25)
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
        'InputBoxForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 313)
        Me.Controls.Add(Me.LblMsg1)
        Me.Controls.Add(Me.LblInp1)
        Me.Controls.Add(Me.TxtInp1)
        Me.Controls.Add(Me.BtnEnt1)
        Me.Controls.Add(Me.BtnEsc1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.BtnEnt1
        Me.CancelButton = Me.BtnEsc1
        Me.Name = "zz4inp"
        Me.ShowInTaskbar = False
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblMsg1 As Label
    Friend WithEvents LblInp1 As Label
    Friend WithEvents TxtInp1 As TextBox
    Friend WithEvents BtnEnt1 As Button
    Friend WithEvents BtnEsc1 As Button
    Friend WithEvents StaStr1 As StatusStrip
    Friend WithEvents StatusLabel As ToolStripStatusLabel
End Class
