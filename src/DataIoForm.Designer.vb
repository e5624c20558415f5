<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataIoForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataIoForm))
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType3 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType3 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType4 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.DisplayLabel = New System.Windows.Forms.Label()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.BtnEsc1 = New System.Windows.Forms.Button()
        Me.BtnEnt1 = New System.Windows.Forms.Button()
        Me.SpreadView = New FarPoint.Win.Spread.FpSpread()
        Me.XssDio1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        CType(Me.SpreadView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssDio1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 237)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(542, 25)
        Me.StaStr1.SizingGrip = False
        Me.StaStr1.TabIndex = 10
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Name = "StaLbl1"
        Me.StatusLabel.Size = New System.Drawing.Size(22, 20)
        Me.StatusLabel.Text = "　"
        '
        'PnlTop1
        '
        Me.PnlTop1.Controls.Add(Me.DisplayLabel)
        Me.PnlTop1.Controls.Add(Me.HelpButton)
        Me.PnlTop1.Controls.Add(Me.BtnEsc1)
        Me.PnlTop1.Controls.Add(Me.BtnEnt1)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(542, 56)
        Me.PnlTop1.TabIndex = 11
        '
        'DisplayLabel
        '
        Me.DisplayLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DisplayLabel.Location = New System.Drawing.Point(225, 16)
        Me.DisplayLabel.Name = "LblDsp1"
        Me.DisplayLabel.Size = New System.Drawing.Size(239, 24)
        Me.DisplayLabel.TabIndex = 20
        Me.DisplayLabel.Text = "「一覧選択」「履歴入力」マスター インポートエクスポート"
        Me.DisplayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.AutoSize = True
        Me.HelpButton.Image = CType(resources.GetObject("BtnHlp1.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(490, 8)
        Me.HelpButton.Name = "BtnHlp1"
        Me.HelpButton.Size = New System.Drawing.Size(40, 38)
        Me.HelpButton.TabIndex = 19
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'BtnEsc1
        '
        Me.BtnEsc1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnEsc1.Image = CType(resources.GetObject("BtnEsc1.Image"), System.Drawing.Image)
        Me.BtnEsc1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEsc1.Location = New System.Drawing.Point(112, 8)
        Me.BtnEsc1.Name = "BtnEsc1"
        Me.BtnEsc1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnEsc1.Size = New System.Drawing.Size(88, 39)
        Me.BtnEsc1.TabIndex = 12
        Me.BtnEsc1.Text = "取消"
        Me.BtnEsc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEsc1.UseVisualStyleBackColor = True
        '
        'BtnEnt1
        '
        Me.BtnEnt1.Image = CType(resources.GetObject("BtnEnt1.Image"), System.Drawing.Image)
        Me.BtnEnt1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEnt1.Location = New System.Drawing.Point(8, 8)
        Me.BtnEnt1.Name = "BtnEnt1"
        Me.BtnEnt1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnEnt1.Size = New System.Drawing.Size(88, 39)
        Me.BtnEnt1.TabIndex = 11
        Me.BtnEnt1.Text = "決定"
        Me.BtnEnt1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEnt1.UseVisualStyleBackColor = True
        '
        'SpreadView
        '
        Me.SpreadView.AccessibleDescription = "XssDio1, Sheet1, Row 0, Column 0, "
        Me.SpreadView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SpreadView.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.SpreadView.Location = New System.Drawing.Point(8, 64)
        Me.SpreadView.Name = "XssDio1"
        Me.SpreadView.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssDio1_Sheet1})
        Me.SpreadView.Size = New System.Drawing.Size(528, 173)
        Me.SpreadView.TabIndex = 12
        Me.SpreadView.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'XssDio1_Sheet1
        '
        Me.XssDio1_Sheet1.Reset()
        Me.XssDio1_Sheet1.SheetName = "Sheet1"
        Me.XssDio1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssDio1_Sheet1.ColumnCount = 2
        Me.XssDio1_Sheet1.RowCount = 9
        Me.XssDio1_Sheet1.Cells.Get(0, 0).CellType = TextCellType41
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "参照"
        Me.XssDio1_Sheet1.Cells.Get(0, 1).CellType = ButtonCellType1
        ComboBoxCellType1.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType1.AllowEditorVerticalAlign = True
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType1.Items = New String() {"｛タブ｝", "，（コンマ）", "；（セミコロン）", "｛半角空白｝", "｛全角空白｝"}
        Me.XssDio1_Sheet1.Cells.Get(1, 0).CellType = ComboBoxCellType1
        Me.XssDio1_Sheet1.Cells.Get(1, 0).ColumnSpan = 2
        ComboBoxCellType2.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType2.AllowEditorVerticalAlign = True
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType2.Items = New String() {"｛なし｝", """（ダブルクオーテーション）", "’（シングルクオーテーション）"}
        Me.XssDio1_Sheet1.Cells.Get(2, 0).CellType = ComboBoxCellType2
        Me.XssDio1_Sheet1.Cells.Get(2, 0).ColumnSpan = 2
        NumberCellType1.SpinButton = True
        Me.XssDio1_Sheet1.Cells.Get(3, 0).CellType = NumberCellType1
        Me.XssDio1_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.Gainsboro
        Me.XssDio1_Sheet1.Cells.Get(3, 1).CanFocus = False
        Me.XssDio1_Sheet1.Cells.Get(3, 1).CellType = TextCellType42
        Me.XssDio1_Sheet1.Cells.Get(3, 1).Locked = False
        Me.XssDio1_Sheet1.Cells.Get(3, 1).RowSpan = 2
        Me.XssDio1_Sheet1.Cells.Get(3, 1).Value = "（1～??????）"
        Me.XssDio1_Sheet1.Cells.Get(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NumberCellType2.SpinButton = True
        Me.XssDio1_Sheet1.Cells.Get(4, 0).CellType = NumberCellType2
        Me.XssDio1_Sheet1.Cells.Get(4, 1).CellType = TextCellType43
        Me.XssDio1_Sheet1.Cells.Get(4, 1).Locked = True
        Me.XssDio1_Sheet1.Cells.Get(4, 1).Value = ""
        Me.XssDio1_Sheet1.Cells.Get(5, 0).ColumnSpan = 2
        Me.XssDio1_Sheet1.Cells.Get(5, 1).CellType = GeneralCellType3
        CheckBoxCellType1.Caption = "先頭行に見出しを付加する"
        Me.XssDio1_Sheet1.Cells.Get(6, 0).CellType = CheckBoxCellType1
        Me.XssDio1_Sheet1.Cells.Get(6, 0).ColumnSpan = 2
        CheckBoxCellType2.Caption = "履歴情報をエクスポートする"
        Me.XssDio1_Sheet1.Cells.Get(7, 0).CellType = CheckBoxCellType2
        Me.XssDio1_Sheet1.Cells.Get(7, 0).ColumnSpan = 2
        CheckBoxCellType3.Caption = "更新日をエクスポートする"
        Me.XssDio1_Sheet1.Cells.Get(8, 0).CellType = CheckBoxCellType3
        Me.XssDio1_Sheet1.Cells.Get(8, 0).ColumnSpan = 2
        Me.XssDio1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssDio1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssDio1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.XssDio1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssDio1_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.XssDio1_Sheet1.ColumnHeader.Visible = False
        Me.XssDio1_Sheet1.Columns.Get(0).Width = 300.0!
        Me.XssDio1_Sheet1.Columns.Get(1).CellType = TextCellType44
        Me.XssDio1_Sheet1.Columns.Get(1).Locked = False
        Me.XssDio1_Sheet1.Columns.Get(1).Width = 80.0!
        Me.XssDio1_Sheet1.RowHeader.Cells.Get(0, 0).Value = "ファイル名"
        Me.XssDio1_Sheet1.RowHeader.Cells.Get(1, 0).Value = "フィールド区切り記号"
        Me.XssDio1_Sheet1.RowHeader.Cells.Get(2, 0).Value = "データ区切り記号"
        Me.XssDio1_Sheet1.RowHeader.Cells.Get(3, 0).Value = "出力開始行"
        Me.XssDio1_Sheet1.RowHeader.Cells.Get(4, 0).Value = "出力終了行"
        Me.XssDio1_Sheet1.RowHeader.Cells.Get(5, 0).Value = "数値コンマ"
        Me.XssDio1_Sheet1.RowHeader.Cells.Get(6, 0).Value = "見出し付加"
        Me.XssDio1_Sheet1.RowHeader.Cells.Get(7, 0).Value = "履歴情報出力"
        Me.XssDio1_Sheet1.RowHeader.Cells.Get(8, 0).Value = "更新日出力"
        Me.XssDio1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssDio1_Sheet1.RowHeader.Columns.Get(0).Width = 140.0!
        CheckBoxCellType4.Caption = "強制的にコンマを除去する"
        Me.XssDio1_Sheet1.Rows.Get(5).CellType = CheckBoxCellType4
        Me.XssDio1_Sheet1.Rows.Get(5).Height = 10.0!
        Me.XssDio1_Sheet1.Rows.Get(5).Label = "数値コンマ"
        Me.XssDio1_Sheet1.Rows.Get(7).Label = "履歴情報出力"
        Me.XssDio1_Sheet1.Rows.Get(8).Label = "更新日出力"
        Me.XssDio1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'DataIoForm
        '
        Me.AcceptButton = Me.BtnEnt1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnEsc1
        Me.ClientSize = New System.Drawing.Size(542, 262)
        Me.Controls.Add(Me.SpreadView)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dio1"
        Me.ShowInTaskbar = False
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        CType(Me.SpreadView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssDio1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StaStr1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents DisplayLabel As System.Windows.Forms.Label
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents BtnEsc1 As System.Windows.Forms.Button
    Friend WithEvents BtnEnt1 As System.Windows.Forms.Button
    Friend WithEvents SpreadView As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssDio1_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
