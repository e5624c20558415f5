' Declares the designer-side part of a settings form: a status strip, a top panel with two
' buttons, a five-page tab control, several FarPoint Spread grids with their sheets and panels,
' and the constants and fields the form keeps. The constructor calls InitializeComponent, and
' Dispose releases the components container before disposing the base form.
Option Strict Off
Option Explicit On
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ItemSettingsForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block means the base form is still disposed even if disposing the components
        ' container throws.
        Try
            ' The container is disposed only on explicit disposal (disposing is True), not from
            ' finalization, and is skipped when no container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents StaStr1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PnlTop1 As System.Windows.Forms.Panel
    Friend WithEvents BtnClo1 As System.Windows.Forms.Button
    Friend WithEvents BtnSve1 As System.Windows.Forms.Button
    Friend WithEvents TabHed1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents ClassSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssCla1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ClassPanel As System.Windows.Forms.Panel
    Friend WithEvents FirstSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssAax1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents AahSheet As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssAah1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents XssGen1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssGen1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ExpandSpreadTwo As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssXpd2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ExpandPanel As System.Windows.Forms.Panel
    Friend WithEvents ExpandSpread As FarPoint.Win.Spread.FpSpread
    Friend WithEvents XssXpd1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents BtnCla1 As System.Windows.Forms.Button

    Const z2FrmTtl As String = "項目設定"
    Const z2FrmMsg As String = "　項目の見出しや書式、紐付けを設定してください。"
    ''' <summary>
    ''' Together with the next constant this gives a minimum size of 1000 wide by 600 high.
    ''' </summary>
    Const z2FrmMinHei As Integer = 600                  '最小の高さ
    Const z2FrmMinWid As Integer = 1000                 '最小の幅
    ''' <summary>
    ''' Starts False, so a newly constructed form counts as having no changes.
    ''' </summary>
    Dim _hasChanges As Boolean = False                  '変更チェック
    ''' <summary>
    ''' Starts at 0, the index of the first tab page.
    ''' </summary>
    Dim n2TabIdx As Integer = 0                         'アクティブタブのインデックス
    ''' <summary>
    ''' The array is declared without bounds, so it holds Nothing until it is assigned.
    ''' </summary>
    Dim _headerDefinitions() As AccessRowExporter.HedStr '元データヘッダー➔追加項目

    ''' <summary>
    ''' The control fields are declared without New and hold Nothing until they are assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
