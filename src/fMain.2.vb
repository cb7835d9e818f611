Partial Class fMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents _backupDetectedList As ContextMenuListView
    Friend WithEvents _restoreDetectedList As ContextMenuListView
    Friend WithEvents _backupDetectedMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _backupOpenDataPathItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _backupMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _backupIgnoreItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _browseButton As System.Windows.Forms.Button
    Friend WithEvents _backupNameItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _noteToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _columnsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _dataPathItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _maskItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _registryPathItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _noteItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _restoreDetectedMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _restoreNameItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _restoreOpenDataPathItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _restoreMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _restoreOpenArchiveItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _restoreDeleteArchiveItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _restoreConfirmDeleteItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _programVersionLabel As System.Windows.Forms.Label
    Friend WithEvents _programLabel As System.Windows.Forms.Label
    Friend WithEvents _databaseLabel As System.Windows.Forms.Label
    Friend WithEvents _databaseVersionLabel As System.Windows.Forms.Label
    Friend WithEvents _updateWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _startupGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _autoUpdateCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _quickAccessPanel As System.Windows.Forms.Panel
    Friend WithEvents _supportedEntriesButton As System.Windows.Forms.Button
    Friend WithEvents _errorLogButton As System.Windows.Forms.Button
    Friend WithEvents _customButton As System.Windows.Forms.Button
    Friend WithEvents _ignoreButton As System.Windows.Forms.Button
    Friend WithEvents _updateButton As System.Windows.Forms.Button
    Friend WithEvents _overridesButton As System.Windows.Forms.Button

    Private Sub OnMainFormLoad(sender As Object, e As EventArgs)
        Me.Icon = IconLibrary.GetAppIcon()
        Me.Text = System.Windows.Forms.Application.ProductName
        NativeWindow.SetWindowTheme(_backupDetectedList.Handle, StringTable.GetString(-2049132756), Nothing)
        NativeWindow.SetWindowTheme(_restoreDetectedList.Handle, StringTable.GetString(-2049132756), Nothing)
        WindowSettings.LoadMainWindowSettings()
        AppState.Initialize()
        ListFileStorage.LoadLines()
        ' Sorter and columns are set up inside BeginUpdate/EndUpdate, before loading, so items are
        ' sorted as they are added and the list redraws once.
        _backupDetectedList.BeginUpdate()
        _backupDetectedList.ListViewItemSorter = ListViewPopulator.PrimaryItemSorter
        ListViewPopulator.BuildPrimaryColumns()
        PageListing.LoadSavedState()
        ListViewPopulator.SizePrimaryColumns()
        _backupDetectedList.EndUpdate()
        ListFileStorage.UpdateStatusLabel()
        _restoreDetectedList.BeginUpdate()
        _restoreDetectedList.ListViewItemSorter = ListViewPopulator.SecondaryItemSorter
        ListViewPopulator.BuildSecondaryColumns()
        PageListing.ScanArchives()
        ListViewPopulator.SizeSecondaryColumns()
        _restoreDetectedList.EndUpdate()
        ' Uses the restore list count, so it must run after ScanArchives has filled that list.
        GetTitleLabel.Text = Localizer.ItemCountPrefix & StringTable.GetString(-2049133190) & CStr(_restoreDetectedList.Items.Count)
        WindowSettings.LoadStartupOption()
        ArchiveChecker.Refresh()
        ' Both switches are needed to hide the window. Start-minimized alone still shows it in the
        ' taskbar.
        If AppLauncher._startMinimized AndAlso AppLauncher._silentMode Then
            WindowState = System.Windows.Forms.FormWindowState.Minimized
            ShowInTaskbar = False
        End If
        ' The startup dialog takes precedence. OnStartClick runs only when the dialog is off and
        ' the app was started minimized.
        If WindowSettings.ShowStartupDialog Then
            StartScan(Me, Nothing)
        ElseIf AppLauncher._startMinimized Then
            OnStartClick(Me, Nothing)
        End If
    End Sub

    Private Sub OnMainFormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)
        WindowSettings.SaveMainWindowSettings()
        DataLoader.Shutdown()
        If _backupWorker.IsBusy Then
            _backupWorker.CancelAsync()
        End If
        If _restoreWorker.IsBusy Then
            _restoreWorker.CancelAsync()
        End If
        ' Set after CancelAsync so work that polls this flag rather than CancellationPending also
        ' stops before the wait below.
        AppState.Cancelled = True
        ' Worker completion is marshalled to the UI thread, so IsBusy only turns False when
        ' messages are pumped here. Without DoEvents this loop would never end while a worker is
        ' running.
        While _restoreWorker.IsBusy OrElse _backupWorker.IsBusy
            System.Windows.Forms.Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' All four panels are resized to the selected tab's client size so they fill it whichever one
    ''' is shown.
    ''' </summary>
    Private Sub OnTabSelectedSizeChanged(sender As Object, e As EventArgs)
        Dim tabHeight As Integer
        Dim tabWidth As Integer = GetTabs.SelectedTab.Width
        GetSidebar.Width = tabWidth
        GetPreview.Width = tabWidth
        GetNavigator.Width = tabWidth
        GetExplorer.Width = tabWidth
        tabHeight = GetTabs.SelectedTab.Height
        GetSidebar.Height = tabHeight
        GetPreview.Height = tabHeight
        GetNavigator.Height = tabHeight
        GetExplorer.Height = tabHeight
    End Sub

    Private Sub OnOpenFolderLinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Starting a folder path opens it in the shell. The check avoids an exception for a
        ' missing or placeholder path.
        If System.IO.Directory.Exists(GetPathBox.Text) Then
            Process.Start(GetPathBox.Text)
        End If
    End Sub

    Private Sub OnPathBoxEnter(sender As Object, e As EventArgs)
        If GetPathBox.Text = Localizer.DefaultPathText Then
            GetPathBox.Text = String.Empty
        End If
    End Sub

    Private Sub OnPathBoxLeave(sender As Object, e As EventArgs)
        ' Puts the placeholder back when the box is left blank, undoing the clear done on Enter.
        If GetPathBox.Text.Trim() = String.Empty Then
            GetPathBox.Text = Localizer.DefaultPathText
        End If
        ' Black text is set by the TextChanged handler only for a valid path, so only valid paths
        ' are normalized. Assigning Text raises TextChanged again.
        If GetPathBox.ForeColor = System.Drawing.Color.Black Then
            GetPathBox.Text = ArchiveChecker.NormalizePath(GetPathBox.Text)
        End If
    End Sub

    Private Sub OnPathBoxTextChanged(sender As Object, e As EventArgs)
        If ArchiveChecker.IsValidPath(GetPathBox.Text) Then
            GetHelpLink.LinkColor = System.Drawing.Color.FromName(StringTable.GetString(-2049138084))
            GetPathBox.ForeColor = System.Drawing.Color.Black
            GetLogo.Image = IconLibrary.GetValidImage()
            GetCloseButton.Enabled = True
            GetExitButton.Enabled = True
            ' The setting is saved only for valid paths, so an invalid entry leaves the last good
            ' folder stored.
            AppState.Config.WriteValue(StringTable.GetString(-2049131909), StringTable.GetString(-2049138097), ArchiveChecker.NormalizePath(GetPathBox.Text))
        Else
            GetHelpLink.LinkColor = System.Drawing.Color.Red
            GetPathBox.ForeColor = System.Drawing.Color.Red
            GetLogo.Image = IconLibrary.GetInvalidImage()
            ' Both buttons stay disabled while the path is invalid.
            GetCloseButton.Enabled = False
            GetExitButton.Enabled = False
        End If
    End Sub

    Private Sub OnBrowseFolderClick(sender As Object, e As EventArgs) Handles _browseButton.Click
        If System.IO.Directory.Exists(GetPathBox.Text) Then
            GetBrowseDialog.SelectedPath = GetPathBox.Text
        End If
        ' The dialog result is not checked. The existence test below decides instead, so
        ' cancelling leaves the preset or previous folder in place.
        GetBrowseDialog.ShowDialog()
        If System.IO.Directory.Exists(GetBrowseDialog.SelectedPath) Then
            GetPathBox.Text = GetBrowseDialog.SelectedPath
        End If
    End Sub

    Private Sub OnOverridesButtonClick(sender As Object, e As EventArgs) Handles _overridesButton.Click
        fOverrides.ShowDialog(Me)
    End Sub

    Private Sub OnIgnoreButtonClick(sender As Object, e As EventArgs) Handles _ignoreButton.Click
        fIgnore.ShowDialog(Me)
    End Sub

    Private Sub OnCustomButtonClick(sender As Object, e As EventArgs) Handles _customButton.Click
        fCustom.ShowDialog(Me)
    End Sub

End Class
