<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ObjectForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ObjectForm))
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.BtnEnt1 = New System.Windows.Forms.Button()
        Me.BtnEsc1 = New System.Windows.Forms.Button()
        Me.LblObo1 = New System.Windows.Forms.Label()
        Me.MemoTextBox1 = New System.Windows.Forms.TextBox()
        Me.LblObo2 = New System.Windows.Forms.Label()
        Me.MemoTextBox2 = New System.Windows.Forms.TextBox()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 495)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(640, 25)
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
        Me.PnlTop1.Controls.Add(Me.BtnEnt1)
        Me.PnlTop1.Controls.Add(Me.BtnEsc1)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(640, 56)
        Me.PnlTop1.TabIndex = 80
        '
        'BtnEnt1
        '
        Me.BtnEnt1.Image = CType(resources.GetObject("BtnEnt1.Image"), System.Drawing.Image)
        Me.BtnEnt1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEnt1.Location = New System.Drawing.Point(8, 8)
        Me.BtnEnt1.Name = "BtnEnt1"
        Me.BtnEnt1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnEnt1.Size = New System.Drawing.Size(88, 39)
        Me.BtnEnt1.TabIndex = 50
        Me.BtnEnt1.Text = "決定"
        Me.BtnEnt1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEnt1.UseVisualStyleBackColor = True
        '
        'BtnEsc1
        '
        Me.BtnEsc1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnEsc1.Image = CType(resources.GetObject("BtnEsc1.Image"), System.Drawing.Image)
        Me.BtnEsc1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEsc1.Location = New System.Drawing.Point(104, 8)
        Me.BtnEsc1.Name = "BtnEsc1"
        Me.BtnEsc1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnEsc1.Size = New System.Drawing.Size(88, 39)
        Me.BtnEsc1.TabIndex = 51
        Me.BtnEsc1.Text = "取消"
        Me.BtnEsc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEsc1.UseVisualStyleBackColor = True
        '
        'LblObo1
        '
        Me.LblObo1.AutoSize = True
        Me.LblObo1.Location = New System.Drawing.Point(8, 64)
        Me.LblObo1.Name = "LblObo1"
        Me.LblObo1.Size = New System.Drawing.Size(40, 13)
        Me.LblObo1.TabIndex = 1
        Me.LblObo1.Text = "覚書1"
        '
        'MemoTextBox1
        '
        Me.MemoTextBox1.Multiline = True
        Me.MemoTextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MemoTextBox1.MaxLength = 1000
        Me.MemoTextBox1.ImeMode = System.Windows.Forms.ImeMode.On
        Me.MemoTextBox1.Location = New System.Drawing.Point(8, 82)
        Me.MemoTextBox1.Name = "MemoTextBox1"
        Me.MemoTextBox1.Size = New System.Drawing.Size(624, 200)
        Me.MemoTextBox1.TabIndex = 2
        '
        'LblObo2
        '
        Me.LblObo2.AutoSize = True
        Me.LblObo2.Location = New System.Drawing.Point(8, 290)
        Me.LblObo2.Name = "LblObo2"
        Me.LblObo2.Size = New System.Drawing.Size(40, 13)
        Me.LblObo2.TabIndex = 3
        Me.LblObo2.Text = "覚書2"
        '
        'MemoTextBox2
        '
        Me.MemoTextBox2.Multiline = True
        Me.MemoTextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MemoTextBox2.MaxLength = 1000
        Me.MemoTextBox2.ImeMode = System.Windows.Forms.ImeMode.On
        Me.MemoTextBox2.Location = New System.Drawing.Point(8, 308)
        Me.MemoTextBox2.Name = "MemoTextBox2"
        Me.MemoTextBox2.Size = New System.Drawing.Size(624, 184)
        Me.MemoTextBox2.TabIndex = 4
        '
        'ObjectForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnEsc1
        Me.ClientSize = New System.Drawing.Size(640, 520)
        Me.Controls.Add(Me.LblObo1)
        Me.Controls.Add(Me.MemoTextBox1)
        Me.Controls.Add(Me.LblObo2)
        Me.Controls.Add(Me.MemoTextBox2)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ObjectForm"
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
    Friend WithEvents BtnEnt1 As System.Windows.Forms.Button
    Friend WithEvents BtnEsc1 As System.Windows.Forms.Button
    Friend WithEvents LblObo1 As System.Windows.Forms.Label
    Friend WithEvents MemoTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents LblObo2 As System.Windows.Forms.Label
    Friend WithEvents MemoTextBox2 As System.Windows.Forms.TextBox
End Class
