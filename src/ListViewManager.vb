''' <summary>
''' Column headers live at module level, so the same ColumnHeader objects are re-added on every
''' rebuild and their widths carry over between rebuilds.
''' </summary>
Module ListViewManager

    ' Create main form column headers
    Friend BackupNameColumn As New ColumnHeader
    Friend RestoreNameColumn As New ColumnHeader
    Friend BackupDataPathColumn As New ColumnHeader
    Friend RestoreDataPathColumn As New ColumnHeader
    Friend BackupMaskColumn As New ColumnHeader
    Friend RestoreMaskColumn As New ColumnHeader
    Friend BackupRegPathColumn As New ColumnHeader
    Friend RestoreRegPathColumn As New ColumnHeader
    Friend BackupNoteColumn As New ColumnHeader
    Friend RestoreNoteColumn As New ColumnHeader

    ' Gets the saved widths of the backup list columns
    Public Sub LoadBackupColumnWidths()

        ' Sets width for first column
        ' The default of -2 sizes the column to its header text when no width has been stored yet.
        BackupNameColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45770314), -2)
        ' Gets saved width of remaining columns
        BackupDataPathColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760840), -2)
        BackupMaskColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760891), -2)
        BackupRegPathColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761157), -2)
        BackupNoteColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761191), -2)

    End Sub

    ' Saves the column widths of the backup list
    Public Sub SaveBackupColumnWidths()

        ' An empty list saves nothing, so an unfilled list never overwrites widths stored from an
        ' earlier session.
        If My.Forms.fMain.b_alvDetected.Items.Count = 0 Then Exit Sub

        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45770314), BackupNameColumn.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760840), BackupDataPathColumn.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760891), BackupMaskColumn.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761157), BackupRegPathColumn.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761191), BackupNoteColumn.Width)

    End Sub

    ' Gets the saved widths of the restore list columns
    Public Sub LoadRestoreColumnWidths()

        ' Sets width for first column
        RestoreNameColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45770332), -2)
        ' Gets saved width of remaining columns
        RestoreNameColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45770321), -2)
        RestoreDataPathColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760834), -2)
        RestoreMaskColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760882), -2)
        RestoreRegPathColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761183), -2)
        RestoreNoteColumn.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761209), -2)

    End Sub

    ' Saves the column widths of the restore list
    Public Sub SaveRestoreColumnWidths()

        If My.Forms.fMain.r_alvDetected.Items.Count = 0 Then Exit Sub

        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45770321), RestoreNameColumn.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760834), RestoreDataPathColumn.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760882), RestoreMaskColumn.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761183), RestoreRegPathColumn.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761209), RestoreNoteColumn.Width)

    End Sub

    ' Adds the columns of the backup list
    Public Sub ConfigureBackupColumns()

        ' Clear and Add Lists
        My.Forms.fMain.b_alvDetected.Clear()
        ' Clear removes the columns as well as the items, which is why every column is added again
        ' below.
        My.Forms.fMain.b_alvDetected.BeginUpdate()

        ' The first column is always added. The others follow the visibility flags in a fixed
        ' order that PopulateBackupList repeats when adding subitems, so each subitem lines up under
        ' its column.
        My.Forms.fMain.b_alvDetected.Columns.Add(BackupNameColumn)
        If ShowDataPathColumn Then My.Forms.fMain.b_alvDetected.Columns.Add(BackupDataPathColumn)
        If ShowMaskColumn Then My.Forms.fMain.b_alvDetected.Columns.Add(BackupMaskColumn)
        If ShowRegPathColumn Then My.Forms.fMain.b_alvDetected.Columns.Add(BackupRegPathColumn)
        If ShowNoteColumn Then My.Forms.fMain.b_alvDetected.Columns.Add(BackupNoteColumn)

        My.Forms.fMain.b_alvDetected.EndUpdate()

    End Sub

    ' Adds the columns of the restore list
    Public Sub ConfigureRestoreColumns()

        ' Clear and Add Lists
        My.Forms.fMain.r_alvDetected.Clear()
        My.Forms.fMain.r_alvDetected.BeginUpdate()

        ' Same order and flags as PopulateRestoreList uses for subitems; changing one side requires
        ' changing the other.
        My.Forms.fMain.r_alvDetected.Columns.Add(RestoreNameColumn)
        If ShowDataPathColumn Then My.Forms.fMain.r_alvDetected.Columns.Add(RestoreDataPathColumn)
        If ShowMaskColumn Then My.Forms.fMain.r_alvDetected.Columns.Add(RestoreMaskColumn)
        If ShowRegPathColumn Then My.Forms.fMain.r_alvDetected.Columns.Add(RestoreRegPathColumn)
        If ShowNoteColumn Then My.Forms.fMain.r_alvDetected.Columns.Add(RestoreNoteColumn)

        My.Forms.fMain.r_alvDetected.EndUpdate()

    End Sub

    ' Fills the backup list from the record catalog
    Public Sub PopulateBackupList()

        CheckStateStore.Save()
        ' The current widths are saved before ConfigureBackupColumns clears the columns, and they
        ' are read back after the items are added. Swapping these steps would store or apply
        ' widths on a rebuilt, empty header set.
        SaveBackupColumnWidths()
        ConfigureBackupColumns()
        ' Each refill resets sorting to the first column, ascending.
        AppState.BackupSorter.SortColumn = 0
        AppState.BackupSorter.Order = SortOrder.Ascending

        For Each listEntry As KeyValuePair(Of String, PageListing.PageEntry) In PageListing.ProjectEntries

            Dim record As PageListing.PageEntry = listEntry.Value

            Dim tempListIt As New ListViewItem
            tempListIt.Text = record.Name
            ' Subitems are added under the same flags as the columns. A hidden column adds no
            ' subitem, so later values move left by one position.
            If ShowDataPathColumn Then tempListIt.SubItems.Add(record.Location)
            If ShowMaskColumn Then tempListIt.SubItems.Add(record.Revision)
            If ShowRegPathColumn Then tempListIt.SubItems.Add(record.Summary)
            If ShowNoteColumn Then tempListIt.SubItems.Add(record.Warning)

            ' Colors items with an error text that is not shown
            If record.Warning <> String.Empty AndAlso Not ShowNoteColumn Then
                tempListIt.ForeColor = Color.FromName(StringResources.LookupString(45762422))
            End If

            ' Updates checkbox status from the last stored value
            tempListIt.Checked = AppState.CheckStates.ReadBoolean(StringResources.LookupString(45770347), tempListIt.Text, True)

            My.Forms.fMain.b_alvDetected.Items.Add(tempListIt)

        Next   ' End looping through dictionary

        ' Widths are applied after the items are added, so the column layout is settled before the
        ' stored values go in.
        LoadBackupColumnWidths()

    End Sub

    ' Fills the restore list from the record catalog
    Public Sub PopulateRestoreList()

        SaveRestoreColumnWidths()
        ConfigureRestoreColumns()
        AppState.RestoreSorter.SortColumn = 0
        AppState.RestoreSorter.Order = SortOrder.Ascending

        ' Unlike the backup list, no check state is restored for these items.
        For Each listEntry As KeyValuePair(Of String, PageListing.PageEntry) In PageListing.ArchivedEntries

            Dim record As PageListing.PageEntry = listEntry.Value

            Dim tempListIt As New ListViewItem
            tempListIt.Text = record.Name
            If ShowDataPathColumn Then tempListIt.SubItems.Add(record.Location)
            If ShowMaskColumn Then tempListIt.SubItems.Add(record.Revision)
            If ShowRegPathColumn Then tempListIt.SubItems.Add(record.Summary)
            If ShowNoteColumn Then tempListIt.SubItems.Add(record.Warning)

            ' Colors items with an error text that is not shown
            If record.Warning <> String.Empty AndAlso Not ShowNoteColumn Then
                tempListIt.ForeColor = Color.FromName(StringResources.LookupString(45762422))
            End If

            My.Forms.fMain.r_alvDetected.Items.Add(tempListIt)

        Next   ' End looping through dictionary

        LoadRestoreColumnWidths()

    End Sub

    ' Updates the column and buttons of the custom form
    Friend Sub UpdateCustomFormState()
        With My.Forms.fCustom
            ' On the last column, -2 fills the remaining width of the list; the next line keeps
            ' the column 2 pixels short of that width.
            .colCustom.Width = -2
            .colCustom.Width -= 2
            .colCustom.Text = Localizer.CustomIntroText & StringResources.LookupString(45766648) & .alvCustom.Items.Count
            ' Clear All is enabled only while the custom list has items.
            If .alvCustom.Items.Count > 0 Then
                .btnClearAll.Enabled = True
            Else
                .btnClearAll.Enabled = False
            End If
        End With
    End Sub

    ' Updates the columns and buttons of the ignore form
    Friend Sub UpdateIgnoreFormState()
        With My.Forms.fIgnore
            ' Each column is first sized with -2 and then made 2 pixels narrower, the same as on
            ' the custom form.
            .colCurrent.Width = -2
            .colCurrent.Width -= 2
            .colIgnored.Width = -2
            .colIgnored.Width -= 2
            ' Each side's buttons follow its own item count, so an empty list cannot be acted on.
            If .alvCurrent.Items.Count > 0 Then
                .btnAddIgnore.Enabled = True
                .btnCurrentSelectAll.Enabled = True
                .btnCurrentSelectNone.Enabled = True
            Else
                .btnAddIgnore.Enabled = False
                .btnCurrentSelectAll.Enabled = False
                .btnCurrentSelectNone.Enabled = False
            End If
            If .alvIgnored.Items.Count > 0 Then
                .btnRemoveIgnore.Enabled = True
                .btnIgnoredSelectAll.Enabled = True
                .btnIgnoredSelectNone.Enabled = True
            Else
                .btnRemoveIgnore.Enabled = False
                .btnIgnoredSelectAll.Enabled = False
                .btnIgnoredSelectNone.Enabled = False
            End If
            .colCurrent.Text = Localizer.IgnoreHintOne & StringResources.LookupString(45766648) & .alvCurrent.Items.Count
            .colIgnored.Text = Localizer.IgnoreHintTwo & StringResources.LookupString(45766648) & .alvIgnored.Items.Count
        End With
    End Sub

    ' Checks whether the list view holds an item with the given text
    Friend Function HasItemText(ByVal lv As CustomListView, ByVal Match As String) As Boolean
        ' An empty list returns False before any search is made.
        If lv.Items.Count = 0 Then Return False
        ' Searches only item text, not subitems, and needs a whole match rather than a prefix.
        If lv.FindItemWithText(Match, False, 0, False) Is Nothing Then Return False
        Return True
    End Function

End Module
