Partial Class ItemSettingsForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemSettingsForm))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType3 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType4 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType5 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType6 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType7 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType8 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType9 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType10 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType11 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType12 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType13 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType14 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType15 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType16 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType17 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType18 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType19 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType20 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType21 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType22 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType23 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType24 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType25 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType26 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType27 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType28 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType29 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType30 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType31 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType32 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType33 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType34 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType35 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType36 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType37 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType38 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType39 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType40 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType41 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType42 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType43 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType44 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType45 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType46 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType47 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType48 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType49 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType50 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType51 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType52 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType53 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType54 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType55 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType56 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType57 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType58 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType59 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType60 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType61 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType62 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType63 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType64 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType65 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType66 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType67 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType68 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType69 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType70 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType71 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType72 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType73 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType74 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType75 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType76 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType77 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType78 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType79 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType80 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType81 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType82 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType83 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType84 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType85 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType86 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType87 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType88 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType89 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType90 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType91 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType92 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType93 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType94 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType95 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType96 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType97 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType98 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType99 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType100 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType101 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType102 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType103 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType104 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType105 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType106 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType107 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType108 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType109 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType110 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType3 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim CheckBoxCellType4 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType5 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim GeneralCellType111 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType112 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType113 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType114 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType115 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType116 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType117 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType118 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType119 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType120 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType121 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType122 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType123 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType124 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType125 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType126 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim CheckBoxCellType6 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType7 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim CheckBoxCellType8 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim GeneralCellType127 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType128 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType129 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType130 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType131 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType132 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType133 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType134 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType135 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType136 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType137 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType138 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim CheckBoxCellType9 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType10 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim CheckBoxCellType11 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType7 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType8 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType9 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType10 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType11 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType12 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType13 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType14 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType15 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType16 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType17 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType18 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType19 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType20 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType21 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType22 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType23 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType24 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType25 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Me.StaStr1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlTop1 = New System.Windows.Forms.Panel()
        Me.BtnClo1 = New System.Windows.Forms.Button()
        Me.BtnSve1 = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.TabHed1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ClassSpread = New FarPoint.Win.Spread.FpSpread()
        Me.XssCla1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ClassPanel = New System.Windows.Forms.Panel()
        Me.BtnCla1 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.FirstSpread = New FarPoint.Win.Spread.FpSpread()
        Me.XssAax1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.AahSheet = New FarPoint.Win.Spread.FpSpread()
        Me.XssAah1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ExpandSpreadTwo = New FarPoint.Win.Spread.FpSpread()
        Me.XssXpd2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.ExpandPanel = New System.Windows.Forms.Panel()
        Me.ExpandSpread = New FarPoint.Win.Spread.FpSpread()
        Me.XssXpd1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.XssGen1 = New FarPoint.Win.Spread.FpSpread()
        Me.XssGen1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.StaStr1.SuspendLayout()
        Me.PnlTop1.SuspendLayout()
        Me.TabHed1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.ClassSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssCla1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClassPanel.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.FirstSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssAax1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.AahSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssAah1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.ExpandSpreadTwo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssXpd2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExpandPanel.SuspendLayout()
        CType(Me.ExpandSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssXpd1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.XssGen1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssGen1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 661)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(1129, 25)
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
        'PnlTop1
        '
        Me.PnlTop1.Controls.Add(Me.BtnClo1)
        Me.PnlTop1.Controls.Add(Me.BtnSve1)
        Me.PnlTop1.Controls.Add(Me.HelpButton)
        Me.PnlTop1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop1.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop1.Name = "PnlTop1"
        Me.PnlTop1.Size = New System.Drawing.Size(1129, 56)
        Me.PnlTop1.TabIndex = 10
        '
        'BtnClo1
        '
        Me.BtnClo1.Image = CType(resources.GetObject("BtnClo1.Image"), System.Drawing.Image)
        Me.BtnClo1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClo1.Location = New System.Drawing.Point(120, 8)
        Me.BtnClo1.Name = "BtnClo1"
        Me.BtnClo1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnClo1.Size = New System.Drawing.Size(96, 39)
        Me.BtnClo1.TabIndex = 85
        Me.BtnClo1.Text = "閉じる"
        Me.BtnClo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClo1.UseVisualStyleBackColor = True
        '
        'BtnSve1
        '
        Me.BtnSve1.Image = CType(resources.GetObject("BtnSve1.Image"), System.Drawing.Image)
        Me.BtnSve1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSve1.Location = New System.Drawing.Point(16, 8)
        Me.BtnSve1.Name = "BtnSve1"
        Me.BtnSve1.Padding = New System.Windows.Forms.Padding(4)
        Me.BtnSve1.Size = New System.Drawing.Size(88, 39)
        Me.BtnSve1.TabIndex = 84
        Me.BtnSve1.Text = "保存"
        Me.BtnSve1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSve1.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpButton.AutoSize = True
        Me.HelpButton.Image = CType(resources.GetObject("BtnHlp1.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(1077, 8)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(40, 38)
        Me.HelpButton.TabIndex = 86
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'TabHed1
        '
        Me.TabHed1.Controls.Add(Me.TabPage1)
        Me.TabHed1.Controls.Add(Me.TabPage2)
        Me.TabHed1.Controls.Add(Me.TabPage3)
        Me.TabHed1.Controls.Add(Me.TabPage4)
        Me.TabHed1.Controls.Add(Me.TabPage5)
        Me.TabHed1.ItemSize = New System.Drawing.Size(120, 21)
        Me.TabHed1.Location = New System.Drawing.Point(12, 62)
        Me.TabHed1.Name = "TabHed1"
        Me.TabHed1.SelectedIndex = 0
        Me.TabHed1.Size = New System.Drawing.Size(1075, 579)
        Me.TabHed1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabHed1.TabIndex = 15
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ClassSpread)
        Me.TabPage1.Controls.Add(Me.ClassPanel)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1067, 550)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "クラス選択"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ClassSpread
        '
        Me.ClassSpread.AccessibleDescription = "XssSelG, Sheet1, Row 0, Column 0, "
        Me.ClassSpread.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ClassSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.ClassSpread.Location = New System.Drawing.Point(6, 56)
        Me.ClassSpread.Name = "ClassSpread"
        Me.ClassSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssCla1_Sheet1})
        Me.ClassSpread.Size = New System.Drawing.Size(477, 140)
        Me.ClassSpread.TabIndex = 12
        Me.ClassSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'XssCla1_Sheet1
        '
        Me.XssCla1_Sheet1.Reset()
        Me.XssCla1_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be in R1C1 reference style
        Me.XssCla1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssCla1_Sheet1.ColumnCount = 1
        Me.XssCla1_Sheet1.RowCount = 3
        Me.XssCla1_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssCla1_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssCla1_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.XssCla1_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssCla1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssCla1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssCla1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.XssCla1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssCla1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "クラス"
        Me.XssCla1_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssCla1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssCla1_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderDefaultEnhanced"
        Me.XssCla1_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssCla1_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.XssCla1_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.XssCla1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.XssCla1_Sheet1.Columns.Get(0).Label = "クラス"
        Me.XssCla1_Sheet1.Columns.Get(0).Locked = False
        Me.XssCla1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssCla1_Sheet1.Columns.Get(0).Width = 400.0!
        Me.XssCla1_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssCla1_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssCla1_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefaultEnhanced"
        Me.XssCla1_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssCla1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssCla1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssCla1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssCla1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssCla1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssCla1_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssCla1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssCla1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssCla1_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssCla1_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssCla1_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssCla1_Sheet1.SheetCornerStyle.Parent = "CornerDefaultEnhanced"
        Me.XssCla1_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssCla1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ClassPanel
        '
        Me.ClassPanel.Controls.Add(Me.BtnCla1)
        Me.ClassPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ClassPanel.Location = New System.Drawing.Point(3, 3)
        Me.ClassPanel.Name = "ClassPanel"
        Me.ClassPanel.Size = New System.Drawing.Size(1061, 47)
        Me.ClassPanel.TabIndex = 11
        '
        'BtnCla1
        '
        Me.BtnCla1.Location = New System.Drawing.Point(36, 8)
        Me.BtnCla1.Name = "BtnCla1"
        Me.BtnCla1.Size = New System.Drawing.Size(261, 31)
        Me.BtnCla1.TabIndex = 98
        Me.BtnCla1.Text = "下記の選択クラスを、他のクラスにコピーする"
        Me.BtnCla1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.FirstSpread)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1067, 550)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "基本情報"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'FirstSpread
        '
        Me.FirstSpread.AccessibleDescription = "XssAax1, Sheet1, Row 0, Column 0, 文" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "字"
        Me.FirstSpread.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FirstSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FirstSpread.Location = New System.Drawing.Point(3, 3)
        Me.FirstSpread.Name = "FirstSpread"
        Me.FirstSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssAax1_Sheet1})
        Me.FirstSpread.Size = New System.Drawing.Size(1044, 523)
        Me.FirstSpread.TabIndex = 14
        Me.FirstSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'XssAax1_Sheet1
        '
        Me.XssAax1_Sheet1.Reset()
        Me.XssAax1_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be in R1C1 reference style
        Me.XssAax1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssAax1_Sheet1.ColumnCount = 14
        Me.XssAax1_Sheet1.RowCount = 36
        TextCellType2.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(0, 0).CellType = TextCellType2
        Me.XssAax1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.XssAax1_Sheet1.Cells.Get(0, 0).RowSpan = 36
        Me.XssAax1_Sheet1.Cells.Get(0, 0).Value = "文" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "字"
        Me.XssAax1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType3.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(0, 5).CellType = TextCellType3
        Me.XssAax1_Sheet1.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(0, 5).Locked = True
        Me.XssAax1_Sheet1.Cells.Get(0, 5).RowSpan = 12
        Me.XssAax1_Sheet1.Cells.Get(0, 5).Value = "日" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "付"
        Me.XssAax1_Sheet1.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(0, 9).CanFocus = False
        Me.XssAax1_Sheet1.Cells.Get(0, 9).CellType = GeneralCellType1
        Me.XssAax1_Sheet1.Cells.Get(0, 9).ColumnSpan = 2
        Me.XssAax1_Sheet1.Cells.Get(0, 9).RowSpan = 12
        Me.XssAax1_Sheet1.Cells.Get(0, 10).CellType = GeneralCellType2
        Me.XssAax1_Sheet1.Cells.Get(0, 11).CellType = TextCellType4
        Me.XssAax1_Sheet1.Cells.Get(0, 11).Locked = True
        Me.XssAax1_Sheet1.Cells.Get(0, 11).Value = "履歴行数"
        Me.XssAax1_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(1, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(1, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(1, 9).CellType = GeneralCellType3
        Me.XssAax1_Sheet1.Cells.Get(1, 10).CellType = GeneralCellType4
        Me.XssAax1_Sheet1.Cells.Get(1, 11).CellType = TextCellType5
        Me.XssAax1_Sheet1.Cells.Get(1, 11).Locked = True
        Me.XssAax1_Sheet1.Cells.Get(1, 11).Value = "履歴チェック数"
        Me.XssAax1_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(2, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(2, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(2, 9).CellType = GeneralCellType5
        Me.XssAax1_Sheet1.Cells.Get(2, 10).CellType = GeneralCellType6
        Me.XssAax1_Sheet1.Cells.Get(2, 11).CellType = TextCellType6
        Me.XssAax1_Sheet1.Cells.Get(2, 11).Locked = True
        Me.XssAax1_Sheet1.Cells.Get(2, 11).Value = "履歴最後日付"
        Me.XssAax1_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(3, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(3, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(3, 9).CellType = GeneralCellType7
        Me.XssAax1_Sheet1.Cells.Get(3, 10).CellType = GeneralCellType8
        Me.XssAax1_Sheet1.Cells.Get(3, 11).CellType = TextCellType7
        Me.XssAax1_Sheet1.Cells.Get(3, 11).Locked = True
        Me.XssAax1_Sheet1.Cells.Get(3, 11).Value = "履歴累計数値"
        Me.XssAax1_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(4, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(4, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(4, 9).CellType = GeneralCellType9
        Me.XssAax1_Sheet1.Cells.Get(4, 10).CellType = GeneralCellType10
        Me.XssAax1_Sheet1.Cells.Get(4, 11).CellType = TextCellType8
        Me.XssAax1_Sheet1.Cells.Get(4, 11).Locked = True
        Me.XssAax1_Sheet1.Cells.Get(4, 11).Value = "更新日"
        Me.XssAax1_Sheet1.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(5, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(5, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(5, 9).CellType = GeneralCellType11
        Me.XssAax1_Sheet1.Cells.Get(5, 10).CellType = GeneralCellType12
        Me.XssAax1_Sheet1.Cells.Get(5, 11).CanFocus = False
        Me.XssAax1_Sheet1.Cells.Get(5, 11).CellType = GeneralCellType13
        Me.XssAax1_Sheet1.Cells.Get(5, 11).ColumnSpan = 3
        Me.XssAax1_Sheet1.Cells.Get(5, 11).RowSpan = 31
        Me.XssAax1_Sheet1.Cells.Get(5, 12).CellType = GeneralCellType14
        Me.XssAax1_Sheet1.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(6, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(6, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(6, 9).CellType = GeneralCellType15
        Me.XssAax1_Sheet1.Cells.Get(6, 10).CellType = GeneralCellType16
        Me.XssAax1_Sheet1.Cells.Get(6, 11).CellType = GeneralCellType17
        Me.XssAax1_Sheet1.Cells.Get(6, 12).CellType = GeneralCellType18
        Me.XssAax1_Sheet1.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(7, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(7, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(7, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(7, 9).CellType = GeneralCellType19
        Me.XssAax1_Sheet1.Cells.Get(7, 10).CellType = GeneralCellType20
        Me.XssAax1_Sheet1.Cells.Get(7, 11).CellType = GeneralCellType21
        Me.XssAax1_Sheet1.Cells.Get(7, 12).CellType = GeneralCellType22
        Me.XssAax1_Sheet1.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(8, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(8, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(8, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(8, 9).CellType = GeneralCellType23
        Me.XssAax1_Sheet1.Cells.Get(8, 10).CellType = GeneralCellType24
        Me.XssAax1_Sheet1.Cells.Get(8, 11).CellType = GeneralCellType25
        Me.XssAax1_Sheet1.Cells.Get(8, 12).CellType = GeneralCellType26
        Me.XssAax1_Sheet1.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(9, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(9, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(9, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(9, 9).CellType = GeneralCellType27
        Me.XssAax1_Sheet1.Cells.Get(9, 10).CellType = GeneralCellType28
        Me.XssAax1_Sheet1.Cells.Get(9, 11).CellType = GeneralCellType29
        Me.XssAax1_Sheet1.Cells.Get(9, 12).CellType = GeneralCellType30
        Me.XssAax1_Sheet1.Cells.Get(10, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(10, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(10, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(10, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(10, 9).CellType = GeneralCellType31
        Me.XssAax1_Sheet1.Cells.Get(10, 10).CellType = GeneralCellType32
        Me.XssAax1_Sheet1.Cells.Get(10, 11).CellType = GeneralCellType33
        Me.XssAax1_Sheet1.Cells.Get(10, 12).CellType = GeneralCellType34
        Me.XssAax1_Sheet1.Cells.Get(11, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(11, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(11, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(11, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(11, 9).CellType = GeneralCellType35
        Me.XssAax1_Sheet1.Cells.Get(11, 10).CellType = GeneralCellType36
        Me.XssAax1_Sheet1.Cells.Get(11, 11).CellType = GeneralCellType37
        Me.XssAax1_Sheet1.Cells.Get(11, 12).CellType = GeneralCellType38
        Me.XssAax1_Sheet1.Cells.Get(12, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(12, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType9.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(12, 5).CellType = TextCellType9
        Me.XssAax1_Sheet1.Cells.Get(12, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(12, 5).Locked = True
        Me.XssAax1_Sheet1.Cells.Get(12, 5).RowSpan = 12
        Me.XssAax1_Sheet1.Cells.Get(12, 5).Value = "数" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "値"
        Me.XssAax1_Sheet1.Cells.Get(12, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(12, 11).CellType = GeneralCellType39
        Me.XssAax1_Sheet1.Cells.Get(12, 12).CellType = GeneralCellType40
        Me.XssAax1_Sheet1.Cells.Get(13, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(13, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType10.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(13, 5).CellType = TextCellType10
        Me.XssAax1_Sheet1.Cells.Get(13, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(13, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(13, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(13, 11).CellType = GeneralCellType41
        Me.XssAax1_Sheet1.Cells.Get(13, 12).CellType = GeneralCellType42
        Me.XssAax1_Sheet1.Cells.Get(14, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(14, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType11.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(14, 5).CellType = TextCellType11
        Me.XssAax1_Sheet1.Cells.Get(14, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(14, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(14, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(14, 11).CellType = GeneralCellType43
        Me.XssAax1_Sheet1.Cells.Get(14, 12).CellType = GeneralCellType44
        Me.XssAax1_Sheet1.Cells.Get(15, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(15, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType12.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(15, 5).CellType = TextCellType12
        Me.XssAax1_Sheet1.Cells.Get(15, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(15, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(15, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(15, 11).CellType = GeneralCellType45
        Me.XssAax1_Sheet1.Cells.Get(15, 12).CellType = GeneralCellType46
        Me.XssAax1_Sheet1.Cells.Get(16, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(16, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType13.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(16, 5).CellType = TextCellType13
        Me.XssAax1_Sheet1.Cells.Get(16, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(16, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(16, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(16, 11).CellType = GeneralCellType47
        Me.XssAax1_Sheet1.Cells.Get(16, 12).CellType = GeneralCellType48
        Me.XssAax1_Sheet1.Cells.Get(17, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(17, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType14.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(17, 5).CellType = TextCellType14
        Me.XssAax1_Sheet1.Cells.Get(17, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(17, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(17, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(17, 11).CellType = GeneralCellType49
        Me.XssAax1_Sheet1.Cells.Get(17, 12).CellType = GeneralCellType50
        Me.XssAax1_Sheet1.Cells.Get(18, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(18, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType15.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(18, 5).CellType = TextCellType15
        Me.XssAax1_Sheet1.Cells.Get(18, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(18, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(18, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(18, 11).CellType = GeneralCellType51
        Me.XssAax1_Sheet1.Cells.Get(18, 12).CellType = GeneralCellType52
        Me.XssAax1_Sheet1.Cells.Get(19, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(19, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType16.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(19, 5).CellType = TextCellType16
        Me.XssAax1_Sheet1.Cells.Get(19, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(19, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(19, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(19, 11).CellType = GeneralCellType53
        Me.XssAax1_Sheet1.Cells.Get(19, 12).CellType = GeneralCellType54
        Me.XssAax1_Sheet1.Cells.Get(20, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(20, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType17.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(20, 5).CellType = TextCellType17
        Me.XssAax1_Sheet1.Cells.Get(20, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(20, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(20, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(20, 11).CellType = GeneralCellType55
        Me.XssAax1_Sheet1.Cells.Get(20, 12).CellType = GeneralCellType56
        Me.XssAax1_Sheet1.Cells.Get(21, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(21, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType18.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(21, 5).CellType = TextCellType18
        Me.XssAax1_Sheet1.Cells.Get(21, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(21, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(21, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(21, 11).CellType = GeneralCellType57
        Me.XssAax1_Sheet1.Cells.Get(21, 12).CellType = GeneralCellType58
        Me.XssAax1_Sheet1.Cells.Get(22, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(22, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType19.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(22, 5).CellType = TextCellType19
        Me.XssAax1_Sheet1.Cells.Get(22, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(22, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(22, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(22, 11).CellType = GeneralCellType59
        Me.XssAax1_Sheet1.Cells.Get(22, 12).CellType = GeneralCellType60
        Me.XssAax1_Sheet1.Cells.Get(23, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(23, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType20.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(23, 5).CellType = TextCellType20
        Me.XssAax1_Sheet1.Cells.Get(23, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(23, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(23, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(23, 11).CellType = GeneralCellType61
        Me.XssAax1_Sheet1.Cells.Get(23, 12).CellType = GeneralCellType62
        Me.XssAax1_Sheet1.Cells.Get(24, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(24, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType21.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(24, 5).CellType = TextCellType21
        Me.XssAax1_Sheet1.Cells.Get(24, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(24, 5).Locked = True
        Me.XssAax1_Sheet1.Cells.Get(24, 5).RowSpan = 12
        Me.XssAax1_Sheet1.Cells.Get(24, 5).Value = "チ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ェ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ッ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ク"
        Me.XssAax1_Sheet1.Cells.Get(24, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(24, 9).CanFocus = False
        Me.XssAax1_Sheet1.Cells.Get(24, 9).CellType = GeneralCellType63
        Me.XssAax1_Sheet1.Cells.Get(24, 9).ColumnSpan = 2
        Me.XssAax1_Sheet1.Cells.Get(24, 9).RowSpan = 12
        Me.XssAax1_Sheet1.Cells.Get(24, 10).CellType = GeneralCellType64
        Me.XssAax1_Sheet1.Cells.Get(24, 11).CellType = GeneralCellType65
        Me.XssAax1_Sheet1.Cells.Get(24, 12).CellType = GeneralCellType66
        Me.XssAax1_Sheet1.Cells.Get(25, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(25, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType22.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(25, 5).CellType = TextCellType22
        Me.XssAax1_Sheet1.Cells.Get(25, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(25, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(25, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(25, 9).CellType = GeneralCellType67
        Me.XssAax1_Sheet1.Cells.Get(25, 10).CellType = GeneralCellType68
        Me.XssAax1_Sheet1.Cells.Get(25, 11).CellType = GeneralCellType69
        Me.XssAax1_Sheet1.Cells.Get(25, 12).CellType = GeneralCellType70
        Me.XssAax1_Sheet1.Cells.Get(26, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(26, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType23.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(26, 5).CellType = TextCellType23
        Me.XssAax1_Sheet1.Cells.Get(26, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(26, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(26, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(26, 9).CellType = GeneralCellType71
        Me.XssAax1_Sheet1.Cells.Get(26, 10).CellType = GeneralCellType72
        Me.XssAax1_Sheet1.Cells.Get(26, 11).CellType = GeneralCellType73
        Me.XssAax1_Sheet1.Cells.Get(26, 12).CellType = GeneralCellType74
        Me.XssAax1_Sheet1.Cells.Get(27, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(27, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType24.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(27, 5).CellType = TextCellType24
        Me.XssAax1_Sheet1.Cells.Get(27, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(27, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(27, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(27, 9).CellType = GeneralCellType75
        Me.XssAax1_Sheet1.Cells.Get(27, 10).CellType = GeneralCellType76
        Me.XssAax1_Sheet1.Cells.Get(27, 11).CellType = GeneralCellType77
        Me.XssAax1_Sheet1.Cells.Get(27, 12).CellType = GeneralCellType78
        Me.XssAax1_Sheet1.Cells.Get(28, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(28, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType25.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(28, 5).CellType = TextCellType25
        Me.XssAax1_Sheet1.Cells.Get(28, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(28, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(28, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(28, 9).CellType = GeneralCellType79
        Me.XssAax1_Sheet1.Cells.Get(28, 10).CellType = GeneralCellType80
        Me.XssAax1_Sheet1.Cells.Get(28, 11).CellType = GeneralCellType81
        Me.XssAax1_Sheet1.Cells.Get(28, 12).CellType = GeneralCellType82
        Me.XssAax1_Sheet1.Cells.Get(29, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(29, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType26.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(29, 5).CellType = TextCellType26
        Me.XssAax1_Sheet1.Cells.Get(29, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(29, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(29, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(29, 9).CellType = GeneralCellType83
        Me.XssAax1_Sheet1.Cells.Get(29, 10).CellType = GeneralCellType84
        Me.XssAax1_Sheet1.Cells.Get(29, 11).CellType = GeneralCellType85
        Me.XssAax1_Sheet1.Cells.Get(29, 12).CellType = GeneralCellType86
        Me.XssAax1_Sheet1.Cells.Get(30, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(30, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType27.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(30, 5).CellType = TextCellType27
        Me.XssAax1_Sheet1.Cells.Get(30, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(30, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(30, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(30, 9).CellType = GeneralCellType87
        Me.XssAax1_Sheet1.Cells.Get(30, 10).CellType = GeneralCellType88
        Me.XssAax1_Sheet1.Cells.Get(30, 11).CellType = GeneralCellType89
        Me.XssAax1_Sheet1.Cells.Get(30, 12).CellType = GeneralCellType90
        Me.XssAax1_Sheet1.Cells.Get(31, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(31, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType28.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(31, 5).CellType = TextCellType28
        Me.XssAax1_Sheet1.Cells.Get(31, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(31, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(31, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(31, 9).CellType = GeneralCellType91
        Me.XssAax1_Sheet1.Cells.Get(31, 10).CellType = GeneralCellType92
        Me.XssAax1_Sheet1.Cells.Get(31, 11).CellType = GeneralCellType93
        Me.XssAax1_Sheet1.Cells.Get(31, 12).CellType = GeneralCellType94
        Me.XssAax1_Sheet1.Cells.Get(32, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(32, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType29.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(32, 5).CellType = TextCellType29
        Me.XssAax1_Sheet1.Cells.Get(32, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(32, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(32, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(32, 9).CellType = GeneralCellType95
        Me.XssAax1_Sheet1.Cells.Get(32, 10).CellType = GeneralCellType96
        Me.XssAax1_Sheet1.Cells.Get(32, 11).CellType = GeneralCellType97
        Me.XssAax1_Sheet1.Cells.Get(32, 12).CellType = GeneralCellType98
        Me.XssAax1_Sheet1.Cells.Get(33, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(33, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType30.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(33, 5).CellType = TextCellType30
        Me.XssAax1_Sheet1.Cells.Get(33, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(33, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(33, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(33, 9).CellType = GeneralCellType99
        Me.XssAax1_Sheet1.Cells.Get(33, 10).CellType = GeneralCellType100
        Me.XssAax1_Sheet1.Cells.Get(33, 11).CellType = GeneralCellType101
        Me.XssAax1_Sheet1.Cells.Get(33, 12).CellType = GeneralCellType102
        Me.XssAax1_Sheet1.Cells.Get(34, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(34, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType31.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(34, 5).CellType = TextCellType31
        Me.XssAax1_Sheet1.Cells.Get(34, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(34, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(34, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(34, 9).CellType = GeneralCellType103
        Me.XssAax1_Sheet1.Cells.Get(34, 10).CellType = GeneralCellType104
        Me.XssAax1_Sheet1.Cells.Get(34, 11).CellType = GeneralCellType105
        Me.XssAax1_Sheet1.Cells.Get(34, 12).CellType = GeneralCellType106
        Me.XssAax1_Sheet1.Cells.Get(35, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(35, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType32.Multiline = True
        Me.XssAax1_Sheet1.Cells.Get(35, 5).CellType = TextCellType32
        Me.XssAax1_Sheet1.Cells.Get(35, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(35, 5).Value = "日付"
        Me.XssAax1_Sheet1.Cells.Get(35, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Cells.Get(35, 9).CellType = GeneralCellType107
        Me.XssAax1_Sheet1.Cells.Get(35, 10).CellType = GeneralCellType108
        Me.XssAax1_Sheet1.Cells.Get(35, 11).CellType = GeneralCellType109
        Me.XssAax1_Sheet1.Cells.Get(35, 12).CellType = GeneralCellType110
        Me.XssAax1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAax1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAax1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.XssAax1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAax1_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 2
        Me.XssAax1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = " "
        Me.XssAax1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = " "
        Me.XssAax1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "一覧選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "項目表示"
        Me.XssAax1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "見出し"
        Me.XssAax1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "漢字" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入力"
        Me.XssAax1_Sheet1.ColumnHeader.Cells.Get(0, 5).ColumnSpan = 2
        Me.XssAax1_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = " "
        Me.XssAax1_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "一覧選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "項目表示"
        Me.XssAax1_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "見出し"
        Me.XssAax1_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "小数桁"
        Me.XssAax1_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "コンマ"
        Me.XssAax1_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = " "
        Me.XssAax1_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "一覧選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "項目表示"
        Me.XssAax1_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "見出し"
        Me.XssAax1_Sheet1.ColumnHeader.Rows.Get(0).Height = 35.0!
        Me.XssAax1_Sheet1.Columns.Get(0).CanFocus = False
        Me.XssAax1_Sheet1.Columns.Get(0).Label = " "
        Me.XssAax1_Sheet1.Columns.Get(0).Width = 35.0!
        Me.XssAax1_Sheet1.Columns.Get(1).CanFocus = False
        Me.XssAax1_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Columns.Get(1).Label = " "
        Me.XssAax1_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Columns.Get(1).Width = 35.0!
        Me.XssAax1_Sheet1.Columns.Get(2).CellType = CheckBoxCellType1
        Me.XssAax1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Columns.Get(2).Label = "一覧選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "項目表示"
        Me.XssAax1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Columns.Get(2).Width = 70.0!
        Me.XssAax1_Sheet1.Columns.Get(3).Label = "見出し"
        Me.XssAax1_Sheet1.Columns.Get(3).Width = 180.0!
        Me.XssAax1_Sheet1.Columns.Get(4).CellType = CheckBoxCellType2
        Me.XssAax1_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Columns.Get(4).Label = "漢字" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入力"
        Me.XssAax1_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Columns.Get(4).Width = 40.0!
        Me.XssAax1_Sheet1.Columns.Get(5).CanFocus = False
        Me.XssAax1_Sheet1.Columns.Get(5).Label = " "
        Me.XssAax1_Sheet1.Columns.Get(5).Width = 35.0!
        Me.XssAax1_Sheet1.Columns.Get(6).CanFocus = False
        Me.XssAax1_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Columns.Get(6).Width = 30.0!
        Me.XssAax1_Sheet1.Columns.Get(7).CellType = CheckBoxCellType3
        Me.XssAax1_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Columns.Get(7).Label = "一覧選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "項目表示"
        Me.XssAax1_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Columns.Get(7).Width = 70.0!
        Me.XssAax1_Sheet1.Columns.Get(8).Label = "見出し"
        Me.XssAax1_Sheet1.Columns.Get(8).Width = 180.0!
        ComboBoxCellType1.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType1.AllowEditorVerticalAlign = True
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType1.Items = New String() {"小数桁0", "小数桁1", "小数桁2", "小数桁3", "小数桁4"}
        Me.XssAax1_Sheet1.Columns.Get(9).CellType = ComboBoxCellType1
        Me.XssAax1_Sheet1.Columns.Get(9).Label = "小数桁"
        Me.XssAax1_Sheet1.Columns.Get(9).Width = 75.0!
        CheckBoxCellType4.Caption = "付加する"
        Me.XssAax1_Sheet1.Columns.Get(10).CellType = CheckBoxCellType4
        Me.XssAax1_Sheet1.Columns.Get(10).Label = "コンマ"
        Me.XssAax1_Sheet1.Columns.Get(10).Width = 75.0!
        Me.XssAax1_Sheet1.Columns.Get(11).CanFocus = False
        Me.XssAax1_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Columns.Get(11).Label = " "
        Me.XssAax1_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Columns.Get(11).Width = 90.0!
        Me.XssAax1_Sheet1.Columns.Get(12).CellType = CheckBoxCellType5
        Me.XssAax1_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAax1_Sheet1.Columns.Get(12).Label = "一覧選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "項目表示"
        Me.XssAax1_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAax1_Sheet1.Columns.Get(12).Width = 70.0!
        Me.XssAax1_Sheet1.Columns.Get(13).Label = "見出し"
        Me.XssAax1_Sheet1.Columns.Get(13).Width = 180.0!
        Me.XssAax1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAax1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAax1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssAax1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAax1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssAax1_Sheet1.RowHeader.Columns.Get(0).Width = 100.0!
        Me.XssAax1_Sheet1.RowHeader.Visible = False
        Me.XssAax1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.AahSheet)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1067, 550)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "履歴入力"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'AahSheet
        '
        Me.AahSheet.AccessibleDescription = "XssAah1, Sheet1, Row 0, Column 0, "
        Me.AahSheet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AahSheet.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.AahSheet.Location = New System.Drawing.Point(3, 3)
        Me.AahSheet.Name = "AahSheet"
        Me.AahSheet.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssAah1_Sheet1})
        Me.AahSheet.Size = New System.Drawing.Size(551, 215)
        Me.AahSheet.TabIndex = 15
        Me.AahSheet.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'XssAah1_Sheet1
        '
        Me.XssAah1_Sheet1.Reset()
        Me.XssAah1_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be in R1C1 reference style
        Me.XssAah1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssAah1_Sheet1.ColumnCount = 5
        Me.XssAah1_Sheet1.RowCount = 8
        Me.XssAah1_Sheet1.Cells.Get(0, 2).CanFocus = False
        Me.XssAah1_Sheet1.Cells.Get(0, 2).CellType = GeneralCellType111
        Me.XssAah1_Sheet1.Cells.Get(0, 2).RowSpan = 2
        Me.XssAah1_Sheet1.Cells.Get(0, 3).CanFocus = False
        Me.XssAah1_Sheet1.Cells.Get(0, 3).CellType = GeneralCellType112
        Me.XssAah1_Sheet1.Cells.Get(0, 3).ColumnSpan = 2
        Me.XssAah1_Sheet1.Cells.Get(0, 3).RowSpan = 6
        Me.XssAah1_Sheet1.Cells.Get(0, 4).CellType = GeneralCellType113
        Me.XssAah1_Sheet1.Cells.Get(1, 2).CellType = GeneralCellType114
        Me.XssAah1_Sheet1.Cells.Get(1, 3).CellType = GeneralCellType115
        Me.XssAah1_Sheet1.Cells.Get(1, 4).CellType = GeneralCellType116
        Me.XssAah1_Sheet1.Cells.Get(2, 3).CellType = GeneralCellType117
        Me.XssAah1_Sheet1.Cells.Get(2, 4).CellType = GeneralCellType118
        Me.XssAah1_Sheet1.Cells.Get(3, 3).CellType = GeneralCellType119
        Me.XssAah1_Sheet1.Cells.Get(3, 4).CellType = GeneralCellType120
        Me.XssAah1_Sheet1.Cells.Get(4, 3).CellType = GeneralCellType121
        Me.XssAah1_Sheet1.Cells.Get(4, 4).CellType = GeneralCellType122
        Me.XssAah1_Sheet1.Cells.Get(5, 3).CellType = GeneralCellType123
        Me.XssAah1_Sheet1.Cells.Get(5, 4).CellType = GeneralCellType124
        Me.XssAah1_Sheet1.Cells.Get(6, 2).CanFocus = False
        Me.XssAah1_Sheet1.Cells.Get(6, 2).CellType = GeneralCellType125
        Me.XssAah1_Sheet1.Cells.Get(6, 2).RowSpan = 2
        Me.XssAah1_Sheet1.Cells.Get(7, 2).CellType = GeneralCellType126
        Me.XssAah1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAah1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAah1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.XssAah1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAah1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "履歴入力" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "項目表示"
        Me.XssAah1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "見出し"
        Me.XssAah1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "漢字" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入力"
        Me.XssAah1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "小数桁"
        Me.XssAah1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "コンマ"
        Me.XssAah1_Sheet1.ColumnHeader.Rows.Get(0).Height = 35.0!
        Me.XssAah1_Sheet1.Columns.Get(0).CellType = CheckBoxCellType6
        Me.XssAah1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAah1_Sheet1.Columns.Get(0).Label = "履歴入力" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "項目表示"
        Me.XssAah1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAah1_Sheet1.Columns.Get(0).Width = 70.0!
        Me.XssAah1_Sheet1.Columns.Get(1).Label = "見出し"
        Me.XssAah1_Sheet1.Columns.Get(1).Width = 180.0!
        Me.XssAah1_Sheet1.Columns.Get(2).CellType = CheckBoxCellType7
        Me.XssAah1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssAah1_Sheet1.Columns.Get(2).Label = "漢字" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入力"
        Me.XssAah1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssAah1_Sheet1.Columns.Get(2).Width = 40.0!
        ComboBoxCellType2.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType2.AllowEditorVerticalAlign = True
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType2.Items = New String() {"小数桁0", "小数桁1", "小数桁2", "小数桁3", "小数桁4"}
        Me.XssAah1_Sheet1.Columns.Get(3).CellType = ComboBoxCellType2
        Me.XssAah1_Sheet1.Columns.Get(3).Label = "小数桁"
        Me.XssAah1_Sheet1.Columns.Get(3).Width = 75.0!
        CheckBoxCellType8.Caption = "付加する"
        Me.XssAah1_Sheet1.Columns.Get(4).CellType = CheckBoxCellType8
        Me.XssAah1_Sheet1.Columns.Get(4).Label = "コンマ"
        Me.XssAah1_Sheet1.Columns.Get(4).Width = 75.0!
        Me.XssAah1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssAah1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssAah1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssAah1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssAah1_Sheet1.RowHeader.Cells.Get(0, 0).Value = "チェック"
        Me.XssAah1_Sheet1.RowHeader.Cells.Get(1, 0).Value = "日付" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.XssAah1_Sheet1.RowHeader.Cells.Get(2, 0).Value = "文字1"
        Me.XssAah1_Sheet1.RowHeader.Cells.Get(3, 0).Value = "文字2"
        Me.XssAah1_Sheet1.RowHeader.Cells.Get(4, 0).Value = "文字3"
        Me.XssAah1_Sheet1.RowHeader.Cells.Get(5, 0).Value = "文字4"
        Me.XssAah1_Sheet1.RowHeader.Cells.Get(6, 0).Value = "数値"
        Me.XssAah1_Sheet1.RowHeader.Cells.Get(7, 0).Value = "累計数値"
        Me.XssAah1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssAah1_Sheet1.RowHeader.Columns.Get(0).Width = 90.0!
        Me.XssAah1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.ExpandSpreadTwo)
        Me.TabPage4.Controls.Add(Me.ExpandPanel)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1067, 550)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "拡張入力"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'ExpandSpreadTwo
        '
        Me.ExpandSpreadTwo.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, 文" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "字"
        Me.ExpandSpreadTwo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ExpandSpreadTwo.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.ExpandSpreadTwo.Location = New System.Drawing.Point(3, 166)
        Me.ExpandSpreadTwo.Name = "ExpandSpreadTwo"
        Me.ExpandSpreadTwo.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssXpd2_Sheet1})
        Me.ExpandSpreadTwo.Size = New System.Drawing.Size(518, 181)
        Me.ExpandSpreadTwo.TabIndex = 21
        Me.ExpandSpreadTwo.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'XssXpd2_Sheet1
        '
        Me.XssXpd2_Sheet1.Reset()
        Me.XssXpd2_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be in R1C1 reference style
        Me.XssXpd2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssXpd2_Sheet1.ColumnCount = 1
        Me.XssXpd2_Sheet1.RowCount = 5
        Me.XssXpd2_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssXpd2_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssXpd2_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.XssXpd2_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssXpd2_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "行見出し"
        Me.XssXpd2_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.XssXpd2_Sheet1.Columns.Get(0).Label = "行見出し"
        Me.XssXpd2_Sheet1.Columns.Get(0).Width = 300.0!
        Me.XssXpd2_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssXpd2_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssXpd2_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssXpd2_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssXpd2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssXpd2_Sheet1.RowHeader.Columns.Get(0).Width = 40.0!
        Me.XssXpd2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ExpandPanel
        '
        Me.ExpandPanel.Controls.Add(Me.ExpandSpread)
        Me.ExpandPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExpandPanel.Location = New System.Drawing.Point(0, 0)
        Me.ExpandPanel.Name = "ExpandPanel"
        Me.ExpandPanel.Size = New System.Drawing.Size(1067, 160)
        Me.ExpandPanel.TabIndex = 20
        '
        'ExpandSpread
        '
        Me.ExpandSpread.AccessibleDescription = "XssXpd1, Sheet1, Row 0, Column 0, "
        Me.ExpandSpread.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ExpandSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.ExpandSpread.Location = New System.Drawing.Point(3, 3)
        Me.ExpandSpread.Name = "ExpandSpread"
        Me.ExpandSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssXpd1_Sheet1})
        Me.ExpandSpread.Size = New System.Drawing.Size(534, 142)
        Me.ExpandSpread.TabIndex = 18
        Me.ExpandSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'XssXpd1_Sheet1
        '
        Me.XssXpd1_Sheet1.Reset()
        Me.XssXpd1_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be in R1C1 reference style
        Me.XssXpd1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssXpd1_Sheet1.ColumnCount = 5
        Me.XssXpd1_Sheet1.RowCount = 5
        Me.XssXpd1_Sheet1.Cells.Get(0, 1).CanFocus = False
        Me.XssXpd1_Sheet1.Cells.Get(0, 1).ColumnSpan = 2
        Me.XssXpd1_Sheet1.Cells.Get(0, 2).CanFocus = False
        Me.XssXpd1_Sheet1.Cells.Get(0, 2).CellType = GeneralCellType127
        Me.XssXpd1_Sheet1.Cells.Get(0, 3).CanFocus = False
        Me.XssXpd1_Sheet1.Cells.Get(0, 3).CellType = GeneralCellType128
        Me.XssXpd1_Sheet1.Cells.Get(0, 3).ColumnSpan = 2
        Me.XssXpd1_Sheet1.Cells.Get(0, 3).RowSpan = 3
        Me.XssXpd1_Sheet1.Cells.Get(0, 4).CellType = GeneralCellType129
        Me.XssXpd1_Sheet1.Cells.Get(1, 3).CellType = GeneralCellType130
        Me.XssXpd1_Sheet1.Cells.Get(1, 4).CellType = GeneralCellType131
        Me.XssXpd1_Sheet1.Cells.Get(2, 2).CanFocus = False
        Me.XssXpd1_Sheet1.Cells.Get(2, 2).CellType = GeneralCellType132
        Me.XssXpd1_Sheet1.Cells.Get(2, 2).RowSpan = 3
        Me.XssXpd1_Sheet1.Cells.Get(2, 3).CellType = GeneralCellType133
        Me.XssXpd1_Sheet1.Cells.Get(2, 4).CellType = GeneralCellType134
        Me.XssXpd1_Sheet1.Cells.Get(3, 2).CanFocus = True
        Me.XssXpd1_Sheet1.Cells.Get(3, 2).CellType = GeneralCellType135
        Me.XssXpd1_Sheet1.Cells.Get(4, 2).CellType = GeneralCellType136
        Me.XssXpd1_Sheet1.Cells.Get(4, 3).CanFocus = False
        Me.XssXpd1_Sheet1.Cells.Get(4, 3).CellType = GeneralCellType137
        Me.XssXpd1_Sheet1.Cells.Get(4, 3).ColumnSpan = 2
        Me.XssXpd1_Sheet1.Cells.Get(4, 4).CellType = GeneralCellType138
        Me.XssXpd1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssXpd1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssXpd1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.XssXpd1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssXpd1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "拡張入力" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "項目表示"
        Me.XssXpd1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "列見出し"
        Me.XssXpd1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "漢字" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入力"
        Me.XssXpd1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "小数桁"
        Me.XssXpd1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "コンマ"
        Me.XssXpd1_Sheet1.ColumnHeader.Rows.Get(0).Height = 35.0!
        Me.XssXpd1_Sheet1.Columns.Get(0).CellType = CheckBoxCellType9
        Me.XssXpd1_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssXpd1_Sheet1.Columns.Get(0).Label = "拡張入力" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "項目表示"
        Me.XssXpd1_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssXpd1_Sheet1.Columns.Get(0).Width = 70.0!
        Me.XssXpd1_Sheet1.Columns.Get(1).Label = "列見出し"
        Me.XssXpd1_Sheet1.Columns.Get(1).Width = 180.0!
        Me.XssXpd1_Sheet1.Columns.Get(2).CellType = CheckBoxCellType10
        Me.XssXpd1_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.XssXpd1_Sheet1.Columns.Get(2).Label = "漢字" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入力"
        Me.XssXpd1_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.XssXpd1_Sheet1.Columns.Get(2).Width = 40.0!
        ComboBoxCellType3.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType3.AllowEditorVerticalAlign = True
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType3.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType3.Items = New String() {"小数桁0", "小数桁1", "小数桁2", "小数桁3", "小数桁4"}
        Me.XssXpd1_Sheet1.Columns.Get(3).CellType = ComboBoxCellType3
        Me.XssXpd1_Sheet1.Columns.Get(3).Label = "小数桁"
        Me.XssXpd1_Sheet1.Columns.Get(3).Width = 75.0!
        CheckBoxCellType11.Caption = "付加する"
        Me.XssXpd1_Sheet1.Columns.Get(4).CellType = CheckBoxCellType11
        Me.XssXpd1_Sheet1.Columns.Get(4).Label = "コンマ"
        Me.XssXpd1_Sheet1.Columns.Get(4).Width = 75.0!
        Me.XssXpd1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssXpd1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssXpd1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssXpd1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssXpd1_Sheet1.RowHeader.Cells.Get(0, 0).Value = "行見出し"
        Me.XssXpd1_Sheet1.RowHeader.Cells.Get(1, 0).Value = "文字"
        Me.XssXpd1_Sheet1.RowHeader.Cells.Get(2, 0).Value = "日付"
        Me.XssXpd1_Sheet1.RowHeader.Cells.Get(3, 0).Value = "数値"
        Me.XssXpd1_Sheet1.RowHeader.Cells.Get(4, 0).Value = "チェック"
        Me.XssXpd1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssXpd1_Sheet1.RowHeader.Columns.Get(0).Width = 90.0!
        Me.XssXpd1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.XssGen1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1067, 550)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "一般"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'XssGen1
        '
        Me.XssGen1.AccessibleDescription = "XssGen1, Sheet1, Row 0, Column 0, "
        Me.XssGen1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.XssGen1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.XssGen1.Location = New System.Drawing.Point(3, 3)
        Me.XssGen1.Name = "XssGen1"
        Me.XssGen1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssGen1_Sheet1})
        Me.XssGen1.Size = New System.Drawing.Size(477, 442)
        Me.XssGen1.TabIndex = 18
        Me.XssGen1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'XssGen1_Sheet1
        '
        Me.XssGen1_Sheet1.Reset()
        Me.XssGen1_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be in R1C1 reference style
        Me.XssGen1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssGen1_Sheet1.ColumnCount = 4
        Me.XssGen1_Sheet1.RowCount = 21
        ComboBoxCellType4.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType4.AllowEditorVerticalAlign = True
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType4.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType4.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36", "日付1", "日付2", "日付3", "日付4", "日付5", "日付6", "日付7", "日付8", "日付9", "日付10", "日付11", "日付12", "数値1", "数値2", "数値3", "数値4", "数値5", "数値6", "数値7", "数値8", "数値9", "数値10", "数値11", "数値12"}
        ComboBoxCellType4.MaxDrop = 32
        Me.XssGen1_Sheet1.Cells.Get(0, 0).CellType = ComboBoxCellType4
        Me.XssGen1_Sheet1.Cells.Get(0, 2).CellType = TextCellType33
        Me.XssGen1_Sheet1.Cells.Get(0, 2).Locked = True
        Me.XssGen1_Sheet1.Cells.Get(0, 2).RowSpan = 2
        Me.XssGen1_Sheet1.Cells.Get(0, 2).Value = "（文字／日付／数値項目）"
        Me.XssGen1_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType5.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType5.AllowEditorVerticalAlign = True
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType5.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType5.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36", "日付1", "日付2", "日付3", "日付4", "日付5", "日付6", "日付7", "日付8", "日付9", "日付10", "日付11", "日付12", "数値1", "数値2", "数値3", "数値4", "数値5", "数値6", "数値7", "数値8", "数値9", "数値10", "数値11", "数値12"}
        ComboBoxCellType5.MaxDrop = 32
        Me.XssGen1_Sheet1.Cells.Get(1, 0).CellType = ComboBoxCellType5
        ComboBoxCellType6.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType6.AllowEditorVerticalAlign = True
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType6.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType6.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType6.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(2, 0).CellType = ComboBoxCellType6
        Me.XssGen1_Sheet1.Cells.Get(2, 2).CellType = TextCellType34
        Me.XssGen1_Sheet1.Cells.Get(2, 2).Locked = True
        Me.XssGen1_Sheet1.Cells.Get(2, 2).RowSpan = 16
        Me.XssGen1_Sheet1.Cells.Get(2, 2).Value = "（文字項目）"
        Me.XssGen1_Sheet1.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType7.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType7.AllowEditorVerticalAlign = True
        ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType7.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType7.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType7.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(3, 0).CellType = ComboBoxCellType7
        ComboBoxCellType8.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType8.AllowEditorVerticalAlign = True
        ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType8.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType8.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType8.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(4, 0).CellType = ComboBoxCellType8
        ComboBoxCellType9.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType9.AllowEditorVerticalAlign = True
        ComboBoxCellType9.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType9.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType9.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType9.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(5, 0).CellType = ComboBoxCellType9
        ComboBoxCellType10.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType10.AllowEditorVerticalAlign = True
        ComboBoxCellType10.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType10.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType10.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType10.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(6, 0).CellType = ComboBoxCellType10
        ComboBoxCellType11.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType11.AllowEditorVerticalAlign = True
        ComboBoxCellType11.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType11.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType11.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType11.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(7, 0).CellType = ComboBoxCellType11
        ComboBoxCellType12.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType12.AllowEditorVerticalAlign = True
        ComboBoxCellType12.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType12.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType12.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType12.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(8, 0).CellType = ComboBoxCellType12
        ComboBoxCellType13.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType13.AllowEditorVerticalAlign = True
        ComboBoxCellType13.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType13.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType13.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType13.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(9, 0).CellType = ComboBoxCellType13
        ComboBoxCellType14.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType14.AllowEditorVerticalAlign = True
        ComboBoxCellType14.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType14.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType14.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType14.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(10, 0).CellType = ComboBoxCellType14
        ComboBoxCellType15.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType15.AllowEditorVerticalAlign = True
        ComboBoxCellType15.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType15.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType15.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType15.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(11, 0).CellType = ComboBoxCellType15
        ComboBoxCellType16.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType16.AllowEditorVerticalAlign = True
        ComboBoxCellType16.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType16.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType16.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType16.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(12, 0).CellType = ComboBoxCellType16
        ComboBoxCellType17.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType17.AllowEditorVerticalAlign = True
        ComboBoxCellType17.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType17.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType17.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType17.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(13, 0).CellType = ComboBoxCellType17
        ComboBoxCellType18.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType18.AllowEditorVerticalAlign = True
        ComboBoxCellType18.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType18.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType18.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType18.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(14, 0).CellType = ComboBoxCellType18
        ComboBoxCellType19.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType19.AllowEditorVerticalAlign = True
        ComboBoxCellType19.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType19.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType19.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType19.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(15, 0).CellType = ComboBoxCellType19
        ComboBoxCellType20.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType20.AllowEditorVerticalAlign = True
        ComboBoxCellType20.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType20.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType20.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType20.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(16, 0).CellType = ComboBoxCellType20
        ComboBoxCellType21.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType21.AllowEditorVerticalAlign = True
        ComboBoxCellType21.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType21.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType21.Items = New String() {"＜指定なし＞", "文字1", "文字2", "文字3", "文字4", "文字5", "文字6", "文字7", "文字8", "文字9", "文字10", "文字11", "文字12", "文字13", "文字14", "文字15", "文字16", "文字17", "文字18", "文字19", "文字20", "文字21", "文字22", "文字23", "文字24", "文字25", "文字26", "文字27", "文字28", "文字29", "文字30", "文字31", "文字32", "文字33", "文字34", "文字35", "文字36"}
        ComboBoxCellType21.MaxDrop = 37
        Me.XssGen1_Sheet1.Cells.Get(17, 0).CellType = ComboBoxCellType21
        ComboBoxCellType22.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType22.AllowEditorVerticalAlign = True
        ComboBoxCellType22.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType22.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType22.Items = New String() {"＜指定なし＞", "日付1", "日付2", "日付3", "日付4", "日付5", "日付6", "日付7", "日付8", "日付9", "日付10", "日付11", "日付12"}
        ComboBoxCellType22.MaxDrop = 13
        Me.XssGen1_Sheet1.Cells.Get(18, 0).CellType = ComboBoxCellType22
        Me.XssGen1_Sheet1.Cells.Get(18, 2).CellType = TextCellType35
        Me.XssGen1_Sheet1.Cells.Get(18, 2).Locked = True
        Me.XssGen1_Sheet1.Cells.Get(18, 2).RowSpan = 3
        Me.XssGen1_Sheet1.Cells.Get(18, 2).Value = "（日付項目）"
        Me.XssGen1_Sheet1.Cells.Get(18, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType23.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType23.AllowEditorVerticalAlign = True
        ComboBoxCellType23.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType23.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType23.Items = New String() {"＜指定なし＞", "日付1", "日付2", "日付3", "日付4", "日付5", "日付6", "日付7", "日付8", "日付9", "日付10", "日付11", "日付12"}
        ComboBoxCellType23.MaxDrop = 13
        Me.XssGen1_Sheet1.Cells.Get(19, 0).CellType = ComboBoxCellType23
        Me.XssGen1_Sheet1.Cells.Get(19, 2).CellType = TextCellType36
        Me.XssGen1_Sheet1.Cells.Get(19, 2).Locked = True
        Me.XssGen1_Sheet1.Cells.Get(19, 2).Value = ""
        Me.XssGen1_Sheet1.Cells.Get(19, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType24.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType24.AllowEditorVerticalAlign = True
        ComboBoxCellType24.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType24.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        ComboBoxCellType24.Items = New String() {"＜指定なし＞", "日付1", "日付2", "日付3", "日付4", "日付5", "日付6", "日付7", "日付8", "日付9", "日付10", "日付11", "日付12"}
        ComboBoxCellType24.MaxDrop = 13
        Me.XssGen1_Sheet1.Cells.Get(20, 0).CellType = ComboBoxCellType24
        Me.XssGen1_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssGen1_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssGen1_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.XssGen1_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssGen1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "項目"
        Me.XssGen1_Sheet1.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 2
        Me.XssGen1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = " "
        Me.XssGen1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = " "
        Me.XssGen1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "<sel>"
        Me.XssGen1_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        ComboBoxCellType25.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.None
        ComboBoxCellType25.AllowEditorVerticalAlign = True
        ComboBoxCellType25.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType25.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
        Me.XssGen1_Sheet1.Columns.Get(0).CellType = ComboBoxCellType25
        Me.XssGen1_Sheet1.Columns.Get(0).Label = "項目"
        Me.XssGen1_Sheet1.Columns.Get(0).Width = 100.0!
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "選択"
        Me.XssGen1_Sheet1.Columns.Get(1).CellType = ButtonCellType1
        Me.XssGen1_Sheet1.Columns.Get(1).Label = " "
        Me.XssGen1_Sheet1.Columns.Get(2).CanFocus = False
        Me.XssGen1_Sheet1.Columns.Get(2).Label = " "
        Me.XssGen1_Sheet1.Columns.Get(2).Width = 160.0!
        Me.XssGen1_Sheet1.Columns.Get(3).Label = "<sel>"
        Me.XssGen1_Sheet1.Columns.Get(3).Width = 20.0!
        Me.XssGen1_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.XssGen1_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.XssGen1_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.XssGen1_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(0, 0).Value = "重複禁止項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(1, 0).Value = "重複禁止予備項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(2, 0).Value = "バーコード項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(3, 0).Value = "バーコード予備項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(4, 0).Value = "郵便番号①項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(5, 0).Value = "住所①項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(6, 0).Value = "郵便番号②項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(7, 0).Value = "住所②項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(8, 0).Value = "住所項目1"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(9, 0).Value = "住所項目2"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(10, 0).Value = "住所項目3"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(11, 0).Value = "名前1項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(12, 0).Value = "名前2項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(13, 0).Value = "名前3項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(14, 0).Value = "CTI電話番号項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(15, 0).Value = "メール項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(16, 0).Value = "メール予備項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(17, 0).Value = "URL項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(18, 0).Value = "事前お知らせ項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(19, 0).Value = "年齢項目"
        Me.XssGen1_Sheet1.RowHeader.Cells.Get(20, 0).Value = "年数項目"
        Me.XssGen1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.XssGen1_Sheet1.RowHeader.Columns.Get(0).Width = 120.0!
        Me.XssGen1_Sheet1.Rows.Get(1).Height = 10.0!
        Me.XssGen1_Sheet1.Rows.Get(1).Label = "重複禁止予備項目"
        Me.XssGen1_Sheet1.Rows.Get(3).Height = 10.0!
        Me.XssGen1_Sheet1.Rows.Get(3).Label = "バーコード予備項目"
        Me.XssGen1_Sheet1.Rows.Get(14).Height = 10.0!
        Me.XssGen1_Sheet1.Rows.Get(14).Label = "CTI電話番号項目"
        Me.XssGen1_Sheet1.Rows.Get(16).Height = 10.0!
        Me.XssGen1_Sheet1.Rows.Get(16).Label = "メール予備項目"
        Me.XssGen1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ItemSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1129, 686)
        Me.Controls.Add(Me.TabHed1)
        Me.Controls.Add(Me.PnlTop1)
        Me.Controls.Add(Me.StaStr1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "ItemSettingsForm"
        Me.ShowInTaskbar = False
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.PnlTop1.ResumeLayout(False)
        Me.PnlTop1.PerformLayout()
        Me.TabHed1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.ClassSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssCla1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClassPanel.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.FirstSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssAax1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.AahSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssAah1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.ExpandSpreadTwo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssXpd2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExpandPanel.ResumeLayout(False)
        CType(Me.ExpandSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssXpd1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.XssGen1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssGen1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
