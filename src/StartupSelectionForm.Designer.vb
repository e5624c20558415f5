<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class StartupSelectionForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StartupSelectionForm))
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.BtnSit1 = New System.Windows.Forms.Button()
        Me.BtnEnd1 = New System.Windows.Forms.Button()
        Me.CopyrightPicture = New System.Windows.Forms.PictureBox()
        Me.PicTtl1 = New System.Windows.Forms.PictureBox()
        Me.LblTtl1 = New System.Windows.Forms.Label()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BtnEvr1 = New System.Windows.Forms.Button()
        Me.BtnSky1 = New System.Windows.Forms.Button()
        Me.EverFrameLabel = New System.Windows.Forms.Label()
        Me.EverDescriptionLabel = New System.Windows.Forms.Label()
        Me.SkyFrameLabel = New System.Windows.Forms.Label()
        Me.SkyDescriptionLabel = New System.Windows.Forms.Label()
        Me.EverBadgeLabel = New System.Windows.Forms.Label()
        Me.SkyBadgeLabel = New System.Windows.Forms.Label()
        Me.RememberChoiceCheck = New System.Windows.Forms.CheckBox()
        Me.RememberNoteLabel = New System.Windows.Forms.Label()
        Me.BtnUpd1 = New System.Windows.Forms.Button()
        Me.BtnSpd1 = New System.Windows.Forms.Button()
        CType(Me.CopyrightPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicTtl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StaStr1.SuspendLayout()
        Me.SuspendLayout()
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.AutoSize = True
        Me.HelpButton.Image = CType(resources.GetObject("HelpButton.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(558, 7)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(40, 38)
        Me.HelpButton.TabIndex = 107
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'BtnSit1
        '
        Me.BtnSit1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnSit1.Image = CType(resources.GetObject("BtnSit1.Image"), System.Drawing.Image)
        Me.BtnSit1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSit1.Location = New System.Drawing.Point(430, 91)
        Me.BtnSit1.Name = "BtnSit1"
        Me.BtnSit1.Size = New System.Drawing.Size(168, 40)
        Me.BtnSit1.TabIndex = 109
        Me.BtnSit1.Text = "弊社サイト表示(&W)"
        Me.BtnSit1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSit1.UseVisualStyleBackColor = True
        '
        'BtnEnd1
        '
        Me.BtnEnd1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnd1.Image = CType(resources.GetObject("BtnEnd1.Image"), System.Drawing.Image)
        Me.BtnEnd1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEnd1.Location = New System.Drawing.Point(430, 51)
        Me.BtnEnd1.Name = "BtnEnd1"
        Me.BtnEnd1.Size = New System.Drawing.Size(168, 40)
        Me.BtnEnd1.TabIndex = 108
        Me.BtnEnd1.Text = "『顧客番』終了(&X)"
        Me.BtnEnd1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEnd1.UseVisualStyleBackColor = True
        '
        'CopyrightPicture
        '
        Me.CopyrightPicture.Image = CType(resources.GetObject("CopyrightPicture.Image"), System.Drawing.Image)
        Me.CopyrightPicture.Location = New System.Drawing.Point(324, 11)
        Me.CopyrightPicture.Name = "CopyrightPicture"
        Me.CopyrightPicture.Size = New System.Drawing.Size(80, 40)
        Me.CopyrightPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CopyrightPicture.TabIndex = 107
        Me.CopyrightPicture.TabStop = False
        '
        'PicTtl1
        '
        Me.PicTtl1.Image = CType(resources.GetObject("PicTtl1.Image"), System.Drawing.Image)
        Me.PicTtl1.Location = New System.Drawing.Point(12, 51)
        Me.PicTtl1.Name = "PicTtl1"
        Me.PicTtl1.Size = New System.Drawing.Size(392, 80)
        Me.PicTtl1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicTtl1.TabIndex = 106
        Me.PicTtl1.TabStop = False
        '
        'LblTtl1
        '
        Me.LblTtl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblTtl1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblTtl1.ForeColor = System.Drawing.Color.White
        Me.LblTtl1.Location = New System.Drawing.Point(12, 11)
        Me.LblTtl1.Name = "LblTtl1"
        Me.LblTtl1.Size = New System.Drawing.Size(311, 40)
        Me.LblTtl1.TabIndex = 105
        Me.LblTtl1.Text = "使用目的で選べる、顧客管理アプリ☆"
        Me.LblTtl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 682)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(607, 25)
        Me.StaStr1.SizingGrip = False
        Me.StaStr1.TabIndex = 104
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(22, 20)
        Me.StatusLabel.Text = "　"
        '
        'BtnEvr1
        '
        Me.BtnEvr1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEvr1.ForeColor = System.Drawing.Color.Black
        Me.BtnEvr1.Image = CType(resources.GetObject("BtnEvr1.Image"), System.Drawing.Image)
        Me.BtnEvr1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEvr1.Location = New System.Drawing.Point(224, 167)
        Me.BtnEvr1.Name = "BtnEvr1"
        Me.BtnEvr1.Size = New System.Drawing.Size(213, 40)
        Me.BtnEvr1.TabIndex = 1
        Me.BtnEvr1.Text = "『顧客番エバー 6.0』選択(&E)"
        Me.BtnEvr1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEvr1.UseVisualStyleBackColor = True
        '
        'BtnSky1
        '
        Me.BtnSky1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnSky1.ForeColor = System.Drawing.Color.Black
        Me.BtnSky1.Image = CType(resources.GetObject("BtnSky1.Image"), System.Drawing.Image)
        Me.BtnSky1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSky1.Location = New System.Drawing.Point(224, 350)
        Me.BtnSky1.Name = "BtnSky1"
        Me.BtnSky1.Size = New System.Drawing.Size(213, 40)
        Me.BtnSky1.TabIndex = 2
        Me.BtnSky1.Text = "『顧客番スカイ 6.0』選択(&S)"
        Me.BtnSky1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSky1.UseVisualStyleBackColor = True
        '
        'EverFrameLabel
        '
        Me.EverFrameLabel.BackColor = System.Drawing.Color.ForestGreen
        Me.EverFrameLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EverFrameLabel.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.EverFrameLabel.ForeColor = System.Drawing.Color.Honeydew
        Me.EverFrameLabel.Location = New System.Drawing.Point(29, 151)
        Me.EverFrameLabel.Name = "EverFrameLabel"
        Me.EverFrameLabel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.EverFrameLabel.Size = New System.Drawing.Size(555, 171)
        Me.EverFrameLabel.TabIndex = 114
        Me.EverFrameLabel.Text = vbCrLf & "『顧客番エバー 6.0』"
        '
        'EverDescriptionLabel
        '
        Me.EverDescriptionLabel.BackColor = System.Drawing.Color.ForestGreen
        Me.EverDescriptionLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.EverDescriptionLabel.ForeColor = System.Drawing.Color.Honeydew
        Me.EverDescriptionLabel.Location = New System.Drawing.Point(69, 225)
        Me.EverDescriptionLabel.Name = "EverDescriptionLabel"
        Me.EverDescriptionLabel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.EverDescriptionLabel.Size = New System.Drawing.Size(483, 89)
        Me.EverDescriptionLabel.TabIndex = 115
        Me.EverDescriptionLabel.Text = "　過去の『顧客番』シリーズの流れをくむ、社内等の内部で ファイル管理できる 安心の正統派" &
    "アプリです。" & ControlChars.CrLf & "　Windows PC内で 最高のパフォーマンスを希望する場合や、LANでデータ共有する場" &
    "合は、『顧客番エバー 6.0』をチョイスしてください。"
        '
        'SkyFrameLabel
        '
        Me.SkyFrameLabel.BackColor = System.Drawing.Color.MediumAquamarine
        Me.SkyFrameLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SkyFrameLabel.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SkyFrameLabel.ForeColor = System.Drawing.Color.Black
        Me.SkyFrameLabel.Location = New System.Drawing.Point(29, 335)
        Me.SkyFrameLabel.Name = "SkyFrameLabel"
        Me.SkyFrameLabel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.SkyFrameLabel.Size = New System.Drawing.Size(555, 194)
        Me.SkyFrameLabel.TabIndex = 116
        Me.SkyFrameLabel.Text = vbCrLf & "『顧客番スカイ 6.0』"
        '
        'SkyDescriptionLabel
        '
        Me.SkyDescriptionLabel.BackColor = System.Drawing.Color.MediumAquamarine
        Me.SkyDescriptionLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SkyDescriptionLabel.ForeColor = System.Drawing.Color.Black
        Me.SkyDescriptionLabel.Location = New System.Drawing.Point(69, 402)
        Me.SkyDescriptionLabel.Name = "SkyDescriptionLabel"
        Me.SkyDescriptionLabel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.SkyDescriptionLabel.Size = New System.Drawing.Size(483, 89)
        Me.SkyDescriptionLabel.TabIndex = 117
        Me.SkyDescriptionLabel.Text = "　高度で高速な Windows アプリを、Web のように データ共有できるのが、" & ControlChars.CrLf & "『顧客番スカイ 6.0』です。" & ControlChars.CrLf & "　スカイ機能は、快" &
    "適に通信できる Windows PCがあれば、どこでも かつ どのPCでも 同じ" &
    "データを簡単に共有できます。"
        '
        'EverBadgeLabel
        '
        Me.EverBadgeLabel.BackColor = System.Drawing.Color.DarkSlateGray
        Me.EverBadgeLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.EverBadgeLabel.ForeColor = System.Drawing.Color.Honeydew
        Me.EverBadgeLabel.Location = New System.Drawing.Point(472, 162)
        Me.EverBadgeLabel.Name = "EverBadgeLabel"
        Me.EverBadgeLabel.Size = New System.Drawing.Size(100, 50)
        Me.EverBadgeLabel.TabIndex = 118
        Me.EverBadgeLabel.Text = "1998年から" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "の本格派！"
        Me.EverBadgeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SkyBadgeLabel
        '
        Me.SkyBadgeLabel.BackColor = System.Drawing.Color.Teal
        Me.SkyBadgeLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SkyBadgeLabel.ForeColor = System.Drawing.Color.Honeydew
        Me.SkyBadgeLabel.Location = New System.Drawing.Point(472, 345)
        Me.SkyBadgeLabel.Name = "SkyBadgeLabel"
        Me.SkyBadgeLabel.Size = New System.Drawing.Size(100, 50)
        Me.SkyBadgeLabel.TabIndex = 119
        Me.SkyBadgeLabel.Text = "どこにいても" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "データ共有！"
        Me.SkyBadgeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RememberChoiceCheck
        '
        Me.RememberChoiceCheck.AutoSize = True
        Me.RememberChoiceCheck.BackColor = System.Drawing.Color.Black
        Me.RememberChoiceCheck.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RememberChoiceCheck.ForeColor = System.Drawing.Color.Yellow
        Me.RememberChoiceCheck.Location = New System.Drawing.Point(188, 563)
        Me.RememberChoiceCheck.Name = "RememberChoiceCheck"
        Me.RememberChoiceCheck.Size = New System.Drawing.Size(249, 24)
        Me.RememberChoiceCheck.TabIndex = 11
        Me.RememberChoiceCheck.Text = "上記選択後、常にその製品を使用する"
        Me.RememberChoiceCheck.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.RememberChoiceCheck.UseVisualStyleBackColor = False
        '
        'RememberNoteLabel
        '
        Me.RememberNoteLabel.BackColor = System.Drawing.Color.Black
        Me.RememberNoteLabel.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RememberNoteLabel.ForeColor = System.Drawing.Color.Gainsboro
        Me.RememberNoteLabel.Location = New System.Drawing.Point(29, 542)
        Me.RememberNoteLabel.Name = "RememberNoteLabel"
        Me.RememberNoteLabel.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.RememberNoteLabel.Size = New System.Drawing.Size(555, 109)
        Me.RememberNoteLabel.TabIndex = 10
        Me.RememberNoteLabel.Text = vbCrLf & vbCrLf & vbCrLf & "　　同チェックオン後、次回より「初期選択」ウインドウが表示されなくなりますが、『顧客番" &
    "』" & ControlChars.CrLf & "　稼働後のメイン画面 設定タブの［「初期選択」復活］で 表示を復活させることができます。"
        '
        'BtnUpd1
        '
        Me.BtnUpd1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnUpd1.ForeColor = System.Drawing.Color.Gray
        Me.BtnUpd1.Location = New System.Drawing.Point(498, 654)
        Me.BtnUpd1.Name = "BtnUpd1"
        Me.BtnUpd1.Size = New System.Drawing.Size(86, 18)
        Me.BtnUpd1.TabIndex = 21
        Me.BtnUpd1.TabStop = False
        Me.BtnUpd1.Text = "アプリ強制更新"
        Me.BtnUpd1.UseVisualStyleBackColor = True
        '
        'BtnSpd1
        '
        Me.BtnSpd1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnSpd1.ForeColor = System.Drawing.Color.Black
        Me.BtnSpd1.Image = CType(resources.GetObject("BtnSpd1.Image"), System.Drawing.Image)
        Me.BtnSpd1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSpd1.Location = New System.Drawing.Point(420, 477)
        Me.BtnSpd1.Name = "BtnSpd1"
        Me.BtnSpd1.Size = New System.Drawing.Size(152, 40)
        Me.BtnSpd1.TabIndex = 3
        Me.BtnSpd1.Text = "スカイ速度確認(&P)"
        Me.BtnSpd1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSpd1.UseVisualStyleBackColor = True
        '
        'StartupSelectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 707)
        Me.Controls.Add(Me.BtnSpd1)
        Me.Controls.Add(Me.BtnUpd1)
        Me.Controls.Add(Me.RememberChoiceCheck)
        Me.Controls.Add(Me.RememberNoteLabel)
        Me.Controls.Add(Me.SkyBadgeLabel)
        Me.Controls.Add(Me.EverBadgeLabel)
        Me.Controls.Add(Me.BtnSky1)
        Me.Controls.Add(Me.SkyDescriptionLabel)
        Me.Controls.Add(Me.SkyFrameLabel)
        Me.Controls.Add(Me.BtnEvr1)
        Me.Controls.Add(Me.EverDescriptionLabel)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.BtnSit1)
        Me.Controls.Add(Me.BtnEnd1)
        Me.Controls.Add(Me.CopyrightPicture)
        Me.Controls.Add(Me.PicTtl1)
        Me.Controls.Add(Me.LblTtl1)
        Me.Controls.Add(Me.StaStr1)
        Me.Controls.Add(Me.EverFrameLabel)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StartupSelectionForm"
        CType(Me.CopyrightPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicTtl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpButton As Button
    Friend WithEvents BtnSit1 As Button
    Friend WithEvents BtnEnd1 As Button
    Friend WithEvents CopyrightPicture As PictureBox
    Friend WithEvents PicTtl1 As PictureBox
    Friend WithEvents LblTtl1 As Label
    Friend WithEvents StaStr1 As StatusStrip
    Friend WithEvents StatusLabel As ToolStripStatusLabel
    Friend WithEvents BtnEvr1 As Button
    Friend WithEvents BtnSky1 As Button
    Friend WithEvents EverFrameLabel As Label
    Friend WithEvents EverDescriptionLabel As Label
    Friend WithEvents SkyFrameLabel As Label
    Friend WithEvents SkyDescriptionLabel As Label
    Friend WithEvents EverBadgeLabel As Label
    Friend WithEvents SkyBadgeLabel As Label
    Friend WithEvents RememberChoiceCheck As CheckBox
    Friend WithEvents RememberNoteLabel As Label
    Friend WithEvents BtnUpd1 As Button
    Friend WithEvents BtnSpd1 As Button
End Class
