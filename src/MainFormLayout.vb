Module MainFormLayout

    ''' <summary>
    '''     Force the tabs to be the width of the parent container
    ''' </summary>
    Public Sub SyncControlSizes()

        Dim oForm As quaranex.fMain = My.Forms.fMain
        ' Every page takes the selected tab's size. This needs a selected tab, or SelectedTab is
        ' Nothing.
        Dim iWidth As Integer = oForm.tabMain.SelectedTab.Width
        Dim iHeight As Integer = oForm.tabMain.SelectedTab.Height

        oForm.tabMain_Backup.Width = iWidth
        oForm.tabMain_Restore.Width = iWidth
        oForm.tabMain_Options.Width = iWidth
        oForm.tabMain_About.Width = iWidth

        oForm.tabMain_Backup.Height = iHeight
        oForm.tabMain_Restore.Height = iHeight
        oForm.tabMain_Options.Height = iHeight
        oForm.tabMain_About.Height = iHeight

        oForm = Nothing

    End Sub

    ''' <summary>
    '''     Set the minimum width of the window so that the tabs can be shown closed.
    ''' </summary>
    Public Sub SizeFormToTabs()

        Dim oForm As quaranex.fMain = My.Forms.fMain
        ' Minimum width is the first four tab header widths plus 185. For example, headers of 80,
        ' 90, 70 and 100 give 525. The control must have at least four tabs.
        Dim iMinWidth As Integer = oForm.tabMain.GetTabRect(0).Width + oForm.tabMain.GetTabRect(1).Width + oForm.tabMain.GetTabRect(2).Width +
                                   oForm.tabMain.GetTabRect(3).Width + 185
        ' The floor keeps narrow headers from shrinking the window too far. For example, headers
        ' totalling 200 give 385, which is raised to 458.
        If iMinWidth < 458 Then
            iMinWidth = 458
        End If

        oForm.MinimumSize = New System.Drawing.Size(iMinWidth, 498)

        ' The window is snapped to its minimum, so the selected tab changes size and the pages
        ' must be resynced afterwards.
        oForm.Size = oForm.MinimumSize

        SyncControlSizes()

        oForm = Nothing

    End Sub

    ''' <summary>
    ''' Gives the right-hand buttons one shared width, taken from the widest caption, so they line
    ''' up in a column.
    ''' </summary>
    Public Sub AutoSizeNavButtons()

        Dim oForm As quaranex.fMain = My.Forms.fMain

        Dim sngRefresh As Single = 0
        Dim sngBackup As Single = 0
        Dim sngRestore As Single = 0
        Dim sngStop As Single = 0
        Dim sngSelectAll As Single = 0
        Dim sngSelectNone As Single = 0
        Dim sngMax As Single = 0

        'Grab the string sizes
        sngRefresh = oForm.b_btnRefresh.CreateGraphics().MeasureString(oForm.b_btnRefresh.Text, oForm.b_btnRefresh.Font).Width
        sngBackup = oForm.b_btnBackup.CreateGraphics().MeasureString(oForm.b_btnBackup.Text, oForm.b_btnBackup.Font).Width
        sngRestore = oForm.r_btnRestore.CreateGraphics().MeasureString(oForm.r_btnRestore.Text, oForm.r_btnRestore.Font).Width
        sngStop = oForm.b_btnStop.CreateGraphics().MeasureString(oForm.b_btnStop.Text, oForm.b_btnStop.Font).Width
        sngSelectAll = oForm.b_btnSelectAll.CreateGraphics().MeasureString(oForm.b_btnSelectAll.Text, oForm.b_btnSelectAll.Font).Width
        sngSelectNone = oForm.b_btnSelectNone.CreateGraphics().MeasureString(oForm.b_btnSelectNone.Text, oForm.b_btnSelectNone.Font).Width

        'Find the largest string size
        If sngRefresh > sngMax Then sngMax = sngRefresh
        If sngBackup > sngMax Then sngMax = sngBackup
        If sngRestore > sngMax Then sngMax = sngRestore
        If sngStop > sngMax Then sngMax = sngStop
        If sngSelectAll > sngMax Then sngMax = sngSelectAll
        If sngSelectNone > sngMax Then sngMax = sngSelectNone

        'Set minimum width size
        If (sngMax < 67) Then
            sngMax = 67
        ElseIf (sngMax > 93) Then
            sngMax = 93
        End If

        'Add extra padding
        sngMax = sngMax + 28

        oForm.b_btnRefresh.Width = sngMax
        oForm.b_btnBackup.Width = sngMax
        oForm.b_btnStop.Width = sngMax
        oForm.b_btnSelectAll.Width = sngMax
        oForm.b_btnSelectNone.Width = sngMax

        'Match up the restore tab's buttons
        oForm.r_btnRefresh.Size = oForm.b_btnRefresh.Size
        oForm.r_btnRestore.Size = oForm.b_btnBackup.Size
        oForm.r_btnStop.Size = oForm.b_btnStop.Size
        oForm.r_btnSelectAll.Size = oForm.b_btnSelectAll.Size
        oForm.r_btnSelectNone.Size = oForm.b_btnSelectNone.Size

        oForm = Nothing

    End Sub

    ''' <summary>
    ''' Widens the option groups to their longest caption. The result is capped by the Options page
    ''' width, so call this after SyncControlSizes.
    ''' </summary>
    Public Sub FitLabelsToForm()

        Dim oForm As quaranex.fMain = My.Forms.fMain

        Dim sngDetectCustomDB As Single = 0
        Dim sngDetectStandardDB As Single = 0
        Dim sngDetectApplications As Single = 0
        Dim sngAutoUpdate As Single = 0
        Dim sngDetectCache As Single = 0
        Dim sngNoBackupOverwrite As Single = 0
        Dim sngDetectCloud As Single = 0
        Dim sngAddDatestamp As Single = 0
        Dim sngDetectFlash As Single = 0
        Dim sngDetectGames As Single = 0
        Dim sngMax As Single = 0

        'Grab the string sizes
        sngDetectCustomDB = oForm.o_chkDetectCustomDB.CreateGraphics().MeasureString(oForm.o_chkDetectCustomDB.Text, oForm.o_chkDetectCustomDB.Font).Width
        sngDetectStandardDB = oForm.o_chkDetectStandardDB.CreateGraphics().MeasureString(oForm.o_chkDetectStandardDB.Text, oForm.o_chkDetectStandardDB.Font).Width
        sngDetectApplications = oForm.o_chkDetectApplications.CreateGraphics().MeasureString(oForm.o_chkDetectApplications.Text, oForm.o_chkDetectApplications.Font).Width
        sngAutoUpdate = oForm.o_chkAutoUpdate.CreateGraphics().MeasureString(oForm.o_chkAutoUpdate.Text, oForm.o_chkAutoUpdate.Font).Width
        sngDetectCache = oForm.o_chkDetectCache.CreateGraphics().MeasureString(oForm.o_chkDetectCache.Text, oForm.o_chkDetectCache.Font).Width
        sngNoBackupOverwrite = oForm.o_chkNoBackupOverwrite.CreateGraphics().MeasureString(oForm.o_chkNoBackupOverwrite.Text, oForm.o_chkNoBackupOverwrite.Font).Width
        sngDetectCloud = oForm.o_chkDetectCloud.CreateGraphics().MeasureString(oForm.o_chkDetectCloud.Text, oForm.o_chkDetectCloud.Font).Width
        sngAddDatestamp = oForm.o_chkAddDatestamp.CreateGraphics().MeasureString(oForm.o_chkAddDatestamp.Text, oForm.o_chkAddDatestamp.Font).Width
        sngDetectFlash = oForm.o_chkDetectFlash.CreateGraphics().MeasureString(oForm.o_chkDetectFlash.Text, oForm.o_chkDetectFlash.Font).Width
        sngDetectGames = oForm.o_chkDetectGames.CreateGraphics().MeasureString(oForm.o_chkDetectGames.Text, oForm.o_chkDetectGames.Font).Width

        'Find the largest string size
        If sngDetectCustomDB > sngMax Then sngMax = sngDetectCustomDB
        If sngDetectStandardDB > sngMax Then sngMax = sngDetectStandardDB
        If sngDetectApplications > sngMax Then sngMax = sngDetectApplications
        If sngAutoUpdate > sngMax Then sngMax = sngAutoUpdate
        If sngDetectCache > sngMax Then sngMax = sngDetectCache
        If sngNoBackupOverwrite > sngMax Then sngMax = sngNoBackupOverwrite
        If sngDetectCloud > sngMax Then sngMax = sngDetectCloud
        If sngAddDatestamp > sngMax Then sngMax = sngAddDatestamp
        If sngDetectFlash > sngMax Then sngMax = sngDetectFlash
        If sngDetectGames > sngMax Then sngMax = sngDetectGames

        'Add extra padding
        sngMax = sngMax + 28

        'Ensure doesn't screw up other buttons
        If (sngMax + oForm.o_grpLanguage.Width + 20) > oForm.tabMain_Options.Width Then
            ' This cap keeps the groups, the language group and 20 px inside the Options page. For
            ' example, a page 500 wide with a settings group 300 wide caps the width at 180.
            sngMax = oForm.tabMain_Options.Width - oForm.o_grpLanguage.Width - 20
        End If

        'Set widths
        oForm.o_grpStartup.Width = sngMax
        oForm.o_grpBackup.Width = sngMax
        oForm.o_grpDetection.Width = sngMax

        oForm = Nothing
    End Sub

    Public Sub LayoutNavButtons()

        ' This depends on the page widths from SyncControlSizes and the button widths from
        ' AutoSizeNavButtons, so run it after both. For example, a 600 page and 100 button give a
        ' 484 list, with buttons at x 493 ending at 593.
        Dim oForm As quaranex.fMain = My.Forms.fMain

        'Set list width
        oForm.b_alvDetected.Width = oForm.tabMain_Backup.Width - oForm.b_btnRefresh.Width - 16

        'Set right-hand button locations
        ' Relies on -
        '   - tp width
        '   - list width
        '   - 9 px buffer
        oForm.b_btnRefresh.Location = New System.Drawing.Point(oForm.b_alvDetected.Width + 9, 22)
        oForm.b_btnBackup.Location = New System.Drawing.Point(oForm.b_alvDetected.Width + 9, 106)
        oForm.b_btnStop.Location = New System.Drawing.Point(oForm.b_alvDetected.Width + 9, 148)
        oForm.b_btnSelectAll.Location = New System.Drawing.Point(oForm.b_alvDetected.Width + 9, 238)
        oForm.b_btnSelectNone.Location = New System.Drawing.Point(oForm.b_alvDetected.Width + 9, 280)

        'Set list width
        oForm.r_alvDetected.Width = oForm.tabMain_Restore.Width - oForm.r_btnRefresh.Width - 16

        'Set right-hand button locations
        ' Relies on -
        '   - tp width
        '   - list width
        '   - 9 px buffer
        oForm.r_btnRefresh.Location = New System.Drawing.Point(oForm.r_alvDetected.Width + 9, 22)
        ' The restore list is sized from its Refresh button, which shares the backup one's width, so
        ' both tabs lay out identically.
        oForm.r_btnRestore.Location = New System.Drawing.Point(oForm.r_alvDetected.Width + 9, 106)
        oForm.r_btnStop.Location = New System.Drawing.Point(oForm.r_alvDetected.Width + 9, 148)
        oForm.r_btnSelectAll.Location = New System.Drawing.Point(oForm.r_alvDetected.Width + 9, 238)
        oForm.r_btnSelectNone.Location = New System.Drawing.Point(oForm.r_alvDetected.Width + 9, 280)

        oForm = Nothing

    End Sub

End Module
