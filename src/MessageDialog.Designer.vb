<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MessageDialog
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
        Me.components = New System.ComponentModel.Container()
        Me.PicIco1 = New System.Windows.Forms.PictureBox()
        Me.LblMsg1 = New System.Windows.Forms.Label()
        Me.PnlBtn1 = New System.Windows.Forms.Panel()
        Me.BtnEsc1 = New System.Windows.Forms.Button()
        Me.BtnNo1 = New System.Windows.Forms.Button()
        Me.BtnYes1 = New System.Windows.Forms.Button()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimSec1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PicIco1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlBtn1.SuspendLayout()
        Me.StaStr1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicIco1
        '
        Me.PicIco1.Location = New System.Drawing.Point(16, 16)
        Me.PicIco1.Name = "PicIco1"
        Me.PicIco1.Size = New System.Drawing.Size(32, 32)
        Me.PicIco1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicIco1.TabIndex = 0
        Me.PicIco1.TabStop = False
        '
        'LblMsg1
        '
        Me.LblMsg1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMsg1.Location = New System.Drawing.Point(60, 16)
        Me.LblMsg1.Name = "LblMsg1"
        Me.LblMsg1.Size = New System.Drawing.Size(460, 20)
        Me.LblMsg1.TabIndex = 1
        Me.LblMsg1.Text = "　"
        '
        'PnlBtn1
        '
        Me.PnlBtn1.Controls.Add(Me.BtnEsc1)
        Me.PnlBtn1.Controls.Add(Me.BtnNo1)
        Me.PnlBtn1.Controls.Add(Me.BtnYes1)
        Me.PnlBtn1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlBtn1.Location = New System.Drawing.Point(0, 92)
        Me.PnlBtn1.Name = "PnlBtn1"
        Me.PnlBtn1.Size = New System.Drawing.Size(536, 52)
        Me.PnlBtn1.TabIndex = 10
        '
        'BtnEsc1
        '
        Me.BtnEsc1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEsc1.Location = New System.Drawing.Point(424, 8)
        Me.BtnEsc1.Name = "BtnEsc1"
        Me.BtnEsc1.Size = New System.Drawing.Size(100, 36)
        Me.BtnEsc1.TabIndex = 52
        Me.BtnEsc1.Text = "キャンセル"
        Me.BtnEsc1.UseVisualStyleBackColor = True
        '
        'BtnNo1
        '
        Me.BtnNo1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnNo1.Location = New System.Drawing.Point(316, 8)
        Me.BtnNo1.Name = "BtnNo1"
        Me.BtnNo1.Size = New System.Drawing.Size(100, 36)
        Me.BtnNo1.TabIndex = 51
        Me.BtnNo1.Text = "いいえ(&N)"
        Me.BtnNo1.UseVisualStyleBackColor = True
        '
        'BtnYes1
        '
        Me.BtnYes1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnYes1.Location = New System.Drawing.Point(208, 8)
        Me.BtnYes1.Name = "BtnYes1"
        Me.BtnYes1.Size = New System.Drawing.Size(100, 36)
        Me.BtnYes1.TabIndex = 50
        Me.BtnYes1.Text = "ＯＫ"
        Me.BtnYes1.UseVisualStyleBackColor = True
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 144)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(536, 25)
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
        'TimSec1
        '
        Me.TimSec1.Interval = 1000
        '
        'MessageDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 169)
        Me.Controls.Add(Me.LblMsg1)
        Me.Controls.Add(Me.PicIco1)
        Me.Controls.Add(Me.PnlBtn1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MessageDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.PicIco1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlBtn1.ResumeLayout(False)
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicIco1 As PictureBox
    Friend WithEvents LblMsg1 As Label
    Friend WithEvents PnlBtn1 As Panel
    Friend WithEvents BtnEsc1 As Button
    Friend WithEvents BtnNo1 As Button
    Friend WithEvents BtnYes1 As Button
    Friend WithEvents StaStr1 As StatusStrip
    Friend WithEvents StatusLabel As ToolStripStatusLabel
    Friend WithEvents TimSec1 As System.Windows.Forms.Timer
End Class
