' Runs the main form's tab pages: a backup list, a restore list of archive entries, an options
' page whose check boxes mirror AppSettings fields and save each change through AppState.Config,
' and two link handlers. Backup and restore follow the same path. Checked item texts go into
' AppState.SelectedNames, AppState.TargetPath is copied from txtBackupPath, controls are disabled
' and a BackgroundWorker is started; the stop buttons set AppState.Cancelled and request
' cancellation. Both lists share the tipNote tooltip, and each list is paired with a PageListing
' collection keyed by item text, so rows and entries must be removed together. Column toggles save
' widths on hide, reload them on show, and rebuild both lists.
Imports System.ComponentModel
Imports System.IO

Partial Public Class fMain
    Inherits Form

    Private Sub OpenErrorLog(sender As Object, e As EventArgs) Handles btnErrorLog.Click
        ' The log dialog opens only when a file exists at the startup folder joined with a
        ' resource string; otherwise an information box is shown and no dialog opens.
        If IO.File.Exists(Application.StartupPath & StringResources.LookupString(-2049134068)) Then
            My.Forms.fErrorLog.ShowDialog(Me)
        Else
            MessageBox.Show(Localizer.SettingsToolTip, Localizer.ErrorLogToolTip, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub StartUpdateCheck(sender As Object, e As EventArgs) Handles btnUpdate.Click
        ' This handler disables the toolbar and does not re-enable it, so whatever handles
        ' bwUpdate's completion has to restore those controls.
        ControlStateManager.DisableToolbarControls()
        Me.bwUpdate.RunWorkerAsync()
    End Sub

    Private Sub WriteSupportedEntriesReport(sender As Object, e As EventArgs) Handles btnSupportedEntries.Click
        ' WriteReport runs on the UI thread, so the three buttons are disabled only for the length
        ' of that one synchronous call.
        Me.b_btnBackup.Enabled = False
        Me.b_btnRefresh.Enabled = False
        Me.r_btnRestore.Enabled = False

        PageListing.WriteReport()

        Me.b_btnBackup.Enabled = True
        Me.b_btnRefresh.Enabled = True
        Me.r_btnRestore.Enabled = True
    End Sub

    Private Sub OnViewIndexChanged(sender As Object, e As EventArgs) Handles tabMain.SelectedIndexChanged
        ' Index 0 focuses the backup list and 1 the restore list; any other tab index leaves focus
        ' where it was.
        Select Case Me.tabMain.SelectedIndex
            Case 0
                Me.b_alvDetected.Select()
            Case 1
                Me.r_alvDetected.Select()
        End Select
    End Sub

    Friend Sub ReloadBackupList(sender As Object, e As EventArgs) Handles b_btnRefresh.Click
        ' The refresh button stays disabled for the whole reload, and DoEvents lets the label text
        ' paint before the slower work begins.
        Me.b_btnRefresh.Enabled = False
        Me.b_lblDetected.Text = Localizer.ItemNameLabel
        Application.DoEvents()

        ' Column widths and check states are saved before the rows are cleared, so they can be
        ' applied again to the rebuilt list.
        ListViewManager.SaveBackupColumnWidths()
        CheckStateStore.Save()

        Me.b_alvDetected.Items.Clear()
        ' This second DoEvents lets the emptied list repaint before the ignore list is read and
        ' the entries are rebuilt.
        Application.DoEvents()

        IgnoreList.LoadIgnoreList()
        PageListing.ProjectEntries.Clear()

        ' BeginUpdate and EndUpdate suppress redraws while rows are added. Columns are configured
        ' before LoadSavedState adds rows, and saved widths are applied after those rows exist.
        Me.b_alvDetected.BeginUpdate()
        ListViewManager.ConfigureBackupColumns()
        PageListing.LoadSavedState()
        ListViewManager.LoadBackupColumnWidths()
        Me.b_alvDetected.EndUpdate()

        IgnoreList.UpdateStatusLabel()

        Me.b_btnRefresh.Enabled = True
        Me.b_alvDetected.Select()
    End Sub

    Private Sub OnBackupClick(sender As Object, e As EventArgs) Handles b_btnBackup.Click
        ' The path is validated before anything else. With _silentMode set, no dialog appears, but
        ' the error image and the default path text are still applied.
        If Not PathChecker.IsValidPath(Me.txtBackupPath.Text) Then

            If Not AppLauncher._silentMode Then
                MessageBox.Show(Localizer.FolderPromptText, Localizer.FilePromptText, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            Me.pctSPV.Image = My.Resources.GetErrorImage()
            Me.txtBackupPath.Text = Localizer.DefaultPathText

            If AppLauncher._startMinimized Then
                ' Application.Exit only asks the message loop to stop and then returns, so the
                ' Exit Sub below still runs and nothing is backed up.
                Application.Exit()
            End If

            Exit Sub
        End If

        ' SelectedNames is rebuilt from scratch on each click and holds item texts, which are also
        ' the keys of PageListing.ProjectEntries.
        AppState.SelectedNames.Clear()

        ' Recojo items, los añado a la lista
        Dim itemSeleccionado As ListViewItem
        For Each itemSeleccionado In Me.b_alvDetected.CheckedItems
            AppState.SelectedNames.Add(itemSeleccionado.Text)
        Next

        ' No hay items marcados
        If AppLauncher._startMinimized Then
            ' When started minimized with nothing checked, the application is closed instead of
            ' waiting for a user who may not be there.
            If AppState.SelectedNames.Count = 0 Then
                Application.Exit()
            End If
        End If

        ' An empty selection returns before any control is disabled, so the page stays usable.
        If AppState.SelectedNames.Count = 0 Then
            Exit Sub
        End If

        ControlStateManager.DisableBackupControls()

        ' TargetPath is a copy of the text box taken at click time, stored in AppState so the
        ' worker does not read the control.
        AppState.TargetPath = Me.txtBackupPath.Text

        Me.b_alvDetected.Select()

        ' RunWorkerAsync returns at once; the backup work runs on bwBackup's DoWork handler.
        Me.bwBackup.RunWorkerAsync()
    End Sub

    Private Sub OnStopBackupClick(sender As Object, e As EventArgs) Handles b_btnStop.Click
        ' The stop button is disabled first so that repeated clicks send only one stop request.
        Me.b_btnStop.Enabled = False
        AppState.Cancelled = True
        ' CancelAsync only sets CancellationPending and throws unless bwBackup has
        ' WorkerSupportsCancellation set; the worker must poll either that flag or
        ' AppState.Cancelled to stop.
        Me.bwBackup.CancelAsync()
        Me.b_alvDetected.Select()
    End Sub

    Private Sub CheckAllBackupItems(sender As Object, e As EventArgs) Handles b_btnSelectAll.Click
        Dim itemSeleccionado As ListViewItem
        For Each itemSeleccionado In Me.b_alvDetected.Items
            ' Setting Checked on each item raises the list's check events once per item.
            itemSeleccionado.Checked = True
        Next

        ' Select returns focus to the list after the button click, so keyboard navigation
        ' continues there.
        Me.b_alvDetected.Select()
    End Sub

    Private Sub UncheckAllBackupItems(sender As Object, e As EventArgs) Handles b_btnSelectNone.Click
        Dim itemSeleccionado As ListViewItem
        For Each itemSeleccionado In Me.b_alvDetected.Items
            itemSeleccionado.Checked = False
        Next

        Me.b_alvDetected.Select()
    End Sub

    Private Sub OnBackupColumnClick(sender As Object, e As ColumnClickEventArgs) Handles b_alvDetected.ColumnClick
        ' Clicking the current sort column flips its order; clicking another column switches to
        ' that column in ascending order. For example, column 2 ascending becomes column 2
        ' descending, and a later click on column 0 gives column 0 ascending.
        If e.Column = AppState.BackupSorter.SortColumn Then
            If AppState.BackupSorter.Order = SortOrder.Ascending Then
                AppState.BackupSorter.Order = SortOrder.Descending
            Else
                AppState.BackupSorter.Order = SortOrder.Ascending
            End If
        Else
            AppState.BackupSorter.SortColumn = e.Column
            AppState.BackupSorter.Order = SortOrder.Ascending
        End If

        ' Sort uses the list's ListViewItemSorter, so the new column and order take effect only if
        ' that comparer is AppState.BackupSorter.
        Me.b_alvDetected.Sort()
    End Sub

    Private Sub UpdateLastAccessLabel(sender As Object, e As EventArgs) Handles r_alvDetected.SelectedIndexChanged
        Dim totalSelecteds As Integer = Me.r_alvDetected.SelectedItems.Count
        ' A date is shown only when exactly one row is selected; zero or several selected rows
        ' clear the label.
        If totalSelecteds = 1 Then
            Dim selectedIndex As Integer = Me.r_alvDetected.SelectedIndices(0)
            ' The archive path is txtBackupPath, then a resource string, then the item text with
            ' one substring replaced, then a suffix. OpenSelectedFile and DeleteSelectedFile build
            ' the same path, so a change here must be made in all three.
            If IO.File.Exists(Me.txtBackupPath.Text & StringResources.LookupString(-2049138052) & Me.r_alvDetected.Items(selectedIndex).Text.Replace(StringResources.LookupString(-2049138076), StringResources.LookupString(-2049133855)) & StringResources.LookupString(-2049138067)) Then
                ' The label shows the file's last access time, not its last write time, after the
                ' prefix text and separator.
                Me.r_lblModDate.Text = Localizer.SearchHintText & StringResources.LookupString(-2049133190) & IO.File.GetLastAccessTime(Me.txtBackupPath.Text & StringResources.LookupString(-2049138052) & Me.r_alvDetected.Items(selectedIndex).Text.Replace(StringResources.LookupString(-2049138076), StringResources.LookupString(-2049133855)) & StringResources.LookupString(-2049138067))
            Else
                ' A selected row without a matching archive file shows the fallback text instead
                ' of a date.
                Me.r_lblModDate.Text = Localizer.SearchEmptyText
            End If
        Else
            Me.r_lblModDate.Text = String.Empty
        End If
    End Sub

    Private Sub ReloadRestoreList(sender As Object, e As EventArgs) Handles r_btnRefresh.Click
        ' This reload follows ReloadBackupList, except that no check states are saved and no
        ' ignore list is read.
        Me.r_btnRefresh.Enabled = False
        Me.r_lblDetected.Text = Localizer.ItemNameLabel

        ListViewManager.SaveRestoreColumnWidths()

        Me.r_alvDetected.Items.Clear()
        Application.DoEvents()

        PageListing.ArchivedEntries.Clear()

        Me.r_alvDetected.BeginUpdate()
        ListViewManager.ConfigureRestoreColumns()
        ' ScanArchives refills ArchivedEntries and the rows while redrawing is suspended, after
        ' the columns are configured.
        PageListing.ScanArchives()
        ListViewManager.LoadRestoreColumnWidths()
        Me.r_alvDetected.EndUpdate()

        ' The count is read after EndUpdate, so it covers every row ScanArchives added. With 12
        ' rows, the label is the prefix, the separator, then 12.
        Me.r_lblDetected.Text = Localizer.ItemCountPrefix & StringResources.LookupString(-2049133190) & Me.r_alvDetected.Items.Count
        Me.r_btnRefresh.Enabled = True
        Me.r_alvDetected.Select()
    End Sub

    ''' <summary>
    ''' Unlike OnBackupClick, there is no path check and no minimized-mode exit here; an empty
    ''' selection simply returns.
    ''' </summary>
    Private Sub OnRestoreClick(sender As Object, e As EventArgs) Handles r_btnRestore.Click
        Dim itemSeleccionado As ListViewItem
        AppState.SelectedNames.Clear()

        For Each itemSeleccionado In Me.r_alvDetected.CheckedItems
            AppState.SelectedNames.Add(itemSeleccionado.Text)
        Next

        If AppState.SelectedNames.Count = 0 Then
            Exit Sub
        End If

        ControlStateManager.DisableRestoreControls()

        ' The backup path is used here too, since the archives that are restored live under it.
        AppState.TargetPath = Me.txtBackupPath.Text

        Me.r_alvDetected.Select()

        ' The restore work runs on bwRestore's DoWork handler; this call returns immediately.
        Me.bwRestore.RunWorkerAsync()
    End Sub

    Private Sub OnStopRestoreClick(sender As Object, e As EventArgs) Handles r_btnStop.Click
        Me.r_btnStop.Enabled = False
        ' The shared flag and CancelAsync are both set, as in OnStopBackupClick.
        AppState.Cancelled = True

        ' CancelAsync has the same WorkerSupportsCancellation requirement on bwRestore as on
        ' bwBackup.
        Me.bwRestore.CancelAsync()

        Me.r_alvDetected.Select()
    End Sub

    Private Sub CheckAllRestoreItems(sender As Object, e As EventArgs) Handles r_btnSelectAll.Click
        Dim itemSeleccionado As ListViewItem
        ' Check-all and uncheck-all here mirror the backup page's buttons, working on the restore
        ' list.
        For Each itemSeleccionado In Me.r_alvDetected.Items
            itemSeleccionado.Checked = True
        Next

        Me.r_alvDetected.Select()
    End Sub

    Private Sub UncheckAllRestoreItems(sender As Object, e As EventArgs) Handles r_btnSelectNone.Click
        Dim itemSeleccionado As ListViewItem
        For Each itemSeleccionado In Me.r_alvDetected.Items
            itemSeleccionado.Checked = False
        Next

        Me.r_alvDetected.Select()
    End Sub

    Private Sub OnRestoreColumnClick(sender As Object, e As ColumnClickEventArgs) Handles r_alvDetected.ColumnClick
        ' The toggle rule is the same as for the backup list, but it uses AppState.RestoreSorter,
        ' so each list keeps its own sort column and order.
        If e.Column = AppState.RestoreSorter.SortColumn Then
            If AppState.RestoreSorter.Order = SortOrder.Ascending Then
                AppState.RestoreSorter.Order = SortOrder.Descending
            Else
                AppState.RestoreSorter.Order = SortOrder.Ascending
            End If
        Else
            AppState.RestoreSorter.SortColumn = e.Column
            AppState.RestoreSorter.Order = SortOrder.Ascending
        End If

        Me.r_alvDetected.Sort()
    End Sub

    ''' <summary>
    ''' Because this handler also handles the form's Load event, the language is loaded, applied and
    ''' written to config once at startup, not only when the user picks a new language.
    ''' </summary>
    Private Sub OnLanguageSelected(sender As Object, e As EventArgs) Handles MyBase.Load, o_cmbLanguage.SelectedIndexChanged
        Localizer.LoadLanguage()
        Localizer.ApplyLanguage()

        ' The combo box text itself is stored, so it must match what LoadLanguage expects to find
        ' on the next start.
        AppState.Config.WriteString(StringResources.LookupString(45761546), StringResources.LookupString(45761607), CStr(Me.o_cmbLanguage.SelectedItem))

        IgnoreList.UpdateStatusLabel()

        If Localizer.ProductVersionLabel = Application.ProductVersion Then
            Me.o_lblTranslatedBy.ForeColor = Color.Green
            Me.o_lblVersion.ForeColor = Color.Green
        Else
            Me.o_lblTranslatedBy.ForeColor = Color.Red
            Me.o_lblVersion.ForeColor = Color.Red
        End If
    End Sub

    Private Sub OnAutoUpdateChecked(sender As Object, e As EventArgs) Handles o_chkAutoUpdate.CheckedChanged
        ' Each option handler copies Checked into AppSettings first and then writes that field to
        ' config, so memory and file agree. Setting Checked from code also raises CheckedChanged
        ' and rewrites the same value.
        AppSettings.CheckForUpdatesAtStartup = Me.o_chkAutoUpdate.Checked

        AppState.Config.WriteBoolean(StringResources.LookupString(45761573), StringResources.LookupString(45760695), AppSettings.CheckForUpdatesAtStartup)
    End Sub

    Private Sub OnNoBackupOverwriteChecked(sender As Object, e As EventArgs) Handles o_chkNoBackupOverwrite.CheckedChanged
        ' The counter-suffix and date-suffix options are written under the same section lookup
        ' with different keys.
        AppSettings.AppendCounterSuffix = Me.o_chkNoBackupOverwrite.Checked
        AppState.Config.WriteBoolean(StringResources.LookupString(45767213), StringResources.LookupString(45760710), AppSettings.AppendCounterSuffix)
    End Sub

    Private Sub OnAddDatestampChecked(sender As Object, e As EventArgs) Handles o_chkAddDatestamp.CheckedChanged
        AppSettings.AppendDateSuffix = Me.o_chkAddDatestamp.Checked
        AppState.Config.WriteBoolean(StringResources.LookupString(45767213), StringResources.LookupString(45760750), AppSettings.AppendDateSuffix)
    End Sub

    Private Sub OnDetectCustomDBChecked(sender As Object, e As EventArgs) Handles o_chkDetectCustomDB.CheckedChanged
        ' The custom database option, the standard database option and the five detection boxes
        ' all use the same section lookup.
        AppSettings.DetectCustomDB = Me.o_chkDetectCustomDB.Checked
        AppState.Config.WriteBoolean(StringResources.LookupString(45762029), StringResources.LookupString(45760763), AppSettings.DetectCustomDB)

    End Sub

    Private Sub OnDetectStandardDBChecked(sender As Object, e As EventArgs) Handles o_chkDetectStandardDB.CheckedChanged

        AppSettings.DetectStandardDB = Me.o_chkDetectStandardDB.Checked
        AppState.Config.WriteBoolean(StringResources.LookupString(45762029), StringResources.LookupString(45760520), AppSettings.DetectStandardDB)

        ' The five detection boxes are editable only while the standard database is checked. Their saved
        ' values are kept while they are disabled.
        If AppSettings.DetectStandardDB Then
            ' Enabling only changes whether the boxes can be edited; their Checked values and
            ' AppSettings fields are untouched.
            Me.o_chkDetectApplications.Enabled = True
            Me.o_chkDetectFlash.Enabled = True
            Me.o_chkDetectCache.Enabled = True
            Me.o_chkDetectGames.Enabled = True
            Me.o_chkDetectCloud.Enabled = True
        Else
            Me.o_chkDetectApplications.Enabled = False
            Me.o_chkDetectFlash.Enabled = False
            Me.o_chkDetectCache.Enabled = False
            Me.o_chkDetectGames.Enabled = False
            Me.o_chkDetectCloud.Enabled = False
        End If

    End Sub

    Private Sub OnDetectApplicationsChecked(sender As Object, e As EventArgs) Handles o_chkDetectApplications.CheckedChanged
        ' Each detection flag is stored even while its box is disabled, since only a user click or
        ' code can raise CheckedChanged.
        AppSettings.DetectApplications = Me.o_chkDetectApplications.Checked
        AppState.Config.WriteBoolean(StringResources.LookupString(45762029), StringResources.LookupString(45768004), AppSettings.DetectApplications)
    End Sub

    Private Sub OnDetectFlashChecked(sender As Object, e As EventArgs) Handles o_chkDetectFlash.CheckedChanged
        AppSettings.DetectFlash = Me.o_chkDetectFlash.Checked
        AppState.Config.WriteBoolean(StringResources.LookupString(45762029), StringResources.LookupString(45768197), AppSettings.DetectFlash)
    End Sub

    Private Sub OnDetectCacheChecked(sender As Object, e As EventArgs) Handles o_chkDetectCache.CheckedChanged
        AppSettings.DetectCache = Me.o_chkDetectCache.Checked
        AppState.Config.WriteBoolean(StringResources.LookupString(45762029), StringResources.LookupString(45768074), AppSettings.DetectCache)
    End Sub

    Private Sub OnDetectCloudChecked(sender As Object, e As EventArgs) Handles o_chkDetectCloud.CheckedChanged
        AppSettings.DetectCloud = Me.o_chkDetectCloud.Checked
        AppState.Config.WriteBoolean(StringResources.LookupString(45762029), StringResources.LookupString(45760539), AppSettings.DetectCloud)
    End Sub

    Private Sub OnDetectGamesChecked(sender As Object, e As EventArgs) Handles o_chkDetectGames.CheckedChanged
        AppSettings.DetectGames = Me.o_chkDetectGames.Checked
        AppState.Config.WriteBoolean(StringResources.LookupString(45762029), StringResources.LookupString(45760554), AppSettings.DetectGames)
    End Sub

    Private Sub OpenForumLink(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles a_lnkForum.LinkClicked
        ' Process.Start with a single string opens it through the shell, so the resource string
        ' goes to whatever handler the system links to it.
        Process.Start(StringResources.LookupString(-2049137895))
    End Sub

    Private Sub OpenDonateLink(sender As Object, e As EventArgs) Handles a_pctPayPalDonate.Click
        ' This works the same way as the other link, using a different resource string.
        Process.Start(StringResources.LookupString(-2049137885))
    End Sub

    Private Sub ShowBackupListTooltip(sender As Object, e As ListViewItemMouseHoverEventArgs) Handles b_alvDetected.ItemMouseHover
        ' The hovered item's text must be a key in ProjectEntries; the Name becomes the tooltip
        ' title and the Warning the body.
        Dim strTooltipTitulo As String = PageListing.ProjectEntries(e.Item.Text).Name
        Dim strTooltipText As String = PageListing.ProjectEntries(e.Item.Text).Warning

        If Not String.IsNullOrEmpty(strTooltipText) Then
            ' A marker substring in the warning is replaced by line breaks, so one stored string
            ' can give a multi-line tooltip.
            strTooltipText = strTooltipText.Replace(StringResources.LookupString(-2049133781), Environment.NewLine)
        End If

        ' In VB a Nothing string equals String.Empty here, so a missing warning also clears the
        ' tooltips and a previous item's text does not linger.
        If strTooltipText = String.Empty Then
            Me.tipNote.RemoveAll()
        End If

        If strTooltipText <> String.Empty Then
            ' Tooltips are shown only while the note column is hidden.
            If AppSettings.ShowNoteColumn = False Then
                Me.tipNote.ToolTipTitle = strTooltipTitulo
                ' The tooltip is attached to the whole list control, not to the row, so each hover
                ' overwrites the title and text.
                Me.tipNote.SetToolTip(Me.b_alvDetected, strTooltipText)
            End If
        End If
    End Sub

    Private Sub ShowRestoreListTooltip(sender As Object, e As ListViewItemMouseHoverEventArgs) Handles r_alvDetected.ItemMouseHover
        ' The same rules apply as in the backup handler, with keys looked up in ArchivedEntries.
        Dim strTooltipTitulo As String = PageListing.ArchivedEntries(e.Item.Text).Name
        Dim strTooltipText As String = PageListing.ArchivedEntries(e.Item.Text).Warning

        If Not String.IsNullOrEmpty(strTooltipText) Then
            strTooltipText = strTooltipText.Replace(StringResources.LookupString(-2049133781), Environment.NewLine)
        End If

        If strTooltipText = String.Empty Then
            Me.tipNote.RemoveAll()
        End If

        If strTooltipText <> String.Empty Then
            If AppSettings.ShowNoteColumn = False Then
                Me.tipNote.ToolTipTitle = strTooltipTitulo
                Me.tipNote.SetToolTip(Me.r_alvDetected, strTooltipText)
            End If
        End If
    End Sub

    Private Sub OnBackupMenuOpening(sender As Object, e As CancelEventArgs) Handles b_cxmDetected.Opening
        ' Cancelling the menu unless exactly one row is selected keeps SelectedItems(0) valid in
        ' the backup menu's click handlers.
        If Me.b_alvDetected.SelectedItems.Count <> 1 Then
            e.Cancel = True
            Exit Sub
        End If

        Dim itemSeleccionado As ListViewItem = Me.b_alvDetected.SelectedItems(0)
        ' The menu's name item shows which entry the actions will affect.
        Me.b_cxmName.Text = itemSeleccionado.Text
    End Sub

    Private Sub OpenBackupItemFolder(sender As Object, e As EventArgs) Handles b_cxmOpenDataPath.Click
        Dim itemSeleccionado As ListViewItem = Me.b_alvDetected.SelectedItems(0)

        ' Nothing happens when the entry's Location folder does not exist; no message is shown.
        If Directory.Exists(PageListing.ProjectEntries(itemSeleccionado.Text).Location) Then
            Process.Start(PageListing.ProjectEntries(itemSeleccionado.Text).Location)
        End If

    End Sub

    Private Sub IgnoreBackupListItem(sender As Object, e As EventArgs) Handles b_cxmIgnore.Click
        Dim itemSeleccionado As ListViewItem = Me.b_alvDetected.SelectedItems(0)

        ' The name is appended to the list file only when it is not already in IgnoreList._lines, which
        ' keeps duplicate lines out.
        If Not IgnoreList._lines.Contains(itemSeleccionado.Text) Then
            ' CreateListFile runs before the append, so the writer is not opened on a missing list
            ' file.
            PathChecker.CreateListFile()

            Try
                ' The writer opens in append mode, and the Seek to the end adds the name after any
                ' existing lines, followed by a line break.
                Using sw As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Application.StartupPath & StringResources.LookupString(45761012), True)
                    sw.BaseStream.Seek(0, SeekOrigin.End)
                    sw.Write(itemSeleccionado.Text)
                    sw.WriteLine()
                End Using
            Catch ex As Exception
                ' Write failures are logged rather than shown, and the handler goes on to remove
                ' the row either way.
                DiagnosticLog.WriteDetailedLog(StringResources.LookupString(-2049137675), ex.Message)
            End Try

        End If

        ' The entry is removed from both ProjectEntries and the list, so no remaining row lacks
        ' the key that the hover handler looks up.
        PageListing.ProjectEntries.Remove(itemSeleccionado.Text)
        Me.b_alvDetected.Items.Remove(itemSeleccionado)

        ' Lines are reloaded so the next removal's IgnoreList._lines check sees the name just written.
        IgnoreList.LoadIgnoreList()
        IgnoreList.UpdateStatusLabel()
    End Sub

    Private Sub OnRestoreMenuOpening(sender As Object, e As CancelEventArgs) Handles r_cxmDetected.Opening
        ' This is the same single-selection rule as OnBackupMenuOpening, which the archive menu
        ' handlers rely on.
        If Me.r_alvDetected.SelectedItems.Count <> 1 Then
            e.Cancel = True
            Exit Sub
        End If

        Dim itemSeleccionado As ListViewItem = Me.r_alvDetected.SelectedItems(0)
        ' The restore menu's name item is set the same way as on the backup page.
        Me.r_cxmName.Text = itemSeleccionado.Text
    End Sub

    Private Sub OpenRestoreItemFolder(sender As Object, e As EventArgs) Handles r_cxmOpenDataPath.Click
        Dim itemSeleccionado As ListViewItem = Me.r_alvDetected.SelectedItems(0)

        ' The folder comes from the archive entry's Location, not from the backup path.
        If Directory.Exists(PageListing.ArchivedEntries(itemSeleccionado.Text).Location) Then
            Process.Start(PageListing.ArchivedEntries(itemSeleccionado.Text).Location)
        End If
    End Sub

    Private Sub OpenSelectedFile(sender As Object, e As EventArgs) Handles r_cxmOpenArchive.Click
        Dim itemSeleccionado As ListViewItem = Me.r_alvDetected.SelectedItems(0)
        ' This is the same archive path formula as in UpdateLastAccessTime, and the file is handed
        ' to the shell only if it exists.
        Dim pathfile As String = Me.txtBackupPath.Text & StringResources.LookupString(-2049138052) & itemSeleccionado.Text.Replace(StringResources.LookupString(-2049138076), StringResources.LookupString(-2049133855)) & StringResources.LookupString(-2049138067)

        If File.Exists(pathfile) Then
            Process.Start(pathfile)
        End If
    End Sub

    Private Sub DeleteSelectedFile(sender As Object, e As EventArgs) Handles r_cxmConfirmDelete.Click
        Dim itemSeleccionado As ListViewItem = Me.r_alvDetected.SelectedItems(0)

        ' The delete handler builds the same archive path from the current text box value.
        Dim pathfile As String = Me.txtBackupPath.Text & StringResources.LookupString(-2049138052) & itemSeleccionado.Text.Replace(StringResources.LookupString(-2049138076), StringResources.LookupString(-2049133855)) & StringResources.LookupString(-2049138067)

        If File.Exists(pathfile) Then
            ' The file is deleted without a further prompt in this handler. If File.Delete throws,
            ' the steps after it do not run, so the row and entry stay.
            File.Delete(pathfile)

            ' The entry and row are removed only when the file existed. A missing file leaves the
            ' row in place.
            PageListing.ArchivedEntries.Remove(itemSeleccionado.Text)
            Me.r_alvDetected.Items.Remove(itemSeleccionado)

            ' The count label is rebuilt from the remaining rows, as in ReloadRestoreList.
            Me.r_lblDetected.Text = Localizer.ItemCountPrefix & StringResources.LookupString(-2049133190) & Me.r_alvDetected.Items.Count
        End If
    End Sub

    Private Sub ToggleDataPathColumn(sender As Object, e As EventArgs) Handles cxmDataPath.Click
        ' Checked is read as the state before the click and flipped here by hand, which holds only
        ' while the menu item does not toggle itself on click.
        If Me.cxmDataPath.Checked = False Then
            AppSettings.ShowDataPathColumn = True

            ' ReadInteger falls back to -1 when no width has been saved. Widths are written only
            ' on hide, so a column first shown before ever being hidden gets the fallback.
            ListViewManager.BackupDataPathColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760840), -1)
            ListViewManager.RestoreDataPathColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760834), -1)

            Me.cxmDataPath.Checked = True
        Else
            AppSettings.ShowDataPathColumn = False

            ' Current widths are saved before hiding, so the next show can restore what the user
            ' set.
            AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760840), ListViewManager.BackupDataPathColumn.Width)
            AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760834), ListViewManager.RestoreDataPathColumn.Width)

            Me.cxmDataPath.Checked = False
        End If

        ' The menu check state is saved as the visibility setting for the data path columns.
        AppState.Config.WriteBoolean(StringResources.LookupString(45760852), StringResources.LookupString(45760874), Me.cxmDataPath.Checked)

        ' Each toggle changes a column in both lists, so both lists are rebuilt.
        ListViewManager.PopulateBackupList()
        ListViewManager.PopulateRestoreList()
    End Sub

    Private Sub ToggleMaskColumn(sender As Object, e As EventArgs) Handles cxmMask.Click
        If Me.cxmMask.Checked = False Then
            ' Same pattern as the data path toggle: restore saved widths on show, defaulting to -1
            ' (auto-size), and save current widths on hide.
            AppSettings.ShowMaskColumn = True

            ' Mask widths use the same width section lookup as the other columns, with separate
            ' keys for the backup and restore lists.
            ListViewManager.BackupMaskColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760891), -1)
            ListViewManager.RestoreMaskColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760882), -1)

            Me.cxmMask.Checked = True
        Else
            AppSettings.ShowMaskColumn = False

            AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760891), ListViewManager.BackupMaskColumn.Width)
            AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760882), ListViewManager.RestoreMaskColumn.Width)

            Me.cxmMask.Checked = False
        End If

        ' Visibility flags for all four column toggles share one section lookup, each with its own
        ' key.
        AppState.Config.WriteBoolean(StringResources.LookupString(45760852), StringResources.LookupString(45766945), Me.cxmMask.Checked)

        ListViewManager.PopulateBackupList()
        ListViewManager.PopulateRestoreList()
    End Sub

    Private Sub ToggleRegPathColumn(sender As Object, e As EventArgs) Handles cxmRegPath.Click
        If Me.cxmRegPath.Checked = False Then
            ' Same pattern for the registry path columns of both lists.
            AppSettings.ShowRegPathColumn = True

            ' The registry path column widths are stored under their own pair of keys.
            ListViewManager.BackupRegPathColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761157), -1)
            ListViewManager.RestoreRegPathColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761183), -1)

            Me.cxmRegPath.Checked = True
        Else
            AppSettings.ShowRegPathColumn = False

            AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761157), ListViewManager.BackupRegPathColumn.Width)
            AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761183), ListViewManager.RestoreRegPathColumn.Width)

            Me.cxmRegPath.Checked = False
        End If

        AppState.Config.WriteBoolean(StringResources.LookupString(45760852), StringResources.LookupString(45761169), Me.cxmRegPath.Checked)

        ' Both lists are rebuilt here too, so the registry path columns appear or disappear at
        ' once.
        ListViewManager.PopulateBackupList()
        ListViewManager.PopulateRestoreList()
    End Sub

    Private Sub ToggleNoteColumn(sender As Object, e As EventArgs) Handles cxmNote.Click
        If Me.cxmNote.Checked = False Then
            ' Turning on the note columns also suppresses the item tooltips in both list handlers,
            ' since those check ShowNoteColumn.
            AppSettings.ShowNoteColumn = True

            ' Note column widths are restored on show with the same -1 fallback as the other
            ' columns.
            ListViewManager.BackupNoteColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761191), -1)
            ListViewManager.RestoreNoteColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761209), -1)

            Me.cxmNote.Checked = True
        Else
            AppSettings.ShowNoteColumn = False

            ' Hiding the note columns saves their widths, and the tooltips on hover become active
            ' again.
            AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761191), ListViewManager.BackupNoteColumn.Width)
            AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761209), ListViewManager.RestoreNoteColumn.Width)

            Me.cxmNote.Checked = False
        End If

        AppState.Config.WriteBoolean(StringResources.LookupString(45760852), StringResources.LookupString(45767011), Me.cxmNote.Checked)

        ' The rebuild applies the new note column visibility to both lists immediately.
        ListViewManager.PopulateBackupList()
        ListViewManager.PopulateRestoreList()
    End Sub

End Class
