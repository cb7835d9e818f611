Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainWindow))
        Me._SourceDirectory = New System.Windows.Forms.FolderBrowserDialog
        Me._FileContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._FileMenuItemOptimalModel = New System.Windows.Forms.ToolStripMenuItem
        Me._FileMenuItemIncurDebt = New System.Windows.Forms.ToolStripMenuItem
        Me._FileItemSeparator = New System.Windows.Forms.ToolStripSeparator
        Me._FileMenuItemIllustrate = New System.Windows.Forms.ToolStripMenuItem
        Me._FileMenuItemSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me._FileMenuItemSelectNone = New System.Windows.Forms.ToolStripMenuItem
        Me._DownloadContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._DownloadMenuItemRefresh = New System.Windows.Forms.ToolStripMenuItem
        Me._DownloadMenuItemDownload = New System.Windows.Forms.ToolStripMenuItem
        Me._DownloadItemSeparator = New System.Windows.Forms.ToolStripSeparator
        Me._DownloadMenuItemCancel = New System.Windows.Forms.ToolStripMenuItem
        Me._ImageListMainWindowTabs = New System.Windows.Forms.ImageList(Me.components)
        Me._ToolTipMainWindow = New System.Windows.Forms.ToolTip(Me.components)
        Me._CheckBoxUseSmartCache = New System.Windows.Forms.CheckBox
        Me._CheckBoxAlwaysUse7ZipApp = New System.Windows.Forms.CheckBox
        Me._CheckBoxKeepParamFile = New System.Windows.Forms.CheckBox
        Me._CheckBoxOverwriteOutputFiles = New System.Windows.Forms.CheckBox
        Me._CheckBoxDeleteIntermediates = New System.Windows.Forms.CheckBox
        Me._CheckBoxKeepCacheFiles = New System.Windows.Forms.CheckBox
        Me._CheckBoxDownloadMissingFiles = New System.Windows.Forms.CheckBox
        Me._CheckBoxEnableDebugMode = New System.Windows.Forms.CheckBox
        Me._CheckBoxShowHiddenPlayers = New System.Windows.Forms.CheckBox
        Me._CheckBoxShowHiddenCites = New System.Windows.Forms.CheckBox
        Me._PictureBoxMapPicture = New System.Windows.Forms.PictureBox
        Me._TextBoxMapGuideFile = New System.Windows.Forms.TextBox
        Me._LabelMapSelection = New System.Windows.Forms.Label
        Me._LinkLabelBrowseMaps = New System.Windows.Forms.LinkLabel
        Me._ButtonScanMaps = New System.Windows.Forms.Button
        Me._DataContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._DataMenuItemEditSelection = New System.Windows.Forms.ToolStripMenuItem
        Me._DataMenuItemDeleteSelection = New System.Windows.Forms.ToolStripMenuItem
        Me._DataMenuItemClearSelection = New System.Windows.Forms.ToolStripMenuItem
        Me._DataMenuItemDeleteAll = New System.Windows.Forms.ToolStripMenuItem
        Me._BackgroundWorkerScanDirectory = New System.ComponentModel.BackgroundWorker
        Me._BackgroundWorkerUpdates = New System.ComponentModel.BackgroundWorker
        Me._ToolTipOther = New System.Windows.Forms.ToolTip(Me.components)
        Me._BackgroundWorkerFileDownload = New System.ComponentModel.BackgroundWorker
        Me._PanelMapTypes = New System.Windows.Forms.Panel
        Me._ButtonClearAllModTypes = New System.Windows.Forms.Button
        Me._ButtonSelectAllModTypes = New System.Windows.Forms.Button
        Me._ButtonRemoveModType = New System.Windows.Forms.Button
        Me._ButtonAddModType = New System.Windows.Forms.Button
        Me._ButtonSelectAllMaps = New System.Windows.Forms.Button
        Me._TabControlMainWindow = New TabPanelAlt
        Me._DownloadTab = New TabPageAlt
        Me._DownloadListView = New ListViewAlt
        Me._ButtonRefreshView = New System.Windows.Forms.Button
        Me._ButtonAddFilterViewData = New System.Windows.Forms.Button
        Me._LabelDownloadCount = New System.Windows.Forms.Label
        Me._ButtonAdjustFiltersSorters = New System.Windows.Forms.Button
        Me._ButtonFilterViews = New System.Windows.Forms.Button
        Me._ButtonDownloadSelection = New System.Windows.Forms.Button
        Me._FileTab = New TabPageAlt
        Me._OverallAnalysisListView = New ListViewAlt
        Me._ButtonClose = New System.Windows.Forms.Button
        Me._LabelAnalysisStatus = New System.Windows.Forms.Label
        Me._ButtonFilterViewData = New System.Windows.Forms.Button
        Me._ModelsCountLabel = New System.Windows.Forms.Label
        Me._ButtonAdjustAnalysis = New System.Windows.Forms.Button
        Me._ButtonDeleteSelection = New System.Windows.Forms.Button
        Me._ButtonInstallSelection = New System.Windows.Forms.Button
        Me._MapTab = New TabPageAlt
        Me._GroupBoxMapView = New System.Windows.Forms.GroupBox
        Me._DataNamesGroup = New System.Windows.Forms.GroupBox
        Me._LabelCustomDataNames = New System.Windows.Forms.Label
        Me._LabelDataNamesSelect = New System.Windows.Forms.Label
        Me._DataNamesSelectBox = New System.Windows.Forms.ComboBox
        Me._GroupBoxFileOptions = New System.Windows.Forms.GroupBox
        Me._GroupBoxOtherOptions = New System.Windows.Forms.GroupBox
        Me._InfoTab = New TabPageAlt
        Me._LabelMapType = New System.Windows.Forms.Label
        Me._LabelMapHeader = New System.Windows.Forms.Label
        Me._LabelGuidesHeader = New System.Windows.Forms.Label
        Me._LabelGuidesAvailable = New System.Windows.Forms.Label
        Me._PictureBoxGuideTileBackplane = New System.Windows.Forms.PictureBox
        Me._LabelGuideTypeDescriptor = New System.Windows.Forms.Label
        Me._LinkLabelGuideDetails = New System.Windows.Forms.LinkLabel
        Me._LinkLabelGuideName = New System.Windows.Forms.LinkLabel
        Me._LabelGuideTileMapCount = New System.Windows.Forms.Label
        Me._PictureBoxLogoRight = New System.Windows.Forms.PictureBox
        Me._LabelTitle = New System.Windows.Forms.Label
        Me._PictureBoxLogoLeft = New System.Windows.Forms.PictureBox
        Me._FileContextMenuStrip.SuspendLayout()
        Me._DownloadContextMenuStrip.SuspendLayout()
        CType(Me._PictureBoxMapPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._DataContextMenuStrip.SuspendLayout()
        Me._PanelMapTypes.SuspendLayout()
        Me._TabControlMainWindow.SuspendLayout()
        Me._DownloadTab.SuspendLayout()
        Me._FileTab.SuspendLayout()
        Me._MapTab.SuspendLayout()
        Me._GroupBoxMapView.SuspendLayout()
        Me._DataNamesGroup.SuspendLayout()
        Me._GroupBoxFileOptions.SuspendLayout()
        Me._GroupBoxOtherOptions.SuspendLayout()
        Me._InfoTab.SuspendLayout()
        CType(Me._PictureBoxGuideTileBackplane, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureBoxLogoRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PictureBoxLogoLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_SourceDirectory
        '
        Me._SourceDirectory.Description = "Select Game Folder"
        '
        '_FileContextMenuStrip
        '
        Me._FileContextMenuStrip.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me._FileContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._FileMenuItemOptimalModel, Me._FileMenuItemIncurDebt, Me._FileItemSeparator, Me._FileMenuItemIllustrate, Me._FileMenuItemSelectAll})
        Me._FileContextMenuStrip.Name = "ModelListContextMenuStrip"
        Me._FileContextMenuStrip.ShowItemToolTips = False
        Me._FileContextMenuStrip.Size = New System.Drawing.Size(152, 98)
        '
        '_FileMenuItemOptimalModel
        '
        Me._FileMenuItemOptimalModel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me._FileMenuItemOptimalModel.Enabled = False
        Me._FileMenuItemOptimalModel.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me._FileMenuItemOptimalModel.Name = "_ModelMenuItemOptimalModel"
        Me._FileMenuItemOptimalModel.Size = New System.Drawing.Size(151, 22)
        '
        '_FileMenuItemIncurDebt
        '
        Me._FileMenuItemIncurDebt.Image = My.Resources.Resources.ImgAddMaps
        Me._FileMenuItemIncurDebt.Name = "_ModelMenuItemIncurDebt"
        Me._FileMenuItemIncurDebt.Size = New System.Drawing.Size(151, 22)
        Me._FileMenuItemIncurDebt.Text = "Incur Debt"
        '
        '_FileItemSeparator
        '
        Me._FileItemSeparator.Name = "_ItemSeparator"
        Me._FileItemSeparator.Size = New System.Drawing.Size(148, 6)
        '
        '_FileMenuItemIllustrate
        '
        Me._FileMenuItemIllustrate.Image = My.Resources.Resources.ImgIllustrate
        Me._FileMenuItemIllustrate.Name = "_ModelMenuItemIllustrate"
        Me._FileMenuItemIllustrate.Size = New System.Drawing.Size(151, 22)
        Me._FileMenuItemIllustrate.Text = "Illustrate"
        '
        '_FileMenuItemSelectAll
        '
        Me._FileMenuItemSelectAll.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._FileMenuItemSelectNone})
        Me._FileMenuItemSelectAll.Image = My.Resources.Resources.ImgCheckAll
        Me._FileMenuItemSelectAll.Name = "_ModelMenuItemSelectAll"
        Me._FileMenuItemSelectAll.Size = New System.Drawing.Size(151, 22)
        Me._FileMenuItemSelectAll.Text = "Select All"
        '
        '_FileMenuItemSelectNone
        '
        Me._FileMenuItemSelectNone.Image = My.Resources.Resources.ImgCheckNone
        Me._FileMenuItemSelectNone.Name = "_ModelMenuItemDeselectAll"
        Me._FileMenuItemSelectNone.Size = New System.Drawing.Size(153, 22)
        Me._FileMenuItemSelectNone.Text = "Select None"
        '
        '_DownloadContextMenuStrip
        '
        Me._DownloadContextMenuStrip.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me._DownloadContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._DownloadMenuItemRefresh, Me._DownloadMenuItemDownload, Me._DownloadItemSeparator, Me._DownloadMenuItemCancel})
        Me._DownloadContextMenuStrip.Name = "ModelListContextMenuStrip"
        Me._DownloadContextMenuStrip.ShowItemToolTips = False
        Me._DownloadContextMenuStrip.Size = New System.Drawing.Size(163, 76)
        '
        '_DownloadMenuItemRefresh
        '
        Me._DownloadMenuItemRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me._DownloadMenuItemRefresh.Enabled = False
        Me._DownloadMenuItemRefresh.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me._DownloadMenuItemRefresh.Name = "_DownloadMenuItemRefresh"
        Me._DownloadMenuItemRefresh.Size = New System.Drawing.Size(162, 22)
        '
        '_DownloadMenuItemDownload
        '
        Me._DownloadMenuItemDownload.Image = My.Resources.Resources.ImgAddMaps
        Me._DownloadMenuItemDownload.Name = "_DownloadMenuItemDownload"
        Me._DownloadMenuItemDownload.Size = New System.Drawing.Size(162, 22)
        Me._DownloadMenuItemDownload.Text = "Incur Debt"
        '
        '_DownloadItemSeparator
        '
        Me._DownloadItemSeparator.Name = "_DownloadItemSeparator"
        Me._DownloadItemSeparator.Size = New System.Drawing.Size(159, 6)
        '
        '_DownloadMenuItemCancel
        '
        Me._DownloadMenuItemCancel.Image = My.Resources.Resources.ImgCancel
        Me._DownloadMenuItemCancel.Name = "_DownloadMenuItemCancel"
        Me._DownloadMenuItemCancel.Size = New System.Drawing.Size(162, 22)
        Me._DownloadMenuItemCancel.Text = "Cancel (all)"
        '
        '_ImageListMainWindowTabs
        '
        Me._ImageListMainWindowTabs.ImageStream = CType(resources.GetObject("_ImageListMainWindowTabs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me._ImageListMainWindowTabs.TransparentColor = System.Drawing.Color.Transparent
        Me._ImageListMainWindowTabs.Images.SetKeyName(0, "TabPicSwords.ico")
        Me._ImageListMainWindowTabs.Images.SetKeyName(1, "TabPicPencilHand.ico")
        Me._ImageListMainWindowTabs.Images.SetKeyName(2, "TabPicScroll.ico")
        Me._ImageListMainWindowTabs.Images.SetKeyName(3, "TabPicOtherAction.ico")
        '
        '_ToolTipMainWindow
        '
        Me._ToolTipMainWindow.AutomaticDelay = 5000
        Me._ToolTipMainWindow.AutoPopDelay = 5000
        Me._ToolTipMainWindow.InitialDelay = 1000
        Me._ToolTipMainWindow.ReshowDelay = 1000
        Me._ToolTipMainWindow.UseAnimation = False
        Me._ToolTipMainWindow.UseFading = False
        '
        '_CheckBoxUseSmartCache
        '
        Me._CheckBoxUseSmartCache.AutoSize = True
        Me._CheckBoxUseSmartCache.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._CheckBoxUseSmartCache.Location = New System.Drawing.Point(8, 15)
        Me._CheckBoxUseSmartCache.Name = "_CheckBoxUseSmartCache"
        Me._CheckBoxUseSmartCache.Size = New System.Drawing.Size(114, 17)
        Me._CheckBoxUseSmartCache.TabIndex = 13
        Me._CheckBoxUseSmartCache.TabStop = False
        Me._CheckBoxUseSmartCache.Text = "Use Smart Cache"
        Me._ToolTipMainWindow.SetToolTip(Me._CheckBoxUseSmartCache, "Use data files stored in temporary local cache as available. If a cache file is u" & _
                "nvailable, the data is extracted directly from the archive file.")
        Me._CheckBoxUseSmartCache.UseVisualStyleBackColor = True
        '
        '_CheckBoxAlwaysUse7ZipApp
        '
        Me._CheckBoxAlwaysUse7ZipApp.AutoSize = True
        Me._CheckBoxAlwaysUse7ZipApp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._CheckBoxAlwaysUse7ZipApp.Location = New System.Drawing.Point(22, 77)
        Me._CheckBoxAlwaysUse7ZipApp.Name = "_CheckBoxAlwaysUse7ZipApp"
        Me._CheckBoxAlwaysUse7ZipApp.Size = New System.Drawing.Size(58, 17)
        Me._CheckBoxAlwaysUse7ZipApp.TabIndex = 21
        Me._CheckBoxAlwaysUse7ZipApp.TabStop = False
        Me._CheckBoxAlwaysUse7ZipApp.Text = "7-Zip"
        Me._ToolTipMainWindow.SetToolTip(Me._CheckBoxAlwaysUse7ZipApp, "Extraction from archive files is always done using the 7-Zip application (if ther" & _
                "e is no cached version)")
        Me._CheckBoxAlwaysUse7ZipApp.UseVisualStyleBackColor = True
        '
        '_CheckBoxKeepParamFile
        '
        Me._CheckBoxKeepParamFile.AutoSize = True
        Me._CheckBoxKeepParamFile.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._CheckBoxKeepParamFile.Location = New System.Drawing.Point(8, 30)
        Me._CheckBoxKeepParamFile.Name = "_CheckBoxKeepParamFile"
        Me._CheckBoxKeepParamFile.Size = New System.Drawing.Size(157, 17)
        Me._CheckBoxKeepParamFile.TabIndex = 20
        Me._CheckBoxKeepParamFile.TabStop = False
        Me._CheckBoxKeepParamFile.Text = "Keep Copy of Parameters"
        Me._ToolTipMainWindow.SetToolTip(Me._CheckBoxKeepParamFile, "Unless it contains personal or sensitive information, the program keeps a copy o" & _
                "f the parameters used to run the model in a text file.")
        Me._CheckBoxKeepParamFile.UseVisualStyleBackColor = True
        '
        '_CheckBoxOverwriteOutputFiles
        '
        Me._CheckBoxOverwriteOutputFiles.AutoSize = True
        Me._CheckBoxOverwriteOutputFiles.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._CheckBoxOverwriteOutputFiles.Location = New System.Drawing.Point(22, 46)
        Me._CheckBoxOverwriteOutputFiles.Name = "_CheckBoxOverwriteOutputFiles"
        Me._CheckBoxOverwriteOutputFiles.Size = New System.Drawing.Size(83, 17)
        Me._CheckBoxOverwriteOutputFiles.TabIndex = 19
        Me._CheckBoxOverwriteOutputFiles.TabStop = False
        Me._CheckBoxOverwriteOutputFiles.Text = "Overwrite"
        Me._ToolTipMainWindow.SetToolTip(Me._CheckBoxOverwriteOutputFiles, "An attempt will be made to overwrite any existing output files. This may not work" & _
                " if editor applications have the files opened.")
        Me._CheckBoxOverwriteOutputFiles.UseVisualStyleBackColor = True
        '
        '_CheckBoxDeleteIntermediates
        '
        Me._CheckBoxDeleteIntermediates.AutoSize = True
        Me._CheckBoxDeleteIntermediates.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._CheckBoxDeleteIntermediates.Location = New System.Drawing.Point(8, 15)
        Me._CheckBoxDeleteIntermediates.Name = "_CheckBoxDeleteIntermediates"
        Me._CheckBoxDeleteIntermediates.Size = New System.Drawing.Size(148, 17)
        Me._CheckBoxDeleteIntermediates.TabIndex = 18
        Me._CheckBoxDeleteIntermediates.TabStop = False
        Me._CheckBoxDeleteIntermediates.Text = "Delete Intermediate Files"
        Me._ToolTipMainWindow.SetToolTip(Me._CheckBoxDeleteIntermediates, "Once an illustration is complete, any intermediate files are deleted.")
        Me._CheckBoxDeleteIntermediates.UseVisualStyleBackColor = True
        '
        '_CheckBoxKeepCacheFiles
        '
        Me._CheckBoxKeepCacheFiles.AutoSize = True
        Me._CheckBoxKeepCacheFiles.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._CheckBoxKeepCacheFiles.Location = New System.Drawing.Point(22, 62)
        Me._CheckBoxKeepCacheFiles.Name = "_CheckBoxKeepCacheFiles"
        Me._CheckBoxKeepCacheFiles.Size = New System.Drawing.Size(51, 17)
        Me._CheckBoxKeepCacheFiles.TabIndex = 17
        Me._CheckBoxKeepCacheFiles.TabStop = False
        Me._CheckBoxKeepCacheFiles.Text = "Keep"
        Me._ToolTipMainWindow.SetToolTip(Me._CheckBoxKeepCacheFiles, "Files used in ILM extraction are kept in the temporary local cache to speed up ru" & _
                "ns of the same information file in the same installation. Note that the cache is" & _
                " updated as needed. ")
        Me._CheckBoxKeepCacheFiles.UseVisualStyleBackColor = True
        '
        '_CheckBoxDownloadMissingFiles
        '
        Me._CheckBoxDownloadMissingFiles.AutoSize = True
        Me._CheckBoxDownloadMissingFiles.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._CheckBoxDownloadMissingFiles.Location = New System.Drawing.Point(22, 94)
        Me._CheckBoxDownloadMissingFiles.Name = "_CheckBoxDownloadMissingFiles"
        Me._CheckBoxDownloadMissingFiles.Size = New System.Drawing.Size(89, 17)
        Me._CheckBoxDownloadMissingFiles.TabIndex = 16
        Me._CheckBoxDownloadMissingFiles.TabStop = False
        Me._CheckBoxDownloadMissingFiles.Text = "Download"
        Me._ToolTipMainWindow.SetToolTip(Me._CheckBoxDownloadMissingFiles, "If a zipped / archive file missing from the Archive Files folder needs to be extr" & _
                "acted from then the program will go out and attempt to download it")
        Me._CheckBoxDownloadMissingFiles.UseVisualStyleBackColor = True
        '
        '_CheckBoxEnableDebugMode
        '
        Me._CheckBoxEnableDebugMode.AutoSize = True
        Me._CheckBoxEnableDebugMode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._CheckBoxEnableDebugMode.Location = New System.Drawing.Point(22, 111)
        Me._CheckBoxEnableDebugMode.Name = "_CheckBoxEnableDebugMode"
        Me._CheckBoxEnableDebugMode.Size = New System.Drawing.Size(86, 17)
        Me._CheckBoxEnableDebugMode.TabIndex = 15
        Me._CheckBoxEnableDebugMode.TabStop = False
        Me._CheckBoxEnableDebugMode.Text = "Debug Mode"
        Me._ToolTipMainWindow.SetToolTip(Me._CheckBoxEnableDebugMode, "Activating the debug mode causes lightguard to apply a heightened level of redund" & _
                "ancy when checking data against erroneous assumptions. ")
        Me._CheckBoxEnableDebugMode.UseVisualStyleBackColor = True
        '
        '_CheckBoxShowHiddenPlayers
        '
        Me._CheckBoxShowHiddenPlayers.AutoSize = True
        Me._CheckBoxShowHiddenPlayers.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._CheckBoxShowHiddenPlayers.Location = New System.Drawing.Point(8, 31)
        Me._CheckBoxShowHiddenPlayers.Name = "_CheckBoxShowHiddenPlayers"
        Me._CheckBoxShowHiddenPlayers.Size = New System.Drawing.Size(155, 17)
        Me._CheckBoxShowHiddenPlayers.TabIndex = 15
        Me._CheckBoxShowHiddenPlayers.TabStop = False
        Me._CheckBoxShowHiddenPlayers.Text = "Show Hidden Players"
        Me._ToolTipMainWindow.SetToolTip(Me._CheckBoxShowHiddenPlayers, "Even is not usually shown by the data management functions, game data for hidden" & _
                " players can be examined by lightguard. ")
        Me._CheckBoxShowHiddenPlayers.UseVisualStyleBackColor = True
        '
        '_CheckBoxShowHiddenCites
        '
        Me._CheckBoxShowHiddenCites.AutoSize = True
        Me._CheckBoxShowHiddenCites.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._CheckBoxShowHiddenCites.Location = New System.Drawing.Point(8, 14)
        Me._CheckBoxShowHiddenCites.Name = "_CheckBoxShowHiddenCites"
        Me._CheckBoxShowHiddenCites.Size = New System.Drawing.Size(166, 17)
        Me._CheckBoxShowHiddenCites.TabIndex = 14
        Me._CheckBoxShowHiddenCites.TabStop = False
        Me._CheckBoxShowHiddenCites.Text = "Show Hidden City States"
        Me._ToolTipMainWindow.SetToolTip(Me._CheckBoxShowHiddenCites, "Sid Meier's Civilization 4 includes many unused (by default) city-states that may" & _
                " be present in some modified SAV files. So-called 'gamma' entries may also be in" & _
                "cluded.")
        Me._CheckBoxShowHiddenCites.UseVisualStyleBackColor = True
        '
        '_PictureBoxMapPicture
        '
        Me._PictureBoxMapPicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._PictureBoxMapPicture.ErrorImage = Nothing
        Me._PictureBoxMapPicture.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._PictureBoxMapPicture.InitialImage = Nothing
        Me._PictureBoxMapPicture.Location = New System.Drawing.Point(291, 25)
        Me._PictureBoxMapPicture.Name = "_PictureBoxMapPicture"
        Me._PictureBoxMapPicture.Size = New System.Drawing.Size(20, 20)
        Me._PictureBoxMapPicture.TabIndex = 39
        Me._PictureBoxMapPicture.TabStop = False
        '
        '_TextBoxMapGuideFile
        '
        Me._TextBoxMapGuideFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._TextBoxMapGuideFile.BackColor = System.Drawing.SystemColors.Window
        Me._TextBoxMapGuideFile.ForeColor = System.Drawing.Color.Black
        Me._TextBoxMapGuideFile.Location = New System.Drawing.Point(10, 24)
        Me._TextBoxMapGuideFile.Name = "_TextBoxMapGuideFile"
        Me._TextBoxMapGuideFile.Size = New System.Drawing.Size(246, 21)
        Me._TextBoxMapGuideFile.TabIndex = 0
        Me._TextBoxMapGuideFile.TabStop = False
        '
        '_LabelMapSelection
        '
        Me._LabelMapSelection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._LabelMapSelection.BackColor = System.Drawing.Color.Transparent
        Me._LabelMapSelection.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._LabelMapSelection.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelMapSelection.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._LabelMapSelection.Location = New System.Drawing.Point(10, 409)
        Me._LabelMapSelection.Name = "_LabelMapSelection"
        Me._LabelMapSelection.Size = New System.Drawing.Size(424, 41)
        Me._LabelMapSelection.TabIndex = 41
        Me._LabelMapSelection.Text = "No Guide Selected"
        Me._LabelMapSelection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_LinkLabelBrowseMaps
        '
        Me._LinkLabelBrowseMaps.AutoSize = True
        Me._LinkLabelBrowseMaps.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me._LinkLabelBrowseMaps.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._LinkLabelBrowseMaps.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me._LinkLabelBrowseMaps.LinkColor = System.Drawing.SystemColors.HotTrack
        Me._LinkLabelBrowseMaps.Location = New System.Drawing.Point(7, 7)
        Me._LinkLabelBrowseMaps.Name = "_LinkLabelBrowseMaps"
        Me._LinkLabelBrowseMaps.Size = New System.Drawing.Size(84, 14)
        Me._LinkLabelBrowseMaps.TabIndex = 47
        Me._LinkLabelBrowseMaps.TabStop = True
        Me._LinkLabelBrowseMaps.Text = "Pick Folder"
        '
        '_ButtonScanMaps
        '
        Me._ButtonScanMaps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ButtonScanMaps.Image = My.Resources.Resources.ImgScanFolder
        Me._ButtonScanMaps.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonScanMaps.Location = New System.Drawing.Point(262, 23)
        Me._ButtonScanMaps.Name = "_ButtonScanMaps"
        Me._ButtonScanMaps.Size = New System.Drawing.Size(23, 23)
        Me._ButtonScanMaps.TabIndex = 50
        Me._ButtonScanMaps.TabStop = False
        Me._ButtonScanMaps.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._ButtonScanMaps.UseVisualStyleBackColor = True
        '
        '_DataContextMenuStrip
        '
        Me._DataContextMenuStrip.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me._DataContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._DataMenuItemEditSelection, Me._DataMenuItemDeleteSelection, Me._DataMenuItemClearSelection, Me._DataMenuItemDeleteAll})
        Me._DataContextMenuStrip.Name = "ModelListContextMenuStrip"
        Me._DataContextMenuStrip.ShowCheckMargin = True
        Me._DataContextMenuStrip.ShowImageMargin = False
        Me._DataContextMenuStrip.ShowItemToolTips = False
        Me._DataContextMenuStrip.Size = New System.Drawing.Size(158, 92)
        '
        '_DataMenuItemEditSelection
        '
        Me._DataMenuItemEditSelection.Name = "_EntryMenuItemEditSelection"
        Me._DataMenuItemEditSelection.Size = New System.Drawing.Size(157, 22)
        Me._DataMenuItemEditSelection.Text = "Edit Selection"
        '
        '_DataMenuItemDeleteSelection
        '
        Me._DataMenuItemDeleteSelection.Name = "_EntryMenuItemDeleteSelection"
        Me._DataMenuItemDeleteSelection.Size = New System.Drawing.Size(157, 22)
        Me._DataMenuItemDeleteSelection.Text = "Delete Selection"
        '
        '_DataMenuItemClearSelection
        '
        Me._DataMenuItemClearSelection.Name = "_EntryMenuItemClearSelection"
        Me._DataMenuItemClearSelection.Size = New System.Drawing.Size(157, 22)
        Me._DataMenuItemClearSelection.Text = "Clear Selection"
        '
        '_DataMenuItemDeleteAll
        '
        Me._DataMenuItemDeleteAll.Name = "_EntryMenuItemDeleteAll"
        Me._DataMenuItemDeleteAll.Size = New System.Drawing.Size(157, 22)
        Me._DataMenuItemDeleteAll.Text = "Delete All"
        '
        '_BackgroundWorkerScanDirectory
        '
        Me._BackgroundWorkerScanDirectory.WorkerReportsProgress = True
        Me._BackgroundWorkerScanDirectory.WorkerSupportsCancellation = True
        '
        '_BackgroundWorkerUpdates
        '
        Me._BackgroundWorkerUpdates.WorkerReportsProgress = True
        Me._BackgroundWorkerUpdates.WorkerSupportsCancellation = True
        '
        '_ToolTipOther
        '
        Me._ToolTipOther.AutomaticDelay = 1
        Me._ToolTipOther.AutoPopDelay = 2500
        Me._ToolTipOther.InitialDelay = 250
        Me._ToolTipOther.ReshowDelay = 0
        Me._ToolTipOther.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me._ToolTipOther.UseAnimation = False
        Me._ToolTipOther.UseFading = False
        '
        '_BackgroundWorkerFileDownload
        '
        Me._BackgroundWorkerFileDownload.WorkerReportsProgress = True
        Me._BackgroundWorkerFileDownload.WorkerSupportsCancellation = True
        '
        '_PanelMapTypes
        '
        Me._PanelMapTypes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._PanelMapTypes.Controls.Add(Me._ButtonClearAllModTypes)
        Me._PanelMapTypes.Controls.Add(Me._ButtonSelectAllModTypes)
        Me._PanelMapTypes.Controls.Add(Me._ButtonRemoveModType)
        Me._PanelMapTypes.Controls.Add(Me._ButtonAddModType)
        Me._PanelMapTypes.Controls.Add(Me._ButtonSelectAllMaps)
        Me._PanelMapTypes.Location = New System.Drawing.Point(351, 17)
        Me._PanelMapTypes.Name = "_PanelMapTypes"
        Me._PanelMapTypes.Size = New System.Drawing.Size(86, 58)
        Me._PanelMapTypes.TabIndex = 59
        '
        '_ButtonClearAllModTypes
        '
        Me._ButtonClearAllModTypes.Image = My.Resources.Resources.ImgClearAll
        Me._ButtonClearAllModTypes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonClearAllModTypes.Location = New System.Drawing.Point(3, 30)
        Me._ButtonClearAllModTypes.Name = "_ButtonClearAllModTypes"
        Me._ButtonClearAllModTypes.Size = New System.Drawing.Size(26, 25)
        Me._ButtonClearAllModTypes.TabIndex = 61
        Me._ButtonClearAllModTypes.TabStop = False
        Me._ButtonClearAllModTypes.UseVisualStyleBackColor = True
        '
        '_ButtonSelectAllModTypes
        '
        Me._ButtonSelectAllModTypes.Image = My.Resources.Resources.ImgSelectAll
        Me._ButtonSelectAllModTypes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonSelectAllModTypes.Location = New System.Drawing.Point(30, 30)
        Me._ButtonSelectAllModTypes.Name = "_ButtonSelectAllModTypes"
        Me._ButtonSelectAllModTypes.Size = New System.Drawing.Size(26, 25)
        Me._ButtonSelectAllModTypes.TabIndex = 59
        Me._ButtonSelectAllModTypes.TabStop = False
        Me._ButtonSelectAllModTypes.UseVisualStyleBackColor = True
        '
        '_ButtonRemoveModType
        '
        Me._ButtonRemoveModType.Image = My.Resources.Resources.ImgMinus
        Me._ButtonRemoveModType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonRemoveModType.Location = New System.Drawing.Point(30, 4)
        Me._ButtonRemoveModType.Name = "_ButtonRemoveModType"
        Me._ButtonRemoveModType.Size = New System.Drawing.Size(26, 25)
        Me._ButtonRemoveModType.TabIndex = 58
        Me._ButtonRemoveModType.TabStop = False
        Me._ButtonRemoveModType.UseVisualStyleBackColor = True
        '
        '_ButtonAddModType
        '
        Me._ButtonAddModType.Image = My.Resources.Resources.ImgCancel
        Me._ButtonAddModType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonAddModType.Location = New System.Drawing.Point(57, 4)
        Me._ButtonAddModType.Name = "_ButtonAddModType"
        Me._ButtonAddModType.Size = New System.Drawing.Size(26, 25)
        Me._ButtonAddModType.TabIndex = 57
        Me._ButtonAddModType.TabStop = False
        Me._ButtonAddModType.UseVisualStyleBackColor = True
        '
        '_ButtonSelectAllMaps
        '
        Me._ButtonSelectAllMaps.Image = My.Resources.Resources.ImgSelectMaps
        Me._ButtonSelectAllMaps.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonSelectAllMaps.Location = New System.Drawing.Point(57, 30)
        Me._ButtonSelectAllMaps.Name = "_ButtonSelectAllMaps"
        Me._ButtonSelectAllMaps.Size = New System.Drawing.Size(26, 25)
        Me._ButtonSelectAllMaps.TabIndex = 60
        Me._ButtonSelectAllMaps.TabStop = False
        Me._ButtonSelectAllMaps.UseVisualStyleBackColor = True
        '
        '_TabControlMainWindow
        '
        Me._TabControlMainWindow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._TabControlMainWindow.ContextMenuStrip = Me._FileContextMenuStrip
        Me._TabControlMainWindow.Controls.Add(Me._DownloadTab)
        Me._TabControlMainWindow.Controls.Add(Me._FileTab)
        Me._TabControlMainWindow.Controls.Add(Me._MapTab)
        Me._TabControlMainWindow.Controls.Add(Me._InfoTab)
        Me._TabControlMainWindow.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me._TabControlMainWindow.ImageList = Me._ImageListMainWindowTabs
        Me._TabControlMainWindow.Location = New System.Drawing.Point(10, 58)
        Me._TabControlMainWindow.Name = "_TabControlMainWindow"
        Me._TabControlMainWindow.SelectedIndex = 0
        Me._TabControlMainWindow.Size = New System.Drawing.Size(425, 346)
        Me._TabControlMainWindow.TabIndex = 0
        Me._TabControlMainWindow.TabStop = False
        '
        '_DownloadTab
        '
        Me._DownloadTab.Controls.Add(Me._DownloadListView)
        Me._DownloadTab.Controls.Add(Me._ButtonRefreshView)
        Me._DownloadTab.Controls.Add(Me._ButtonAddFilterViewData)
        Me._DownloadTab.Controls.Add(Me._LabelDownloadCount)
        Me._DownloadTab.Controls.Add(Me._ButtonAdjustFiltersSorters)
        Me._DownloadTab.Controls.Add(Me._ButtonFilterViews)
        Me._DownloadTab.Controls.Add(Me._ButtonDownloadSelection)
        Me._DownloadTab.ImageIndex = 0
        Me._DownloadTab.Location = New System.Drawing.Point(4, 23)
        Me._DownloadTab.Name = "_DownloadTab"
        Me._DownloadTab.Padding = New System.Windows.Forms.Padding(3)
        Me._DownloadTab.Size = New System.Drawing.Size(417, 319)
        Me._DownloadTab.TabIndex = 0
        Me._DownloadTab.Text = "Filter"
        Me._DownloadTab.UseVisualStyleBackColor = True
        '
        '_DownloadListView
        '
        Me._DownloadListView.AllowColumnReorder = True
        Me._DownloadListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._DownloadListView.BackgroundImage = My.Resources.Resources.ImgBackCivUnitUA
        Me._DownloadListView.BackgroundImageTiled = True
        Me._DownloadListView.CheckBoxes = True
        Me._DownloadListView.ContextMenuStrip = Me._DownloadContextMenuStrip
        Me._DownloadListView.FullRowSelect = True
        Me._DownloadListView.LabelWrap = False
        Me._DownloadListView.Location = New System.Drawing.Point(6, 23)
        Me._DownloadListView.MultiSelect = False
        Me._DownloadListView.Name = "_DownloadListView"
        Me._DownloadListView.ShowGroups = False
        Me._DownloadListView.Size = New System.Drawing.Size(304, 292)
        Me._DownloadListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me._DownloadListView.TabIndex = 0
        Me._DownloadListView.UseCompatibleStateImageBehavior = False
        Me._DownloadListView.View = System.Windows.Forms.View.Details
        '
        '_ButtonRefreshView
        '
        Me._ButtonRefreshView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ButtonRefreshView.Image = My.Resources.Resources.ImgClose
        Me._ButtonRefreshView.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ButtonRefreshView.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonRefreshView.Location = New System.Drawing.Point(314, 22)
        Me._ButtonRefreshView.Name = "_ButtonRefreshView"
        Me._ButtonRefreshView.Size = New System.Drawing.Size(95, 25)
        Me._ButtonRefreshView.TabIndex = 2
        Me._ButtonRefreshView.TabStop = False
        Me._ButtonRefreshView.Text = "Close"
        Me._ButtonRefreshView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._ButtonRefreshView.UseVisualStyleBackColor = True
        '
        '_ButtonAddFilterViewData
        '
        Me._ButtonAddFilterViewData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ButtonAddFilterViewData.Enabled = False
        Me._ButtonAddFilterViewData.Image = My.Resources.Resources.ImgMagnify
        Me._ButtonAddFilterViewData.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ButtonAddFilterViewData.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonAddFilterViewData.Location = New System.Drawing.Point(314, 148)
        Me._ButtonAddFilterViewData.Name = "_ButtonAddFilterViewData"
        Me._ButtonAddFilterViewData.Size = New System.Drawing.Size(95, 36)
        Me._ButtonAddFilterViewData.TabIndex = 4
        Me._ButtonAddFilterViewData.TabStop = False
        Me._ButtonAddFilterViewData.Text = "View"
        Me._ButtonAddFilterViewData.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._ButtonAddFilterViewData.UseVisualStyleBackColor = True
        '
        '_LabelDownloadCount
        '
        Me._LabelDownloadCount.AutoSize = True
        Me._LabelDownloadCount.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me._LabelDownloadCount.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._LabelDownloadCount.Location = New System.Drawing.Point(3, 6)
        Me._LabelDownloadCount.Name = "_LabelDownloadCount"
        Me._LabelDownloadCount.Size = New System.Drawing.Size(125, 14)
        Me._LabelDownloadCount.TabIndex = 26
        Me._LabelDownloadCount.Text = "No Overall Analysis"
        '
        '_ButtonAdjustFiltersSorters
        '
        Me._ButtonAdjustFiltersSorters.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ButtonAdjustFiltersSorters.Image = My.Resources.Resources.ImgAdjust
        Me._ButtonAdjustFiltersSorters.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ButtonAdjustFiltersSorters.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonAdjustFiltersSorters.Location = New System.Drawing.Point(314, 279)
        Me._ButtonAdjustFiltersSorters.Name = "_ButtonAdjustFiltersSorters"
        Me._ButtonAdjustFiltersSorters.Size = New System.Drawing.Size(95, 36)
        Me._ButtonAdjustFiltersSorters.TabIndex = 6
        Me._ButtonAdjustFiltersSorters.TabStop = False
        Me._ButtonAdjustFiltersSorters.Text = "Adjust"
        Me._ButtonAdjustFiltersSorters.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._ButtonAdjustFiltersSorters.UseVisualStyleBackColor = True
        '
        '_ButtonFilterViews
        '
        Me._ButtonFilterViews.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ButtonFilterViews.Image = My.Resources.Resources.ImgFilterView
        Me._ButtonFilterViews.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ButtonFilterViews.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonFilterViews.Location = New System.Drawing.Point(314, 237)
        Me._ButtonFilterViews.Name = "_ButtonFilterViews"
        Me._ButtonFilterViews.Size = New System.Drawing.Size(95, 36)
        Me._ButtonFilterViews.TabIndex = 5
        Me._ButtonFilterViews.TabStop = False
        Me._ButtonFilterViews.Text = "Reset"
        Me._ButtonFilterViews.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._ButtonFilterViews.UseVisualStyleBackColor = True
        '
        '_ButtonDownloadSelection
        '
        Me._ButtonDownloadSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ButtonDownloadSelection.Image = My.Resources.Resources.ImgStatusDownload
        Me._ButtonDownloadSelection.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ButtonDownloadSelection.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonDownloadSelection.Location = New System.Drawing.Point(314, 106)
        Me._ButtonDownloadSelection.Name = "_ButtonDownloadSelection"
        Me._ButtonDownloadSelection.Size = New System.Drawing.Size(95, 36)
        Me._ButtonDownloadSelection.TabIndex = 3
        Me._ButtonDownloadSelection.TabStop = False
        Me._ButtonDownloadSelection.Text = "Download"
        Me._ButtonDownloadSelection.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._ButtonDownloadSelection.UseVisualStyleBackColor = True
        '
        '_FileTab
        '
        Me._FileTab.Controls.Add(Me._OverallAnalysisListView)
        Me._FileTab.Controls.Add(Me._ButtonClose)
        Me._FileTab.Controls.Add(Me._LabelAnalysisStatus)
        Me._FileTab.Controls.Add(Me._ButtonFilterViewData)
        Me._FileTab.Controls.Add(Me._ModelsCountLabel)
        Me._FileTab.Controls.Add(Me._ButtonAdjustAnalysis)
        Me._FileTab.Controls.Add(Me._ButtonDeleteSelection)
        Me._FileTab.Controls.Add(Me._ButtonInstallSelection)
        Me._FileTab.ImageIndex = 1
        Me._FileTab.Location = New System.Drawing.Point(4, 23)
        Me._FileTab.Name = "_FileTab"
        Me._FileTab.Size = New System.Drawing.Size(417, 319)
        Me._FileTab.TabIndex = 3
        Me._FileTab.Text = "Analysis"
        Me._FileTab.UseVisualStyleBackColor = True
        '
        '_OverallAnalysisListView
        '
        Me._OverallAnalysisListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._OverallAnalysisListView.BackgroundImage = My.Resources.Resources.ImgBackCivUnitUA
        Me._OverallAnalysisListView.BackgroundImageTiled = True
        Me._OverallAnalysisListView.CheckBoxes = True
        Me._OverallAnalysisListView.ContextMenuStrip = Me._FileContextMenuStrip
        Me._OverallAnalysisListView.FullRowSelect = True
        Me._OverallAnalysisListView.LabelWrap = False
        Me._OverallAnalysisListView.Location = New System.Drawing.Point(6, 23)
        Me._OverallAnalysisListView.MultiSelect = False
        Me._OverallAnalysisListView.Name = "_OverallAnalysisListView"
        Me._OverallAnalysisListView.ShowGroups = False
        Me._OverallAnalysisListView.Size = New System.Drawing.Size(304, 292)
        Me._OverallAnalysisListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me._OverallAnalysisListView.TabIndex = 51
        Me._OverallAnalysisListView.UseCompatibleStateImageBehavior = False
        Me._OverallAnalysisListView.View = System.Windows.Forms.View.Details
        '
        '_ButtonClose
        '
        Me._ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ButtonClose.Image = My.Resources.Resources.ImgClose
        Me._ButtonClose.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ButtonClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonClose.Location = New System.Drawing.Point(314, 22)
        Me._ButtonClose.Name = "_ButtonClose"
        Me._ButtonClose.Size = New System.Drawing.Size(95, 25)
        Me._ButtonClose.TabIndex = 8
        Me._ButtonClose.TabStop = False
        Me._ButtonClose.Text = "Close"
        Me._ButtonClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._ButtonClose.UseVisualStyleBackColor = True
        '
        '_LabelAnalysisStatus
        '
        Me._LabelAnalysisStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._LabelAnalysisStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._LabelAnalysisStatus.Location = New System.Drawing.Point(178, 6)
        Me._LabelAnalysisStatus.Name = "_LabelAnalysisStatus"
        Me._LabelAnalysisStatus.Size = New System.Drawing.Size(231, 13)
        Me._LabelAnalysisStatus.TabIndex = 50
        Me._LabelAnalysisStatus.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        '_ButtonFilterViewData
        '
        Me._ButtonFilterViewData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ButtonFilterViewData.Enabled = False
        Me._ButtonFilterViewData.Image = My.Resources.Resources.ImgMagnify
        Me._ButtonFilterViewData.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ButtonFilterViewData.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonFilterViewData.Location = New System.Drawing.Point(314, 148)
        Me._ButtonFilterViewData.Name = "_ButtonFilterViewData"
        Me._ButtonFilterViewData.Size = New System.Drawing.Size(95, 36)
        Me._ButtonFilterViewData.TabIndex = 10
        Me._ButtonFilterViewData.TabStop = False
        Me._ButtonFilterViewData.Text = "View"
        Me._ButtonFilterViewData.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._ButtonFilterViewData.UseVisualStyleBackColor = True
        '
        '_ModelsCountLabel
        '
        Me._ModelsCountLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ModelsCountLabel.AutoSize = True
        Me._ModelsCountLabel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me._ModelsCountLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ModelsCountLabel.Location = New System.Drawing.Point(3, 6)
        Me._ModelsCountLabel.Name = "_ModelsCountLabel"
        Me._ModelsCountLabel.Size = New System.Drawing.Size(125, 14)
        Me._ModelsCountLabel.TabIndex = 49
        Me._ModelsCountLabel.Text = "No Overall Analysis"
        '
        '_ButtonAdjustAnalysis
        '
        Me._ButtonAdjustAnalysis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ButtonAdjustAnalysis.Image = My.Resources.Resources.ImgAdjust
        Me._ButtonAdjustAnalysis.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ButtonAdjustAnalysis.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonAdjustAnalysis.Location = New System.Drawing.Point(314, 279)
        Me._ButtonAdjustAnalysis.Name = "_ButtonAdjustAnalysis"
        Me._ButtonAdjustAnalysis.Size = New System.Drawing.Size(95, 36)
        Me._ButtonAdjustAnalysis.TabIndex = 12
        Me._ButtonAdjustAnalysis.TabStop = False
        Me._ButtonAdjustAnalysis.Text = "Adjust"
        Me._ButtonAdjustAnalysis.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._ButtonAdjustAnalysis.UseVisualStyleBackColor = True
        '
        '_ButtonDeleteSelection
        '
        Me._ButtonDeleteSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ButtonDeleteSelection.Image = My.Resources.Resources.ImgFilterView
        Me._ButtonDeleteSelection.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ButtonDeleteSelection.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonDeleteSelection.Location = New System.Drawing.Point(314, 237)
        Me._ButtonDeleteSelection.Name = "_ButtonDeleteSelection"
        Me._ButtonDeleteSelection.Size = New System.Drawing.Size(95, 36)
        Me._ButtonDeleteSelection.TabIndex = 11
        Me._ButtonDeleteSelection.TabStop = False
        Me._ButtonDeleteSelection.Text = "Reset"
        Me._ButtonDeleteSelection.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._ButtonDeleteSelection.UseVisualStyleBackColor = True
        '
        '_ButtonInstallSelection
        '
        Me._ButtonInstallSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._ButtonInstallSelection.Image = My.Resources.Resources.ImgStar
        Me._ButtonInstallSelection.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._ButtonInstallSelection.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._ButtonInstallSelection.Location = New System.Drawing.Point(314, 106)
        Me._ButtonInstallSelection.Name = "_ButtonInstallSelection"
        Me._ButtonInstallSelection.Size = New System.Drawing.Size(95, 36)
        Me._ButtonInstallSelection.TabIndex = 9
        Me._ButtonInstallSelection.TabStop = False
        Me._ButtonInstallSelection.Text = "Extract"
        Me._ButtonInstallSelection.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me._ButtonInstallSelection.UseVisualStyleBackColor = True
        '
        '_MapTab
        '
        Me._MapTab.Controls.Add(Me._GroupBoxMapView)
        Me._MapTab.Controls.Add(Me._DataNamesGroup)
        Me._MapTab.Controls.Add(Me._GroupBoxFileOptions)
        Me._MapTab.Controls.Add(Me._GroupBoxOtherOptions)
        Me._MapTab.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me._MapTab.ImageIndex = 2
        Me._MapTab.Location = New System.Drawing.Point(4, 23)
        Me._MapTab.Name = "_MapTab"
        Me._MapTab.Padding = New System.Windows.Forms.Padding(3)
        Me._MapTab.Size = New System.Drawing.Size(417, 319)
        Me._MapTab.TabIndex = 1
        Me._MapTab.Text = "Map"
        Me._MapTab.UseVisualStyleBackColor = True
        '
        '_GroupBoxMapView
        '
        Me._GroupBoxMapView.Controls.Add(Me._CheckBoxUseSmartCache)
        Me._GroupBoxMapView.Location = New System.Drawing.Point(3, 3)
        Me._GroupBoxMapView.Name = "_GroupBoxMapView"
        Me._GroupBoxMapView.Size = New System.Drawing.Size(174, 37)
        Me._GroupBoxMapView.TabIndex = 28
        Me._GroupBoxMapView.TabStop = False
        Me._GroupBoxMapView.Text = "Map View Options"
        '
        '_DataNamesGroup
        '
        Me._DataNamesGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._DataNamesGroup.Controls.Add(Me._LabelCustomDataNames)
        Me._DataNamesGroup.Controls.Add(Me._LabelDataNamesSelect)
        Me._DataNamesGroup.Controls.Add(Me._DataNamesSelectBox)
        Me._DataNamesGroup.Location = New System.Drawing.Point(246, 3)
        Me._DataNamesGroup.Name = "_DataNamesGroup"
        Me._DataNamesGroup.Size = New System.Drawing.Size(165, 79)
        Me._DataNamesGroup.TabIndex = 27
        Me._DataNamesGroup.TabStop = False
        Me._DataNamesGroup.Text = "Group Data Values"
        '
        '_LabelCustomDataNames
        '
        Me._LabelCustomDataNames.AutoSize = True
        Me._LabelCustomDataNames.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._LabelCustomDataNames.Location = New System.Drawing.Point(6, 57)
        Me._LabelCustomDataNames.Name = "_LabelCustomDataNames"
        Me._LabelCustomDataNames.Size = New System.Drawing.Size(135, 13)
        Me._LabelCustomDataNames.TabIndex = 2
        Me._LabelCustomDataNames.Text = "Label Text Data Values"
        '
        '_LabelDataNamesSelect
        '
        Me._LabelDataNamesSelect.AutoSize = True
        Me._LabelDataNamesSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._LabelDataNamesSelect.Location = New System.Drawing.Point(6, 44)
        Me._LabelDataNamesSelect.Name = "_LabelDataNamesSelect"
        Me._LabelDataNamesSelect.Size = New System.Drawing.Size(65, 13)
        Me._LabelDataNamesSelect.TabIndex = 1
        Me._LabelDataNamesSelect.Text = "Select Entry"
        '
        '_DataNamesSelectBox
        '
        Me._DataNamesSelectBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._DataNamesSelectBox.FormattingEnabled = True
        Me._DataNamesSelectBox.Location = New System.Drawing.Point(6, 20)
        Me._DataNamesSelectBox.Name = "_DataNamesSelectBox"
        Me._DataNamesSelectBox.Size = New System.Drawing.Size(153, 21)
        Me._DataNamesSelectBox.TabIndex = 0
        Me._DataNamesSelectBox.TabStop = False
        '
        '_GroupBoxFileOptions
        '
        Me._GroupBoxFileOptions.Controls.Add(Me._CheckBoxAlwaysUse7ZipApp)
        Me._GroupBoxFileOptions.Controls.Add(Me._CheckBoxKeepParamFile)
        Me._GroupBoxFileOptions.Controls.Add(Me._CheckBoxOverwriteOutputFiles)
        Me._GroupBoxFileOptions.Controls.Add(Me._CheckBoxDeleteIntermediates)
        Me._GroupBoxFileOptions.Controls.Add(Me._CheckBoxKeepCacheFiles)
        Me._GroupBoxFileOptions.Controls.Add(Me._CheckBoxDownloadMissingFiles)
        Me._GroupBoxFileOptions.Controls.Add(Me._CheckBoxEnableDebugMode)
        Me._GroupBoxFileOptions.Location = New System.Drawing.Point(3, 106)
        Me._GroupBoxFileOptions.Name = "_GroupBoxFileOptions"
        Me._GroupBoxFileOptions.Size = New System.Drawing.Size(174, 132)
        Me._GroupBoxFileOptions.TabIndex = 26
        Me._GroupBoxFileOptions.TabStop = False
        Me._GroupBoxFileOptions.Text = "File Options"
        '
        '_GroupBoxOtherOptions
        '
        Me._GroupBoxOtherOptions.Controls.Add(Me._CheckBoxShowHiddenPlayers)
        Me._GroupBoxOtherOptions.Controls.Add(Me._CheckBoxShowHiddenCites)
        Me._GroupBoxOtherOptions.Location = New System.Drawing.Point(3, 46)
        Me._GroupBoxOtherOptions.Name = "_GroupBoxOtherOptions"
        Me._GroupBoxOtherOptions.Size = New System.Drawing.Size(174, 54)
        Me._GroupBoxOtherOptions.TabIndex = 25
        Me._GroupBoxOtherOptions.TabStop = False
        Me._GroupBoxOtherOptions.Text = "Filter"
        '
        '_InfoTab
        '
        Me._InfoTab.Controls.Add(Me._LabelMapType)
        Me._InfoTab.Controls.Add(Me._LabelMapHeader)
        Me._InfoTab.Controls.Add(Me._LabelGuidesHeader)
        Me._InfoTab.Controls.Add(Me._LabelGuidesAvailable)
        Me._InfoTab.Controls.Add(Me._PictureBoxGuideTileBackplane)
        Me._InfoTab.Controls.Add(Me._LabelGuideTypeDescriptor)
        Me._InfoTab.Controls.Add(Me._LinkLabelGuideDetails)
        Me._InfoTab.Controls.Add(Me._LinkLabelGuideName)
        Me._InfoTab.Controls.Add(Me._LabelGuideTileMapCount)
        Me._InfoTab.Controls.Add(Me._PictureBoxLogoRight)
        Me._InfoTab.Controls.Add(Me._LabelTitle)
        Me._InfoTab.Controls.Add(Me._PictureBoxLogoLeft)
        Me._InfoTab.ImageIndex = 3
        Me._InfoTab.Location = New System.Drawing.Point(4, 23)
        Me._InfoTab.Name = "_InfoTab"
        Me._InfoTab.Size = New System.Drawing.Size(417, 319)
        Me._InfoTab.TabIndex = 2
        Me._InfoTab.Text = "Other"
        Me._InfoTab.UseVisualStyleBackColor = True
        '
        '_LabelMapType
        '
        Me._LabelMapType.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._LabelMapType.Font = New System.Drawing.Font("Verdana", 6.75!)
        Me._LabelMapType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._LabelMapType.Location = New System.Drawing.Point(225, 86)
        Me._LabelMapType.Name = "_LabelMapType"
        Me._LabelMapType.Size = New System.Drawing.Size(87, 24)
        Me._LabelMapType.TabIndex = 59
        Me._LabelMapType.Text = "Earth"
        Me._LabelMapType.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelMapHeader
        '
        Me._LabelMapHeader.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._LabelMapHeader.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me._LabelMapHeader.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._LabelMapHeader.Location = New System.Drawing.Point(224, 75)
        Me._LabelMapHeader.Name = "_LabelMapHeader"
        Me._LabelMapHeader.Size = New System.Drawing.Size(90, 11)
        Me._LabelMapHeader.TabIndex = 58
        Me._LabelMapHeader.Text = "Install Maps"
        Me._LabelMapHeader.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelGuidesHeader
        '
        Me._LabelGuidesHeader.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._LabelGuidesHeader.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me._LabelGuidesHeader.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._LabelGuidesHeader.Location = New System.Drawing.Point(96, 76)
        Me._LabelGuidesHeader.Name = "_LabelGuidesHeader"
        Me._LabelGuidesHeader.Size = New System.Drawing.Size(90, 11)
        Me._LabelGuidesHeader.TabIndex = 56
        Me._LabelGuidesHeader.Text = "Install New Map (GD8/GD9/SAV/Others)"
        Me._LabelGuidesHeader.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelGuidesAvailable
        '
        Me._LabelGuidesAvailable.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._LabelGuidesAvailable.Font = New System.Drawing.Font("Verdana", 6.75!)
        Me._LabelGuidesAvailable.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._LabelGuidesAvailable.Location = New System.Drawing.Point(98, 86)
        Me._LabelGuidesAvailable.Name = "_LabelGuidesAvailable"
        Me._LabelGuidesAvailable.Size = New System.Drawing.Size(86, 22)
        Me._LabelGuidesAvailable.TabIndex = 55
        Me._LabelGuidesAvailable.Text = "Maps Available (GD0-Guide)"
        Me._LabelGuidesAvailable.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_PictureBoxGuideTileBackplane
        '
        Me._PictureBoxGuideTileBackplane.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._PictureBoxGuideTileBackplane.Cursor = System.Windows.Forms.Cursors.Hand
        Me._PictureBoxGuideTileBackplane.Image = My.Resources.Resources.ImgBackCivUnitUR
        Me._PictureBoxGuideTileBackplane.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._PictureBoxGuideTileBackplane.Location = New System.Drawing.Point(137, 268)
        Me._PictureBoxGuideTileBackplane.Name = "_PictureBoxGuideTileBackplane"
        Me._PictureBoxGuideTileBackplane.Size = New System.Drawing.Size(147, 47)
        Me._PictureBoxGuideTileBackplane.TabIndex = 51
        Me._PictureBoxGuideTileBackplane.TabStop = False
        '
        '_LabelGuideTypeDescriptor
        '
        Me._LabelGuideTypeDescriptor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._LabelGuideTypeDescriptor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._LabelGuideTypeDescriptor.Location = New System.Drawing.Point(15, 147)
        Me._LabelGuideTypeDescriptor.Name = "_LabelGuideTypeDescriptor"
        Me._LabelGuideTypeDescriptor.Size = New System.Drawing.Size(383, 90)
        Me._LabelGuideTypeDescriptor.TabIndex = 50
        Me._LabelGuideTypeDescriptor.Text = "No guide file is selected for installation. Select a file to review its contents."
        Me._LabelGuideTypeDescriptor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_LinkLabelGuideDetails
        '
        Me._LinkLabelGuideDetails.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._LinkLabelGuideDetails.AutoSize = True
        Me._LinkLabelGuideDetails.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._LinkLabelGuideDetails.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me._LinkLabelGuideDetails.LinkColor = System.Drawing.SystemColors.HotTrack
        Me._LinkLabelGuideDetails.Location = New System.Drawing.Point(246, 122)
        Me._LinkLabelGuideDetails.Name = "_LinkLabelGuideDetails"
        Me._LinkLabelGuideDetails.Size = New System.Drawing.Size(46, 13)
        Me._LinkLabelGuideDetails.TabIndex = 5
        Me._LinkLabelGuideDetails.TabStop = True
        Me._LinkLabelGuideDetails.Text = "Details"
        '
        '_LinkLabelGuideName
        '
        Me._LinkLabelGuideName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._LinkLabelGuideName.AutoSize = True
        Me._LinkLabelGuideName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._LinkLabelGuideName.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me._LinkLabelGuideName.LinkColor = System.Drawing.SystemColors.HotTrack
        Me._LinkLabelGuideName.Location = New System.Drawing.Point(121, 122)
        Me._LinkLabelGuideName.Name = "_LinkLabelGuideName"
        Me._LinkLabelGuideName.Size = New System.Drawing.Size(37, 13)
        Me._LinkLabelGuideName.TabIndex = 4
        Me._LinkLabelGuideName.TabStop = True
        Me._LinkLabelGuideName.Text = "Name"
        Me._LinkLabelGuideName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelGuideTileMapCount
        '
        Me._LabelGuideTileMapCount.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._LabelGuideTileMapCount.AutoSize = True
        Me._LabelGuideTileMapCount.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic)
        Me._LabelGuideTileMapCount.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._LabelGuideTileMapCount.Location = New System.Drawing.Point(120, 40)
        Me._LabelGuideTileMapCount.Name = "_LabelGuideTileMapCount"
        Me._LabelGuideTileMapCount.Size = New System.Drawing.Size(174, 19)
        Me._LabelGuideTileMapCount.TabIndex = 3
        Me._LabelGuideTileMapCount.Text = "Default Map Settings"
        '
        '_PictureBoxLogoRight
        '
        Me._PictureBoxLogoRight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._PictureBoxLogoRight.Image = CType(resources.GetObject("_PictureBoxLogoRight.Image"), System.Drawing.Image)
        Me._PictureBoxLogoRight.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._PictureBoxLogoRight.Location = New System.Drawing.Point(334, 11)
        Me._PictureBoxLogoRight.Name = "_PictureBoxLogoRight"
        Me._PictureBoxLogoRight.Size = New System.Drawing.Size(64, 50)
        Me._PictureBoxLogoRight.TabIndex = 2
        Me._PictureBoxLogoRight.TabStop = False
        '
        '_LabelTitle
        '
        Me._LabelTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._LabelTitle.AutoSize = True
        Me._LabelTitle.Font = New System.Drawing.Font("Verdana", 18.0!)
        Me._LabelTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._LabelTitle.Location = New System.Drawing.Point(85, 11)
        Me._LabelTitle.Name = "_LabelTitle"
        Me._LabelTitle.Size = New System.Drawing.Size(243, 29)
        Me._LabelTitle.TabIndex = 1
        Me._LabelTitle.Text = "Debt Counselor"
        Me._LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_PictureBoxLogoLeft
        '
        Me._PictureBoxLogoLeft.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._PictureBoxLogoLeft.Image = CType(resources.GetObject("_PictureBoxLogoLeft.Image"), System.Drawing.Image)
        Me._PictureBoxLogoLeft.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._PictureBoxLogoLeft.Location = New System.Drawing.Point(15, 11)
        Me._PictureBoxLogoLeft.Name = "_PictureBoxLogoLeft"
        Me._PictureBoxLogoLeft.Size = New System.Drawing.Size(64, 50)
        Me._PictureBoxLogoLeft.TabIndex = 0
        Me._PictureBoxLogoLeft.TabStop = False
        '
        'MainWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 460)
        Me.Controls.Add(Me._LinkLabelBrowseMaps)
        Me.Controls.Add(Me._TextBoxMapGuideFile)
        Me.Controls.Add(Me._PictureBoxMapPicture)
        Me.Controls.Add(Me._PanelMapTypes)
        Me.Controls.Add(Me._TabControlMainWindow)
        Me.Controls.Add(Me._LabelMapSelection)
        Me.Controls.Add(Me._ButtonScanMaps)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.HelpButton = True
        Me.MinimumSize = New System.Drawing.Size(459, 498)
        Me.Name = "MainWindow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Debt Counselor"
        Me._FileContextMenuStrip.ResumeLayout(False)
        Me._DownloadContextMenuStrip.ResumeLayout(False)
        CType(Me._PictureBoxMapPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me._DataContextMenuStrip.ResumeLayout(False)
        Me._PanelMapTypes.ResumeLayout(False)
        Me._TabControlMainWindow.ResumeLayout(False)
        Me._DownloadTab.ResumeLayout(False)
        Me._DownloadTab.PerformLayout()
        Me._FileTab.ResumeLayout(False)
        Me._FileTab.PerformLayout()
        Me._MapTab.ResumeLayout(False)
        Me._GroupBoxMapView.ResumeLayout(False)
        Me._GroupBoxMapView.PerformLayout()
        Me._DataNamesGroup.ResumeLayout(False)
        Me._DataNamesGroup.PerformLayout()
        Me._GroupBoxFileOptions.ResumeLayout(False)
        Me._GroupBoxFileOptions.PerformLayout()
        Me._GroupBoxOtherOptions.ResumeLayout(False)
        Me._GroupBoxOtherOptions.PerformLayout()
        Me._InfoTab.ResumeLayout(False)
        Me._InfoTab.PerformLayout()
        CType(Me._PictureBoxGuideTileBackplane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureBoxLogoRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PictureBoxLogoLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents _SourceDirectory As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents _FileContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _FileMenuItemOptimalModel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _FileMenuItemIncurDebt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _FileItemSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _FileMenuItemIllustrate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _FileMenuItemSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _FileMenuItemSelectNone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _DownloadContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _DownloadMenuItemRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _DownloadMenuItemDownload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _DownloadItemSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _DownloadMenuItemCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _ImageListMainWindowTabs As System.Windows.Forms.ImageList
    Friend WithEvents _ToolTipMainWindow As System.Windows.Forms.ToolTip
    Friend WithEvents _CheckBoxUseSmartCache As System.Windows.Forms.CheckBox
    Friend WithEvents _CheckBoxAlwaysUse7ZipApp As System.Windows.Forms.CheckBox
    Friend WithEvents _CheckBoxKeepParamFile As System.Windows.Forms.CheckBox
    Friend WithEvents _CheckBoxOverwriteOutputFiles As System.Windows.Forms.CheckBox
    Friend WithEvents _CheckBoxDeleteIntermediates As System.Windows.Forms.CheckBox
    Friend WithEvents _CheckBoxKeepCacheFiles As System.Windows.Forms.CheckBox
    Friend WithEvents _CheckBoxDownloadMissingFiles As System.Windows.Forms.CheckBox
    Friend WithEvents _CheckBoxEnableDebugMode As System.Windows.Forms.CheckBox
    Friend WithEvents _CheckBoxShowHiddenPlayers As System.Windows.Forms.CheckBox
    Friend WithEvents _CheckBoxShowHiddenCites As System.Windows.Forms.CheckBox
    Friend WithEvents _PictureBoxMapPicture As System.Windows.Forms.PictureBox
    Friend WithEvents _TextBoxMapGuideFile As System.Windows.Forms.TextBox
    Friend WithEvents _LabelMapSelection As System.Windows.Forms.Label
    Friend WithEvents _LinkLabelBrowseMaps As System.Windows.Forms.LinkLabel
    Friend WithEvents _ButtonScanMaps As System.Windows.Forms.Button
    Friend WithEvents _DataContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _DataMenuItemEditSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _DataMenuItemDeleteSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _DataMenuItemClearSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _DataMenuItemDeleteAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _BackgroundWorkerScanDirectory As System.ComponentModel.BackgroundWorker
    Friend WithEvents _BackgroundWorkerUpdates As System.ComponentModel.BackgroundWorker
    Friend WithEvents _ToolTipOther As System.Windows.Forms.ToolTip
    Friend WithEvents _BackgroundWorkerFileDownload As System.ComponentModel.BackgroundWorker
    Friend WithEvents _PanelMapTypes As System.Windows.Forms.Panel
    Friend WithEvents _ButtonClearAllModTypes As System.Windows.Forms.Button
    Friend WithEvents _ButtonSelectAllModTypes As System.Windows.Forms.Button
    Friend WithEvents _ButtonRemoveModType As System.Windows.Forms.Button
    Friend WithEvents _ButtonAddModType As System.Windows.Forms.Button
    Friend WithEvents _ButtonSelectAllMaps As System.Windows.Forms.Button
    Friend WithEvents _TabControlMainWindow As TabPanelAlt
    Friend WithEvents _DownloadTab As TabPageAlt
    Friend WithEvents _DownloadListView As ListViewAlt
    Friend WithEvents _ButtonRefreshView As System.Windows.Forms.Button
    Friend WithEvents _ButtonAddFilterViewData As System.Windows.Forms.Button
    Friend WithEvents _LabelDownloadCount As System.Windows.Forms.Label
    Friend WithEvents _ButtonAdjustFiltersSorters As System.Windows.Forms.Button
    Friend WithEvents _ButtonFilterViews As System.Windows.Forms.Button
    Friend WithEvents _ButtonDownloadSelection As System.Windows.Forms.Button
    Friend WithEvents _FileTab As TabPageAlt
    Friend WithEvents _OverallAnalysisListView As ListViewAlt
    Friend WithEvents _ButtonClose As System.Windows.Forms.Button
    Friend WithEvents _LabelAnalysisStatus As System.Windows.Forms.Label
    Friend WithEvents _ButtonFilterViewData As System.Windows.Forms.Button
    Friend WithEvents _ModelsCountLabel As System.Windows.Forms.Label
    Friend WithEvents _ButtonAdjustAnalysis As System.Windows.Forms.Button
    Friend WithEvents _ButtonDeleteSelection As System.Windows.Forms.Button
    Friend WithEvents _ButtonInstallSelection As System.Windows.Forms.Button
    Friend WithEvents _MapTab As TabPageAlt
    Friend WithEvents _GroupBoxMapView As System.Windows.Forms.GroupBox
    Friend WithEvents _DataNamesGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _LabelCustomDataNames As System.Windows.Forms.Label
    Friend WithEvents _LabelDataNamesSelect As System.Windows.Forms.Label
    Friend WithEvents _DataNamesSelectBox As System.Windows.Forms.ComboBox
    Friend WithEvents _GroupBoxFileOptions As System.Windows.Forms.GroupBox
    Friend WithEvents _GroupBoxOtherOptions As System.Windows.Forms.GroupBox
    Friend WithEvents _InfoTab As TabPageAlt
    Friend WithEvents _LabelMapType As System.Windows.Forms.Label
    Friend WithEvents _LabelMapHeader As System.Windows.Forms.Label
    Friend WithEvents _LabelGuidesHeader As System.Windows.Forms.Label
    Friend WithEvents _LabelGuidesAvailable As System.Windows.Forms.Label
    Friend WithEvents _PictureBoxGuideTileBackplane As System.Windows.Forms.PictureBox
    Friend WithEvents _LabelGuideTypeDescriptor As System.Windows.Forms.Label
    Friend WithEvents _LinkLabelGuideDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents _LinkLabelGuideName As System.Windows.Forms.LinkLabel
    Friend WithEvents _LabelGuideTileMapCount As System.Windows.Forms.Label
    Friend WithEvents _PictureBoxLogoRight As System.Windows.Forms.PictureBox
    Friend WithEvents _LabelTitle As System.Windows.Forms.Label
    Friend WithEvents _PictureBoxLogoLeft As System.Windows.Forms.PictureBox
End Class
