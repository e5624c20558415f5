<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DataEntryForm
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
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.XssAah1 = New FarPoint.Win.Spread.FpSpread()
        Me.XssAah1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.XssTop1 = New FarPoint.Win.Spread.FpSpread()
        Me.XssTop1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.XssAah1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssAah1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssTop1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssTop1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XssAah1
        '
        Me.XssAah1.AccessibleDescription = "XssAah1, Sheet1, Row 0, Column 0, "
        Me.XssAah1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.XssAah1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.XssAah1.Location = New System.Drawing.Point(0, 48)
        Me.XssAah1.Name = "XssAah1"
        Me.XssAah1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssAah1_Sheet1})
        Me.XssAah1.Size = New System.Drawing.Size(1153, 687)
        Me.XssAah1.TabIndex = 1
        Me.XssAah1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'XssAah1_Sheet1
        '
        Me.XssAah1_Sheet1.Reset()
        Me.XssAah1_Sheet1.SheetName = "Sheet1"
        Me.XssAah1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssAah1_Sheet1.ColumnCount = 8
        Me.XssAah1_Sheet1.RowCount = 10
        Me.XssAah1_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.XssAah1_Sheet1.Columns.Get(0).Label = "チェック"
        Me.XssAah1_Sheet1.Columns.Get(0).Width = 80.0!
        Me.XssAah1_Sheet1.Columns.Get(1).Label = "日付"
        Me.XssAah1_Sheet1.Columns.Get(1).Width = 120.0!
        Me.XssAah1_Sheet1.Columns.Get(2).CellType = TextCellType1
        Me.XssAah1_Sheet1.Columns.Get(2).Label = "文字1"
        Me.XssAah1_Sheet1.Columns.Get(2).Width = 120.0!
        Me.XssAah1_Sheet1.Columns.Get(3).CellType = TextCellType2
        Me.XssAah1_Sheet1.Columns.Get(3).Label = "文字2"
        Me.XssAah1_Sheet1.Columns.Get(3).Width = 120.0!
        Me.XssAah1_Sheet1.Columns.Get(4).CellType = TextCellType3
        Me.XssAah1_Sheet1.Columns.Get(4).Label = "文字3"
        Me.XssAah1_Sheet1.Columns.Get(4).Width = 120.0!
        Me.XssAah1_Sheet1.Columns.Get(5).CellType = TextCellType4
        Me.XssAah1_Sheet1.Columns.Get(5).Label = "文字4"
        Me.XssAah1_Sheet1.Columns.Get(5).Width = 120.0!
        Me.XssAah1_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.XssAah1_Sheet1.Columns.Get(6).Label = "数値"
        Me.XssAah1_Sheet1.Columns.Get(6).Width = 120.0!
        Me.XssAah1_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.XssAah1_Sheet1.Columns.Get(7).Label = "累計"
        Me.XssAah1_Sheet1.Columns.Get(7).Locked = True
        Me.XssAah1_Sheet1.Columns.Get(7).Width = 120.0!
        Me.XssAah1_Sheet1.ColumnHeader.Rows.Get(0).Height = 35.0!
        '
        'XssTop1
        '
        Me.XssTop1.AccessibleDescription = "XssTop1, Sheet1, Row 0, Column 0, "
        Me.XssTop1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.XssTop1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.XssTop1.Location = New System.Drawing.Point(0, 0)
        Me.XssTop1.Name = "XssTop1"
        Me.XssTop1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssTop1_Sheet1})
        Me.XssTop1.Size = New System.Drawing.Size(1153, 48)
        Me.XssTop1.TabIndex = 0
        Me.XssTop1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'XssTop1_Sheet1
        '
        Me.XssTop1_Sheet1.Reset()
        Me.XssTop1_Sheet1.SheetName = "Sheet1"
        Me.XssTop1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssTop1_Sheet1.ColumnCount = 36
        Me.XssTop1_Sheet1.RowCount = 1
        Me.XssTop1_Sheet1.Columns.Get(0).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(1).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(2).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(3).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(4).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(5).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(6).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(7).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(8).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(9).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(10).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(11).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(12).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(13).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(14).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(15).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(16).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(17).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(18).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(19).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(20).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(21).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(22).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(23).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(24).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(25).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(26).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(27).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(28).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(29).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(30).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(31).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(32).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(33).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(34).Locked = True
        Me.XssTop1_Sheet1.Columns.Get(35).Locked = True
        Me.XssTop1_Sheet1.ColumnHeader.Visible = False
        Me.XssTop1_Sheet1.RowHeader.Visible = False
        '
        'DataEntryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1153, 735)
        Me.Controls.Add(Me.XssAah1)
        Me.Controls.Add(Me.XssTop1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "aah1"
        Me.Text = "aah1"
        CType(Me.XssAah1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssAah1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssTop1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssTop1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents XssAah1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssAah1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents XssTop1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssTop1_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
