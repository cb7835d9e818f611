Partial Class fMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fMain))
        Me.PathBrowse = New System.Windows.Forms.FolderBrowserDialog
        Me.r_cxmDetected = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.r_cxmName = New System.Windows.Forms.ToolStripMenuItem
        Me.r_cxmOpenDataPath = New System.Windows.Forms.ToolStripMenuItem
        Me.cxmSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.r_cxmOpenArchive = New System.Windows.Forms.ToolStripMenuItem
        Me.r_cxmDeleteArchive = New System.Windows.Forms.ToolStripMenuItem
        Me.r_cxmConfirmDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.b_cxmDetected = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.b_cxmName = New System.Windows.Forms.ToolStripMenuItem
        Me.b_cxmOpenDataPath = New System.Windows.Forms.ToolStripMenuItem
        Me.cxmSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.b_cxmIgnore = New System.Windows.Forms.ToolStripMenuItem
        Me.imlMain = New System.Windows.Forms.ImageList(Me._components)
        Me.tipMain = New System.Windows.Forms.ToolTip(Me._components)
        Me.o_chkAutoUpdate = New System.Windows.Forms.CheckBox
        Me.o_chkDetectCache = New System.Windows.Forms.CheckBox
        Me.o_chkDetectStandardDB = New System.Windows.Forms.CheckBox
        Me.o_chkDetectApplications = New System.Windows.Forms.CheckBox
        Me.o_chkDetectCustomDB = New System.Windows.Forms.CheckBox
        Me.o_chkDetectFlash = New System.Windows.Forms.CheckBox
        Me.o_chkDetectCloud = New System.Windows.Forms.CheckBox
        Me.o_chkDetectGames = New System.Windows.Forms.CheckBox
        Me.o_chkNoBackupOverwrite = New System.Windows.Forms.CheckBox
        Me.o_chkAddDatestamp = New System.Windows.Forms.CheckBox
        Me.pctSPV = New System.Windows.Forms.PictureBox
        Me.txtBackupPath = New System.Windows.Forms.TextBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lnkBackupPath = New System.Windows.Forms.LinkLabel
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.cxmColumns = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.cxmDataPath = New System.Windows.Forms.ToolStripMenuItem
        Me.cxmMask = New System.Windows.Forms.ToolStripMenuItem
        Me.cxmRegPath = New System.Windows.Forms.ToolStripMenuItem
        Me.cxmNote = New System.Windows.Forms.ToolStripMenuItem
        Me.bwBackup = New System.ComponentModel.BackgroundWorker
        Me.bwRestore = New System.ComponentModel.BackgroundWorker
        Me.tipNote = New System.Windows.Forms.ToolTip(Me._components)
        Me.bwUpdate = New System.ComponentModel.BackgroundWorker
        Me.pnlQuickAccess = New System.Windows.Forms.Panel
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnCustom = New System.Windows.Forms.Button
        Me.btnErrorLog = New System.Windows.Forms.Button
        Me.btnSupportedEntries = New System.Windows.Forms.Button
        Me.btnIgnore = New System.Windows.Forms.Button
        Me.btnOverrides = New System.Windows.Forms.Button
        Me.tabMain = New MainTabControl
        Me.tabMain_Backup = New TabPageItem
        Me.b_alvDetected = New CustomListView
        Me.b_btnRefresh = New System.Windows.Forms.Button
        Me.b_btnStop = New System.Windows.Forms.Button
        Me.b_lblDetected = New System.Windows.Forms.Label
        Me.b_btnSelectNone = New System.Windows.Forms.Button
        Me.b_btnSelectAll = New System.Windows.Forms.Button
        Me.b_btnBackup = New System.Windows.Forms.Button
        Me.tabMain_Restore = New TabPageItem
        Me.r_alvDetected = New CustomListView
        Me.r_btnRefresh = New System.Windows.Forms.Button
        Me.r_lblModDate = New System.Windows.Forms.Label
        Me.r_btnStop = New System.Windows.Forms.Button
        Me.r_lblDetected = New System.Windows.Forms.Label
        Me.r_btnSelectNone = New System.Windows.Forms.Button
        Me.r_btnSelectAll = New System.Windows.Forms.Button
        Me.r_btnRestore = New System.Windows.Forms.Button
        Me.tabMain_Options = New TabPageItem
        Me.o_grpStartup = New System.Windows.Forms.GroupBox
        Me.o_grpLanguage = New System.Windows.Forms.GroupBox
        Me.o_lblVersion = New System.Windows.Forms.Label
        Me.o_lblTranslatedBy = New System.Windows.Forms.Label
        Me.o_cmbLanguage = New System.Windows.Forms.ComboBox
        Me.o_grpDetection = New System.Windows.Forms.GroupBox
        Me.o_grpBackup = New System.Windows.Forms.GroupBox
        Me.tabMain_About = New TabPageItem
        Me.lblDatabaseVersion = New System.Windows.Forms.Label
        Me.lblDatabase = New System.Windows.Forms.Label
        Me.lblProgram = New System.Windows.Forms.Label
        Me.lblProgramVersion = New System.Windows.Forms.Label
        Me.a_pctPayPalDonate = New System.Windows.Forms.PictureBox
        Me.a_lblForumInfo = New System.Windows.Forms.Label
        Me.a_lnkForum = New System.Windows.Forms.LinkLabel
        Me.a_lnkWebsite = New System.Windows.Forms.LinkLabel
        Me.a_lblAuthor = New System.Windows.Forms.Label
        Me.a_pctSGBIcon2 = New System.Windows.Forms.PictureBox
        Me.a_lblQUARANEX = New System.Windows.Forms.Label
        Me.a_pctSGBIcon1 = New System.Windows.Forms.PictureBox
        Me.r_cxmDetected.SuspendLayout()
        Me.b_cxmDetected.SuspendLayout()
        CType(Me.pctSPV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cxmColumns.SuspendLayout()
        Me.pnlQuickAccess.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tabMain_Backup.SuspendLayout()
        Me.tabMain_Restore.SuspendLayout()
        Me.tabMain_Options.SuspendLayout()
        Me.o_grpStartup.SuspendLayout()
        Me.o_grpLanguage.SuspendLayout()
        Me.o_grpDetection.SuspendLayout()
        Me.o_grpBackup.SuspendLayout()
        Me.tabMain_About.SuspendLayout()
        CType(Me.a_pctPayPalDonate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.a_pctSGBIcon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.a_pctSGBIcon1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PathBrowse
        '
        Me.PathBrowse.Description = "Select Game Folder"
        '
        'r_cxmDetected
        '
        Me.r_cxmDetected.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.r_cxmDetected.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.r_cxmName, Me.r_cxmOpenDataPath, Me.cxmSep1, Me.r_cxmOpenArchive, Me.r_cxmDeleteArchive})
        Me.r_cxmDetected.Name = "r_cxmDetected"
        Me.r_cxmDetected.ShowItemToolTips = False
        Me.r_cxmDetected.Size = New System.Drawing.Size(152, 98)
        '
        'r_cxmName
        '
        Me.r_cxmName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.r_cxmName.Enabled = False
        Me.r_cxmName.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.r_cxmName.Name = "r_cxmName"
        Me.r_cxmName.Size = New System.Drawing.Size(151, 22)
        '
        'r_cxmOpenDataPath
        '
        Me.r_cxmOpenDataPath.Image = My.Resources.Resources.ImgAddMaps
        Me.r_cxmOpenDataPath.Name = "r_cxmOpenDataPath"
        Me.r_cxmOpenDataPath.Size = New System.Drawing.Size(151, 22)
        Me.r_cxmOpenDataPath.Text = "Incur Debt"
        '
        'cxmSep1
        '
        Me.cxmSep1.Name = "cxmSep1"
        Me.cxmSep1.Size = New System.Drawing.Size(148, 6)
        '
        'r_cxmOpenArchive
        '
        Me.r_cxmOpenArchive.Image = My.Resources.Resources.ImgIllustrate
        Me.r_cxmOpenArchive.Name = "r_cxmOpenArchive"
        Me.r_cxmOpenArchive.Size = New System.Drawing.Size(151, 22)
        Me.r_cxmOpenArchive.Text = "Illustrate"
        '
        'r_cxmDeleteArchive
        '
        Me.r_cxmDeleteArchive.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.r_cxmConfirmDelete})
        Me.r_cxmDeleteArchive.Image = My.Resources.Resources.ImgCheckAll
        Me.r_cxmDeleteArchive.Name = "r_cxmDeleteArchive"
        Me.r_cxmDeleteArchive.Size = New System.Drawing.Size(151, 22)
        Me.r_cxmDeleteArchive.Text = "Select All"
        '
        'r_cxmConfirmDelete
        '
        Me.r_cxmConfirmDelete.Image = My.Resources.Resources.ImgCheckNone
        Me.r_cxmConfirmDelete.Name = "r_cxmConfirmDelete"
        Me.r_cxmConfirmDelete.Size = New System.Drawing.Size(153, 22)
        Me.r_cxmConfirmDelete.Text = "Select None"
        '
        'b_cxmDetected
        '
        Me.b_cxmDetected.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.b_cxmDetected.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.b_cxmName, Me.b_cxmOpenDataPath, Me.cxmSep2, Me.b_cxmIgnore})
        Me.b_cxmDetected.Name = "b_cxmDetected"
        Me.b_cxmDetected.ShowItemToolTips = False
        Me.b_cxmDetected.Size = New System.Drawing.Size(163, 76)
        '
        'b_cxmName
        '
        Me.b_cxmName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.b_cxmName.Enabled = False
        Me.b_cxmName.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.b_cxmName.Name = "b_cxmName"
        Me.b_cxmName.Size = New System.Drawing.Size(162, 22)
        '
        'b_cxmOpenDataPath
        '
        Me.b_cxmOpenDataPath.Image = My.Resources.Resources.ImgAddMaps
        Me.b_cxmOpenDataPath.Name = "b_cxmOpenDataPath"
        Me.b_cxmOpenDataPath.Size = New System.Drawing.Size(162, 22)
        Me.b_cxmOpenDataPath.Text = "Incur Debt"
        '
        'cxmSep2
        '
        Me.cxmSep2.Name = "cxmSep2"
        Me.cxmSep2.Size = New System.Drawing.Size(159, 6)
        '
        'b_cxmIgnore
        '
        Me.b_cxmIgnore.Image = My.Resources.Resources.ImgCancel
        Me.b_cxmIgnore.Name = "b_cxmIgnore"
        Me.b_cxmIgnore.Size = New System.Drawing.Size(162, 22)
        Me.b_cxmIgnore.Text = "Cancel (all)"
        '
        'imlMain
        '
        Me.imlMain.ImageStream = CType(resources.GetObject("imlMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMain.TransparentColor = System.Drawing.Color.Transparent
        Me.imlMain.Images.SetKeyName(0, "TabPicSwords.ico")
        Me.imlMain.Images.SetKeyName(1, "TabPicPencilHand.ico")
        Me.imlMain.Images.SetKeyName(2, "TabPicScroll.ico")
        Me.imlMain.Images.SetKeyName(3, "TabPicOtherAction.ico")
        '
        'tipMain
        '
        Me.tipMain.AutomaticDelay = 5000
        Me.tipMain.AutoPopDelay = 5000
        Me.tipMain.InitialDelay = 1000
        Me.tipMain.ReshowDelay = 1000
        Me.tipMain.UseAnimation = False
        Me.tipMain.UseFading = False
        '
        'o_chkAutoUpdate
        '
        Me.o_chkAutoUpdate.AutoSize = True
        Me.o_chkAutoUpdate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.o_chkAutoUpdate.Location = New System.Drawing.Point(8, 15)
        Me.o_chkAutoUpdate.Name = "o_chkAutoUpdate"
        Me.o_chkAutoUpdate.Size = New System.Drawing.Size(114, 17)
        Me.o_chkAutoUpdate.TabIndex = 13
        Me.o_chkAutoUpdate.TabStop = False
        Me.o_chkAutoUpdate.Text = "Use Smart Cache"
        Me.tipMain.SetToolTip(Me.o_chkAutoUpdate, "Use data files stored in temporary local cache as available. If a cache file is u" & _
                "nvailable, the data is extracted directly from the archive file.")
        Me.o_chkAutoUpdate.UseVisualStyleBackColor = True
        '
        'o_chkDetectCache
        '
        Me.o_chkDetectCache.AutoSize = True
        Me.o_chkDetectCache.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.o_chkDetectCache.Location = New System.Drawing.Point(22, 77)
        Me.o_chkDetectCache.Name = "o_chkDetectCache"
        Me.o_chkDetectCache.Size = New System.Drawing.Size(58, 17)
        Me.o_chkDetectCache.TabIndex = 21
        Me.o_chkDetectCache.TabStop = False
        Me.o_chkDetectCache.Text = "7-Zip"
        Me.tipMain.SetToolTip(Me.o_chkDetectCache, "Extraction from archive files is always done using the 7-Zip application (if ther" & _
                "e is no cached version)")
        Me.o_chkDetectCache.UseVisualStyleBackColor = True
        '
        'o_chkDetectStandardDB
        '
        Me.o_chkDetectStandardDB.AutoSize = True
        Me.o_chkDetectStandardDB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.o_chkDetectStandardDB.Location = New System.Drawing.Point(8, 30)
        Me.o_chkDetectStandardDB.Name = "o_chkDetectStandardDB"
        Me.o_chkDetectStandardDB.Size = New System.Drawing.Size(157, 17)
        Me.o_chkDetectStandardDB.TabIndex = 20
        Me.o_chkDetectStandardDB.TabStop = False
        Me.o_chkDetectStandardDB.Text = "Keep Copy of Parameters"
        Me.tipMain.SetToolTip(Me.o_chkDetectStandardDB, "Unless it contains personal or sensitive information, the program keeps a copy o" & _
                "f the parameters used to run the model in a text file.")
        Me.o_chkDetectStandardDB.UseVisualStyleBackColor = True
        '
        'o_chkDetectApplications
        '
        Me.o_chkDetectApplications.AutoSize = True
        Me.o_chkDetectApplications.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.o_chkDetectApplications.Location = New System.Drawing.Point(22, 46)
        Me.o_chkDetectApplications.Name = "o_chkDetectApplications"
        Me.o_chkDetectApplications.Size = New System.Drawing.Size(83, 17)
        Me.o_chkDetectApplications.TabIndex = 19
        Me.o_chkDetectApplications.TabStop = False
        Me.o_chkDetectApplications.Text = "Overwrite"
        Me.tipMain.SetToolTip(Me.o_chkDetectApplications, "An attempt will be made to overwrite any existing output files. This may not work" & _
                " if editor applications have the files opened.")
        Me.o_chkDetectApplications.UseVisualStyleBackColor = True
        '
        'o_chkDetectCustomDB
        '
        Me.o_chkDetectCustomDB.AutoSize = True
        Me.o_chkDetectCustomDB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.o_chkDetectCustomDB.Location = New System.Drawing.Point(8, 15)
        Me.o_chkDetectCustomDB.Name = "o_chkDetectCustomDB"
        Me.o_chkDetectCustomDB.Size = New System.Drawing.Size(148, 17)
        Me.o_chkDetectCustomDB.TabIndex = 18
        Me.o_chkDetectCustomDB.TabStop = False
        Me.o_chkDetectCustomDB.Text = "Delete Intermediate Files"
        Me.tipMain.SetToolTip(Me.o_chkDetectCustomDB, "Once an illustration is complete, any intermediate files are deleted.")
        Me.o_chkDetectCustomDB.UseVisualStyleBackColor = True
        '
        'o_chkDetectFlash
        '
        Me.o_chkDetectFlash.AutoSize = True
        Me.o_chkDetectFlash.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.o_chkDetectFlash.Location = New System.Drawing.Point(22, 62)
        Me.o_chkDetectFlash.Name = "o_chkDetectFlash"
        Me.o_chkDetectFlash.Size = New System.Drawing.Size(51, 17)
        Me.o_chkDetectFlash.TabIndex = 17
        Me.o_chkDetectFlash.TabStop = False
        Me.o_chkDetectFlash.Text = "Keep"
        Me.tipMain.SetToolTip(Me.o_chkDetectFlash, "Files used in ILM extraction are kept in the temporary local cache to speed up ru" & _
                "ns of the same information file in the same installation. Note that the cache is" & _
                " updated as needed. ")
        Me.o_chkDetectFlash.UseVisualStyleBackColor = True
        '
        'o_chkDetectCloud
        '
        Me.o_chkDetectCloud.AutoSize = True
        Me.o_chkDetectCloud.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.o_chkDetectCloud.Location = New System.Drawing.Point(22, 94)
        Me.o_chkDetectCloud.Name = "o_chkDetectCloud"
        Me.o_chkDetectCloud.Size = New System.Drawing.Size(89, 17)
        Me.o_chkDetectCloud.TabIndex = 16
        Me.o_chkDetectCloud.TabStop = False
        Me.o_chkDetectCloud.Text = "Download"
        Me.tipMain.SetToolTip(Me.o_chkDetectCloud, "If a zipped / archive file missing from the Archive Files folder needs to be extr" & _
                "acted from then the program will go out and attempt to download it")
        Me.o_chkDetectCloud.UseVisualStyleBackColor = True
        '
        'o_chkDetectGames
        '
        Me.o_chkDetectGames.AutoSize = True
        Me.o_chkDetectGames.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.o_chkDetectGames.Location = New System.Drawing.Point(22, 111)
        Me.o_chkDetectGames.Name = "o_chkDetectGames"
        Me.o_chkDetectGames.Size = New System.Drawing.Size(86, 17)
        Me.o_chkDetectGames.TabIndex = 15
        Me.o_chkDetectGames.TabStop = False
        Me.o_chkDetectGames.Text = "Debug Mode"
        Me.tipMain.SetToolTip(Me.o_chkDetectGames, "Activating the debug mode causes lightguard to apply a heightened level of redund" & _
                "ancy when checking data against erroneous assumptions. ")
        Me.o_chkDetectGames.UseVisualStyleBackColor = True
        '
        'o_chkNoBackupOverwrite
        '
        Me.o_chkNoBackupOverwrite.AutoSize = True
        Me.o_chkNoBackupOverwrite.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.o_chkNoBackupOverwrite.Location = New System.Drawing.Point(8, 31)
        Me.o_chkNoBackupOverwrite.Name = "o_chkNoBackupOverwrite"
        Me.o_chkNoBackupOverwrite.Size = New System.Drawing.Size(155, 17)
        Me.o_chkNoBackupOverwrite.TabIndex = 15
        Me.o_chkNoBackupOverwrite.TabStop = False
        Me.o_chkNoBackupOverwrite.Text = "Show Hidden Players"
        Me.tipMain.SetToolTip(Me.o_chkNoBackupOverwrite, "Even is not usually shown by the data management functions, game data for hidden" & _
                " players can be examined by lightguard. ")
        Me.o_chkNoBackupOverwrite.UseVisualStyleBackColor = True
        '
        'o_chkAddDatestamp
        '
        Me.o_chkAddDatestamp.AutoSize = True
        Me.o_chkAddDatestamp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.o_chkAddDatestamp.Location = New System.Drawing.Point(8, 14)
        Me.o_chkAddDatestamp.Name = "o_chkAddDatestamp"
        Me.o_chkAddDatestamp.Size = New System.Drawing.Size(166, 17)
        Me.o_chkAddDatestamp.TabIndex = 14
        Me.o_chkAddDatestamp.TabStop = False
        Me.o_chkAddDatestamp.Text = "Show Hidden City States"
        Me.tipMain.SetToolTip(Me.o_chkAddDatestamp, "Sid Meier's Civilization 4 includes many unused (by default) city-states that may" & _
                " be present in some modified SAV files. So-called 'gamma' entries may also be in" & _
                "cluded.")
        Me.o_chkAddDatestamp.UseVisualStyleBackColor = True
        '
        'pctSPV
        '
        Me.pctSPV.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pctSPV.ErrorImage = Nothing
        Me.pctSPV.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pctSPV.InitialImage = Nothing
        Me.pctSPV.Location = New System.Drawing.Point(291, 25)
        Me.pctSPV.Name = "pctSPV"
        Me.pctSPV.Size = New System.Drawing.Size(20, 20)
        Me.pctSPV.TabIndex = 39
        Me.pctSPV.TabStop = False
        '
        'txtBackupPath
        '
        Me.txtBackupPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBackupPath.BackColor = System.Drawing.SystemColors.Window
        Me.txtBackupPath.ForeColor = System.Drawing.Color.Black
        Me.txtBackupPath.Location = New System.Drawing.Point(10, 24)
        Me.txtBackupPath.Name = "txtBackupPath"
        Me.txtBackupPath.Size = New System.Drawing.Size(246, 21)
        Me.txtBackupPath.TabIndex = 0
        Me.txtBackupPath.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblStatus.Location = New System.Drawing.Point(10, 409)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(424, 41)
        Me.lblStatus.TabIndex = 41
        Me.lblStatus.Text = "No Guide Selected"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkBackupPath
        '
        Me.lnkBackupPath.AutoSize = True
        Me.lnkBackupPath.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lnkBackupPath.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lnkBackupPath.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkBackupPath.LinkColor = System.Drawing.SystemColors.HotTrack
        Me.lnkBackupPath.Location = New System.Drawing.Point(7, 7)
        Me.lnkBackupPath.Name = "lnkBackupPath"
        Me.lnkBackupPath.Size = New System.Drawing.Size(84, 14)
        Me.lnkBackupPath.TabIndex = 47
        Me.lnkBackupPath.TabStop = True
        Me.lnkBackupPath.Text = "Pick Folder"
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.Image = My.Resources.Resources.ImgScanFolder
        Me.btnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnBrowse.Location = New System.Drawing.Point(262, 23)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(23, 23)
        Me.btnBrowse.TabIndex = 50
        Me.btnBrowse.TabStop = False
        Me.btnBrowse.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'cxmColumns
        '
        Me.cxmColumns.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.cxmColumns.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cxmDataPath, Me.cxmMask, Me.cxmRegPath, Me.cxmNote})
        Me.cxmColumns.Name = "cxmColumns"
        Me.cxmColumns.ShowCheckMargin = True
        Me.cxmColumns.ShowImageMargin = False
        Me.cxmColumns.ShowItemToolTips = False
        Me.cxmColumns.Size = New System.Drawing.Size(158, 92)
        '
        'cxmDataPath
        '
        Me.cxmDataPath.Name = "cxmDataPath"
        Me.cxmDataPath.Size = New System.Drawing.Size(157, 22)
        Me.cxmDataPath.Text = "Edit Selection"
        '
        'cxmMask
        '
        Me.cxmMask.Name = "cxmMask"
        Me.cxmMask.Size = New System.Drawing.Size(157, 22)
        Me.cxmMask.Text = "Delete Selection"
        '
        'cxmRegPath
        '
        Me.cxmRegPath.Name = "cxmRegPath"
        Me.cxmRegPath.Size = New System.Drawing.Size(157, 22)
        Me.cxmRegPath.Text = "Clear Selection"
        '
        'cxmNote
        '
        Me.cxmNote.Name = "cxmNote"
        Me.cxmNote.Size = New System.Drawing.Size(157, 22)
        Me.cxmNote.Text = "Delete All"
        '
        'bwBackup
        '
        Me.bwBackup.WorkerReportsProgress = True
        Me.bwBackup.WorkerSupportsCancellation = True
        '
        'bwRestore
        '
        Me.bwRestore.WorkerReportsProgress = True
        Me.bwRestore.WorkerSupportsCancellation = True
        '
        'tipNote
        '
        Me.tipNote.AutomaticDelay = 1
        Me.tipNote.AutoPopDelay = 2500
        Me.tipNote.InitialDelay = 250
        Me.tipNote.ReshowDelay = 0
        Me.tipNote.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tipNote.UseAnimation = False
        Me.tipNote.UseFading = False
        '
        'bwUpdate
        '
        Me.bwUpdate.WorkerReportsProgress = True
        Me.bwUpdate.WorkerSupportsCancellation = True
        '
        'pnlQuickAccess
        '
        Me.pnlQuickAccess.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlQuickAccess.Controls.Add(Me.btnUpdate)
        Me.pnlQuickAccess.Controls.Add(Me.btnCustom)
        Me.pnlQuickAccess.Controls.Add(Me.btnErrorLog)
        Me.pnlQuickAccess.Controls.Add(Me.btnSupportedEntries)
        Me.pnlQuickAccess.Controls.Add(Me.btnIgnore)
        Me.pnlQuickAccess.Controls.Add(Me.btnOverrides)
        Me.pnlQuickAccess.Location = New System.Drawing.Point(351, 17)
        Me.pnlQuickAccess.Name = "pnlQuickAccess"
        Me.pnlQuickAccess.Size = New System.Drawing.Size(86, 58)
        Me.pnlQuickAccess.TabIndex = 59
        '
        'btnUpdate
        '
        Me.btnUpdate.Image = My.Resources.Resources.ImgClearAll
        Me.btnUpdate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnUpdate.Location = New System.Drawing.Point(3, 30)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(26, 25)
        Me.btnUpdate.TabIndex = 61
        Me.btnUpdate.TabStop = False
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnCustom
        '
        Me.btnCustom.Image = My.Resources.Resources.ImgSelectAll
        Me.btnCustom.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCustom.Location = New System.Drawing.Point(30, 30)
        Me.btnCustom.Name = "btnCustom"
        Me.btnCustom.Size = New System.Drawing.Size(26, 25)
        Me.btnCustom.TabIndex = 59
        Me.btnCustom.TabStop = False
        Me.btnCustom.UseVisualStyleBackColor = True
        '
        'btnErrorLog
        '
        Me.btnErrorLog.Image = My.Resources.Resources.ImgMinus
        Me.btnErrorLog.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnErrorLog.Location = New System.Drawing.Point(30, 4)
        Me.btnErrorLog.Name = "btnErrorLog"
        Me.btnErrorLog.Size = New System.Drawing.Size(26, 25)
        Me.btnErrorLog.TabIndex = 58
        Me.btnErrorLog.TabStop = False
        Me.btnErrorLog.UseVisualStyleBackColor = True
        '
        'btnSupportedEntries
        '
        Me.btnSupportedEntries.Image = My.Resources.Resources.ImgCancel
        Me.btnSupportedEntries.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSupportedEntries.Location = New System.Drawing.Point(57, 4)
        Me.btnSupportedEntries.Name = "btnSupportedEntries"
        Me.btnSupportedEntries.Size = New System.Drawing.Size(26, 25)
        Me.btnSupportedEntries.TabIndex = 57
        Me.btnSupportedEntries.TabStop = False
        Me.btnSupportedEntries.UseVisualStyleBackColor = True
        '
        'btnIgnore
        '
        Me.btnIgnore.Image = My.Resources.Resources.ImgSelectMaps
        Me.btnIgnore.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnIgnore.Location = New System.Drawing.Point(57, 30)
        Me.btnIgnore.Name = "btnIgnore"
        Me.btnIgnore.Size = New System.Drawing.Size(26, 25)
        Me.btnIgnore.TabIndex = 60
        Me.btnIgnore.TabStop = False
        Me.btnIgnore.UseVisualStyleBackColor = True
        '
        'btnOverrides
        '
        Me.btnOverrides.Image = My.Resources.Resources.ImgAdjust
        Me.btnOverrides.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOverrides.Location = New System.Drawing.Point(3, 4)
        Me.btnOverrides.Name = "btnOverrides"
        Me.btnOverrides.Size = New System.Drawing.Size(26, 25)
        Me.btnOverrides.TabIndex = 62
        Me.btnOverrides.TabStop = False
        Me.btnOverrides.UseVisualStyleBackColor = True
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabMain.ContextMenuStrip = Me.cxmColumns
        Me.tabMain.Controls.Add(Me.tabMain_Backup)
        Me.tabMain.Controls.Add(Me.tabMain_Restore)
        Me.tabMain.Controls.Add(Me.tabMain_Options)
        Me.tabMain.Controls.Add(Me.tabMain_About)
        Me.tabMain.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.tabMain.ImageList = Me.imlMain
        Me.tabMain.Location = New System.Drawing.Point(10, 58)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(425, 346)
        Me.tabMain.TabIndex = 0
        Me.tabMain.TabStop = False
        '
        'tabMain_Backup
        '
        Me.tabMain_Backup.Controls.Add(Me.b_alvDetected)
        Me.tabMain_Backup.Controls.Add(Me.b_btnRefresh)
        Me.tabMain_Backup.Controls.Add(Me.b_btnStop)
        Me.tabMain_Backup.Controls.Add(Me.b_lblDetected)
        Me.tabMain_Backup.Controls.Add(Me.b_btnSelectNone)
        Me.tabMain_Backup.Controls.Add(Me.b_btnSelectAll)
        Me.tabMain_Backup.Controls.Add(Me.b_btnBackup)
        Me.tabMain_Backup.ImageIndex = 0
        Me.tabMain_Backup.Location = New System.Drawing.Point(4, 23)
        Me.tabMain_Backup.Name = "tabMain_Backup"
        Me.tabMain_Backup.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMain_Backup.Size = New System.Drawing.Size(417, 319)
        Me.tabMain_Backup.TabIndex = 0
        Me.tabMain_Backup.Text = "Filter"
        Me.tabMain_Backup.UseVisualStyleBackColor = True
        '
        'b_alvDetected
        '
        Me.b_alvDetected.AllowColumnReorder = True
        Me.b_alvDetected.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.b_alvDetected.BackgroundImage = My.Resources.Resources.ImgBackCivUnitUA
        Me.b_alvDetected.BackgroundImageTiled = True
        Me.b_alvDetected.CheckBoxes = True
        Me.b_alvDetected.ContextMenuStrip = Me.b_cxmDetected
        Me.b_alvDetected.FullRowSelect = True
        Me.b_alvDetected.LabelWrap = False
        Me.b_alvDetected.Location = New System.Drawing.Point(6, 23)
        Me.b_alvDetected.MultiSelect = False
        Me.b_alvDetected.Name = "b_alvDetected"
        Me.b_alvDetected.ShowGroups = False
        Me.b_alvDetected.Size = New System.Drawing.Size(304, 292)
        Me.b_alvDetected.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.b_alvDetected.TabIndex = 0
        Me.b_alvDetected.UseCompatibleStateImageBehavior = False
        Me.b_alvDetected.View = System.Windows.Forms.View.Details
        '
        'b_btnRefresh
        '
        Me.b_btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.b_btnRefresh.Image = My.Resources.Resources.ImgClose
        Me.b_btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.b_btnRefresh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.b_btnRefresh.Location = New System.Drawing.Point(314, 22)
        Me.b_btnRefresh.Name = "b_btnRefresh"
        Me.b_btnRefresh.Size = New System.Drawing.Size(95, 25)
        Me.b_btnRefresh.TabIndex = 2
        Me.b_btnRefresh.TabStop = False
        Me.b_btnRefresh.Text = "Close"
        Me.b_btnRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.b_btnRefresh.UseVisualStyleBackColor = True
        '
        'b_btnStop
        '
        Me.b_btnStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.b_btnStop.Enabled = False
        Me.b_btnStop.Image = My.Resources.Resources.ImgMagnify
        Me.b_btnStop.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.b_btnStop.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.b_btnStop.Location = New System.Drawing.Point(314, 148)
        Me.b_btnStop.Name = "b_btnStop"
        Me.b_btnStop.Size = New System.Drawing.Size(95, 36)
        Me.b_btnStop.TabIndex = 4
        Me.b_btnStop.TabStop = False
        Me.b_btnStop.Text = "View"
        Me.b_btnStop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.b_btnStop.UseVisualStyleBackColor = True
        '
        'b_lblDetected
        '
        Me.b_lblDetected.AutoSize = True
        Me.b_lblDetected.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.b_lblDetected.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.b_lblDetected.Location = New System.Drawing.Point(3, 6)
        Me.b_lblDetected.Name = "b_lblDetected"
        Me.b_lblDetected.Size = New System.Drawing.Size(125, 14)
        Me.b_lblDetected.TabIndex = 26
        Me.b_lblDetected.Text = "No Overall Analysis"
        '
        'b_btnSelectNone
        '
        Me.b_btnSelectNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.b_btnSelectNone.Image = My.Resources.Resources.ImgAdjust
        Me.b_btnSelectNone.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.b_btnSelectNone.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.b_btnSelectNone.Location = New System.Drawing.Point(314, 279)
        Me.b_btnSelectNone.Name = "b_btnSelectNone"
        Me.b_btnSelectNone.Size = New System.Drawing.Size(95, 36)
        Me.b_btnSelectNone.TabIndex = 6
        Me.b_btnSelectNone.TabStop = False
        Me.b_btnSelectNone.Text = "Adjust"
        Me.b_btnSelectNone.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.b_btnSelectNone.UseVisualStyleBackColor = True
        '
        'b_btnSelectAll
        '
        Me.b_btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.b_btnSelectAll.Image = My.Resources.Resources.ImgFilterView
        Me.b_btnSelectAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.b_btnSelectAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.b_btnSelectAll.Location = New System.Drawing.Point(314, 237)
        Me.b_btnSelectAll.Name = "b_btnSelectAll"
        Me.b_btnSelectAll.Size = New System.Drawing.Size(95, 36)
        Me.b_btnSelectAll.TabIndex = 5
        Me.b_btnSelectAll.TabStop = False
        Me.b_btnSelectAll.Text = "Reset"
        Me.b_btnSelectAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.b_btnSelectAll.UseVisualStyleBackColor = True
        '
        'b_btnBackup
        '
        Me.b_btnBackup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.b_btnBackup.Image = My.Resources.Resources.ImgStatusDownload
        Me.b_btnBackup.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.b_btnBackup.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.b_btnBackup.Location = New System.Drawing.Point(314, 106)
        Me.b_btnBackup.Name = "b_btnBackup"
        Me.b_btnBackup.Size = New System.Drawing.Size(95, 36)
        Me.b_btnBackup.TabIndex = 3
        Me.b_btnBackup.TabStop = False
        Me.b_btnBackup.Text = "Download"
        Me.b_btnBackup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.b_btnBackup.UseVisualStyleBackColor = True
        '
        'tabMain_Restore
        '
        Me.tabMain_Restore.Controls.Add(Me.r_alvDetected)
        Me.tabMain_Restore.Controls.Add(Me.r_btnRefresh)
        Me.tabMain_Restore.Controls.Add(Me.r_lblModDate)
        Me.tabMain_Restore.Controls.Add(Me.r_btnStop)
        Me.tabMain_Restore.Controls.Add(Me.r_lblDetected)
        Me.tabMain_Restore.Controls.Add(Me.r_btnSelectNone)
        Me.tabMain_Restore.Controls.Add(Me.r_btnSelectAll)
        Me.tabMain_Restore.Controls.Add(Me.r_btnRestore)
        Me.tabMain_Restore.ImageIndex = 1
        Me.tabMain_Restore.Location = New System.Drawing.Point(4, 23)
        Me.tabMain_Restore.Name = "tabMain_Restore"
        Me.tabMain_Restore.Size = New System.Drawing.Size(417, 319)
        Me.tabMain_Restore.TabIndex = 3
        Me.tabMain_Restore.Text = "Analysis"
        Me.tabMain_Restore.UseVisualStyleBackColor = True
        '
        'r_alvDetected
        '
        Me.r_alvDetected.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.r_alvDetected.BackgroundImage = My.Resources.Resources.ImgBackCivUnitUA
        Me.r_alvDetected.BackgroundImageTiled = True
        Me.r_alvDetected.CheckBoxes = True
        Me.r_alvDetected.ContextMenuStrip = Me.r_cxmDetected
        Me.r_alvDetected.FullRowSelect = True
        Me.r_alvDetected.LabelWrap = False
        Me.r_alvDetected.Location = New System.Drawing.Point(6, 23)
        Me.r_alvDetected.MultiSelect = False
        Me.r_alvDetected.Name = "r_alvDetected"
        Me.r_alvDetected.ShowGroups = False
        Me.r_alvDetected.Size = New System.Drawing.Size(304, 292)
        Me.r_alvDetected.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.r_alvDetected.TabIndex = 51
        Me.r_alvDetected.UseCompatibleStateImageBehavior = False
        Me.r_alvDetected.View = System.Windows.Forms.View.Details
        '
        'r_btnRefresh
        '
        Me.r_btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.r_btnRefresh.Image = My.Resources.Resources.ImgClose
        Me.r_btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.r_btnRefresh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.r_btnRefresh.Location = New System.Drawing.Point(314, 22)
        Me.r_btnRefresh.Name = "r_btnRefresh"
        Me.r_btnRefresh.Size = New System.Drawing.Size(95, 25)
        Me.r_btnRefresh.TabIndex = 8
        Me.r_btnRefresh.TabStop = False
        Me.r_btnRefresh.Text = "Close"
        Me.r_btnRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.r_btnRefresh.UseVisualStyleBackColor = True
        '
        'r_lblModDate
        '
        Me.r_lblModDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.r_lblModDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.r_lblModDate.Location = New System.Drawing.Point(178, 6)
        Me.r_lblModDate.Name = "r_lblModDate"
        Me.r_lblModDate.Size = New System.Drawing.Size(231, 13)
        Me.r_lblModDate.TabIndex = 50
        Me.r_lblModDate.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'r_btnStop
        '
        Me.r_btnStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.r_btnStop.Enabled = False
        Me.r_btnStop.Image = My.Resources.Resources.ImgMagnify
        Me.r_btnStop.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.r_btnStop.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.r_btnStop.Location = New System.Drawing.Point(314, 148)
        Me.r_btnStop.Name = "r_btnStop"
        Me.r_btnStop.Size = New System.Drawing.Size(95, 36)
        Me.r_btnStop.TabIndex = 10
        Me.r_btnStop.TabStop = False
        Me.r_btnStop.Text = "View"
        Me.r_btnStop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.r_btnStop.UseVisualStyleBackColor = True
        '
        'r_lblDetected
        '
        Me.r_lblDetected.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.r_lblDetected.AutoSize = True
        Me.r_lblDetected.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.r_lblDetected.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.r_lblDetected.Location = New System.Drawing.Point(3, 6)
        Me.r_lblDetected.Name = "r_lblDetected"
        Me.r_lblDetected.Size = New System.Drawing.Size(125, 14)
        Me.r_lblDetected.TabIndex = 49
        Me.r_lblDetected.Text = "No Overall Analysis"
        '
        'r_btnSelectNone
        '
        Me.r_btnSelectNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.r_btnSelectNone.Image = My.Resources.Resources.ImgAdjust
        Me.r_btnSelectNone.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.r_btnSelectNone.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.r_btnSelectNone.Location = New System.Drawing.Point(314, 279)
        Me.r_btnSelectNone.Name = "r_btnSelectNone"
        Me.r_btnSelectNone.Size = New System.Drawing.Size(95, 36)
        Me.r_btnSelectNone.TabIndex = 12
        Me.r_btnSelectNone.TabStop = False
        Me.r_btnSelectNone.Text = "Adjust"
        Me.r_btnSelectNone.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.r_btnSelectNone.UseVisualStyleBackColor = True
        '
        'r_btnSelectAll
        '
        Me.r_btnSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.r_btnSelectAll.Image = My.Resources.Resources.ImgFilterView
        Me.r_btnSelectAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.r_btnSelectAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.r_btnSelectAll.Location = New System.Drawing.Point(314, 237)
        Me.r_btnSelectAll.Name = "r_btnSelectAll"
        Me.r_btnSelectAll.Size = New System.Drawing.Size(95, 36)
        Me.r_btnSelectAll.TabIndex = 11
        Me.r_btnSelectAll.TabStop = False
        Me.r_btnSelectAll.Text = "Reset"
        Me.r_btnSelectAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.r_btnSelectAll.UseVisualStyleBackColor = True
        '
        'r_btnRestore
        '
        Me.r_btnRestore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.r_btnRestore.Image = My.Resources.Resources.ImgStar
        Me.r_btnRestore.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.r_btnRestore.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.r_btnRestore.Location = New System.Drawing.Point(314, 106)
        Me.r_btnRestore.Name = "r_btnRestore"
        Me.r_btnRestore.Size = New System.Drawing.Size(95, 36)
        Me.r_btnRestore.TabIndex = 9
        Me.r_btnRestore.TabStop = False
        Me.r_btnRestore.Text = "Extract"
        Me.r_btnRestore.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.r_btnRestore.UseVisualStyleBackColor = True
        '
        'tabMain_Options
        '
        Me.tabMain_Options.Controls.Add(Me.o_grpStartup)
        Me.tabMain_Options.Controls.Add(Me.o_grpLanguage)
        Me.tabMain_Options.Controls.Add(Me.o_grpDetection)
        Me.tabMain_Options.Controls.Add(Me.o_grpBackup)
        Me.tabMain_Options.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.tabMain_Options.ImageIndex = 2
        Me.tabMain_Options.Location = New System.Drawing.Point(4, 23)
        Me.tabMain_Options.Name = "tabMain_Options"
        Me.tabMain_Options.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMain_Options.Size = New System.Drawing.Size(417, 319)
        Me.tabMain_Options.TabIndex = 1
        Me.tabMain_Options.Text = "Map"
        Me.tabMain_Options.UseVisualStyleBackColor = True
        '
        'o_grpStartup
        '
        Me.o_grpStartup.Controls.Add(Me.o_chkAutoUpdate)
        Me.o_grpStartup.Location = New System.Drawing.Point(3, 3)
        Me.o_grpStartup.Name = "o_grpStartup"
        Me.o_grpStartup.Size = New System.Drawing.Size(174, 37)
        Me.o_grpStartup.TabIndex = 28
        Me.o_grpStartup.TabStop = False
        Me.o_grpStartup.Text = "Map View Options"
        '
        'o_grpLanguage
        '
        Me.o_grpLanguage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.o_grpLanguage.Controls.Add(Me.o_lblVersion)
        Me.o_grpLanguage.Controls.Add(Me.o_lblTranslatedBy)
        Me.o_grpLanguage.Controls.Add(Me.o_cmbLanguage)
        Me.o_grpLanguage.Location = New System.Drawing.Point(246, 3)
        Me.o_grpLanguage.Name = "o_grpLanguage"
        Me.o_grpLanguage.Size = New System.Drawing.Size(165, 79)
        Me.o_grpLanguage.TabIndex = 27
        Me.o_grpLanguage.TabStop = False
        Me.o_grpLanguage.Text = "Group Data Values"
        '
        'o_lblVersion
        '
        Me.o_lblVersion.AutoSize = True
        Me.o_lblVersion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.o_lblVersion.Location = New System.Drawing.Point(6, 57)
        Me.o_lblVersion.Name = "o_lblVersion"
        Me.o_lblVersion.Size = New System.Drawing.Size(135, 13)
        Me.o_lblVersion.TabIndex = 2
        Me.o_lblVersion.Text = "Label Text Data Values"
        '
        'o_lblTranslatedBy
        '
        Me.o_lblTranslatedBy.AutoSize = True
        Me.o_lblTranslatedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.o_lblTranslatedBy.Location = New System.Drawing.Point(6, 44)
        Me.o_lblTranslatedBy.Name = "o_lblTranslatedBy"
        Me.o_lblTranslatedBy.Size = New System.Drawing.Size(65, 13)
        Me.o_lblTranslatedBy.TabIndex = 1
        Me.o_lblTranslatedBy.Text = "Select Entry"
        '
        'o_cmbLanguage
        '
        Me.o_cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.o_cmbLanguage.FormattingEnabled = True
        Me.o_cmbLanguage.Location = New System.Drawing.Point(6, 20)
        Me.o_cmbLanguage.Name = "o_cmbLanguage"
        Me.o_cmbLanguage.Size = New System.Drawing.Size(153, 21)
        Me.o_cmbLanguage.TabIndex = 0
        Me.o_cmbLanguage.TabStop = False
        '
        'o_grpDetection
        '
        Me.o_grpDetection.Controls.Add(Me.o_chkDetectCache)
        Me.o_grpDetection.Controls.Add(Me.o_chkDetectStandardDB)
        Me.o_grpDetection.Controls.Add(Me.o_chkDetectApplications)
        Me.o_grpDetection.Controls.Add(Me.o_chkDetectCustomDB)
        Me.o_grpDetection.Controls.Add(Me.o_chkDetectFlash)
        Me.o_grpDetection.Controls.Add(Me.o_chkDetectCloud)
        Me.o_grpDetection.Controls.Add(Me.o_chkDetectGames)
        Me.o_grpDetection.Location = New System.Drawing.Point(3, 106)
        Me.o_grpDetection.Name = "o_grpDetection"
        Me.o_grpDetection.Size = New System.Drawing.Size(174, 132)
        Me.o_grpDetection.TabIndex = 26
        Me.o_grpDetection.TabStop = False
        Me.o_grpDetection.Text = "File Options"
        '
        'o_grpBackup
        '
        Me.o_grpBackup.Controls.Add(Me.o_chkNoBackupOverwrite)
        Me.o_grpBackup.Controls.Add(Me.o_chkAddDatestamp)
        Me.o_grpBackup.Location = New System.Drawing.Point(3, 46)
        Me.o_grpBackup.Name = "o_grpBackup"
        Me.o_grpBackup.Size = New System.Drawing.Size(174, 54)
        Me.o_grpBackup.TabIndex = 25
        Me.o_grpBackup.TabStop = False
        Me.o_grpBackup.Text = "Filter"
        '
        'tabMain_About
        '
        Me.tabMain_About.Controls.Add(Me.lblDatabaseVersion)
        Me.tabMain_About.Controls.Add(Me.lblDatabase)
        Me.tabMain_About.Controls.Add(Me.lblProgram)
        Me.tabMain_About.Controls.Add(Me.lblProgramVersion)
        Me.tabMain_About.Controls.Add(Me.a_pctPayPalDonate)
        Me.tabMain_About.Controls.Add(Me.a_lblForumInfo)
        Me.tabMain_About.Controls.Add(Me.a_lnkForum)
        Me.tabMain_About.Controls.Add(Me.a_lnkWebsite)
        Me.tabMain_About.Controls.Add(Me.a_lblAuthor)
        Me.tabMain_About.Controls.Add(Me.a_pctSGBIcon2)
        Me.tabMain_About.Controls.Add(Me.a_lblQUARANEX)
        Me.tabMain_About.Controls.Add(Me.a_pctSGBIcon1)
        Me.tabMain_About.ImageIndex = 3
        Me.tabMain_About.Location = New System.Drawing.Point(4, 23)
        Me.tabMain_About.Name = "tabMain_About"
        Me.tabMain_About.Size = New System.Drawing.Size(417, 319)
        Me.tabMain_About.TabIndex = 2
        Me.tabMain_About.Text = "Other"
        Me.tabMain_About.UseVisualStyleBackColor = True
        '
        'lblDatabaseVersion
        '
        Me.lblDatabaseVersion.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDatabaseVersion.Font = New System.Drawing.Font("Verdana", 6.75!)
        Me.lblDatabaseVersion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDatabaseVersion.Location = New System.Drawing.Point(225, 86)
        Me.lblDatabaseVersion.Name = "lblDatabaseVersion"
        Me.lblDatabaseVersion.Size = New System.Drawing.Size(87, 24)
        Me.lblDatabaseVersion.TabIndex = 59
        Me.lblDatabaseVersion.Text = "Earth"
        Me.lblDatabaseVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDatabase
        '
        Me.lblDatabase.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDatabase.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lblDatabase.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDatabase.Location = New System.Drawing.Point(224, 75)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(90, 11)
        Me.lblDatabase.TabIndex = 58
        Me.lblDatabase.Text = "Install Maps"
        Me.lblDatabase.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProgram
        '
        Me.lblProgram.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblProgram.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lblProgram.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblProgram.Location = New System.Drawing.Point(96, 76)
        Me.lblProgram.Name = "lblProgram"
        Me.lblProgram.Size = New System.Drawing.Size(90, 11)
        Me.lblProgram.TabIndex = 56
        Me.lblProgram.Text = "Install New Map (GD8/GD9/SAV/Others)"
        Me.lblProgram.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblProgramVersion
        '
        Me.lblProgramVersion.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblProgramVersion.Font = New System.Drawing.Font("Verdana", 6.75!)
        Me.lblProgramVersion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblProgramVersion.Location = New System.Drawing.Point(98, 86)
        Me.lblProgramVersion.Name = "lblProgramVersion"
        Me.lblProgramVersion.Size = New System.Drawing.Size(86, 22)
        Me.lblProgramVersion.TabIndex = 55
        Me.lblProgramVersion.Text = "Maps Available (GD0-Guide)"
        Me.lblProgramVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'a_pctPayPalDonate
        '
        Me.a_pctPayPalDonate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.a_pctPayPalDonate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.a_pctPayPalDonate.Image = My.Resources.Resources.ImgBackCivUnitUR
        Me.a_pctPayPalDonate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.a_pctPayPalDonate.Location = New System.Drawing.Point(137, 268)
        Me.a_pctPayPalDonate.Name = "a_pctPayPalDonate"
        Me.a_pctPayPalDonate.Size = New System.Drawing.Size(147, 47)
        Me.a_pctPayPalDonate.TabIndex = 51
        Me.a_pctPayPalDonate.TabStop = False
        '
        'a_lblForumInfo
        '
        Me.a_lblForumInfo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.a_lblForumInfo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.a_lblForumInfo.Location = New System.Drawing.Point(15, 147)
        Me.a_lblForumInfo.Name = "a_lblForumInfo"
        Me.a_lblForumInfo.Size = New System.Drawing.Size(383, 90)
        Me.a_lblForumInfo.TabIndex = 50
        Me.a_lblForumInfo.Text = "No guide file is selected for installation. Select a file to review its contents."
        Me.a_lblForumInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'a_lnkForum
        '
        Me.a_lnkForum.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.a_lnkForum.AutoSize = True
        Me.a_lnkForum.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.a_lnkForum.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.a_lnkForum.LinkColor = System.Drawing.SystemColors.HotTrack
        Me.a_lnkForum.Location = New System.Drawing.Point(246, 122)
        Me.a_lnkForum.Name = "a_lnkForum"
        Me.a_lnkForum.Size = New System.Drawing.Size(46, 13)
        Me.a_lnkForum.TabIndex = 5
        Me.a_lnkForum.TabStop = True
        Me.a_lnkForum.Text = "Details"
        '
        'a_lnkWebsite
        '
        Me.a_lnkWebsite.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.a_lnkWebsite.AutoSize = True
        Me.a_lnkWebsite.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.a_lnkWebsite.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.a_lnkWebsite.LinkColor = System.Drawing.SystemColors.HotTrack
        Me.a_lnkWebsite.Location = New System.Drawing.Point(121, 122)
        Me.a_lnkWebsite.Name = "a_lnkWebsite"
        Me.a_lnkWebsite.Size = New System.Drawing.Size(37, 13)
        Me.a_lnkWebsite.TabIndex = 4
        Me.a_lnkWebsite.TabStop = True
        Me.a_lnkWebsite.Text = "Name"
        Me.a_lnkWebsite.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'a_lblAuthor
        '
        Me.a_lblAuthor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.a_lblAuthor.AutoSize = True
        Me.a_lblAuthor.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic)
        Me.a_lblAuthor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.a_lblAuthor.Location = New System.Drawing.Point(120, 40)
        Me.a_lblAuthor.Name = "a_lblAuthor"
        Me.a_lblAuthor.Size = New System.Drawing.Size(174, 19)
        Me.a_lblAuthor.TabIndex = 3
        Me.a_lblAuthor.Text = "Default Map Settings"
        '
        'a_pctSGBIcon2
        '
        Me.a_pctSGBIcon2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.a_pctSGBIcon2.Image = CType(resources.GetObject("a_pctSGBIcon2.Image"), System.Drawing.Image)
        Me.a_pctSGBIcon2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.a_pctSGBIcon2.Location = New System.Drawing.Point(334, 11)
        Me.a_pctSGBIcon2.Name = "a_pctSGBIcon2"
        Me.a_pctSGBIcon2.Size = New System.Drawing.Size(64, 50)
        Me.a_pctSGBIcon2.TabIndex = 2
        Me.a_pctSGBIcon2.TabStop = False
        '
        'a_lblQUARANEX
        '
        Me.a_lblQUARANEX.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.a_lblQUARANEX.AutoSize = True
        Me.a_lblQUARANEX.Font = New System.Drawing.Font("Verdana", 18.0!)
        Me.a_lblQUARANEX.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.a_lblQUARANEX.Location = New System.Drawing.Point(85, 11)
        Me.a_lblQUARANEX.Name = "a_lblQUARANEX"
        Me.a_lblQUARANEX.Size = New System.Drawing.Size(243, 29)
        Me.a_lblQUARANEX.TabIndex = 1
        Me.a_lblQUARANEX.Text = "Debt Counselor"
        Me.a_lblQUARANEX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'a_pctSGBIcon1
        '
        Me.a_pctSGBIcon1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.a_pctSGBIcon1.Image = CType(resources.GetObject("a_pctSGBIcon1.Image"), System.Drawing.Image)
        Me.a_pctSGBIcon1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.a_pctSGBIcon1.Location = New System.Drawing.Point(15, 11)
        Me.a_pctSGBIcon1.Name = "a_pctSGBIcon1"
        Me.a_pctSGBIcon1.Size = New System.Drawing.Size(64, 50)
        Me.a_pctSGBIcon1.TabIndex = 0
        Me.a_pctSGBIcon1.TabStop = False
        '
        'fMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 460)
        Me.Controls.Add(Me.lnkBackupPath)
        Me.Controls.Add(Me.txtBackupPath)
        Me.Controls.Add(Me.pctSPV)
        Me.Controls.Add(Me.pnlQuickAccess)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnBrowse)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.HelpButton = True
        Me.MinimumSize = New System.Drawing.Size(459, 498)
        Me.Name = "fMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Debt Counselor"
        Me.r_cxmDetected.ResumeLayout(False)
        Me.b_cxmDetected.ResumeLayout(False)
        CType(Me.pctSPV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cxmColumns.ResumeLayout(False)
        Me.pnlQuickAccess.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.tabMain_Backup.ResumeLayout(False)
        Me.tabMain_Backup.PerformLayout()
        Me.tabMain_Restore.ResumeLayout(False)
        Me.tabMain_Restore.PerformLayout()
        Me.tabMain_Options.ResumeLayout(False)
        Me.o_grpStartup.ResumeLayout(False)
        Me.o_grpStartup.PerformLayout()
        Me.o_grpLanguage.ResumeLayout(False)
        Me.o_grpLanguage.PerformLayout()
        Me.o_grpDetection.ResumeLayout(False)
        Me.o_grpDetection.PerformLayout()
        Me.o_grpBackup.ResumeLayout(False)
        Me.o_grpBackup.PerformLayout()
        Me.tabMain_About.ResumeLayout(False)
        Me.tabMain_About.PerformLayout()
        CType(Me.a_pctPayPalDonate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.a_pctSGBIcon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.a_pctSGBIcon1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
