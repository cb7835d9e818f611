Module MainFormLayout

    ''' <summary>
    '''     Force the tabs to be the width of the parent container
    ''' </summary>
    Public Sub SyncControlSizes()

        Dim oForm As quaranex.fMain = My.Forms.fMain
        ' Every page takes the selected tab's size. This needs a selected tab, or SelectedTab is
        ' Nothing.
        Dim iWidth As Integer = oForm.GetTabs().SelectedTab.Width
        Dim iHeight As Integer = oForm.GetTabs().SelectedTab.Height

        oForm.GetRecords().Width = iWidth
        oForm.GetCache().Width = iWidth
        oForm.GetQueue().Width = iWidth
        oForm.GetBuffer().Width = iWidth

        oForm.GetRecords().Height = iHeight
        oForm.GetCache().Height = iHeight
        oForm.GetQueue().Height = iHeight
        oForm.GetBuffer().Height = iHeight

        oForm = Nothing

    End Sub

    ''' <summary>
    '''     Set the minimum width of the window so that the tabs can be shown closed.
    ''' </summary>
    Public Sub SizeFormToTabs()

        Dim oForm As quaranex.fMain = My.Forms.fMain
        ' Minimum width is the first four tab header widths plus 185. For example, headers of 80,
        ' 90, 70 and 100 give 525. The control must have at least four tabs.
        Dim iMinWidth As Integer = oForm.GetTabs().GetTabRect(0).Width + oForm.GetTabs().GetTabRect(1).Width + oForm.GetTabs().GetTabRect(2).Width +
                                   oForm.GetTabs().GetTabRect(3).Width + 185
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

        Dim sngHelp As Single = 0
        Dim sngClear As Single = 0
        Dim sngReset As Single = 0
        Dim sngRefresh As Single = 0
        Dim sngStop As Single = 0
        Dim sngStart As Single = 0
        Dim sngMax As Single = 0

        'Grab the string sizes
        sngHelp = oForm.GetHelpButton().CreateGraphics().MeasureString(oForm.GetHelpButton().Text, oForm.GetHelpButton().Font).Width
        sngClear = oForm.GetClearButton().CreateGraphics().MeasureString(oForm.GetClearButton().Text, oForm.GetClearButton().Font).Width
        sngReset = oForm.GetResetButton().CreateGraphics().MeasureString(oForm.GetResetButton().Text, oForm.GetResetButton().Font).Width
        sngRefresh = oForm.GetRefreshButton().CreateGraphics().MeasureString(oForm.GetRefreshButton().Text, oForm.GetRefreshButton().Font).Width
        sngStop = oForm.GetStopButton().CreateGraphics().MeasureString(oForm.GetStopButton().Text, oForm.GetStopButton().Font).Width
        sngStart = oForm.GetStartButton().CreateGraphics().MeasureString(oForm.GetStartButton().Text, oForm.GetStartButton().Font).Width

        'Find the largest string size
        If sngHelp > sngMax Then sngMax = sngHelp
        If sngClear > sngMax Then sngMax = sngClear
        If sngReset > sngMax Then sngMax = sngReset
        If sngRefresh > sngMax Then sngMax = sngRefresh
        If sngStop > sngMax Then sngMax = sngStop
        If sngStart > sngMax Then sngMax = sngStart

        'Set minimum width size
        If (sngMax < 67) Then
            sngMax = 67
        ElseIf (sngMax > 93) Then
            sngMax = 93
        End If

        'Add extra padding
        sngMax = sngMax + 28

        oForm.GetHelpButton().Width = sngMax
        oForm.GetClearButton().Width = sngMax
        oForm.GetRefreshButton().Width = sngMax
        oForm.GetStopButton().Width = sngMax
        oForm.GetStartButton().Width = sngMax

        'Match up the second tab's buttons
        oForm.GetOpenButton().Size = oForm.GetHelpButton().Size
        oForm.GetResetButton().Size = oForm.GetClearButton().Size
        oForm.GetCancelButton().Size = oForm.GetRefreshButton().Size
        oForm.GetSaveButton().Size = oForm.GetStopButton().Size
        oForm.GetBrowseButton().Size = oForm.GetStartButton().Size

        oForm = Nothing

    End Sub

    ''' <summary>
    ''' Widens the option groups to their longest caption. The result is capped by the Queue page
    ''' width, so call this after SyncControlSizes.
    ''' </summary>
    Public Sub FitLabelsToForm()

        Dim oForm As quaranex.fMain = My.Forms.fMain

        Dim sngIncludeHidden As Single = 0
        Dim sngRecursive As Single = 0
        Dim sngReadOnly As Single = 0
        Dim sngIncludeSubfolders As Single = 0
        Dim sngSkipEmpty As Single = 0
        Dim sngPreserveDates As Single = 0
        Dim sngOverwrite As Single = 0
        Dim sngNotify As Single = 0
        Dim sngCompress As Single = 0
        Dim sngVerify As Single = 0
        Dim sngMax As Single = 0

        'Grab the string sizes
        sngIncludeHidden = oForm.GetIncludeHidden().CreateGraphics().MeasureString(oForm.GetIncludeHidden().Text, oForm.GetIncludeHidden().Font).Width
        sngRecursive = oForm.GetRecursive().CreateGraphics().MeasureString(oForm.GetRecursive().Text, oForm.GetRecursive().Font).Width
        sngReadOnly = oForm.GetReadOnlyFiles().CreateGraphics().MeasureString(oForm.GetReadOnlyFiles().Text, oForm.GetReadOnlyFiles().Font).Width
        sngIncludeSubfolders = oForm.GetIncludeSubfolders().CreateGraphics().MeasureString(oForm.GetIncludeSubfolders().Text, oForm.GetIncludeSubfolders().Font).Width
        sngSkipEmpty = oForm.GetSkipEmpty().CreateGraphics().MeasureString(oForm.GetSkipEmpty().Text, oForm.GetSkipEmpty().Font).Width
        sngPreserveDates = oForm.GetPreserveDates().CreateGraphics().MeasureString(oForm.GetPreserveDates().Text, oForm.GetPreserveDates().Font).Width
        sngOverwrite = oForm.GetOverwriteExisting().CreateGraphics().MeasureString(oForm.GetOverwriteExisting().Text, oForm.GetOverwriteExisting().Font).Width
        sngNotify = oForm.GetNotifyOnFinish().CreateGraphics().MeasureString(oForm.GetNotifyOnFinish().Text, oForm.GetNotifyOnFinish().Font).Width
        sngCompress = oForm.GetCompressOutput().CreateGraphics().MeasureString(oForm.GetCompressOutput().Text, oForm.GetCompressOutput().Font).Width
        sngVerify = oForm.GetVerifyChecksums().CreateGraphics().MeasureString(oForm.GetVerifyChecksums().Text, oForm.GetVerifyChecksums().Font).Width

        'Find the largest string size
        If sngIncludeHidden > sngMax Then sngMax = sngIncludeHidden
        If sngRecursive > sngMax Then sngMax = sngRecursive
        If sngReadOnly > sngMax Then sngMax = sngReadOnly
        If sngIncludeSubfolders > sngMax Then sngMax = sngIncludeSubfolders
        If sngSkipEmpty > sngMax Then sngMax = sngSkipEmpty
        If sngPreserveDates > sngMax Then sngMax = sngPreserveDates
        If sngOverwrite > sngMax Then sngMax = sngOverwrite
        If sngNotify > sngMax Then sngMax = sngNotify
        If sngCompress > sngMax Then sngMax = sngCompress
        If sngVerify > sngMax Then sngMax = sngVerify

        'Add extra padding
        sngMax = sngMax + 28

        'Ensure doesn't screw up other buttons
        If (sngMax + oForm.GetSettingsGroup().Width + 20) > oForm.GetQueue().Width Then
            ' This cap keeps the groups, the settings group and 20 px inside the Queue page. For
            ' example, a page 500 wide with a settings group 300 wide caps the width at 180.
            sngMax = oForm.GetQueue().Width - oForm.GetSettingsGroup().Width - 20
        End If

        'Set widths
        oForm.OptionsGroup().Width = sngMax
        oForm.GetScopeGroup().Width = sngMax
        oForm.GetFilterGroup().Width = sngMax

        oForm = Nothing
    End Sub

    Public Sub LayoutNavButtons()

        ' This depends on the page widths from SyncControlSizes and the button widths from
        ' AutoSizeNavButtons, so run it after both. For example, a 600 page and 100 button give a
        ' 484 list, with buttons at x 493 ending at 593.
        Dim oForm As quaranex.fMain = My.Forms.fMain

        'Set list width
        oForm.PrimaryListView().Width = oForm.GetRecords().Width - oForm.GetHelpButton().Width - 16

        'Set right-hand button locations
        ' Relies on -
        '   - tp width
        '   - list width
        '   - 9 px buffer
        oForm.GetHelpButton().Location = New System.Drawing.Point(oForm.PrimaryListView().Width + 9, 22)
        oForm.GetClearButton().Location = New System.Drawing.Point(oForm.PrimaryListView().Width + 9, 106)
        oForm.GetRefreshButton().Location = New System.Drawing.Point(oForm.PrimaryListView().Width + 9, 148)
        oForm.GetStopButton().Location = New System.Drawing.Point(oForm.PrimaryListView().Width + 9, 238)
        oForm.GetStartButton().Location = New System.Drawing.Point(oForm.PrimaryListView().Width + 9, 280)

        'Set list width
        oForm.SecondaryListView().Width = oForm.GetCache().Width - oForm.GetOpenButton().Width - 16

        'Set right-hand button locations
        ' Relies on -
        '   - tp width
        '   - list width
        '   - 9 px buffer
        oForm.GetOpenButton().Location = New System.Drawing.Point(oForm.SecondaryListView().Width + 9, 22)
        ' The second list is sized from the Open button, which shares the Help button's width, so
        ' both tabs lay out identically.
        oForm.GetResetButton().Location = New System.Drawing.Point(oForm.SecondaryListView().Width + 9, 106)
        oForm.GetCancelButton().Location = New System.Drawing.Point(oForm.SecondaryListView().Width + 9, 148)
        oForm.GetSaveButton().Location = New System.Drawing.Point(oForm.SecondaryListView().Width + 9, 238)
        oForm.GetBrowseButton().Location = New System.Drawing.Point(oForm.SecondaryListView().Width + 9, 280)

        oForm = Nothing

    End Sub

End Module
