<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiListForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MultiListForm))
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.BtnSnd1 = New System.Windows.Forms.Button()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.LblTo1 = New System.Windows.Forms.Label()
        Me.ToTextBox = New System.Windows.Forms.TextBox()
        Me.LblFrm1 = New System.Windows.Forms.Label()
        Me.FromTextBox = New System.Windows.Forms.TextBox()
        Me.LblTtl1 = New System.Windows.Forms.Label()
        Me.SubjectTextBox = New System.Windows.Forms.TextBox()
        Me.LblBdy1 = New System.Windows.Forms.Label()
        Me.BodyTextBox = New System.Windows.Forms.TextBox()
        Me.LblAtt1 = New System.Windows.Forms.Label()
        Me.AttachTextBox1 = New System.Windows.Forms.TextBox()
        Me.BtnRef1 = New System.Windows.Forms.Button()
        Me.LblAtt2 = New System.Windows.Forms.Label()
        Me.AttachTextBox2 = New System.Windows.Forms.TextBox()
        Me.BtnRef2 = New System.Windows.Forms.Button()
        Me.LblAtt3 = New System.Windows.Forms.Label()
        Me.AttachTextBox3 = New System.Windows.Forms.TextBox()
        Me.BtnRef3 = New System.Windows.Forms.Button()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 535)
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
        Me.PnlTop1.Controls.Add(Me.BtnSnd1)
        Me.PnlTop1.Controls.Add(Me.BtnClo1)
        Me.PnlTop1.Controls.Add(Me.HelpButton)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(640, 56)
        Me.PnlTop1.TabIndex = 80
        '
        'BtnSnd1
        '
        Me.BtnSnd1.Image = CType(resources.GetObject("BtnSnd1.Image"), System.Drawing.Image)
        Me.BtnSnd1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSnd1.Location = New System.Drawing.Point(8, 8)
        Me.BtnSnd1.Name = "BtnSnd1"
        Me.BtnSnd1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnSnd1.Size = New System.Drawing.Size(88, 39)
        Me.BtnSnd1.TabIndex = 50
        Me.BtnSnd1.Text = "送信"
        Me.BtnSnd1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSnd1.UseVisualStyleBackColor = True
        '
        'BtnClo1
        '
        Me.BtnClo1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClo1.Image = CType(resources.GetObject("BtnClo1.Image"), System.Drawing.Image)
        Me.BtnClo1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClo1.Location = New System.Drawing.Point(104, 8)
        Me.BtnClo1.Name = "BtnClo1"
        Me.BtnClo1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnClo1.Size = New System.Drawing.Size(88, 39)
        Me.BtnClo1.TabIndex = 51
        Me.BtnClo1.Text = "閉じる"
        Me.BtnClo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClo1.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.Image = CType(resources.GetObject("BtnHlp1.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(588, 8)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(40, 39)
        Me.HelpButton.TabIndex = 52
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'LblTo1
        '
        Me.LblTo1.AutoSize = True
        Me.LblTo1.Location = New System.Drawing.Point(8, 68)
        Me.LblTo1.Name = "LblTo1"
        Me.LblTo1.Size = New System.Drawing.Size(80, 13)
        Me.LblTo1.TabIndex = 1
        Me.LblTo1.Text = "宛先"
        '
        'ToTextBox
        '
        Me.ToTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.ToTextBox.Location = New System.Drawing.Point(96, 64)
        Me.ToTextBox.Name = "ToTextBox"
        Me.ToTextBox.Size = New System.Drawing.Size(536, 20)
        Me.ToTextBox.TabIndex = 2
        '
        'LblFrm1
        '
        Me.LblFrm1.AutoSize = True
        Me.LblFrm1.Location = New System.Drawing.Point(8, 96)
        Me.LblFrm1.Name = "LblFrm1"
        Me.LblFrm1.Size = New System.Drawing.Size(80, 13)
        Me.LblFrm1.TabIndex = 3
        Me.LblFrm1.Text = "差出人"
        '
        'FromTextBox
        '
        Me.FromTextBox.ReadOnly = True
        Me.FromTextBox.Location = New System.Drawing.Point(96, 92)
        Me.FromTextBox.Name = "FromTextBox"
        Me.FromTextBox.Size = New System.Drawing.Size(536, 20)
        Me.FromTextBox.TabIndex = 4
        '
        'LblTtl1
        '
        Me.LblTtl1.AutoSize = True
        Me.LblTtl1.Location = New System.Drawing.Point(8, 124)
        Me.LblTtl1.Name = "LblTtl1"
        Me.LblTtl1.Size = New System.Drawing.Size(80, 13)
        Me.LblTtl1.TabIndex = 5
        Me.LblTtl1.Text = "件名"
        '
        'SubjectTextBox
        '
        Me.SubjectTextBox.ImeMode = System.Windows.Forms.ImeMode.On
        Me.SubjectTextBox.Location = New System.Drawing.Point(96, 120)
        Me.SubjectTextBox.Name = "SubjectTextBox"
        Me.SubjectTextBox.Size = New System.Drawing.Size(536, 20)
        Me.SubjectTextBox.TabIndex = 6
        '
        'LblBdy1
        '
        Me.LblBdy1.AutoSize = True
        Me.LblBdy1.Location = New System.Drawing.Point(8, 152)
        Me.LblBdy1.Name = "LblBdy1"
        Me.LblBdy1.Size = New System.Drawing.Size(80, 13)
        Me.LblBdy1.TabIndex = 7
        Me.LblBdy1.Text = "本文"
        '
        'BodyTextBox
        '
        Me.BodyTextBox.Multiline = True
        Me.BodyTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BodyTextBox.ImeMode = System.Windows.Forms.ImeMode.On
        Me.BodyTextBox.Location = New System.Drawing.Point(96, 148)
        Me.BodyTextBox.Name = "BodyTextBox"
        Me.BodyTextBox.Size = New System.Drawing.Size(536, 270)
        Me.BodyTextBox.TabIndex = 8
        '
        'LblAtt1
        '
        Me.LblAtt1.AutoSize = True
        Me.LblAtt1.Location = New System.Drawing.Point(8, 430)
        Me.LblAtt1.Name = "LblAtt1"
        Me.LblAtt1.Size = New System.Drawing.Size(80, 13)
        Me.LblAtt1.TabIndex = 9
        Me.LblAtt1.Text = "添付ファイル1"
        '
        'AttachTextBox1
        '
        Me.AttachTextBox1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.AttachTextBox1.Location = New System.Drawing.Point(96, 426)
        Me.AttachTextBox1.Name = "AttachTextBox1"
        Me.AttachTextBox1.Size = New System.Drawing.Size(456, 20)
        Me.AttachTextBox1.TabIndex = 10
        '
        'BtnRef1
        '
        Me.BtnRef1.Location = New System.Drawing.Point(560, 424)
        Me.BtnRef1.Name = "BtnRef1"
        Me.BtnRef1.Size = New System.Drawing.Size(72, 24)
        Me.BtnRef1.TabIndex = 11
        Me.BtnRef1.Text = "参照"
        Me.BtnRef1.UseVisualStyleBackColor = True
        '
        'LblAtt2
        '
        Me.LblAtt2.AutoSize = True
        Me.LblAtt2.Location = New System.Drawing.Point(8, 458)
        Me.LblAtt2.Name = "LblAtt2"
        Me.LblAtt2.Size = New System.Drawing.Size(80, 13)
        Me.LblAtt2.TabIndex = 12
        Me.LblAtt2.Text = "添付ファイル2"
        '
        'AttachTextBox2
        '
        Me.AttachTextBox2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.AttachTextBox2.Location = New System.Drawing.Point(96, 454)
        Me.AttachTextBox2.Name = "AttachTextBox2"
        Me.AttachTextBox2.Size = New System.Drawing.Size(456, 20)
        Me.AttachTextBox2.TabIndex = 13
        '
        'BtnRef2
        '
        Me.BtnRef2.Location = New System.Drawing.Point(560, 452)
        Me.BtnRef2.Name = "BtnRef2"
        Me.BtnRef2.Size = New System.Drawing.Size(72, 24)
        Me.BtnRef2.TabIndex = 14
        Me.BtnRef2.Text = "参照"
        Me.BtnRef2.UseVisualStyleBackColor = True
        '
        'LblAtt3
        '
        Me.LblAtt3.AutoSize = True
        Me.LblAtt3.Location = New System.Drawing.Point(8, 486)
        Me.LblAtt3.Name = "LblAtt3"
        Me.LblAtt3.Size = New System.Drawing.Size(80, 13)
        Me.LblAtt3.TabIndex = 15
        Me.LblAtt3.Text = "添付ファイル3"
        '
        'AttachTextBox3
        '
        Me.AttachTextBox3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.AttachTextBox3.Location = New System.Drawing.Point(96, 482)
        Me.AttachTextBox3.Name = "AttachTextBox3"
        Me.AttachTextBox3.Size = New System.Drawing.Size(456, 20)
        Me.AttachTextBox3.TabIndex = 16
        '
        'BtnRef3
        '
        Me.BtnRef3.Location = New System.Drawing.Point(560, 480)
        Me.BtnRef3.Name = "BtnRef3"
        Me.BtnRef3.Size = New System.Drawing.Size(72, 24)
        Me.BtnRef3.TabIndex = 17
        Me.BtnRef3.Text = "参照"
        Me.BtnRef3.UseVisualStyleBackColor = True
        '
        'MultiListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClo1
        Me.ClientSize = New System.Drawing.Size(640, 560)
        Me.Controls.Add(Me.LblTo1)
        Me.Controls.Add(Me.ToTextBox)
        Me.Controls.Add(Me.LblFrm1)
        Me.Controls.Add(Me.FromTextBox)
        Me.Controls.Add(Me.LblTtl1)
        Me.Controls.Add(Me.SubjectTextBox)
        Me.Controls.Add(Me.LblBdy1)
        Me.Controls.Add(Me.BodyTextBox)
        Me.Controls.Add(Me.LblAtt1)
        Me.Controls.Add(Me.AttachTextBox1)
        Me.Controls.Add(Me.BtnRef1)
        Me.Controls.Add(Me.LblAtt2)
        Me.Controls.Add(Me.AttachTextBox2)
        Me.Controls.Add(Me.BtnRef2)
        Me.Controls.Add(Me.LblAtt3)
        Me.Controls.Add(Me.AttachTextBox3)
        Me.Controls.Add(Me.BtnRef3)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MultiListForm"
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
    Friend WithEvents BtnSnd1 As System.Windows.Forms.Button
    Friend WithEvents BtnClo1 As System.Windows.Forms.Button
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents LblTo1 As System.Windows.Forms.Label
    Friend WithEvents ToTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LblFrm1 As System.Windows.Forms.Label
    Friend WithEvents FromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LblTtl1 As System.Windows.Forms.Label
    Friend WithEvents SubjectTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LblBdy1 As System.Windows.Forms.Label
    Friend WithEvents BodyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LblAtt1 As System.Windows.Forms.Label
    Friend WithEvents AttachTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnRef1 As System.Windows.Forms.Button
    Friend WithEvents LblAtt2 As System.Windows.Forms.Label
    Friend WithEvents AttachTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents BtnRef2 As System.Windows.Forms.Button
    Friend WithEvents LblAtt3 As System.Windows.Forms.Label
    Friend WithEvents AttachTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents BtnRef3 As System.Windows.Forms.Button
End Class
