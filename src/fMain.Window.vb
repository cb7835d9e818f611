' Runs the main window's startup, shutdown and backup-path box. On load it sets icon, title and
' list-view theme, loads settings, and fills the backup and restore lists inside
' BeginUpdate/EndUpdate after setting each sorter; it may then minimize and start either an update
' check or a backup. On closing it saves layout and check state, asks both background workers to
' cancel, then pumps messages until both stop. The path box's TextChanged handler validates the
' text and sets the colours and button states; the Leave handler treats a black fore colour as
' proof the text is valid.
Partial Class fMain
    Inherits System.Windows.Forms.Form


    Private Sub OnMainFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.GetAppIcon()
        Me.Text = System.Windows.Forms.Application.ProductName
        NativeWindow.SetWindowTheme(b_alvDetected.Handle, StringResources.LookupString(-2049132756), Nothing)
        NativeWindow.SetWindowTheme(r_alvDetected.Handle, StringResources.LookupString(-2049132756), Nothing)
        AppSettings.LoadMainWindowLayout()
        ' AppState.Initialize runs before AppState.BackupSorter and RestoreSorter are read below.
        AppState.Initialize()
        IgnoreList.LoadIgnoreList()
        ' Repainting stays suspended while the columns, saved items and widths load, and the
        ' sorter is set before any items arrive.
        b_alvDetected.BeginUpdate()
        b_alvDetected.ListViewItemSorter = AppState.BackupSorter
        ListViewManager.ConfigureBackupColumns()
        PageListing.LoadSavedState()
        ListViewManager.LoadBackupColumnWidths()
        b_alvDetected.EndUpdate()
        IgnoreList.UpdateStatusLabel()
        r_alvDetected.BeginUpdate()
        r_alvDetected.ListViewItemSorter = AppState.RestoreSorter
        ListViewManager.ConfigureRestoreColumns()
        PageListing.ScanArchives()
        ListViewManager.LoadRestoreColumnWidths()
        r_alvDetected.EndUpdate()
        ' Reads the count after ScanArchives, so the label includes the items that scan added.
        r_lblDetected.Text = Localizer.ItemCountPrefix & StringResources.LookupString(-2049133190) & r_alvDetected.Items.Count
        AppSettings.LoadUpdateCheckSetting()
        PathChecker.EnsureStorageDirectories()
        ' Being hidden from the taskbar needs both flags; started minimized without silent mode,
        ' the window stays in the taskbar.
        If AppLauncher._startMinimized AndAlso AppLauncher._silentMode Then
            WindowState = System.Windows.Forms.FormWindowState.Minimized
            ShowInTaskbar = False
        End If
        ' The startup update check takes precedence. OnBackupClick runs only when the check is off and
        ' the app was started minimized.
        If AppSettings.CheckForUpdatesAtStartup Then
            StartUpdateCheck(Me, Nothing)
        ElseIf AppLauncher._startMinimized Then
            OnBackupClick(Me, Nothing)
        End If
    End Sub

    Private Sub OnMainFormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        AppSettings.SaveMainWindowLayout()
        CheckStateStore.Save()
        ' CancelAsync only requests a stop, so the AppState.Cancelled flag is also set for work
        ' that reads it.
        If bwBackup.IsBusy Then
            bwBackup.CancelAsync()
        End If
        If bwRestore.IsBusy Then
            bwRestore.CancelAsync()
        End If
        AppState.Cancelled = True
        ' IsBusy clears only when the worker's completion is posted back to this UI thread, so the
        ' loop must pump messages or it would never end.
        While bwRestore.IsBusy OrElse bwBackup.IsBusy
            System.Windows.Forms.Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' Copies the selected page's size to all four pages so every tab matches whichever one is
    ''' showing.
    ''' </summary>
    Private Sub OnTabSelectedSizeChanged(sender As Object, e As EventArgs) Handles tabMain.SizeChanged
        Dim tabHeight As Integer
        Dim tabWidth As Integer = tabMain.SelectedTab.Width
        tabMain_Backup.Width = tabWidth
        tabMain_Restore.Width = tabWidth
        tabMain_Options.Width = tabWidth
        tabMain_About.Width = tabWidth
        tabHeight = tabMain.SelectedTab.Height
        tabMain_Backup.Height = tabHeight
        tabMain_Restore.Height = tabHeight
        tabMain_Options.Height = tabHeight
        tabMain_About.Height = tabHeight
    End Sub

    Private Sub OnOpenFolderLinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBackupPath.LinkClicked
        ' Process.Start on an existing directory opens it in the shell; a missing path does
        ' nothing.
        If System.IO.Directory.Exists(txtBackupPath.Text) Then
            Process.Start(txtBackupPath.Text)
        End If
    End Sub

    Private Sub OnPathBoxEnter(sender As Object, e As EventArgs) Handles txtBackupPath.Enter
        ' Clears the placeholder on focus; OnPathBoxLeave puts it back if the box is left blank.
        If txtBackupPath.Text = Localizer.DefaultPathText Then
            txtBackupPath.Text = String.Empty
        End If
    End Sub

    Private Sub OnPathBoxLeave(sender As Object, e As EventArgs) Handles txtBackupPath.Leave
        If txtBackupPath.Text.Trim() = String.Empty Then
            txtBackupPath.Text = Localizer.DefaultPathText
        End If
        ' Black is set only by OnPathBoxTextChanged for a valid path, so only valid text is
        ' normalized. The placeholder set just above raises TextChanged first, which updates the
        ' colour before this check.
        If txtBackupPath.ForeColor = System.Drawing.Color.Black Then
            txtBackupPath.Text = PathChecker.NormalizePath(txtBackupPath.Text)
        End If
    End Sub

    Private Sub OnPathBoxTextChanged(sender As Object, e As EventArgs) Handles txtBackupPath.TextChanged
        ' A valid edit saves the normalized path to the config straight away. An invalid one saves
        ' nothing and disables both Backup and Restore.
        If PathChecker.IsValidPath(txtBackupPath.Text) Then
            lnkBackupPath.LinkColor = System.Drawing.Color.FromName(StringResources.LookupString(-2049138084))
            txtBackupPath.ForeColor = System.Drawing.Color.Black
            pctSPV.Image = My.Resources.GetValidImage()
            b_btnBackup.Enabled = True
            r_btnRestore.Enabled = True
            AppState.Config.WriteString(StringResources.LookupString(45761546), StringResources.LookupString(45760647), PathChecker.NormalizePath(txtBackupPath.Text))
        Else
            lnkBackupPath.LinkColor = System.Drawing.Color.Red
            txtBackupPath.ForeColor = System.Drawing.Color.Red
            pctSPV.Image = My.Resources.GetInvalidImage()
            b_btnBackup.Enabled = False
            r_btnRestore.Enabled = False
        End If
    End Sub

    Private Sub OnBrowseFolderClick(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' The dialog is preselected only with a folder that exists.
        If System.IO.Directory.Exists(txtBackupPath.Text) Then
            PathBrowse.SelectedPath = txtBackupPath.Text
        End If
        ' Only a folder chosen with OK replaces the box, so cancelling leaves the box as it was.
        If PathBrowse.ShowDialog() = DialogResult.OK AndAlso System.IO.Directory.Exists(PathBrowse.SelectedPath) Then
            txtBackupPath.Text = PathBrowse.SelectedPath
        End If
    End Sub

    Private Sub OnOverridesButtonClick(sender As Object, e As EventArgs) Handles btnOverrides.Click
        ' Each of these three dialogs is shown modally with this form as owner.
        fOverrides.ShowDialog(Me)
    End Sub

    Private Sub OnIgnoreButtonClick(sender As Object, e As EventArgs) Handles btnIgnore.Click
        fIgnore.ShowDialog(Me)
    End Sub

    Private Sub OnCustomButtonClick(sender As Object, e As EventArgs) Handles btnCustom.Click
        fCustom.ShowDialog(Me)
    End Sub

End Class
