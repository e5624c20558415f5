<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintPreviewForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintPreviewForm))
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.BtnPrn1 = New System.Windows.Forms.Button()
        Me.BtnPdf1 = New System.Windows.Forms.Button()
        Me.BtnPrv1 = New System.Windows.Forms.Button()
        Me.BtnNxt1 = New System.Windows.Forms.Button()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.PreviewControl = New C1.Win.C1Preview.C1PrintPreviewControl()
        Me.PreviewDocument = New C1.C1Preview.C1PrintDocument()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 675)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(900, 25)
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
        Me.PnlTop1.Controls.Add(Me.BtnPrn1)
        Me.PnlTop1.Controls.Add(Me.BtnPdf1)
        Me.PnlTop1.Controls.Add(Me.BtnPrv1)
        Me.PnlTop1.Controls.Add(Me.BtnNxt1)
        Me.PnlTop1.Controls.Add(Me.BtnClo1)
        Me.PnlTop1.Controls.Add(Me.HelpButton)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(900, 56)
        Me.PnlTop1.TabIndex = 80
        '
        'BtnPrn1
        '
        Me.BtnPrn1.Image = CType(resources.GetObject("BtnPrn1.Image"), System.Drawing.Image)
        Me.BtnPrn1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn1.Location = New System.Drawing.Point(8, 8)
        Me.BtnPrn1.Name = "BtnPrn1"
        Me.BtnPrn1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnPrn1.Size = New System.Drawing.Size(88, 39)
        Me.BtnPrn1.TabIndex = 50
        Me.BtnPrn1.Text = "印刷"
        Me.BtnPrn1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPrn1.UseVisualStyleBackColor = True
        '
        'BtnPdf1
        '
        Me.BtnPdf1.Image = CType(resources.GetObject("BtnPdf1.Image"), System.Drawing.Image)
        Me.BtnPdf1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPdf1.Location = New System.Drawing.Point(104, 8)
        Me.BtnPdf1.Name = "BtnPdf1"
        Me.BtnPdf1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnPdf1.Size = New System.Drawing.Size(88, 39)
        Me.BtnPdf1.TabIndex = 51
        Me.BtnPdf1.Text = "PDF"
        Me.BtnPdf1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPdf1.UseVisualStyleBackColor = True
        '
        'BtnPrv1
        '
        Me.BtnPrv1.Location = New System.Drawing.Point(232, 8)
        Me.BtnPrv1.Name = "BtnPrv1"
        Me.BtnPrv1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnPrv1.Size = New System.Drawing.Size(88, 39)
        Me.BtnPrv1.TabIndex = 52
        Me.BtnPrv1.Text = "前へ"
        Me.BtnPrv1.UseVisualStyleBackColor = True
        '
        'BtnNxt1
        '
        Me.BtnNxt1.Location = New System.Drawing.Point(328, 8)
        Me.BtnNxt1.Name = "BtnNxt1"
        Me.BtnNxt1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnNxt1.Size = New System.Drawing.Size(88, 39)
        Me.BtnNxt1.TabIndex = 53
        Me.BtnNxt1.Text = "次へ"
        Me.BtnNxt1.UseVisualStyleBackColor = True
        '
        'BtnClo1
        '
        Me.BtnClo1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClo1.Image = CType(resources.GetObject("BtnClo1.Image"), System.Drawing.Image)
        Me.BtnClo1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClo1.Location = New System.Drawing.Point(456, 8)
        Me.BtnClo1.Name = "BtnClo1"
        Me.BtnClo1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnClo1.Size = New System.Drawing.Size(88, 39)
        Me.BtnClo1.TabIndex = 54
        Me.BtnClo1.Text = "閉じる"
        Me.BtnClo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClo1.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.Image = CType(resources.GetObject("BtnHlp1.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(848, 8)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(40, 39)
        Me.HelpButton.TabIndex = 55
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'PreviewControl
        '
        Me.PreviewControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewControl.Document = Me.PreviewDocument
        Me.PreviewControl.Location = New System.Drawing.Point(0, 56)
        Me.PreviewControl.Name = "PreviewControl"
        Me.PreviewControl.Size = New System.Drawing.Size(900, 619)
        Me.PreviewControl.TabIndex = 1
        '
        'PrintPreviewForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClo1
        Me.ClientSize = New System.Drawing.Size(900, 700)
        Me.Controls.Add(Me.PreviewControl)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "PrintPreviewForm"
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
    Friend WithEvents BtnPrn1 As System.Windows.Forms.Button
    Friend WithEvents BtnPdf1 As System.Windows.Forms.Button
    Friend WithEvents BtnPrv1 As System.Windows.Forms.Button
    Friend WithEvents BtnNxt1 As System.Windows.Forms.Button
    Friend WithEvents BtnClo1 As System.Windows.Forms.Button
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents PreviewControl As C1.Win.C1Preview.C1PrintPreviewControl
    Friend WithEvents PreviewDocument As C1.C1Preview.C1PrintDocument
End Class
