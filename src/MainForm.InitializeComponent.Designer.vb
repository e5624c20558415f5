Partial Class MainForm : Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナーで生成されたコード "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MainRibbon = New C1.Win.C1Ribbon.C1Ribbon
        Me.RibbonApplicationMenu2 = New C1.Win.C1Ribbon.RibbonApplicationMenu
        Me.RibbonBottomToolBar2 = New C1.Win.C1Ribbon.RibbonBottomToolBar
        Me.RibbonConfigToolBar2 = New C1.Win.C1Ribbon.RibbonConfigToolBar
        Me.RibbonQat1 = New C1.Win.C1Ribbon.RibbonQat
        Me.ImcDRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.SaveButton = New C1.Win.C1Ribbon.RibbonButton
        Me.PrintButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ExportPdfButton = New C1.Win.C1Ribbon.RibbonButton
        Me.PrintPreviewButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RbnTabA = New C1.Win.C1Ribbon.RibbonTab
        Me.SelectionGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.SelectAllButton = New C1.Win.C1Ribbon.RibbonButton
        Me.InputGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.AabARibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.AahARibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RbnTabB = New C1.Win.C1Ribbon.RibbonTab
        Me.FileGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.RibbonSeparator2 = New C1.Win.C1Ribbon.RibbonSeparator
        Me.GroupingGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.GroupButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RxgRecB = New C1.Win.C1Ribbon.RibbonGroup
        Me.NewButton = New C1.Win.C1Ribbon.RibbonButton
        Me.FileCopyButton = New C1.Win.C1Ribbon.RibbonButton
        Me.FileMoveButton = New C1.Win.C1Ribbon.RibbonButton
        Me.FileDeleteButton = New C1.Win.C1Ribbon.RibbonButton
        Me.FilterComboBox = New C1.Win.C1Ribbon.RibbonComboBox
        Me.BottomRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ExportCopyButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ExportMoveButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ExportDeleteButton = New C1.Win.C1Ribbon.RibbonButton
        Me.IoGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.DisBRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.DescribeButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonSeparator1 = New C1.Win.C1Ribbon.RibbonSeparator
        Me.DihBRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.DehBRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.EditGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.CutButton = New C1.Win.C1Ribbon.RibbonButton
        Me.CopyButton = New C1.Win.C1Ribbon.RibbonButton
        Me.PasteButton = New C1.Win.C1Ribbon.RibbonButton
        Me.FindGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.FindButton = New C1.Win.C1Ribbon.RibbonButton
        Me.FindNextButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RbnTabF = New C1.Win.C1Ribbon.RibbonTab
        Me.SearchGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.SearchButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ScfFRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ScgFRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.AasFRibbonGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.ChgFRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.IpfFRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.IpgFRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.BcdFRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ZipGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.ZipButton = New C1.Win.C1Ribbon.RibbonButton
        Me.UnzipButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonSeparator3 = New C1.Win.C1Ribbon.RibbonSeparator
        Me.Zz2FRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.Za2FRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.NetworkGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.MailButton = New C1.Win.C1Ribbon.RibbonButton
        Me.MailListButton = New C1.Win.C1Ribbon.RibbonButton
        Me.BrowseButton = New C1.Win.C1Ribbon.RibbonButton
        Me.MlyFRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RbnTabM = New C1.Win.C1Ribbon.RibbonTab
        Me.MassMailGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.MassMailSendButton = New C1.Win.C1Ribbon.RibbonButton
        Me.MassMailSearchButton = New C1.Win.C1Ribbon.RibbonButton
        Me.MassMailSelectButton = New C1.Win.C1Ribbon.RibbonButton
        Me.AabMRibbonGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.OboMRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ExtMRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.MnbMRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonSeparator5 = New C1.Win.C1Ribbon.RibbonSeparator
        Me.ImgMRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.PdfMRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.FolderGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.FolderAddButton = New C1.Win.C1Ribbon.RibbonButton
        Me.FolderDeleteButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RbnTabD = New C1.Win.C1Ribbon.RibbonTab
        Me.SortGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.SortButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ToolsGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.GroupDataButton = New C1.Win.C1Ribbon.RibbonButton
        Me.SkdDRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.AabDRibbonGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.ImsDRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ImdDRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonSeparator4 = New C1.Win.C1Ribbon.RibbonSeparator
        Me.RxbMapD = New C1.Win.C1Ribbon.RibbonButton
        Me.BcdDRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.DatabaseGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.RefreshButton = New C1.Win.C1Ribbon.RibbonButton
        Me.DatabaseButton = New C1.Win.C1Ribbon.RibbonButton
        Me.MoveGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.ViewMode3DButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ViewMode2DButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ViewMode1DButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ViewMode4DButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ViewMode5DButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ViewMode6DButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ViewMode7DButton = New C1.Win.C1Ribbon.RibbonButton
        Me.ViewMode8DButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RbnTabR = New C1.Win.C1Ribbon.RibbonTab
        Me.EdtRRibbonGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.InoR1RibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.CutRRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.CpyRRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.UppRRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.DwnRRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.PstRRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.DelRRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.MveRRibbonGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.RlsRRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RbnTabS = New C1.Win.C1Ribbon.RibbonTab
        Me.RxgGenS = New C1.Win.C1Ribbon.RibbonGroup
        Me.SetupInitializeButton = New C1.Win.C1Ribbon.RibbonButton
        Me.SetupPreferencesButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonSeparator6 = New C1.Win.C1Ribbon.RibbonSeparator
        Me.SetupHeaderButton = New C1.Win.C1Ribbon.RibbonButton
        Me.MvhSRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.MvmSRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonSeparator7 = New C1.Win.C1Ribbon.RibbonSeparator
        Me.TlnSRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RxgSecS = New C1.Win.C1Ribbon.RibbonGroup
        Me.SetupCloseButton = New C1.Win.C1Ribbon.RibbonButton
        Me.SetupUtilityGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.SetupLocalizeButton = New C1.Win.C1Ribbon.RibbonButton
        Me.FirstRibbonButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RbnTabH = New C1.Win.C1Ribbon.RibbonTab
        Me.RxgGenH = New C1.Win.C1Ribbon.RibbonGroup
        Me.HelpButton = New C1.Win.C1Ribbon.RibbonButton
        Me.HelpShortcutButton = New C1.Win.C1Ribbon.RibbonButton
        Me.HelpSiteGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.HelpWebsiteButton = New C1.Win.C1Ribbon.RibbonButton
        Me.HelpUpdateButton = New C1.Win.C1Ribbon.RibbonButton
        Me.HelpQueryButton = New C1.Win.C1Ribbon.RibbonButton
        Me.HelpInfoGroup = New C1.Win.C1Ribbon.RibbonGroup
        Me.HelpVersionButton = New C1.Win.C1Ribbon.RibbonButton
        Me.HelpProductButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonTopToolBar2 = New C1.Win.C1Ribbon.RibbonTopToolBar
        Me.PnlMid1 = New System.Windows.Forms.Panel
        Me.SkyPicture = New System.Windows.Forms.PictureBox
        Me.EvergreenPicture = New System.Windows.Forms.PictureBox
        Me.NavigationPanel = New System.Windows.Forms.Panel
        Me.BtnNav8 = New System.Windows.Forms.Button
        Me.BtnNav7 = New System.Windows.Forms.Button
        Me.BtnNav6 = New System.Windows.Forms.Button
        Me.BtnNav5 = New System.Windows.Forms.Button
        Me.BtnNav4 = New System.Windows.Forms.Button
        Me.LblNav1 = New System.Windows.Forms.Label
        Me.BtnNav3 = New System.Windows.Forms.Button
        Me.BtnNav2 = New System.Windows.Forms.Button
        Me.BtnNav1 = New System.Windows.Forms.Button
        Me.GroupLabel = New System.Windows.Forms.Label
        Me.GroupPicture = New System.Windows.Forms.PictureBox
        Me.StaStr1 = New System.Windows.Forms.StatusStrip
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.LeftPanel = New System.Windows.Forms.Panel
        Me.OfflinePicture = New System.Windows.Forms.PictureBox
        Me.FreePicture = New System.Windows.Forms.PictureBox
        Me.AuxButtonOne = New System.Windows.Forms.Button
        Me.AuxLabelOne = New System.Windows.Forms.Label
        Me.AuxButtonTwo = New System.Windows.Forms.Button
        Me.AuxLabelTwo = New System.Windows.Forms.Label
        Me.BtnAas1 = New System.Windows.Forms.Button
        Me.AuxLabelThree = New System.Windows.Forms.Label
        Me.HiddenPanel = New System.Windows.Forms.Panel
        Me.PrintSpread = New FarPoint.Win.Spread.FpSpread
        Me.XssPrf1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.BarCodeControl = New C1.Win.BarCode.C1BarCode
        Me.RibbonStatusLabel = New System.Windows.Forms.Label
        Me.RibbonTimer = New System.Windows.Forms.Timer(Me.components)
        Me.StatusIdLabel = New System.Windows.Forms.Label
        CType(Me.MainRibbon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlMid1.SuspendLayout()
        CType(Me.SkyPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EvergreenPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationPanel.SuspendLayout()
        CType(Me.GroupPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StaStr1.SuspendLayout()
        Me.LeftPanel.SuspendLayout()
        CType(Me.OfflinePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FreePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HiddenPanel.SuspendLayout()
        CType(Me.PrintSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XssPrf1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainRibbon
        '
        Me.MainRibbon.AllowContextMenu = False
        Me.MainRibbon.ApplicationMenuHolder = Me.RibbonApplicationMenu2
        Me.MainRibbon.AutoSizeElement = C1.Framework.AutoSizeElement.Width
        Me.MainRibbon.BottomToolBarHolder = Me.RibbonBottomToolBar2
        Me.MainRibbon.ConfigToolBarHolder = Me.RibbonConfigToolBar2
        Me.MainRibbon.Location = New System.Drawing.Point(0, 0)
        Me.MainRibbon.Name = "MainRibbon"
        Me.MainRibbon.QatHolder = Me.RibbonQat1
        Me.MainRibbon.Size = New System.Drawing.Size(1060, 155)
        Me.MainRibbon.Tabs.Add(Me.RbnTabA)
        Me.MainRibbon.Tabs.Add(Me.RbnTabB)
        Me.MainRibbon.Tabs.Add(Me.RbnTabF)
        Me.MainRibbon.Tabs.Add(Me.RbnTabM)
        Me.MainRibbon.Tabs.Add(Me.RbnTabD)
        Me.MainRibbon.Tabs.Add(Me.RbnTabR)
        Me.MainRibbon.Tabs.Add(Me.RbnTabS)
        Me.MainRibbon.Tabs.Add(Me.RbnTabH)
        Me.MainRibbon.TopToolBarHolder = Me.RibbonTopToolBar2
        Me.MainRibbon.VisualStyle = C1.Win.C1Ribbon.VisualStyle.Office2007Blue
        '
        'RibbonApplicationMenu2
        '
        Me.RibbonApplicationMenu2.Name = "RibbonApplicationMenu2"
        Me.RibbonApplicationMenu2.Visible = False
        '
        'RibbonBottomToolBar2
        '
        Me.RibbonBottomToolBar2.Name = "RibbonBottomToolBar2"
        '
        'RibbonConfigToolBar2
        '
        Me.RibbonConfigToolBar2.Name = "RibbonConfigToolBar2"
        '
        'RibbonQat1
        '
        Me.RibbonQat1.HotItemLinks.Add(Me.ImcDRibbonButton)
        Me.RibbonQat1.ItemLinks.Add(Me.SaveButton)
        Me.RibbonQat1.ItemLinks.Add(Me.PrintButton)
        Me.RibbonQat1.ItemLinks.Add(Me.ExportPdfButton)
        Me.RibbonQat1.ItemLinks.Add(Me.PrintPreviewButton)
        Me.RibbonQat1.Name = "RibbonQat1"
        '
        'ImcDRibbonButton
        '
        Me.ImcDRibbonButton.Name = "ImcDRibbonButton"
        Me.ImcDRibbonButton.SmallImage = CType(resources.GetObject("RxbImcD.SmallImage"), System.Drawing.Image)
        Me.ImcDRibbonButton.Text = "画像消去"
        '
        'SaveButton
        '
        Me.SaveButton.LargeImage = CType(resources.GetObject("RxbSveB.LargeImage"), System.Drawing.Image)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.SmallImage = CType(resources.GetObject("RxbSveB.SmallImage"), System.Drawing.Image)
        Me.SaveButton.SupportedGroupSizing = C1.Win.C1Ribbon.SupportedGroupSizing.SmallImageOnly
        Me.SaveButton.Text = "保存"
        Me.SaveButton.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'PrintButton
        '
        Me.PrintButton.LargeImage = CType(resources.GetObject("RxbPrnB.LargeImage"), System.Drawing.Image)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.SmallImage = CType(resources.GetObject("RxbPrnB.SmallImage"), System.Drawing.Image)
        Me.PrintButton.SupportedGroupSizing = C1.Win.C1Ribbon.SupportedGroupSizing.SmallImageOnly
        Me.PrintButton.Text = "印刷"
        Me.PrintButton.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'ExportPdfButton
        '
        Me.ExportPdfButton.Name = "ExportPdfButton"
        Me.ExportPdfButton.SmallImage = CType(resources.GetObject("RxbPdfB.SmallImage"), System.Drawing.Image)
        Me.ExportPdfButton.Text = "PDF出力"
        Me.ExportPdfButton.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'PrintPreviewButton
        '
        Me.PrintPreviewButton.LargeImage = CType(resources.GetObject("RxbPrvB.LargeImage"), System.Drawing.Image)
        Me.PrintPreviewButton.Name = "PrintPreviewButton"
        Me.PrintPreviewButton.SmallImage = CType(resources.GetObject("RxbPrvB.SmallImage"), System.Drawing.Image)
        Me.PrintPreviewButton.SupportedGroupSizing = C1.Win.C1Ribbon.SupportedGroupSizing.SmallImageOnly
        Me.PrintPreviewButton.Text = "プレビュー"
        Me.PrintPreviewButton.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RbnTabA
        '
        Me.RbnTabA.Groups.Add(Me.SelectionGroup)
        Me.RbnTabA.Groups.Add(Me.InputGroup)
        Me.RbnTabA.Name = "RbnTabA"
        Me.RbnTabA.Text = "画面"
        '
        'SelectionGroup
        '
        Me.SelectionGroup.Items.Add(Me.SelectAllButton)
        Me.SelectionGroup.Name = "SelectionGroup"
        Me.SelectionGroup.Text = "選択"
        '
        'SelectAllButton
        '
        Me.SelectAllButton.LargeImage = CType(resources.GetObject("RxbAasA.LargeImage"), System.Drawing.Image)
        Me.SelectAllButton.Name = "SelectAllButton"
        Me.SelectAllButton.SmallImage = CType(resources.GetObject("RxbAasA.SmallImage"), System.Drawing.Image)
        Me.SelectAllButton.Text = "一覧選択"
        Me.SelectAllButton.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageBeforeText
        '
        'InputGroup
        '
        Me.InputGroup.Items.Add(Me.AabARibbonButton)
        Me.InputGroup.Items.Add(Me.AahARibbonButton)
        Me.InputGroup.Name = "InputGroup"
        Me.InputGroup.Text = "入力"
        '
        'AabARibbonButton
        '
        Me.AabARibbonButton.LargeImage = CType(resources.GetObject("RxbAabA.LargeImage"), System.Drawing.Image)
        Me.AabARibbonButton.Name = "AabARibbonButton"
        Me.AabARibbonButton.SmallImage = CType(resources.GetObject("RxbAabA.SmallImage"), System.Drawing.Image)
        Me.AabARibbonButton.Text = "基本入力"
        Me.AabARibbonButton.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageBeforeText
        '
        'AahARibbonButton
        '
        Me.AahARibbonButton.LargeImage = CType(resources.GetObject("RxbAahA.LargeImage"), System.Drawing.Image)
        Me.AahARibbonButton.Name = "AahARibbonButton"
        Me.AahARibbonButton.SmallImage = CType(resources.GetObject("RxbAahA.SmallImage"), System.Drawing.Image)
        Me.AahARibbonButton.Text = "履歴入力"
        Me.AahARibbonButton.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageBeforeText
        '
        'RbnTabB
        '
        Me.RbnTabB.Groups.Add(Me.FileGroup)
        Me.RbnTabB.Groups.Add(Me.GroupingGroup)
        Me.RbnTabB.Groups.Add(Me.RxgRecB)
        Me.RbnTabB.Groups.Add(Me.IoGroup)
        Me.RbnTabB.Groups.Add(Me.EditGroup)
        Me.RbnTabB.Groups.Add(Me.FindGroup)
        Me.RbnTabB.Name = "RbnTabB"
        Me.RbnTabB.Text = "ホーム"
        '
        'FileGroup
        '
        Me.FileGroup.Items.Add(Me.SaveButton)
        Me.FileGroup.Items.Add(Me.ExportPdfButton)
        Me.FileGroup.Items.Add(Me.RibbonSeparator2)
        Me.FileGroup.Items.Add(Me.PrintButton)
        Me.FileGroup.Items.Add(Me.PrintPreviewButton)
        Me.FileGroup.Name = "FileGroup"
        Me.FileGroup.Text = "ファイル"
        '
        'RibbonSeparator2
        '
        Me.RibbonSeparator2.Name = "RibbonSeparator2"
        '
        'GroupingGroup
        '
        Me.GroupingGroup.Items.Add(Me.GroupButton)
        Me.GroupingGroup.Name = "GroupingGroup"
        Me.GroupingGroup.Text = "グループ"
        '
        'GroupButton
        '
        Me.GroupButton.LargeImage = CType(resources.GetObject("RxbGrpB.LargeImage"), System.Drawing.Image)
        Me.GroupButton.Name = "GroupButton"
        Me.GroupButton.SmallImage = CType(resources.GetObject("RxbGrpB.SmallImage"), System.Drawing.Image)
        Me.GroupButton.SupportedGroupSizing = C1.Win.C1Ribbon.SupportedGroupSizing.SmallImageOnly
        Me.GroupButton.Text = "変更"
        Me.GroupButton.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageBeforeText
        '
        'RxgRecB
        '
        Me.RxgRecB.Items.Add(Me.NewButton)
        Me.RxgRecB.Items.Add(Me.FileCopyButton)
        Me.RxgRecB.Items.Add(Me.FileMoveButton)
        Me.RxgRecB.Items.Add(Me.FileDeleteButton)
        Me.RxgRecB.Items.Add(Me.FilterComboBox)
        Me.RxgRecB.Name = "RxgRecB"
        Me.RxgRecB.Text = "顧客ファイル"
        '
        'NewButton
        '
        Me.NewButton.LargeImage = CType(resources.GetObject("RxbNewB.LargeImage"), System.Drawing.Image)
        Me.NewButton.Name = "NewButton"
        Me.NewButton.SmallImage = CType(resources.GetObject("RxbNewB.SmallImage"), System.Drawing.Image)
        Me.NewButton.Text = "新規作成"
        Me.NewButton.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageBeforeText
        '
        'FileCopyButton
        '
        Me.FileCopyButton.Name = "FileCopyButton"
        Me.FileCopyButton.SmallImage = CType(resources.GetObject("RxbFcpB.SmallImage"), System.Drawing.Image)
        Me.FileCopyButton.Text = "ファイルコピー"
        '
        'FileMoveButton
        '
        Me.FileMoveButton.Name = "FileMoveButton"
        Me.FileMoveButton.SmallImage = CType(resources.GetObject("RxbFmvB.SmallImage"), System.Drawing.Image)
        Me.FileMoveButton.Text = "ファイル移動"
        '
        'FileDeleteButton
        '
        Me.FileDeleteButton.Name = "FileDeleteButton"
        Me.FileDeleteButton.SmallImage = CType(resources.GetObject("RxbFdlB.SmallImage"), System.Drawing.Image)
        Me.FileDeleteButton.Text = "ファイル削除"
        '
        'FilterComboBox
        '
        Me.FilterComboBox.DropDownStyle = C1.Win.C1Ribbon.RibbonComboBoxStyle.DropDownList
        Me.FilterComboBox.Items.Add(Me.BottomRibbonButton)
        Me.FilterComboBox.Items.Add(Me.ExportCopyButton)
        Me.FilterComboBox.Items.Add(Me.ExportMoveButton)
        Me.FilterComboBox.Items.Add(Me.ExportDeleteButton)
        Me.FilterComboBox.Label = "複数"
        Me.FilterComboBox.Name = "FilterComboBox"
        Me.FilterComboBox.TextAreaWidth = 100
        '
        'BottomRibbonButton
        '
        Me.BottomRibbonButton.Name = "BottomRibbonButton"
        Me.BottomRibbonButton.Text = "－"
        '
        'ExportCopyButton
        '
        Me.ExportCopyButton.Name = "ExportCopyButton"
        Me.ExportCopyButton.SmallImage = CType(resources.GetObject("RxbXcpB.SmallImage"), System.Drawing.Image)
        Me.ExportCopyButton.Text = "複数ファイルコピー"
        '
        'ExportMoveButton
        '
        Me.ExportMoveButton.Name = "ExportMoveButton"
        Me.ExportMoveButton.SmallImage = CType(resources.GetObject("RxbXmvB.SmallImage"), System.Drawing.Image)
        Me.ExportMoveButton.Text = "複数ファイル移動"
        '
        'ExportDeleteButton
        '
        Me.ExportDeleteButton.Name = "ExportDeleteButton"
        Me.ExportDeleteButton.SmallImage = CType(resources.GetObject("RxbXdlB.SmallImage"), System.Drawing.Image)
        Me.ExportDeleteButton.Text = "複数ファイル削除"
        '
        'IoGroup
        '
        Me.IoGroup.Items.Add(Me.DisBRibbonButton)
        Me.IoGroup.Items.Add(Me.DescribeButton)
        Me.IoGroup.Items.Add(Me.RibbonSeparator1)
        Me.IoGroup.Items.Add(Me.DihBRibbonButton)
        Me.IoGroup.Items.Add(Me.DehBRibbonButton)
        Me.IoGroup.Name = "IoGroup"
        Me.IoGroup.Text = "入出力"
        '
        'DisBRibbonButton
        '
        Me.DisBRibbonButton.Name = "DisBRibbonButton"
        Me.DisBRibbonButton.SmallImage = CType(resources.GetObject("RxbDisB.SmallImage"), System.Drawing.Image)
        Me.DisBRibbonButton.Text = "一覧選択インポート"
        '
        'DescribeButton
        '
        Me.DescribeButton.Name = "DescribeButton"
        Me.DescribeButton.SmallImage = CType(resources.GetObject("RxbDesB.SmallImage"), System.Drawing.Image)
        Me.DescribeButton.Text = "一覧選択エクスポート"
        '
        'RibbonSeparator1
        '
        Me.RibbonSeparator1.Name = "RibbonSeparator1"
        '
        'DihBRibbonButton
        '
        Me.DihBRibbonButton.Name = "DihBRibbonButton"
        Me.DihBRibbonButton.SmallImage = CType(resources.GetObject("RxbDihB.SmallImage"), System.Drawing.Image)
        Me.DihBRibbonButton.Text = "履歴入力インポート"
        '
        'DehBRibbonButton
        '
        Me.DehBRibbonButton.Name = "DehBRibbonButton"
        Me.DehBRibbonButton.SmallImage = CType(resources.GetObject("RxbDehB.SmallImage"), System.Drawing.Image)
        Me.DehBRibbonButton.Text = "履歴入力エクスポート"
        '
        'EditGroup
        '
        Me.EditGroup.Items.Add(Me.CutButton)
        Me.EditGroup.Items.Add(Me.CopyButton)
        Me.EditGroup.Items.Add(Me.PasteButton)
        Me.EditGroup.Name = "EditGroup"
        Me.EditGroup.Text = "<編集>"
        '
        'CutButton
        '
        Me.CutButton.Name = "CutButton"
        Me.CutButton.SmallImage = CType(resources.GetObject("RxbCutB.SmallImage"), System.Drawing.Image)
        Me.CutButton.Text = "切り取り"
        '
        'CopyButton
        '
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.SmallImage = CType(resources.GetObject("RxbCpyB.SmallImage"), System.Drawing.Image)
        Me.CopyButton.Text = "コピー"
        '
        'PasteButton
        '
        Me.PasteButton.Name = "PasteButton"
        Me.PasteButton.SmallImage = CType(resources.GetObject("RxbPstB.SmallImage"), System.Drawing.Image)
        Me.PasteButton.Text = "貼り付け"
        '
        'FindGroup
        '
        Me.FindGroup.Items.Add(Me.FindButton)
        Me.FindGroup.Items.Add(Me.FindNextButton)
        Me.FindGroup.Name = "FindGroup"
        Me.FindGroup.Text = "検索"
        '
        'FindButton
        '
        Me.FindButton.Name = "FindButton"
        Me.FindButton.SmallImage = CType(resources.GetObject("RxbFndB.SmallImage"), System.Drawing.Image)
        Me.FindButton.Text = "検索"
        '
        'FindNextButton
        '
        Me.FindNextButton.Name = "FindNextButton"
        Me.FindNextButton.SmallImage = CType(resources.GetObject("RxbFneB.SmallImage"), System.Drawing.Image)
        Me.FindNextButton.Text = "次を検索"
        '
        'RbnTabF
        '
        Me.RbnTabF.Groups.Add(Me.SearchGroup)
        Me.RbnTabF.Groups.Add(Me.AasFRibbonGroup)
        Me.RbnTabF.Groups.Add(Me.ZipGroup)
        Me.RbnTabF.Groups.Add(Me.NetworkGroup)
        Me.RbnTabF.Name = "RbnTabF"
        Me.RbnTabF.Text = "機能"
        '
        'SearchGroup
        '
        Me.SearchGroup.Items.Add(Me.SearchButton)
        Me.SearchGroup.Items.Add(Me.ScfFRibbonButton)
        Me.SearchGroup.Items.Add(Me.ScgFRibbonButton)
        Me.SearchGroup.Name = "SearchGroup"
        Me.SearchGroup.Text = "条件検索"
        '
        'SearchButton
        '
        Me.SearchButton.LargeImage = CType(resources.GetObject("RxbSchF.LargeImage"), System.Drawing.Image)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.SmallImage = CType(resources.GetObject("RxbSchF.SmallImage"), System.Drawing.Image)
        Me.SearchButton.Text = "条件検索"
        Me.SearchButton.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageBeforeText
        '
        'ScfFRibbonButton
        '
        Me.ScfFRibbonButton.Name = "ScfFRibbonButton"
        Me.ScfFRibbonButton.SmallImage = CType(resources.GetObject("RxbScfF.SmallImage"), System.Drawing.Image)
        Me.ScfFRibbonButton.Text = "条件抽出"
        '
        'ScgFRibbonButton
        '
        Me.ScgFRibbonButton.Name = "ScgFRibbonButton"
        Me.ScgFRibbonButton.SmallImage = CType(resources.GetObject("RxbScgF.SmallImage"), System.Drawing.Image)
        Me.ScgFRibbonButton.Text = "条件抽出一覧変更"
        '
        'AasFRibbonGroup
        '
        Me.AasFRibbonGroup.Items.Add(Me.ChgFRibbonButton)
        Me.AasFRibbonGroup.Items.Add(Me.IpfFRibbonButton)
        Me.AasFRibbonGroup.Items.Add(Me.IpgFRibbonButton)
        Me.AasFRibbonGroup.Items.Add(Me.BcdFRibbonButton)
        Me.AasFRibbonGroup.Name = "AasFRibbonGroup"
        Me.AasFRibbonGroup.Text = "一覧選択"
        '
        'ChgFRibbonButton
        '
        Me.ChgFRibbonButton.Name = "ChgFRibbonButton"
        Me.ChgFRibbonButton.SmallImage = CType(resources.GetObject("RxbChgF.SmallImage"), System.Drawing.Image)
        Me.ChgFRibbonButton.Text = "一覧変更"
        '
        'IpfFRibbonButton
        '
        Me.IpfFRibbonButton.Name = "IpfFRibbonButton"
        Me.IpfFRibbonButton.SmallImage = CType(resources.GetObject("RxbIpfF.SmallImage"), System.Drawing.Image)
        Me.IpfFRibbonButton.Text = "一発検索"
        '
        'IpgFRibbonButton
        '
        Me.IpgFRibbonButton.Name = "IpgFRibbonButton"
        Me.IpgFRibbonButton.SmallImage = CType(resources.GetObject("RxbIpgF.SmallImage"), System.Drawing.Image)
        Me.IpgFRibbonButton.Text = "次を一発検索"
        '
        'BcdFRibbonButton
        '
        Me.BcdFRibbonButton.Name = "BcdFRibbonButton"
        Me.BcdFRibbonButton.SmallImage = CType(resources.GetObject("RxbBcdF.SmallImage"), System.Drawing.Image)
        Me.BcdFRibbonButton.Text = "バーコード照合"
        '
        'ZipGroup
        '
        Me.ZipGroup.Items.Add(Me.ZipButton)
        Me.ZipGroup.Items.Add(Me.UnzipButton)
        Me.ZipGroup.Items.Add(Me.RibbonSeparator3)
        Me.ZipGroup.Items.Add(Me.Zz2FRibbonButton)
        Me.ZipGroup.Items.Add(Me.Za2FRibbonButton)
        Me.ZipGroup.Name = "ZipGroup"
        Me.ZipGroup.Text = "郵便番号住所変換"
        '
        'ZipButton
        '
        Me.ZipButton.Name = "ZipButton"
        Me.ZipButton.SmallImage = CType(resources.GetObject("RxbZz1F.SmallImage"), System.Drawing.Image)
        Me.ZipButton.Text = "①郵便番号→住所変換"
        '
        'UnzipButton
        '
        Me.UnzipButton.Name = "UnzipButton"
        Me.UnzipButton.SmallImage = CType(resources.GetObject("RxbZa1F.SmallImage"), System.Drawing.Image)
        Me.UnzipButton.Text = "①住所→郵便番号変換"
        '
        'RibbonSeparator3
        '
        Me.RibbonSeparator3.Name = "RibbonSeparator3"
        '
        'Zz2FRibbonButton
        '
        Me.Zz2FRibbonButton.Name = "Zz2FRibbonButton"
        Me.Zz2FRibbonButton.SmallImage = CType(resources.GetObject("RxbZz2F.SmallImage"), System.Drawing.Image)
        Me.Zz2FRibbonButton.Text = "②郵便番号→住所変換"
        '
        'Za2FRibbonButton
        '
        Me.Za2FRibbonButton.Name = "Za2FRibbonButton"
        Me.Za2FRibbonButton.SmallImage = CType(resources.GetObject("RxbZa2F.SmallImage"), System.Drawing.Image)
        Me.Za2FRibbonButton.Text = "②住所→郵便番号変換"
        '
        'NetworkGroup
        '
        Me.NetworkGroup.Items.Add(Me.MailButton)
        Me.NetworkGroup.Items.Add(Me.MailListButton)
        Me.NetworkGroup.Items.Add(Me.BrowseButton)
        Me.NetworkGroup.Items.Add(Me.MlyFRibbonButton)
        Me.NetworkGroup.Name = "NetworkGroup"
        Me.NetworkGroup.Text = "ネット"
        '
        'MailButton
        '
        Me.MailButton.Name = "MailButton"
        Me.MailButton.SmallImage = CType(resources.GetObject("RxbMalF.SmallImage"), System.Drawing.Image)
        Me.MailButton.Text = "メーラー起動"
        '
        'MailListButton
        '
        Me.MailListButton.Name = "MailListButton"
        Me.MailListButton.SmallImage = CType(resources.GetObject("RxbMlxF.SmallImage"), System.Drawing.Image)
        Me.MailListButton.Text = "独自メーラー"
        '
        'BrowseButton
        '
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.SmallImage = CType(resources.GetObject("RxbBrwF.SmallImage"), System.Drawing.Image)
        Me.BrowseButton.Text = "ブラウザー起動"
        '
        'MlyFRibbonButton
        '
        Me.MlyFRibbonButton.Name = "MlyFRibbonButton"
        Me.MlyFRibbonButton.SmallImage = CType(resources.GetObject("RxbMlyF.SmallImage"), System.Drawing.Image)
        Me.MlyFRibbonButton.Text = "一発メール"
        '
        'RbnTabM
        '
        Me.RbnTabM.Groups.Add(Me.MassMailGroup)
        Me.RbnTabM.Groups.Add(Me.AabMRibbonGroup)
        Me.RbnTabM.Groups.Add(Me.FolderGroup)
        Me.RbnTabM.Name = "RbnTabM"
        Me.RbnTabM.Text = "管理"
        '
        'MassMailGroup
        '
        Me.MassMailGroup.Items.Add(Me.MassMailSendButton)
        Me.MassMailGroup.Items.Add(Me.MassMailSearchButton)
        Me.MassMailGroup.Items.Add(Me.MassMailSelectButton)
        Me.MassMailGroup.Name = "MassMailGroup"
        Me.MassMailGroup.Text = "マスター"
        '
        'MassMailSendButton
        '
        Me.MassMailSendButton.Name = "MassMailSendButton"
        Me.MassMailSendButton.SmallImage = CType(resources.GetObject("RxbMscM.SmallImage"), System.Drawing.Image)
        Me.MassMailSendButton.Text = "呼出"
        '
        'MassMailSearchButton
        '
        Me.MassMailSearchButton.Name = "MassMailSearchButton"
        Me.MassMailSearchButton.SmallImage = CType(resources.GetObject("RxbMsrM.SmallImage"), System.Drawing.Image)
        Me.MassMailSearchButton.Text = "登録"
        '
        'MassMailSelectButton
        '
        Me.MassMailSelectButton.Name = "MassMailSelectButton"
        Me.MassMailSelectButton.SmallImage = CType(resources.GetObject("RxbMseM.SmallImage"), System.Drawing.Image)
        Me.MassMailSelectButton.Text = "編集"
        '
        'AabMRibbonGroup
        '
        Me.AabMRibbonGroup.Items.Add(Me.OboMRibbonButton)
        Me.AabMRibbonGroup.Items.Add(Me.ExtMRibbonButton)
        Me.AabMRibbonGroup.Items.Add(Me.MnbMRibbonButton)
        Me.AabMRibbonGroup.Items.Add(Me.RibbonSeparator5)
        Me.AabMRibbonGroup.Items.Add(Me.ImgMRibbonButton)
        Me.AabMRibbonGroup.Items.Add(Me.PdfMRibbonButton)
        Me.AabMRibbonGroup.Name = "AabMRibbonGroup"
        Me.AabMRibbonGroup.Text = "基本入力"
        '
        'OboMRibbonButton
        '
        Me.OboMRibbonButton.Name = "OboMRibbonButton"
        Me.OboMRibbonButton.SmallImage = CType(resources.GetObject("RxbOboM.SmallImage"), System.Drawing.Image)
        Me.OboMRibbonButton.Text = "覚書入力"
        '
        'ExtMRibbonButton
        '
        Me.ExtMRibbonButton.Name = "ExtMRibbonButton"
        Me.ExtMRibbonButton.SmallImage = CType(resources.GetObject("RxbExtM.SmallImage"), System.Drawing.Image)
        Me.ExtMRibbonButton.Text = "拡張入力"
        '
        'MnbMRibbonButton
        '
        Me.MnbMRibbonButton.Name = "MnbMRibbonButton"
        Me.MnbMRibbonButton.SmallImage = CType(resources.GetObject("RxbMnbM.SmallImage"), System.Drawing.Image)
        Me.MnbMRibbonButton.Text = "マイナンバー管理"
        '
        'RibbonSeparator5
        '
        Me.RibbonSeparator5.Name = "RibbonSeparator5"
        '
        'ImgMRibbonButton
        '
        Me.ImgMRibbonButton.Name = "ImgMRibbonButton"
        Me.ImgMRibbonButton.SmallImage = CType(resources.GetObject("RxbImgM.SmallImage"), System.Drawing.Image)
        Me.ImgMRibbonButton.Text = "画像管理"
        '
        'PdfMRibbonButton
        '
        Me.PdfMRibbonButton.Name = "PdfMRibbonButton"
        Me.PdfMRibbonButton.SmallImage = CType(resources.GetObject("RxbPdfM.SmallImage"), System.Drawing.Image)
        Me.PdfMRibbonButton.Text = "PDF管理"
        '
        'FolderGroup
        '
        Me.FolderGroup.Items.Add(Me.FolderAddButton)
        Me.FolderGroup.Items.Add(Me.FolderDeleteButton)
        Me.FolderGroup.Name = "FolderGroup"
        Me.FolderGroup.Text = "フォルダーを開く"
        '
        'FolderAddButton
        '
        Me.FolderAddButton.Name = "FolderAddButton"
        Me.FolderAddButton.SmallImage = CType(resources.GetObject("RxbFolA.SmallImage"), System.Drawing.Image)
        Me.FolderAddButton.Text = "『顧客番』アプリ"
        '
        'FolderDeleteButton
        '
        Me.FolderDeleteButton.Name = "FolderDeleteButton"
        Me.FolderDeleteButton.SmallImage = CType(resources.GetObject("RxbFolD.SmallImage"), System.Drawing.Image)
        Me.FolderDeleteButton.Text = "『顧客番』データ"
        '
        'RbnTabD
        '
        Me.RbnTabD.Groups.Add(Me.SortGroup)
        Me.RbnTabD.Groups.Add(Me.ToolsGroup)
        Me.RbnTabD.Groups.Add(Me.AabDRibbonGroup)
        Me.RbnTabD.Groups.Add(Me.DatabaseGroup)
        Me.RbnTabD.Groups.Add(Me.MoveGroup)
        Me.RbnTabD.Name = "RbnTabD"
        Me.RbnTabD.Text = "表示"
        '
        'SortGroup
        '
        Me.SortGroup.Items.Add(Me.SortButton)
        Me.SortGroup.Name = "SortGroup"
        Me.SortGroup.Text = "並べ替え"
        '
        'SortButton
        '
        Me.SortButton.Name = "SortButton"
        Me.SortButton.SmallImage = CType(resources.GetObject("RxbSrtD.SmallImage"), System.Drawing.Image)
        Me.SortButton.Text = "並べ替え"
        Me.SortButton.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageBeforeText
        '
        'ToolsGroup
        '
        Me.ToolsGroup.Items.Add(Me.GroupDataButton)
        Me.ToolsGroup.Items.Add(Me.SkdDRibbonButton)
        Me.ToolsGroup.Name = "ToolsGroup"
        Me.ToolsGroup.Text = "ツール"
        '
        'GroupDataButton
        '
        Me.GroupDataButton.Name = "GroupDataButton"
        Me.GroupDataButton.SmallImage = CType(resources.GetObject("RxbGrpD.SmallImage"), System.Drawing.Image)
        Me.GroupDataButton.Text = "グループ情報"
        '
        'SkdDRibbonButton
        '
        Me.SkdDRibbonButton.Name = "SkdDRibbonButton"
        Me.SkdDRibbonButton.SmallImage = CType(resources.GetObject("RxbSkdD.SmallImage"), System.Drawing.Image)
        Me.SkdDRibbonButton.Text = "事前お知らせ"
        '
        'AabDRibbonGroup
        '
        Me.AabDRibbonGroup.Items.Add(Me.ImsDRibbonButton)
        Me.AabDRibbonGroup.Items.Add(Me.ImcDRibbonButton)
        Me.AabDRibbonGroup.Items.Add(Me.ImdDRibbonButton)
        Me.AabDRibbonGroup.Items.Add(Me.RibbonSeparator4)
        Me.AabDRibbonGroup.Items.Add(Me.RxbMapD)
        Me.AabDRibbonGroup.Items.Add(Me.BcdDRibbonButton)
        Me.AabDRibbonGroup.Name = "AabDRibbonGroup"
        Me.AabDRibbonGroup.Text = "基本入力"
        '
        'ImsDRibbonButton
        '
        Me.ImsDRibbonButton.Name = "ImsDRibbonButton"
        Me.ImsDRibbonButton.SmallImage = CType(resources.GetObject("RxbImsD.SmallImage"), System.Drawing.Image)
        Me.ImsDRibbonButton.Text = "画像設定"
        '
        'ImdDRibbonButton
        '
        Me.ImdDRibbonButton.Name = "ImdDRibbonButton"
        Me.ImdDRibbonButton.SmallImage = CType(resources.GetObject("RxbImdD.SmallImage"), System.Drawing.Image)
        Me.ImdDRibbonButton.Text = "画像表示"
        '
        'RibbonSeparator4
        '
        Me.RibbonSeparator4.Name = "RibbonSeparator4"
        '
        'RxbMapD
        '
        Me.RxbMapD.Name = "RxbMapD"
        Me.RxbMapD.SmallImage = CType(resources.GetObject("RxbMapD.SmallImage"), System.Drawing.Image)
        Me.RxbMapD.Text = "地図表示"
        '
        'BcdDRibbonButton
        '
        Me.BcdDRibbonButton.Name = "BcdDRibbonButton"
        Me.BcdDRibbonButton.SmallImage = CType(resources.GetObject("RxbBcdD.SmallImage"), System.Drawing.Image)
        Me.BcdDRibbonButton.Text = "バーコード表示"
        '
        'DatabaseGroup
        '
        Me.DatabaseGroup.Items.Add(Me.RefreshButton)
        Me.DatabaseGroup.Items.Add(Me.DatabaseButton)
        Me.DatabaseGroup.Name = "DatabaseGroup"
        Me.DatabaseGroup.Text = "DB"
        '
        'RefreshButton
        '
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.SmallImage = CType(resources.GetObject("RxbRflD.SmallImage"), System.Drawing.Image)
        Me.RefreshButton.Text = "最新情報更新"
        '
        'DatabaseButton
        '
        Me.DatabaseButton.Name = "DatabaseButton"
        Me.DatabaseButton.SmallImage = CType(resources.GetObject("RxbDbxD.SmallImage"), System.Drawing.Image)
        Me.DatabaseButton.Text = "データ容量表示"
        '
        'MoveGroup
        '
        Me.MoveGroup.Items.Add(Me.ViewMode3DButton)
        Me.MoveGroup.Items.Add(Me.ViewMode2DButton)
        Me.MoveGroup.Items.Add(Me.ViewMode1DButton)
        Me.MoveGroup.Items.Add(Me.ViewMode4DButton)
        Me.MoveGroup.Items.Add(Me.ViewMode5DButton)
        Me.MoveGroup.Items.Add(Me.ViewMode6DButton)
        Me.MoveGroup.Items.Add(Me.ViewMode7DButton)
        Me.MoveGroup.Items.Add(Me.ViewMode8DButton)
        Me.MoveGroup.Name = "MoveGroup"
        Me.MoveGroup.Text = "移動"
        '
        'ViewMode3DButton
        '
        Me.ViewMode3DButton.Name = "ViewMode3DButton"
        Me.ViewMode3DButton.SmallImage = CType(resources.GetObject("RxbMv3D.SmallImage"), System.Drawing.Image)
        Me.ViewMode3DButton.Text = "前の顧客"
        '
        'ViewMode2DButton
        '
        Me.ViewMode2DButton.Name = "ViewMode2DButton"
        Me.ViewMode2DButton.SmallImage = CType(resources.GetObject("RxbMv2D.SmallImage"), System.Drawing.Image)
        Me.ViewMode2DButton.Text = "前にジャンプ"
        '
        'ViewMode1DButton
        '
        Me.ViewMode1DButton.Name = "ViewMode1DButton"
        Me.ViewMode1DButton.SmallImage = CType(resources.GetObject("RxbMv1D.SmallImage"), System.Drawing.Image)
        Me.ViewMode1DButton.Text = "最初の顧客"
        '
        'ViewMode4DButton
        '
        Me.ViewMode4DButton.Name = "ViewMode4DButton"
        Me.ViewMode4DButton.SmallImage = CType(resources.GetObject("RxbMv4D.SmallImage"), System.Drawing.Image)
        Me.ViewMode4DButton.Text = "後の顧客"
        '
        'ViewMode5DButton
        '
        Me.ViewMode5DButton.Name = "ViewMode5DButton"
        Me.ViewMode5DButton.SmallImage = CType(resources.GetObject("RxbMv5D.SmallImage"), System.Drawing.Image)
        Me.ViewMode5DButton.Text = "後にジャンプ"
        '
        'ViewMode6DButton
        '
        Me.ViewMode6DButton.Name = "ViewMode6DButton"
        Me.ViewMode6DButton.SmallImage = CType(resources.GetObject("RxbMv6D.SmallImage"), System.Drawing.Image)
        Me.ViewMode6DButton.Text = "最後の顧客"
        '
        'ViewMode7DButton
        '
        Me.ViewMode7DButton.Name = "ViewMode7DButton"
        Me.ViewMode7DButton.SmallImage = CType(resources.GetObject("RxbMv7D.SmallImage"), System.Drawing.Image)
        Me.ViewMode7DButton.Text = "前の条件検索合致"
        '
        'ViewMode8DButton
        '
        Me.ViewMode8DButton.Name = "ViewMode8DButton"
        Me.ViewMode8DButton.SmallImage = CType(resources.GetObject("RxbMv8D.SmallImage"), System.Drawing.Image)
        Me.ViewMode8DButton.Text = "後の条件検索合致"
        '
        'RbnTabR
        '
        Me.RbnTabR.Groups.Add(Me.EdtRRibbonGroup)
        Me.RbnTabR.Groups.Add(Me.MveRRibbonGroup)
        Me.RbnTabR.Name = "RbnTabR"
        Me.RbnTabR.Text = "行編集"
        '
        'EdtRRibbonGroup
        '
        Me.EdtRRibbonGroup.Items.Add(Me.InoR1RibbonButton)
        Me.EdtRRibbonGroup.Items.Add(Me.CutRRibbonButton)
        Me.EdtRRibbonGroup.Items.Add(Me.CpyRRibbonButton)
        Me.EdtRRibbonGroup.Items.Add(Me.UppRRibbonButton)
        Me.EdtRRibbonGroup.Items.Add(Me.DwnRRibbonButton)
        Me.EdtRRibbonGroup.Items.Add(Me.PstRRibbonButton)
        Me.EdtRRibbonGroup.Items.Add(Me.DelRRibbonButton)
        Me.EdtRRibbonGroup.Name = "EdtRRibbonGroup"
        Me.EdtRRibbonGroup.Text = "行編集"
        '
        'InoR1RibbonButton
        '
        Me.InoR1RibbonButton.Name = "InoR1RibbonButton"
        Me.InoR1RibbonButton.SmallImage = CType(resources.GetObject("RxbInoR1.SmallImage"), System.Drawing.Image)
        Me.InoR1RibbonButton.Text = "行挿入"
        Me.InoR1RibbonButton.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'CutRRibbonButton
        '
        Me.CutRRibbonButton.Name = "CutRRibbonButton"
        Me.CutRRibbonButton.SmallImage = CType(resources.GetObject("RxbCutR.SmallImage"), System.Drawing.Image)
        Me.CutRRibbonButton.Text = "行切り取り"
        '
        'CpyRRibbonButton
        '
        Me.CpyRRibbonButton.Name = "CpyRRibbonButton"
        Me.CpyRRibbonButton.SmallImage = CType(resources.GetObject("RxbCpyR.SmallImage"), System.Drawing.Image)
        Me.CpyRRibbonButton.Text = "行コピー"
        '
        'UppRRibbonButton
        '
        Me.UppRRibbonButton.Name = "UppRRibbonButton"
        Me.UppRRibbonButton.SmallImage = CType(resources.GetObject("RxbUppR.SmallImage"), System.Drawing.Image)
        Me.UppRRibbonButton.Text = "行上移動"
        '
        'DwnRRibbonButton
        '
        Me.DwnRRibbonButton.Name = "DwnRRibbonButton"
        Me.DwnRRibbonButton.SmallImage = CType(resources.GetObject("RxbDwnR.SmallImage"), System.Drawing.Image)
        Me.DwnRRibbonButton.Text = "行下移動"
        '
        'PstRRibbonButton
        '
        Me.PstRRibbonButton.Name = "PstRRibbonButton"
        Me.PstRRibbonButton.SmallImage = CType(resources.GetObject("RxbPstR.SmallImage"), System.Drawing.Image)
        Me.PstRRibbonButton.Text = "行貼り付け"
        '
        'DelRRibbonButton
        '
        Me.DelRRibbonButton.Name = "DelRRibbonButton"
        Me.DelRRibbonButton.SmallImage = CType(resources.GetObject("RxbDelR.SmallImage"), System.Drawing.Image)
        Me.DelRRibbonButton.Text = "行削除"
        '
        'MveRRibbonGroup
        '
        Me.MveRRibbonGroup.Items.Add(Me.RlsRRibbonButton)
        Me.MveRRibbonGroup.Name = "MveRRibbonGroup"
        Me.MveRRibbonGroup.Text = "移動"
        '
        'RlsRRibbonButton
        '
        Me.RlsRRibbonButton.Name = "RlsRRibbonButton"
        Me.RlsRRibbonButton.SmallImage = CType(resources.GetObject("RxbRlsR.SmallImage"), System.Drawing.Image)
        Me.RlsRRibbonButton.Text = "最後の次行"
        '
        'RbnTabS
        '
        Me.RbnTabS.Groups.Add(Me.RxgGenS)
        Me.RbnTabS.Groups.Add(Me.RxgSecS)
        Me.RbnTabS.Groups.Add(Me.SetupUtilityGroup)
        Me.RbnTabS.Name = "RbnTabS"
        Me.RbnTabS.Text = "設定"
        '
        'RxgGenS
        '
        Me.RxgGenS.Items.Add(Me.SetupInitializeButton)
        Me.RxgGenS.Items.Add(Me.SetupPreferencesButton)
        Me.RxgGenS.Items.Add(Me.RibbonSeparator6)
        Me.RxgGenS.Items.Add(Me.SetupHeaderButton)
        Me.RxgGenS.Items.Add(Me.MvhSRibbonButton)
        Me.RxgGenS.Items.Add(Me.MvmSRibbonButton)
        Me.RxgGenS.Items.Add(Me.RibbonSeparator7)
        Me.RxgGenS.Items.Add(Me.TlnSRibbonButton)
        Me.RxgGenS.Name = "RxgGenS"
        Me.RxgGenS.Text = "一般"
        '
        'SetupInitializeButton
        '
        Me.SetupInitializeButton.Name = "SetupInitializeButton"
        Me.SetupInitializeButton.SmallImage = CType(resources.GetObject("RxbIniS.SmallImage"), System.Drawing.Image)
        Me.SetupInitializeButton.Text = "初期値設定"
        '
        'SetupPreferencesButton
        '
        Me.SetupPreferencesButton.Name = "SetupPreferencesButton"
        Me.SetupPreferencesButton.SmallImage = CType(resources.GetObject("RxbPrsS.SmallImage"), System.Drawing.Image)
        Me.SetupPreferencesButton.Text = "印刷値設定"
        '
        'RibbonSeparator6
        '
        Me.RibbonSeparator6.Name = "RibbonSeparator6"
        '
        'SetupHeaderButton
        '
        Me.SetupHeaderButton.Name = "SetupHeaderButton"
        Me.SetupHeaderButton.SmallImage = CType(resources.GetObject("RxbHedS.SmallImage"), System.Drawing.Image)
        Me.SetupHeaderButton.Text = "項目設定"
        '
        'MvhSRibbonButton
        '
        Me.MvhSRibbonButton.Name = "MvhSRibbonButton"
        Me.MvhSRibbonButton.SmallImage = CType(resources.GetObject("RxbMvhS.SmallImage"), System.Drawing.Image)
        Me.MvhSRibbonButton.Text = "項目移動"
        '
        'MvmSRibbonButton
        '
        Me.MvmSRibbonButton.Name = "MvmSRibbonButton"
        Me.MvmSRibbonButton.SmallImage = CType(resources.GetObject("RxbMvmS.SmallImage"), System.Drawing.Image)
        Me.MvmSRibbonButton.Text = "マスター移動"
        '
        'RibbonSeparator7
        '
        Me.RibbonSeparator7.Name = "RibbonSeparator7"
        '
        'TlnSRibbonButton
        '
        Me.TlnSRibbonButton.Name = "TlnSRibbonButton"
        Me.TlnSRibbonButton.SmallImage = CType(resources.GetObject("RxbTlnS.SmallImage"), System.Drawing.Image)
        Me.TlnSRibbonButton.Text = "電話番号数値化"
        Me.TlnSRibbonButton.TextImageRelation = C1.Win.C1Ribbon.TextImageRelation.ImageAboveText
        '
        'RxgSecS
        '
        Me.RxgSecS.Items.Add(Me.SetupCloseButton)
        Me.RxgSecS.Name = "RxgSecS"
        Me.RxgSecS.Text = "セキュリティ"
        '
        'SetupCloseButton
        '
        Me.SetupCloseButton.Name = "SetupCloseButton"
        Me.SetupCloseButton.SmallImage = CType(resources.GetObject("RxbClsS.SmallImage"), System.Drawing.Image)
        Me.SetupCloseButton.Text = "排他警告全クリア"
        '
        'SetupUtilityGroup
        '
        Me.SetupUtilityGroup.Items.Add(Me.SetupLocalizeButton)
        Me.SetupUtilityGroup.Items.Add(Me.FirstRibbonButton)
        Me.SetupUtilityGroup.Name = "SetupUtilityGroup"
        Me.SetupUtilityGroup.Text = "ユーティリティ"
        '
        'SetupLocalizeButton
        '
        Me.SetupLocalizeButton.Name = "SetupLocalizeButton"
        Me.SetupLocalizeButton.SmallImage = CType(resources.GetObject("RxbLclS.SmallImage"), System.Drawing.Image)
        Me.SetupLocalizeButton.Text = "ローカルクリア"
        '
        'FirstRibbonButton
        '
        Me.FirstRibbonButton.Name = "FirstRibbonButton"
        Me.FirstRibbonButton.SmallImage = CType(resources.GetObject("RxbFstS.SmallImage"), System.Drawing.Image)
        Me.FirstRibbonButton.Text = "「初期選択」復活"
        '
        'RbnTabH
        '
        Me.RbnTabH.Groups.Add(Me.RxgGenH)
        Me.RbnTabH.Groups.Add(Me.HelpSiteGroup)
        Me.RbnTabH.Groups.Add(Me.HelpInfoGroup)
        Me.RbnTabH.Name = "RbnTabH"
        Me.RbnTabH.Text = "ヘルプ"
        '
        'RxgGenH
        '
        Me.RxgGenH.Items.Add(Me.HelpButton)
        Me.RxgGenH.Items.Add(Me.HelpShortcutButton)
        Me.RxgGenH.Name = "RxgGenH"
        Me.RxgGenH.Text = "一般"
        '
        'HelpButton
        '
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.SmallImage = CType(resources.GetObject("RxbHlpH.SmallImage"), System.Drawing.Image)
        Me.HelpButton.Text = "製品ヘルプ"
        '
        'HelpShortcutButton
        '
        Me.HelpShortcutButton.Name = "HelpShortcutButton"
        Me.HelpShortcutButton.SmallImage = CType(resources.GetObject("RxbShtH.SmallImage"), System.Drawing.Image)
        Me.HelpShortcutButton.Text = "ショートカットキーガイド"
        '
        'HelpSiteGroup
        '
        Me.HelpSiteGroup.Items.Add(Me.HelpWebsiteButton)
        Me.HelpSiteGroup.Items.Add(Me.HelpUpdateButton)
        Me.HelpSiteGroup.Items.Add(Me.HelpQueryButton)
        Me.HelpSiteGroup.Name = "HelpSiteGroup"
        Me.HelpSiteGroup.Text = "サイト表示"
        '
        'HelpWebsiteButton
        '
        Me.HelpWebsiteButton.Name = "HelpWebsiteButton"
        Me.HelpWebsiteButton.SmallImage = CType(resources.GetObject("RxbWslH.SmallImage"), System.Drawing.Image)
        Me.HelpWebsiteButton.Text = "ミナトシステム工房"
        '
        'HelpUpdateButton
        '
        Me.HelpUpdateButton.Name = "HelpUpdateButton"
        Me.HelpUpdateButton.SmallImage = CType(resources.GetObject("RxbUpdH.SmallImage"), System.Drawing.Image)
        Me.HelpUpdateButton.Text = "修正版／最新版情報"
        '
        'HelpQueryButton
        '
        Me.HelpQueryButton.Name = "HelpQueryButton"
        Me.HelpQueryButton.SmallImage = CType(resources.GetObject("RxbQueH.SmallImage"), System.Drawing.Image)
        Me.HelpQueryButton.Text = "ユーザーお問い合わせ"
        '
        'HelpInfoGroup
        '
        Me.HelpInfoGroup.Items.Add(Me.HelpVersionButton)
        Me.HelpInfoGroup.Items.Add(Me.HelpProductButton)
        Me.HelpInfoGroup.Name = "HelpInfoGroup"
        Me.HelpInfoGroup.Text = "情報表示"
        '
        'HelpVersionButton
        '
        Me.HelpVersionButton.Name = "HelpVersionButton"
        Me.HelpVersionButton.SmallImage = CType(resources.GetObject("RxbVerH.SmallImage"), System.Drawing.Image)
        Me.HelpVersionButton.Text = "バージョン情報"
        '
        'HelpProductButton
        '
        Me.HelpProductButton.Name = "HelpProductButton"
        Me.HelpProductButton.SmallImage = CType(resources.GetObject("RxbPrdH.SmallImage"), System.Drawing.Image)
        Me.HelpProductButton.Text = "製品番号"
        '
        'RibbonTopToolBar2
        '
        Me.RibbonTopToolBar2.Name = "RibbonTopToolBar2"
        '
        'PnlMid1
        '
        Me.PnlMid1.Controls.Add(Me.SkyPicture)
        Me.PnlMid1.Controls.Add(Me.EvergreenPicture)
        Me.PnlMid1.Controls.Add(Me.NavigationPanel)
        Me.PnlMid1.Controls.Add(Me.GroupLabel)
        Me.PnlMid1.Controls.Add(Me.GroupPicture)
        Me.PnlMid1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlMid1.Location = New System.Drawing.Point(0, 155)
        Me.PnlMid1.Name = "PnlMid1"
        Me.PnlMid1.Size = New System.Drawing.Size(1060, 40)
        Me.PnlMid1.TabIndex = 8
        '
        'SkyPicture
        '
        Me.SkyPicture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SkyPicture.Image = CType(resources.GetObject("PicSky1.Image"), System.Drawing.Image)
        Me.SkyPicture.Location = New System.Drawing.Point(790, 2)
        Me.SkyPicture.Name = "SkyPicture"
        Me.SkyPicture.Size = New System.Drawing.Size(36, 36)
        Me.SkyPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SkyPicture.TabIndex = 118
        Me.SkyPicture.TabStop = False
        Me.SkyPicture.Visible = False
        '
        'EvergreenPicture
        '
        Me.EvergreenPicture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.EvergreenPicture.Image = CType(resources.GetObject("PicEvr1.Image"), System.Drawing.Image)
        Me.EvergreenPicture.Location = New System.Drawing.Point(764, 2)
        Me.EvergreenPicture.Name = "EvergreenPicture"
        Me.EvergreenPicture.Size = New System.Drawing.Size(36, 36)
        Me.EvergreenPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.EvergreenPicture.TabIndex = 117
        Me.EvergreenPicture.TabStop = False
        Me.EvergreenPicture.Visible = False
        '
        'NavigationPanel
        '
        Me.NavigationPanel.Controls.Add(Me.BtnNav8)
        Me.NavigationPanel.Controls.Add(Me.BtnNav7)
        Me.NavigationPanel.Controls.Add(Me.BtnNav6)
        Me.NavigationPanel.Controls.Add(Me.BtnNav5)
        Me.NavigationPanel.Controls.Add(Me.BtnNav4)
        Me.NavigationPanel.Controls.Add(Me.LblNav1)
        Me.NavigationPanel.Controls.Add(Me.BtnNav3)
        Me.NavigationPanel.Controls.Add(Me.BtnNav2)
        Me.NavigationPanel.Controls.Add(Me.BtnNav1)
        Me.NavigationPanel.Location = New System.Drawing.Point(480, 0)
        Me.NavigationPanel.Name = "NavigationPanel"
        Me.NavigationPanel.Size = New System.Drawing.Size(281, 40)
        Me.NavigationPanel.TabIndex = 5
        '
        'BtnNav8
        '
        Me.BtnNav8.Image = CType(resources.GetObject("BtnNav8.Image"), System.Drawing.Image)
        Me.BtnNav8.Location = New System.Drawing.Point(304, 8)
        Me.BtnNav8.Name = "BtnNav8"
        Me.BtnNav8.Size = New System.Drawing.Size(24, 24)
        Me.BtnNav8.TabIndex = 8
        Me.BtnNav8.TabStop = False
        Me.BtnNav8.UseVisualStyleBackColor = True
        Me.BtnNav8.Visible = False
        '
        'BtnNav7
        '
        Me.BtnNav7.Image = CType(resources.GetObject("BtnNav7.Image"), System.Drawing.Image)
        Me.BtnNav7.Location = New System.Drawing.Point(280, 8)
        Me.BtnNav7.Name = "BtnNav7"
        Me.BtnNav7.Size = New System.Drawing.Size(24, 24)
        Me.BtnNav7.TabIndex = 7
        Me.BtnNav7.TabStop = False
        Me.BtnNav7.UseVisualStyleBackColor = True
        Me.BtnNav7.Visible = False
        '
        'BtnNav6
        '
        Me.BtnNav6.Image = CType(resources.GetObject("BtnNav6.Image"), System.Drawing.Image)
        Me.BtnNav6.Location = New System.Drawing.Point(248, 8)
        Me.BtnNav6.Name = "BtnNav6"
        Me.BtnNav6.Size = New System.Drawing.Size(24, 24)
        Me.BtnNav6.TabIndex = 6
        Me.BtnNav6.TabStop = False
        Me.BtnNav6.UseVisualStyleBackColor = True
        '
        'BtnNav5
        '
        Me.BtnNav5.Image = CType(resources.GetObject("BtnNav5.Image"), System.Drawing.Image)
        Me.BtnNav5.Location = New System.Drawing.Point(224, 8)
        Me.BtnNav5.Name = "BtnNav5"
        Me.BtnNav5.Size = New System.Drawing.Size(24, 24)
        Me.BtnNav5.TabIndex = 5
        Me.BtnNav5.TabStop = False
        Me.BtnNav5.UseVisualStyleBackColor = True
        '
        'BtnNav4
        '
        Me.BtnNav4.Image = CType(resources.GetObject("BtnNav4.Image"), System.Drawing.Image)
        Me.BtnNav4.Location = New System.Drawing.Point(200, 8)
        Me.BtnNav4.Name = "BtnNav4"
        Me.BtnNav4.Size = New System.Drawing.Size(24, 24)
        Me.BtnNav4.TabIndex = 4
        Me.BtnNav4.TabStop = False
        Me.BtnNav4.UseVisualStyleBackColor = True
        '
        'LblNav1
        '
        Me.LblNav1.BackColor = System.Drawing.Color.Transparent
        Me.LblNav1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNav1.ForeColor = System.Drawing.Color.Black
        Me.LblNav1.Location = New System.Drawing.Point(80, 8)
        Me.LblNav1.Name = "LblNav1"
        Me.LblNav1.Size = New System.Drawing.Size(120, 24)
        Me.LblNav1.TabIndex = 3
        Me.LblNav1.Text = "0123,456/0123,456"
        Me.LblNav1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnNav3
        '
        Me.BtnNav3.Image = CType(resources.GetObject("BtnNav3.Image"), System.Drawing.Image)
        Me.BtnNav3.Location = New System.Drawing.Point(56, 8)
        Me.BtnNav3.Name = "BtnNav3"
        Me.BtnNav3.Size = New System.Drawing.Size(24, 24)
        Me.BtnNav3.TabIndex = 2
        Me.BtnNav3.TabStop = False
        Me.BtnNav3.UseVisualStyleBackColor = True
        '
        'BtnNav2
        '
        Me.BtnNav2.Image = CType(resources.GetObject("BtnNav2.Image"), System.Drawing.Image)
        Me.BtnNav2.Location = New System.Drawing.Point(32, 8)
        Me.BtnNav2.Name = "BtnNav2"
        Me.BtnNav2.Size = New System.Drawing.Size(24, 24)
        Me.BtnNav2.TabIndex = 1
        Me.BtnNav2.TabStop = False
        Me.BtnNav2.UseVisualStyleBackColor = True
        '
        'BtnNav1
        '
        Me.BtnNav1.Image = CType(resources.GetObject("BtnNav1.Image"), System.Drawing.Image)
        Me.BtnNav1.Location = New System.Drawing.Point(8, 8)
        Me.BtnNav1.Name = "BtnNav1"
        Me.BtnNav1.Size = New System.Drawing.Size(24, 24)
        Me.BtnNav1.TabIndex = 0
        Me.BtnNav1.TabStop = False
        Me.BtnNav1.UseVisualStyleBackColor = True
        '
        'GroupLabel
        '
        Me.GroupLabel.BackColor = System.Drawing.Color.Transparent
        Me.GroupLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupLabel.ForeColor = System.Drawing.Color.Black
        Me.GroupLabel.Location = New System.Drawing.Point(40, 8)
        Me.GroupLabel.Name = "GroupLabel"
        Me.GroupLabel.Size = New System.Drawing.Size(440, 24)
        Me.GroupLabel.TabIndex = 4
        Me.GroupLabel.Text = "＜前回終了時のグループ＞"
        Me.GroupLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupPicture
        '
        Me.GroupPicture.Image = CType(resources.GetObject("PicGrp1.Image"), System.Drawing.Image)
        Me.GroupPicture.Location = New System.Drawing.Point(8, 4)
        Me.GroupPicture.Name = "GroupPicture"
        Me.GroupPicture.Size = New System.Drawing.Size(32, 32)
        Me.GroupPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.GroupPicture.TabIndex = 3
        Me.GroupPicture.TabStop = False
        '
        'StaStr1
        '
        Me.StaStr1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.StaStr1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.StaStr1.Location = New System.Drawing.Point(0, 503)
        Me.StaStr1.Name = "StaStr1"
        Me.StaStr1.Size = New System.Drawing.Size(1060, 25)
        Me.StaStr1.SizingGrip = False
        Me.StaStr1.TabIndex = 10
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(22, 20)
        Me.StatusLabel.Text = "　"
        '
        'LeftPanel
        '
        Me.LeftPanel.Controls.Add(Me.OfflinePicture)
        Me.LeftPanel.Controls.Add(Me.FreePicture)
        Me.LeftPanel.Controls.Add(Me.AuxButtonOne)
        Me.LeftPanel.Controls.Add(Me.AuxLabelOne)
        Me.LeftPanel.Controls.Add(Me.AuxButtonTwo)
        Me.LeftPanel.Controls.Add(Me.AuxLabelTwo)
        Me.LeftPanel.Controls.Add(Me.BtnAas1)
        Me.LeftPanel.Controls.Add(Me.AuxLabelThree)
        Me.LeftPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftPanel.Location = New System.Drawing.Point(0, 195)
        Me.LeftPanel.Name = "LeftPanel"
        Me.LeftPanel.Size = New System.Drawing.Size(80, 308)
        Me.LeftPanel.TabIndex = 11
        '
        'OfflinePicture
        '
        Me.OfflinePicture.Image = CType(resources.GetObject("PicOfl1.Image"), System.Drawing.Image)
        Me.OfflinePicture.Location = New System.Drawing.Point(31, 232)
        Me.OfflinePicture.Name = "OfflinePicture"
        Me.OfflinePicture.Size = New System.Drawing.Size(60, 24)
        Me.OfflinePicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.OfflinePicture.TabIndex = 84
        Me.OfflinePicture.TabStop = False
        Me.OfflinePicture.Visible = False
        '
        'FreePicture
        '
        Me.FreePicture.Image = CType(resources.GetObject("PicFre1.Image"), System.Drawing.Image)
        Me.FreePicture.Location = New System.Drawing.Point(8, 232)
        Me.FreePicture.Name = "FreePicture"
        Me.FreePicture.Size = New System.Drawing.Size(60, 24)
        Me.FreePicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.FreePicture.TabIndex = 83
        Me.FreePicture.TabStop = False
        Me.FreePicture.Visible = False
        '
        'AuxButtonOne
        '
        Me.AuxButtonOne.Image = CType(resources.GetObject("BtnAah1.Image"), System.Drawing.Image)
        Me.AuxButtonOne.Location = New System.Drawing.Point(8, 168)
        Me.AuxButtonOne.Name = "AuxButtonOne"
        Me.AuxButtonOne.Size = New System.Drawing.Size(64, 48)
        Me.AuxButtonOne.TabIndex = 25
        Me.AuxButtonOne.TabStop = False
        Me.AuxButtonOne.UseVisualStyleBackColor = True
        '
        'AuxLabelOne
        '
        Me.AuxLabelOne.BackColor = System.Drawing.Color.Green
        Me.AuxLabelOne.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AuxLabelOne.Location = New System.Drawing.Point(8, 152)
        Me.AuxLabelOne.Name = "AuxLabelOne"
        Me.AuxLabelOne.Size = New System.Drawing.Size(64, 16)
        Me.AuxLabelOne.TabIndex = 24
        Me.AuxLabelOne.Text = "履歴入力"
        Me.AuxLabelOne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AuxButtonTwo
        '
        Me.AuxButtonTwo.Image = CType(resources.GetObject("BtnAab1.Image"), System.Drawing.Image)
        Me.AuxButtonTwo.Location = New System.Drawing.Point(8, 96)
        Me.AuxButtonTwo.Name = "AuxButtonTwo"
        Me.AuxButtonTwo.Size = New System.Drawing.Size(64, 48)
        Me.AuxButtonTwo.TabIndex = 23
        Me.AuxButtonTwo.TabStop = False
        Me.AuxButtonTwo.UseVisualStyleBackColor = True
        '
        'AuxLabelTwo
        '
        Me.AuxLabelTwo.BackColor = System.Drawing.Color.Green
        Me.AuxLabelTwo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AuxLabelTwo.Location = New System.Drawing.Point(8, 80)
        Me.AuxLabelTwo.Name = "AuxLabelTwo"
        Me.AuxLabelTwo.Size = New System.Drawing.Size(64, 16)
        Me.AuxLabelTwo.TabIndex = 22
        Me.AuxLabelTwo.Text = "基本入力"
        Me.AuxLabelTwo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnAas1
        '
        Me.BtnAas1.Image = CType(resources.GetObject("BtnAas1.Image"), System.Drawing.Image)
        Me.BtnAas1.Location = New System.Drawing.Point(8, 24)
        Me.BtnAas1.Name = "BtnAas1"
        Me.BtnAas1.Size = New System.Drawing.Size(64, 48)
        Me.BtnAas1.TabIndex = 21
        Me.BtnAas1.TabStop = False
        Me.BtnAas1.UseVisualStyleBackColor = True
        '
        'AuxLabelThree
        '
        Me.AuxLabelThree.BackColor = System.Drawing.Color.Green
        Me.AuxLabelThree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AuxLabelThree.Location = New System.Drawing.Point(8, 8)
        Me.AuxLabelThree.Name = "AuxLabelThree"
        Me.AuxLabelThree.Size = New System.Drawing.Size(64, 16)
        Me.AuxLabelThree.TabIndex = 20
        Me.AuxLabelThree.Text = "一覧選択"
        Me.AuxLabelThree.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HiddenPanel
        '
        Me.HiddenPanel.BackColor = System.Drawing.Color.Gray
        Me.HiddenPanel.Controls.Add(Me.StatusIdLabel)
        Me.HiddenPanel.Controls.Add(Me.PrintSpread)
        Me.HiddenPanel.Controls.Add(Me.BarCodeControl)
        Me.HiddenPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.HiddenPanel.Location = New System.Drawing.Point(847, 195)
        Me.HiddenPanel.Name = "HiddenPanel"
        Me.HiddenPanel.Size = New System.Drawing.Size(213, 308)
        Me.HiddenPanel.TabIndex = 14
        Me.HiddenPanel.Visible = False
        '
        'PrintSpread
        '
        Me.PrintSpread.AccessibleDescription = "PrintSpread, Sheet1, Row 0, Column 0, "
        Me.PrintSpread.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PrintSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.PrintSpread.Location = New System.Drawing.Point(8, 8)
        Me.PrintSpread.Name = "PrintSpread"
        Me.PrintSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.XssPrf1_Sheet1})
        Me.PrintSpread.Size = New System.Drawing.Size(202, 188)
        Me.PrintSpread.TabIndex = 96
        Me.PrintSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'XssPrf1_Sheet1
        '
        Me.XssPrf1_Sheet1.Reset()
        Me.XssPrf1_Sheet1.SheetName = "Sheet1"
        Me.XssPrf1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.XssPrf1_Sheet1.ColumnCount = 14
        Me.XssPrf1_Sheet1.RowCount = 97
        Me.XssPrf1_Sheet1.Models = CType(resources.GetObject("XssPrf1_Sheet1.Models"), FarPoint.Win.Spread.SheetView.DocumentModels)
        AppModule.SetPrintLabels(Me.XssPrf1_Sheet1)
        Me.XssPrf1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'BarCodeControl
        '
        Me.BarCodeControl.AdditionalNumber = Nothing
        Me.BarCodeControl.BackColor = System.Drawing.Color.White
        Me.BarCodeControl.CodeType = C1.BarCode.CodeType.EAN_13
        Me.BarCodeControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.BarCodeControl.ForeColor = System.Drawing.Color.Black
        Me.BarCodeControl.Location = New System.Drawing.Point(8, 216)
        Me.BarCodeControl.Name = "BarCodeControl"
        Me.BarCodeControl.QuietZone.Bottom = 0
        Me.BarCodeControl.QuietZone.Left = 0
        Me.BarCodeControl.QuietZone.Right = 0
        Me.BarCodeControl.QuietZone.Top = 0
        Me.BarCodeControl.Size = New System.Drawing.Size(96, 40)
        Me.BarCodeControl.TabIndex = 25
        Me.BarCodeControl.Text = "498724110510"
        Me.BarCodeControl.TextFixedLength = 0
        Me.BarCodeControl.WideToNarrowRatio = 2
        '
        'RibbonStatusLabel
        '
        Me.RibbonStatusLabel.AutoSize = True
        Me.RibbonStatusLabel.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RibbonStatusLabel.ForeColor = System.Drawing.Color.Indigo
        Me.RibbonStatusLabel.Location = New System.Drawing.Point(435, 4)
        Me.RibbonStatusLabel.Name = "RibbonStatusLabel"
        Me.RibbonStatusLabel.Size = New System.Drawing.Size(503, 17)
        Me.RibbonStatusLabel.TabIndex = 17
        Me.RibbonStatusLabel.Text = "リボン内のボタンが有効でない場合は、画面（「一覧選択」や「基本入力」）を変更してください。"
        Me.RibbonStatusLabel.Visible = False
        '
        'StatusIdLabel
        '
        Me.StatusIdLabel.AutoSize = True
        Me.StatusIdLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StatusIdLabel.Location = New System.Drawing.Point(5, 270)
        Me.StatusIdLabel.Name = "StatusIdLabel"
        Me.StatusIdLabel.Size = New System.Drawing.Size(58, 13)
        Me.StatusIdLabel.TabIndex = 97
        Me.StatusIdLabel.Text = "<絶対ID>"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1060, 528)
        Me.Controls.Add(Me.RibbonStatusLabel)
        Me.Controls.Add(Me.HiddenPanel)
        Me.Controls.Add(Me.LeftPanel)
        Me.Controls.Add(Me.StaStr1)
        Me.Controls.Add(Me.PnlMid1)
        Me.Controls.Add(Me.MainRibbon)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "MainForm"
        CType(Me.MainRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlMid1.ResumeLayout(False)
        Me.PnlMid1.PerformLayout()
        CType(Me.SkyPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EvergreenPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationPanel.ResumeLayout(False)
        CType(Me.GroupPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StaStr1.ResumeLayout(False)
        Me.StaStr1.PerformLayout()
        Me.LeftPanel.ResumeLayout(False)
        Me.LeftPanel.PerformLayout()
        CType(Me.OfflinePicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FreePicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HiddenPanel.ResumeLayout(False)
        Me.HiddenPanel.PerformLayout()
        CType(Me.PrintSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XssPrf1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
