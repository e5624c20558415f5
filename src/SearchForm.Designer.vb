<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchForm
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
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchForm))
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.DisplayLabel = New System.Windows.Forms.Label()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.BtnFnd1 = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.FuzzyCheckBox = New System.Windows.Forms.CheckBox()
        Me.FuzzyLabel = New System.Windows.Forms.Label()
        Me.SearchCombo = New System.Windows.Forms.ComboBox()
        Me.SearchLabel = New System.Windows.Forms.Label()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusText})
        Me.StaStr1.Location = New System.Drawing.Point(0, 130)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(633, 25)
        Me.StaStr1.SizingGrip = False
        Me.StaStr1.TabIndex = 11
        '
        'StatusText
        '
        Me.StatusText.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusText.ForeColor = System.Drawing.Color.White
        Me.StatusText.Name = "StaLbl1"
        Me.StatusText.Size = New System.Drawing.Size(22, 20)
        Me.StatusText.Text = "　"
        '
        'PnlTop1
        '
        Me.PnlTop1.Controls.Add(Me.DisplayLabel)
        Me.PnlTop1.Controls.Add(Me.BtnClo1)
        Me.PnlTop1.Controls.Add(Me.BtnFnd1)
        Me.PnlTop1.Controls.Add(Me.HelpButton)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(633, 56)
        Me.PnlTop1.TabIndex = 12
        '
        'DisplayLabel
        '
        Me.DisplayLabel.BackColor = System.Drawing.Color.SeaGreen
        Me.DisplayLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DisplayLabel.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DisplayLabel.ForeColor = System.Drawing.Color.White
        Me.DisplayLabel.Location = New System.Drawing.Point(260, 9)
        Me.DisplayLabel.Name = "LblDsp1"
        Me.DisplayLabel.Size = New System.Drawing.Size(304, 40)
        Me.DisplayLabel.TabIndex = 85
        Me.DisplayLabel.Text = "検索は、文字ブロック（ひとかたまり）を対象として" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "実行され、検索開始位置は次の文字ブロック" &
    "です。"
        Me.DisplayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnClo1
        '
        Me.BtnClo1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClo1.Image = CType(resources.GetObject("BtnClo1.Image"), System.Drawing.Image)
        Me.BtnClo1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClo1.Location = New System.Drawing.Point(140, 8)
        Me.BtnClo1.Name = "BtnClo1"
        Me.BtnClo1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnClo1.Size = New System.Drawing.Size(96, 39)
        Me.BtnClo1.TabIndex = 2
        Me.BtnClo1.Text = "閉じる"
        Me.BtnClo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClo1.UseVisualStyleBackColor = True
        '
        'BtnFnd1
        '
        Me.BtnFnd1.Image = CType(resources.GetObject("BtnFnd1.Image"), System.Drawing.Image)
        Me.BtnFnd1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFnd1.Location = New System.Drawing.Point(12, 7)
        Me.BtnFnd1.Name = "BtnFnd1"
        Me.BtnFnd1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnFnd1.Size = New System.Drawing.Size(112, 39)
        Me.BtnFnd1.TabIndex = 1
        Me.BtnFnd1.Text = "検索開始"
        Me.BtnFnd1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnFnd1.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.AutoSize = True
        Me.HelpButton.Image = CType(resources.GetObject("BtnHlp1.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(581, 8)
        Me.HelpButton.Name = "BtnHlp1"
        Me.HelpButton.Size = New System.Drawing.Size(40, 38)
        Me.HelpButton.TabIndex = 3
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'FuzzyCheckBox
        '
        Me.FuzzyCheckBox.BackColor = System.Drawing.Color.GhostWhite
        Me.FuzzyCheckBox.Location = New System.Drawing.Point(189, 91)
        Me.FuzzyCheckBox.Name = "ChkFzy1"
        Me.FuzzyCheckBox.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.FuzzyCheckBox.Size = New System.Drawing.Size(408, 21)
        Me.FuzzyCheckBox.TabIndex = 94
        Me.FuzzyCheckBox.Text = "大文字と小文字／全角と半角／ひらがなとカタカナを、区別しない"
        Me.FuzzyCheckBox.UseVisualStyleBackColor = False
        '
        'FuzzyLabel
        '
        Me.FuzzyLabel.BackColor = System.Drawing.Color.SeaGreen
        Me.FuzzyLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FuzzyLabel.ForeColor = System.Drawing.Color.White
        Me.FuzzyLabel.Location = New System.Drawing.Point(37, 91)
        Me.FuzzyLabel.Name = "LblFzy1"
        Me.FuzzyLabel.Size = New System.Drawing.Size(152, 21)
        Me.FuzzyLabel.TabIndex = 93
        Me.FuzzyLabel.Text = "あいまい検索"
        Me.FuzzyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SearchCombo
        '
        Me.SearchCombo.FormattingEnabled = True
        Me.SearchCombo.Location = New System.Drawing.Point(189, 67)
        Me.SearchCombo.Name = "CboFnd1"
        Me.SearchCombo.Size = New System.Drawing.Size(408, 21)
        Me.SearchCombo.TabIndex = 92
        '
        'SearchLabel
        '
        Me.SearchLabel.BackColor = System.Drawing.Color.SeaGreen
        Me.SearchLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SearchLabel.ForeColor = System.Drawing.Color.White
        Me.SearchLabel.Location = New System.Drawing.Point(37, 67)
        Me.SearchLabel.Name = "LblFnd1"
        Me.SearchLabel.Size = New System.Drawing.Size(152, 21)
        Me.SearchLabel.TabIndex = 91
        Me.SearchLabel.Text = "検索する文字"
        Me.SearchLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SearchForm
        '
        Me.AcceptButton = Me.BtnFnd1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClo1
        Me.ClientSize = New System.Drawing.Size(633, 155)
        Me.Controls.Add(Me.FuzzyCheckBox)
        Me.Controls.Add(Me.FuzzyLabel)
        Me.Controls.Add(Me.SearchCombo)
        Me.Controls.Add(Me.SearchLabel)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fnd1"
        Me.ShowInTaskbar = False
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaStr1 As StatusStrip
    Friend WithEvents StatusText As ToolStripStatusLabel
    Friend WithEvents PnlTop1 As Panel
    Friend Shadows WithEvents HelpButton As Button
    Friend WithEvents DisplayLabel As Label
    Friend WithEvents BtnClo1 As Button
    Friend WithEvents BtnFnd1 As Button
    Friend WithEvents FuzzyCheckBox As CheckBox
    Friend WithEvents FuzzyLabel As Label
    Friend WithEvents SearchCombo As ComboBox
    Friend WithEvents SearchLabel As Label
End Class
