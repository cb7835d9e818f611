' Runs the main window's lifecycle and its path and dialog controls. On load it sets the icon and
' title, themes both list views, loads settings, configuration and the ignore list, fills the
' backup and restore lists, and then either starts the worker or processes the checked items. On
' closing it saves state, asks both background workers to cancel and keeps pumping messages until
' neither is busy. The remaining handlers keep the tab pages the same size, check the path box
' text as it changes, and open the browse, overrides, ignore and custom dialogs.
Imports System.IO

Partial Public Class fMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PrimaryListView is filled with the backup list, and SecondaryListView with the restore list,
    ''' whose item count is shown in CountLabel after loading.
    ''' </summary>
    Friend WithEvents PrimaryListView As CustomListView
    Friend WithEvents SecondaryListView As CustomListView
    Friend WithEvents PrimaryContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FirstMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SecondMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents ThirdMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents SecondaryContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FourthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FifthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SixthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeventhMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThirdContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EighthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NinthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TenthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EleventhMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TwelfthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstLabel As System.Windows.Forms.Label
    Friend WithEvents SecondLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdLabel As System.Windows.Forms.Label
    Friend WithEvents FourthLabel As System.Windows.Forms.Label
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents EnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DetailsPanel As System.Windows.Forms.Panel
    Friend WithEvents FirstActionButton As System.Windows.Forms.Button
    Friend WithEvents SecondActionButton As System.Windows.Forms.Button
    Friend WithEvents CustomButton As System.Windows.Forms.Button
    Friend WithEvents IgnoreButton As System.Windows.Forms.Button
    Friend WithEvents FifthActionButton As System.Windows.Forms.Button
    Friend WithEvents OverridesButton As System.Windows.Forms.Button

#Region "Form Handlers"

    ''' <summary>Handles the form's Load event.</summary>    
    Private Sub OnMainLoad(sender As Object, e As EventArgs)

        'Setup UI
        Me.Icon = Resources2.GetIcon()
        Me.Text = Windows.Forms.Application.ProductName

        ' Reading Handle creates the control's window if it does not exist yet, so the theme is
        ' applied before either list is filled.
        NativeMethods.SetWindowTheme(PrimaryListView.Handle, StringResources.LookupString(45766097), Nothing)
        NativeMethods.SetWindowTheme(SecondaryListView.Handle, StringResources.LookupString(45766097), Nothing)

        'Setup lists
        AppSettings.LoadMainWindowLayout()
        AppState2.LoadConfiguration()
        IgnoreList.LoadIgnoreList()

        'Setup ListView controls
        Me.PrimaryListView.BeginUpdate()
        Me.PrimaryListView.ListViewItemSorter = AppState2.BackupComparer
        ListViewManager.ConfigureBackupColumns()
        AppState.FillBackupList()
        ' Backup states are marked only after FillBackupList, because marking works on the items
        ' that the fill has just added.
        AppState.MarkBackupStates()
        ListViewManager.LoadBackupColumnWidths()
        Me.PrimaryListView.EndUpdate()

        IgnoreList.UpdateStatusLabel()

        Me.SecondaryListView.BeginUpdate()
        Me.SecondaryListView.ListViewItemSorter = AppState2.RestoreComparer
        ListViewManager.ConfigureRestoreColumns()
        AppState.FillRestoreList()
        ListViewManager.LoadRestoreColumnWidths()
        Me.SecondaryListView.EndUpdate()
        ' The label combines the prefix, a looked-up separator string and the restore item count,
        ' so a list of 5 profiles ends in "5".
        Me.CountLabel.Text = LocalizedText.ProfileCountPrefix & StringResources.LookupString(45766648) & CStr(Me.SecondaryListView.Items.Count)

        'Finalize
        AppSettings.LoadUpdateCheckSetting()
        FileUtilities.ClearTemporaryFiles()

        ' The window starts hidden from the taskbar only when AutoRun and StartMinimized are both
        ' true, and a manual start always shows it.
        If AppStarter.AutoRun AndAlso AppStarter.StartMinimized Then
            Me.WindowState = FormWindowState.Minimized
            Me.ShowInTaskbar = False
        End If

        ' When the update check at startup is enabled, StartWorker runs and ProcessCheckedItems is
        ' not called here even under AutoRun. ProcessCheckedItems runs at load only when the check
        ' is off and AutoRun is set.
        If AppSettings.CheckForUpdatesAtStartup Then
            StartWorker(Me, Nothing)
        ElseIf AppStarter.AutoRun Then
            ProcessCheckedItems(Me, Nothing)
        End If
    End Sub
    ''' <summary>Handles the form's Closing event.</summary>    
    Private Sub OnMainFormClosing(sender As Object, e As FormClosingEventArgs)
        ' Layout and state are saved before the wait below, so they are stored even if the workers
        ' take a while to stop.
        AppSettings.SaveMainWindowLayout()
        Bootstrap2.SaveState()

        If Me.ScanWorker.IsBusy Then
            ' CancelAsync only raises the worker's cancellation flag, and the work stops only when
            ' that code checks it. AppState2.CancelRequested is set as well for code that reads
            ' that flag instead.
            Me.ScanWorker.CancelAsync()
        End If

        If Me.GetSaveWorker.IsBusy Then
            Me.GetSaveWorker.CancelAsync()
        End If

        AppState2.CancelRequested = True

        'Wait for either thread to finished
        While Me.GetSaveWorker.IsBusy OrElse Me.ScanWorker.IsBusy
            ' A BackgroundWorker clears IsBusy through a completion callback posted to this UI
            ' thread. Blocking without DoEvents would keep that callback from running, and the
            ' loop would never end.
            Application.DoEvents()
        End While
    End Sub

    ''' <remarks>Ensures that all tabpages are the same size.</remarks>
    Private Sub OnTabSizeSync(sender As Object, e As EventArgs)
        ' Every page takes the selected tab's size, so a selected tab of 600 by 400 sets Records,
        ' Cache, Queue and Buffer all to 600 by 400.
        Dim intHeight As Integer
        Dim intWidth As Integer = Me.GetTabs.SelectedTab.Width
        Me.GetRecords.Width = intWidth
        Me.GetCache.Width = intWidth
        Me.GetQueue.Width = intWidth
        Me.GetBuffer.Width = intWidth

        intHeight = Me.GetTabs.SelectedTab.Height
        Me.GetRecords.Height = intHeight
        Me.GetCache.Height = intHeight
        Me.GetQueue.Height = intHeight
        Me.GetBuffer.Height = intHeight
    End Sub

    Private Sub OnPathLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' The path opens in the shell only if the folder exists, and the click does nothing
        ' otherwise.
        If Directory.Exists(Me.GetSearchBox.Text) Then Process.Start(Me.GetSearchBox.Text)
    End Sub

    Private Sub OnPathBoxEnter(sender As Object, e As EventArgs)
        ' The default profile name acts as placeholder text: it is cleared on focus and put back
        ' on leave when the box is empty or holds only whitespace.
        If Me.GetSearchBox.Text = LocalizedText.DefaultProfileName Then
            Me.GetSearchBox.Text = String.Empty
        End If
    End Sub
    Private Sub OnPathBoxLeave(sender As Object, e As EventArgs)
        If Me.GetSearchBox.Text.Trim = String.Empty Then Me.GetSearchBox.Text = LocalizedText.DefaultProfileName
        ' The text turns black only after OnPathTextChanged finds the folder writable, so only
        ' valid paths get normalized. Setting Text here raises TextChanged again with the
        ' normalized path.
        If Me.GetSearchBox.ForeColor = Color.Black Then
            Me.GetSearchBox.Text = FileUtilities.NormalizePath(Me.GetSearchBox.Text)
        End If
    End Sub
    Private Sub OnPathTextChanged(sender As Object, e As EventArgs)
        ' This check runs on every text change. A writable folder turns the controls black,
        ' enables the reload and reset buttons and saves the normalized path to settings. Any
        ' other text turns them red and disables both buttons, leaving the last saved path
        ' unchanged.
        If FileUtilities.IsDirectoryWritable(Me.GetSearchBox.Text) Then
            Me.GetSupportLink.LinkColor = Color.FromName(StringResources.LookupString(45762422))
            Me.GetSearchBox.ForeColor = Color.Black
            Me.GetThumbnail.Image = Resources2.GetBitmap34()
            Me.ReloadButton.Enabled = True
            Me.GetResetButton.Enabled = True

            'Valid directory changed
            AppState2.Settings.SetValue(StringResources.LookupString(45761546), StringResources.LookupString(45760647), FileUtilities.NormalizePath(Me.GetSearchBox.Text))
        Else
            Me.GetSupportLink.LinkColor = Color.Red
            Me.GetSearchBox.ForeColor = Color.Red
            Me.GetThumbnail.Image = Resources2.GetBitmap22()
            Me.ReloadButton.Enabled = False
            Me.GetResetButton.Enabled = False
        End If
    End Sub
    Private Sub OnBrowseFolderClick(sender As Object, e As EventArgs) Handles BrowseButton.Click
        ' The dialog opens at the current folder only when that folder exists, and otherwise keeps
        ' its previous selection.
        If Directory.Exists(Me.GetSearchBox.Text) Then
            Me.GetBrowseDialog.SelectedPath = Me.GetSearchBox.Text
        End If

        ' Only a folder chosen with OK is taken, so on cancel the path is unchanged; setting the
        ' text reruns the validation above.
        If Me.GetBrowseDialog.ShowDialog() = DialogResult.OK AndAlso Directory.Exists(Me.GetBrowseDialog.SelectedPath) Then Me.GetSearchBox.Text = Me.GetBrowseDialog.SelectedPath
    End Sub

    Private Sub OnOverridesClick(sender As Object, e As EventArgs) Handles OverridesButton.Click
        ' Each dialog comes from the shared MyForms.GetForms() instance and is shown modally with
        ' this form as owner, so the handler returns only after the dialog closes.
        Dim OblivionForm As fOverrides = MyForms.GetForms().OverridesForm
        OblivionForm.ShowDialog(Me)
    End Sub
    Private Sub OnIgnoreClick(sender As Object, e As EventArgs) Handles IgnoreButton.Click
        Dim ignoreform As fIgnore = MyForms.GetForms().IgnoreForm
        ignoreform.ShowDialog(Me)
    End Sub
    Private Sub OnCustomClick(sender As Object, e As EventArgs) Handles CustomButton.Click
        Dim customCommands As fCustom = MyForms.GetForms().CustomForm
        customCommands.ShowDialog(Me)
    End Sub
#End Region

End Class
