Imports System.ComponentModel
Imports System.IO

Partial Public Class fMain
    Inherits Form

    ''' <summary>
    ''' The error log dialog opens only when the log file exists under the startup folder. Otherwise
    ''' an information box is shown instead.
    ''' </summary>
    Private Sub OpenErrorLog(sender As Object, e As EventArgs)
        If IO.File.Exists(Application.StartupPath & StringTable.GetString(-2049134068)) Then
            My.Forms.fErrorLog.ShowDialog(Me)
        Else
            MessageBox.Show(Localizer.SettingsToolTip, Localizer.ErrorLogToolTip, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub StartScan(sender As Object, e As EventArgs)
        ' Toolbar controls are disabled before the scan starts. RunWorkerAsync throws if the
        ' worker is still busy.
        MenuStateManager.DisableToolbarControls()
        Me.GetScanWorker().RunWorkerAsync()
    End Sub

    Private Sub RefreshControlStates(sender As Object, e As EventArgs)
        ' The three buttons stay disabled while WriteReport runs, so navigation can't happen
        ' during the write.
        Me.GetCloseButton().Enabled = False
        Me.GetNextButton().Enabled = False
        Me.GetCancelButton().Enabled = False

        PageListing.WriteReport()

        Me.GetCloseButton().Enabled = True
        Me.GetNextButton().Enabled = True
        Me.GetCancelButton().Enabled = True
    End Sub

    Private Sub OnViewIndexChanged(sender As Object, e As EventArgs)
        ' Tab 0 focuses the project list and tab 1 the archive list. Any other tab leaves focus
        ' where it is.
        Select Case Me.GetTabs().SelectedIndex
            Case 0
                Me.GetFileListView().Select()
            Case 1
                Me.GetResultsListView().Select()
        End Select
    End Sub

    Friend Sub ReloadFirstList(sender As Object, e As EventArgs)
        ' The next button stays disabled for the whole reload. It is enabled again only at the
        ' end.
        Me.GetNextButton().Enabled = False
        Me.GetStatusLabel2().Text = Localizer.ItemNameLabel
        ' DoEvents lets the status label repaint before the long reload. It also processes pending
        ' input, so other handlers can run at this point.
        Application.DoEvents()

        ' Column widths are saved before the columns are rebuilt and resized below.
        ListViewPopulator.SavePrimaryColumnWidths()
        DataLoader.Reload()

        Me.GetFileListView().Items.Clear()
        Application.DoEvents()

        ListFileStorage.LoadLines()
        ' ProjectEntries is emptied before LoadSavedState refills it. Item text is the key used by
        ' the tooltip and context menu handlers.
        PageListing.ProjectEntries.Clear()

        ' BeginUpdate and EndUpdate suppress repainting while columns and items are rebuilt. They
        ' must stay paired.
        Me.GetFileListView().BeginUpdate()
        ListViewPopulator.BuildPrimaryColumns()
        PageListing.LoadSavedState()
        ListViewPopulator.SizePrimaryColumns()
        Me.GetFileListView().EndUpdate()

        ListFileStorage.UpdateStatusLabel()

        Me.GetNextButton().Enabled = True
        Me.GetFileListView().Select()
    End Sub

    Private Sub OnStartClick(sender As Object, e As EventArgs)
        ' With an invalid path, the message box is skipped in silent mode. The logo shows the
        ' error image, and the path box is reset.
        If Not ArchiveChecker.IsValidPath(Me.GetPathBox().Text) Then

            If Not AppLauncher._silentMode Then
                MessageBox.Show(Localizer.FolderPromptText, Localizer.FilePromptText, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            Me.GetLogo().Image = IconLibrary.GetErrorImage()
            Me.GetPathBox().Text = Localizer.DefaultPathText

            ' A minimized start has no user to correct the path, so the application exits.
            If AppLauncher._startMinimized Then
                Application.Exit()
            End If

            Exit Sub
        End If

        ' SelectedNames is shared with the workers. It is rebuilt from the checked items on every
        ' start.
        AppState.SelectedNames.Clear()

        ' Recojo items, los añado a la lista
        Dim itemSeleccionado As ListViewItem
        For Each itemSeleccionado In Me.GetFileListView().CheckedItems
            AppState.SelectedNames.Add(itemSeleccionado.Text)
        Next

        ' No hay items marcados
        If AppLauncher._startMinimized Then
            If AppState.SelectedNames.Count = 0 Then
                Application.Exit()
            End If
        End If

        If AppState.SelectedNames.Count = 0 Then
            Exit Sub
        End If

        MenuStateManager.DisableMainControls()

        ' The target path is captured at start, so the worker uses the path as it was when the
        ' button was clicked.
        AppState.TargetPath = Me.GetPathBox().Text

        Me.GetFileListView().Select()

        ' Main controls are disabled first. RunWorkerAsync throws if the backup worker is already
        ' busy.
        Me.GetBackupWorker().RunWorkerAsync()
    End Sub

    Private Sub OnCancelClick(sender As Object, e As EventArgs)
        Me.GetRefreshButton().Enabled = False
        ' Both the shared flag and CancelAsync are set. CancelAsync only records a pending request
        ' that the running work has to poll for.
        AppState.CancelRequested = True
        Me.GetBackupWorker().CancelAsync()
        Me.GetFileListView().Select()
    End Sub

    Private Sub CheckAllFirstItems(sender As Object, e As EventArgs)
        Dim itemSeleccionado As ListViewItem
        For Each itemSeleccionado In Me.GetFileListView().Items
            itemSeleccionado.Checked = True
        Next

        Me.GetFileListView().Select()
    End Sub

    Private Sub UncheckAllFirstItems(sender As Object, e As EventArgs)
        Dim itemSeleccionado As ListViewItem
        For Each itemSeleccionado In Me.GetFileListView().Items
            itemSeleccionado.Checked = False
        Next

        Me.GetFileListView().Select()
    End Sub

    Private Sub OnFirstColumnClick(sender As Object, e As ColumnClickEventArgs)
        Dim ev As ColumnClickEventArgs = e

        ' Clicking the current sort column flips the order. A different column starts ascending.
        If ev.Column = ListViewPopulator.PrimaryItemSorter.ColumnToSort Then
            If ListViewPopulator.PrimaryItemSorter.OrderOfSort = SortOrder.Ascending Then
                ListViewPopulator.PrimaryItemSorter.OrderOfSort = SortOrder.Descending
            Else
                ListViewPopulator.PrimaryItemSorter.OrderOfSort = SortOrder.Ascending
            End If
        Else
            ListViewPopulator.PrimaryItemSorter.ColumnToSort = e.Column
            ListViewPopulator.PrimaryItemSorter.OrderOfSort = SortOrder.Ascending
        End If

        Me.GetFileListView().Sort()
    End Sub

    Private Sub UpdateLastAccessLabel(sender As Object, e As EventArgs)
        ' The last access time is shown only when exactly one archive is selected. Zero or several
        ' selections clear the label.
        Dim totalSelecteds As Integer = Me.GetResultsListView().SelectedItems.Count
        If totalSelecteds = 1 Then
            Dim selectedIndex As Integer = Me.GetResultsListView().SelectedIndices(0)
            ' The archive path is the path box, a separator, the item text with one substring
            ' replaced, and an extension. OpenSelectedFile and DeleteSelectedFile build the same
            ' path and must stay in sync.
            If IO.File.Exists(Me.GetPathBox().Text & StringTable.GetString(-2049138052) & Me.GetResultsListView().Items(selectedIndex).Text.Replace(StringTable.GetString(-2049138076), StringTable.GetString(-2049133855)) & StringTable.GetString(-2049138067)) Then
                Me.GetCountLabel().Text = Localizer.SearchHintText & StringTable.GetString(-2049133190) & IO.File.GetLastAccessTime(Me.GetPathBox().Text & StringTable.GetString(-2049138052) & Me.GetResultsListView().Items(selectedIndex).Text.Replace(StringTable.GetString(-2049138076), StringTable.GetString(-2049133855)) & StringTable.GetString(-2049138067))
            Else
                Me.GetCountLabel().Text = Localizer.SearchEmptyText
            End If
        Else
            Me.GetCountLabel().Text = String.Empty
        End If
    End Sub

    Private Sub ReloadSecondList(sender As Object, e As EventArgs)
        Me.GetBackButton().Enabled = False
        Me.GetTitleLabel().Text = Localizer.ItemNameLabel

        ' Secondary widths are saved before the columns are rebuilt and resized.
        ListViewPopulator.SaveSecondaryColumnWidths()

        Me.GetResultsListView().Items.Clear()
        Application.DoEvents()

        ' ArchivedEntries is emptied before ScanArchives refills it, keyed by item text.
        PageListing.ArchivedEntries.Clear()

        Me.GetResultsListView().BeginUpdate()
        ListViewPopulator.BuildSecondaryColumns()
        PageListing.ScanArchives()
        ListViewPopulator.SizeSecondaryColumns()
        Me.GetResultsListView().EndUpdate()

        ' The title shows how many archives are listed after the scan.
        Me.GetTitleLabel().Text = Localizer.ItemCountPrefix & StringTable.GetString(-2049133190) & Me.GetResultsListView().Items.Count
        Me.GetBackButton().Enabled = True
        Me.GetResultsListView().Select()
    End Sub

    Private Sub OnStartSecondClick(sender As Object, e As EventArgs)
        Dim itemSeleccionado As ListViewItem
        AppState.SelectedNames.Clear()

        For Each itemSeleccionado In Me.GetResultsListView().CheckedItems
            AppState.SelectedNames.Add(itemSeleccionado.Text)
        Next

        ' Nothing checked means no work is started and the controls are left enabled.
        If AppState.SelectedNames.Count = 0 Then
            Exit Sub
        End If

        ' The secondary controls are disabled before the archive worker starts. RunWorkerAsync
        ' throws if the worker is busy.
        MenuStateManager.DisableSecondaryControls()

        AppState.TargetPath = Me.GetPathBox().Text

        Me.GetResultsListView().Select()

        Me.GetArchiveWorker().RunWorkerAsync()
    End Sub

    Private Sub OnCancelSecondClick(sender As Object, e As EventArgs)
        Me.GetCancelSecondButton().Enabled = False
        ' The shared flag and CancelAsync are both set, as in OnCancelClick.
        AppState.CancelRequested = True

        Me.GetArchiveWorker().CancelAsync()

        Me.GetResultsListView().Select()
    End Sub

    Private Sub CheckAllSecondItems(sender As Object, e As EventArgs)
        Dim itemSeleccionado As ListViewItem
        For Each itemSeleccionado In Me.GetResultsListView().Items
            itemSeleccionado.Checked = True
        Next

        Me.GetResultsListView().Select()
    End Sub

    Private Sub UncheckAllSecondItems(sender As Object, e As EventArgs)
        Dim itemSeleccionado As ListViewItem
        For Each itemSeleccionado In Me.GetResultsListView().Items
            itemSeleccionado.Checked = False
        Next

        Me.GetResultsListView().Select()
    End Sub

    Private Sub OnSecondColumnClick(sender As Object, e As ColumnClickEventArgs)
        Dim ev As ColumnClickEventArgs = e

        If ev.Column = ListViewPopulator.SecondaryItemSorter.ColumnToSort Then
            If ListViewPopulator.SecondaryItemSorter.OrderOfSort = SortOrder.Ascending Then
                ListViewPopulator.SecondaryItemSorter.OrderOfSort = SortOrder.Descending
            Else
                ListViewPopulator.SecondaryItemSorter.OrderOfSort = SortOrder.Ascending
            End If
        Else
            ListViewPopulator.SecondaryItemSorter.ColumnToSort = e.Column
            ListViewPopulator.SecondaryItemSorter.OrderOfSort = SortOrder.Ascending
        End If

        Me.GetResultsListView().Sort()
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        Localizer.LoadLanguage()
        Localizer.ApplyLanguage()

        ' The language selected after loading is written back to the settings file.
        AppState.Config.WriteString(StringTable.GetString(-2049131909), StringTable.GetString(-2049131771), CStr(Me.GetLanguageComboBox().SelectedItem))

        ListFileStorage.UpdateStatusLabel()

        ' The labels turn green when the version label matches the running product version, and
        ' red otherwise.
        If Localizer.ProductVersionLabel = Application.ProductVersion Then
            Me.GetNoteLabel().ForeColor = Color.Green
            Me.GetProgressLabel().ForeColor = Color.Green
        Else
            Me.GetNoteLabel().ForeColor = Color.Red
            Me.GetProgressLabel().ForeColor = Color.Red
        End If
    End Sub

    Private Sub OnOptionOneChecked(sender As Object, e As EventArgs)
        WindowSettings.ShowStartupDialog = Me.GetIncludeSubfoldersCheckBox().Checked

        AppState.Config.WriteBoolean(StringTable.GetString(-2049131880), StringTable.GetString(-2049138017), WindowSettings.ShowStartupDialog)
    End Sub

    Private Sub OnOptionTwoChecked(sender As Object, e As EventArgs)
        WindowSettings.AppendNumberIfExists = Me.GetBackup().Checked
        AppState.Config.WriteBoolean(StringTable.GetString(-2049131376), StringTable.GetString(-2049138036), WindowSettings.AppendNumberIfExists)
    End Sub

    Private Sub OnOptionThreeChecked(sender As Object, e As EventArgs)
        WindowSettings.UseDateStamp = Me.GetNotify().Checked
        AppState.Config.WriteBoolean(StringTable.GetString(-2049131376), StringTable.GetString(-2049138012), WindowSettings.UseDateStamp)
    End Sub

    Private Sub OnOptionFourChecked(sender As Object, e As EventArgs)
        WindowSettings.EnableLogging = Me.GetShowHidden().Checked
        AppState.Config.WriteBoolean(StringTable.GetString(-2049131585), StringTable.GetString(-2049137957), WindowSettings.EnableLogging)

    End Sub

    Private Sub OnAdvancedOptionChecked(sender As Object, e As EventArgs)

        WindowSettings.EnableAdvancedOptions = Me.GetArchive().Checked
        AppState.Config.WriteBoolean(StringTable.GetString(-2049131585), StringTable.GetString(-2049137974), WindowSettings.EnableAdvancedOptions)

        ' The five sub-options are editable only while the advanced option is checked. Their saved
        ' values are kept while they are disabled.
        If WindowSettings.EnableAdvancedOptions Then
            Me.GetFirstAdvancedOption().Enabled = True
            Me.GetCompress().Enabled = True
            Me.GetEncrypt().Enabled = True
            Me.GetVerify().Enabled = True
            Me.GetOverwrite().Enabled = True
        Else
            Me.GetFirstAdvancedOption().Enabled = False
            Me.GetCompress().Enabled = False
            Me.GetEncrypt().Enabled = False
            Me.GetVerify().Enabled = False
            Me.GetOverwrite().Enabled = False
        End If

    End Sub

    Private Sub OnAdvancedOptionOneChecked(sender As Object, e As EventArgs)
        WindowSettings.AdvancedOptionOne = Me.GetFirstAdvancedOption().Checked
        AppState.Config.WriteBoolean(StringTable.GetString(-2049131585), StringTable.GetString(-2049132412), WindowSettings.AdvancedOptionOne)
    End Sub

    Private Sub OnAdvancedOptionTwoChecked(sender As Object, e As EventArgs)
        WindowSettings.AdvancedOptionTwo = Me.GetCompress().Checked
        AppState.Config.WriteBoolean(StringTable.GetString(-2049131585), StringTable.GetString(-2049132217), WindowSettings.AdvancedOptionTwo)
    End Sub

    Private Sub OnAdvancedOptionThreeChecked(sender As Object, e As EventArgs)
        WindowSettings.AdvancedOptionThree = Me.GetEncrypt().Checked
        AppState.Config.WriteBoolean(StringTable.GetString(-2049131585), StringTable.GetString(-2049131578), WindowSettings.AdvancedOptionThree)
    End Sub

    Private Sub OnAdvancedOptionFourChecked(sender As Object, e As EventArgs)
        WindowSettings.AdvancedOptionFour = Me.GetOverwrite().Checked
        AppState.Config.WriteBoolean(StringTable.GetString(-2049131585), StringTable.GetString(-2049137925), WindowSettings.AdvancedOptionFour)
    End Sub

    Private Sub OnAdvancedOptionFiveChecked(sender As Object, e As EventArgs)
        WindowSettings.AdvancedOptionFive = Me.GetVerify().Checked
        AppState.Config.WriteBoolean(StringTable.GetString(-2049131585), StringTable.GetString(-2049137944), WindowSettings.AdvancedOptionFive)
    End Sub

    Private Sub OpenFirstLink(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Process.Start(StringTable.GetString(-2049137895))
    End Sub

    Private Sub OpenSecondLink(sender As Object, e As EventArgs)
        Process.Start(StringTable.GetString(-2049137885))
    End Sub

    Private Sub ShowFirstListTooltip(sender As Object, e As ListViewItemMouseHoverEventArgs)
        ' Item text is the key into ProjectEntries, so every item in the project list needs an
        ' entry.
        Dim strTooltipTitulo As String = PageListing.ProjectEntries(e.Item.Text).Name
        Dim strTooltipText As String = PageListing.ProjectEntries(e.Item.Text).Warning

        If Not String.IsNullOrEmpty(strTooltipText) Then
            strTooltipText = strTooltipText.Replace(StringTable.GetString(-2049133781), Environment.NewLine)
        End If

        ' In Visual Basic a Nothing string equals String.Empty here, so an item with no warning
        ' clears all tooltips.
        If strTooltipText = String.Empty Then
            Me.GetToolTip().RemoveAll()
        End If

        If strTooltipText <> String.Empty Then
            ' Tooltips are shown only while the Cp column is hidden.
            If WindowSettings.ShowColumnCp = False Then
                Me.GetToolTip().ToolTipTitle = strTooltipTitulo
                Me.GetToolTip().SetToolTip(Me.GetFileListView(), strTooltipText)
            End If
        End If
    End Sub

    Private Sub ShowSecondListTooltip(sender As Object, e As ListViewItemMouseHoverEventArgs)
        Dim strTooltipTitulo As String = PageListing.ArchivedEntries(e.Item.Text).Name
        Dim strTooltipText As String = PageListing.ArchivedEntries(e.Item.Text).Warning.Replace(StringTable.GetString(-2049133781), Environment.NewLine)

        If Not String.IsNullOrEmpty(strTooltipText) Then
            strTooltipText = strTooltipText.Replace(StringTable.GetString(-2049133781), Environment.NewLine)
        End If

        If strTooltipText = String.Empty Then
            Me.GetToolTip().RemoveAll()
        End If

        If strTooltipText <> String.Empty Then
            If WindowSettings.ShowColumnCp = False Then
                Me.GetToolTip().ToolTipTitle = strTooltipTitulo
                Me.GetToolTip().SetToolTip(Me.GetResultsListView(), strTooltipText)
            End If
        End If
    End Sub

    Private Sub OnFirstMenuOpening(sender As Object, e As CancelEventArgs)
        ' The menu opens only when exactly one item is selected. The menu handlers below read
        ' SelectedItems(0) and rely on this check.
        If Me.GetFileListView().SelectedItems.Count <> 1 Then
            e.Cancel = True
            Exit Sub
        End If

        Dim itemSeleccionado As ListViewItem = Me.GetFileListView().SelectedItems(0)
        Me.GetFirstMenuTitle().Text = itemSeleccionado.Text
    End Sub

    Private Sub OpenFirstItemFolder(sender As Object, e As EventArgs)
        Dim itemSeleccionado As ListViewItem = Me.GetFileListView().SelectedItems(0)

        Dim t As PageListing.PageEntry = PageListing.ProjectEntries(itemSeleccionado.Text)

        ' The folder is opened only if it still exists. Otherwise the click does nothing.
        If Directory.Exists(t.Location) Then
            Process.Start(PageListing.ProjectEntries(itemSeleccionado.Text).Location)
        End If

    End Sub

    Private Sub RemoveFirstListItem(sender As Object, e As EventArgs)
        Dim itemSeleccionado As ListViewItem = Me.GetFileListView().SelectedItems(0)

        ' The name is appended to the list file only when it is not already in CachedLines, which
        ' keeps duplicate lines out.
        If Not ListFileStorage.CachedLines.Contains(itemSeleccionado.Text) Then
            ' The list file is created before the writer opens it in append mode.
            ArchiveChecker.CreateListFile()

            Try
                Using sw As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Application.StartupPath & StringTable.GetString(-2049137698), True)
                    sw.BaseStream.Seek(0, SeekOrigin.End)
                    sw.Write(itemSeleccionado.Text)
                    sw.WriteLine()
                End Using
            Catch ex As Exception
                ' A failed write is only logged. The item is still removed from the view below.
                DiagnosticLog.WriteDetailedLog(StringTable.GetString(-2049137675), ex.Message)
            End Try

        End If

        PageListing.ProjectEntries.Remove(itemSeleccionado.Text)
        Me.GetFileListView().Items.Remove(itemSeleccionado)

        ' Lines are reloaded so the next removal's CachedLines check sees the name just written.
        ListFileStorage.LoadLines()
        ListFileStorage.UpdateStatusLabel()
    End Sub

    Private Sub OnSecondMenuOpening(sender As Object, e As CancelEventArgs)
        ' This is the same single-selection rule as OnFirstMenuOpening, which the archive menu
        ' handlers rely on.
        If Me.GetResultsListView().SelectedItems.Count <> 1 Then
            e.Cancel = True
            Exit Sub
        End If

        Dim itemSeleccionado As ListViewItem = Me.GetResultsListView().SelectedItems(0)
        Me.GetExportMenuItem().Text = itemSeleccionado.Text
    End Sub

    Private Sub OpenSecondItemFolder(sender As Object, e As EventArgs)
        Dim itemSeleccionado As ListViewItem = Me.GetResultsListView().SelectedItems(0)

        Dim t As PageListing.PageEntry = PageListing.ArchivedEntries(itemSeleccionado.Text)

        If Directory.Exists(t.Location) Then
            Process.Start(PageListing.ArchivedEntries(itemSeleccionado.Text).Location)
        End If
    End Sub

    Private Sub OpenSelectedFile(sender As Object, e As EventArgs)
        Dim itemSeleccionado As ListViewItem = Me.GetResultsListView().SelectedItems(0)
        Dim pathfile As String = Me.GetPathBox().Text & StringTable.GetString(-2049138052) & itemSeleccionado.Text.Replace(StringTable.GetString(-2049138076), StringTable.GetString(-2049133855)) & StringTable.GetString(-2049138067)

        ' A missing archive is ignored and nothing is opened.
        If File.Exists(pathfile) Then
            Process.Start(pathfile)
        End If
    End Sub

    Private Sub DeleteSelectedFile(sender As Object, e As EventArgs)
        Dim itemSeleccionado As ListViewItem = Me.GetResultsListView().SelectedItems(0)

        Dim pathfile As String = Me.GetPathBox().Text & StringTable.GetString(-2049138052) & itemSeleccionado.Text.Replace(StringTable.GetString(-2049138076), StringTable.GetString(-2049133855)) & StringTable.GetString(-2049138067)

        ' The entry and the list item are removed only after the file is deleted. A missing file
        ' leaves the list and count unchanged.
        If File.Exists(pathfile) Then
            File.Delete(pathfile)

            PageListing.ArchivedEntries.Remove(itemSeleccionado.Text)
            Me.GetResultsListView().Items.Remove(itemSeleccionado)

            ' The count in the title is refreshed to match the list after the removal.
            Me.GetTitleLabel().Text = Localizer.ItemCountPrefix & StringTable.GetString(-2049133190) & Me.GetResultsListView().Items.Count
        End If
    End Sub

    Private Sub ToggleFirstColumnWidths(sender As Object, e As EventArgs)
        If Me.GetOpenMenuItem().Checked = False Then
            ' When shown, both widths come from the settings file. The default of -1 makes Windows
            ' Forms size the column to its longest item.
            WindowSettings.ShowColumnCd = True

            ListViewPopulator.PrimaryColumnCd.Width = AppState.Config.ReadInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138678), -1)
            ListViewPopulator.SecondaryColumnCd.Width = AppState.Config.ReadInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138640), -1)

            Me.GetOpenMenuItem().Checked = True
        Else
            WindowSettings.ShowColumnCd = False

            ' When hidden, the current widths are saved first so that showing the column again
            ' restores them.
            AppState.Config.WriteInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138678), ListViewPopulator.PrimaryColumnCd.Width)
            AppState.Config.WriteInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138640), ListViewPopulator.SecondaryColumnCd.Width)

            Me.GetOpenMenuItem().Checked = False
        End If

        ' The menu check state is saved as the visibility setting for the Cd columns.
        AppState.Config.WriteBoolean(StringTable.GetString(-2049138626), StringTable.GetString(-2049138648), Me.GetOpenMenuItem().Checked)

        ' One toggle affects both lists, so both are repopulated. The same applies to the three
        ' toggles below.
        ListViewPopulator.PopulatePrimaryList()
        ListViewPopulator.PopulateSecondaryList()
    End Sub

    Private Sub ToggleSecondColumnWidths(sender As Object, e As EventArgs)
        If Me.GetSecondColumnsMenuItem().Checked = False Then
            ' Same pattern as the Cd toggle: restore saved widths on show, defaulting to -1
            ' (auto-size), and save current widths on hide.
            WindowSettings.ShowColumnCi = True

            ListViewPopulator.PrimaryColumnCi.Width = AppState.Config.ReadInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138597), -1)
            ListViewPopulator.SecondaryColumnCi.Width = AppState.Config.ReadInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138624), -1)

            Me.GetSecondColumnsMenuItem().Checked = True
        Else
            WindowSettings.ShowColumnCi = False

            AppState.Config.WriteInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138597), ListViewPopulator.PrimaryColumnCi.Width)
            AppState.Config.WriteInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138624), ListViewPopulator.SecondaryColumnCi.Width)

            Me.GetSecondColumnsMenuItem().Checked = False
        End If

        AppState.Config.WriteBoolean(StringTable.GetString(-2049138626), StringTable.GetString(-2049130596), Me.GetSecondColumnsMenuItem().Checked)

        ListViewPopulator.PopulatePrimaryList()
        ListViewPopulator.PopulateSecondaryList()
    End Sub

    Private Sub ToggleThirdColumnWidths(sender As Object, e As EventArgs)
        If Me.GetThirdColumnsMenuItem().Checked = False Then
            ' Same pattern for the Co columns of both lists.
            WindowSettings.ShowColumnCo = True

            ListViewPopulator.PrimaryColumnCo.Width = AppState.Config.ReadInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138615), -1)
            ListViewPopulator.SecondaryColumnCo.Width = AppState.Config.ReadInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138569), -1)

            Me.GetThirdColumnsMenuItem().Checked = True
        Else
            WindowSettings.ShowColumnCo = False

            AppState.Config.WriteInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138615), ListViewPopulator.PrimaryColumnCo.Width)
            AppState.Config.WriteInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138569), ListViewPopulator.SecondaryColumnCo.Width)

            Me.GetThirdColumnsMenuItem().Checked = False
        End If

        AppState.Config.WriteBoolean(StringTable.GetString(-2049138626), StringTable.GetString(-2049138563), Me.GetThirdColumnsMenuItem().Checked)

        ListViewPopulator.PopulatePrimaryList()
        ListViewPopulator.PopulateSecondaryList()
    End Sub

    Private Sub ToggleFourthColumnWidths(sender As Object, e As EventArgs)
        If Me.GetFourthColumnsMenuItem().Checked = False Then
            ' Turning on the Cp columns also suppresses the item tooltips in both list handlers,
            ' since those check ShowColumnCp.
            WindowSettings.ShowColumnCp = True

            ListViewPopulator.PrimaryColumnCp.Width = AppState.Config.ReadInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138577), -1)
            ListViewPopulator.SecondaryColumnCp.Width = AppState.Config.ReadInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138539), -1)

            Me.GetFourthColumnsMenuItem().Checked = True
        Else
            WindowSettings.ShowColumnCp = False

            AppState.Config.WriteInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138577), ListViewPopulator.PrimaryColumnCp.Width)
            AppState.Config.WriteInteger(StringTable.GetString(-2049138665), StringTable.GetString(-2049138539), ListViewPopulator.SecondaryColumnCp.Width)

            Me.GetFourthColumnsMenuItem().Checked = False
        End If

        AppState.Config.WriteBoolean(StringTable.GetString(-2049138626), StringTable.GetString(-2049130558), Me.GetFourthColumnsMenuItem().Checked)

        ListViewPopulator.PopulatePrimaryList()
        ListViewPopulator.PopulateSecondaryList()
    End Sub

End Class
