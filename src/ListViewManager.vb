''' <summary>
''' Column headers live at module level, so the same ColumnHeader objects are re-added on every
''' rebuild and their widths carry over between rebuilds.
''' </summary>
Module ListViewManager

    ' Create main form column headers
    Friend LeftColumnOne As New ColumnHeader
    Friend RightColumnOne As New ColumnHeader
    Friend LeftColumnTwo As New ColumnHeader
    Friend RightColumnTwo As New ColumnHeader
    Friend LeftColumnThree As New ColumnHeader
    Friend RightColumnThree As New ColumnHeader
    Friend LeftColumnFour As New ColumnHeader
    Friend RightColumnFour As New ColumnHeader
    Friend LeftColumnFive As New ColumnHeader
    Friend RightColumnFive As New ColumnHeader

    ' Gets the saved widths of the left list columns
    Public Sub LoadLeftColumnWidths()

        ' Sets width for first column
        Dim chkBoxInt As Integer = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45770314), -2)
        ' The default of -2 sizes the column to its header text when no width has been stored yet.
        LeftColumnOne.Width = chkBoxInt
        ' Gets saved width of remaining columns
        LeftColumnTwo.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760840), -2)
        LeftColumnThree.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760891), -2)
        LeftColumnFour.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761157), -2)
        LeftColumnFive.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761191), -2)

    End Sub

    ' Saves the column widths of the left list
    Public Sub SaveLeftColumnWidths()

        ' An empty list saves nothing, so an unfilled list never overwrites widths stored from an
        ' earlier session.
        If My.Forms.fMain.b_alvDetected.Items.Count = 0 Then Exit Sub

        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45770314), LeftColumnOne.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760840), LeftColumnTwo.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760891), LeftColumnThree.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761157), LeftColumnFour.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761191), LeftColumnFive.Width)

    End Sub

    ' Gets the saved widths of the right list columns
    Public Sub LoadRightColumnWidths()

        ' Sets width for first column
        Dim chkBoxInt As Integer = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45770332), -2)
        RightColumnOne.Width = chkBoxInt
        ' Gets saved width of remaining columns
        RightColumnOne.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45770321), -2)
        RightColumnTwo.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760834), -2)
        RightColumnThree.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760882), -2)
        RightColumnFour.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761183), -2)
        RightColumnFive.Width = AppState.Config.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761209), -2)

    End Sub

    ' Saves the column widths of the right list
    Public Sub SaveRightColumnWidths()

        If My.Forms.fMain.r_alvDetected.Items.Count = 0 Then Exit Sub

        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45770321), RightColumnOne.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760834), RightColumnTwo.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760882), RightColumnThree.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761183), RightColumnFour.Width)
        AppState.Config.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761209), RightColumnFive.Width)

    End Sub

    ' Adds the columns of the left list
    Public Sub ConfigureLeftColumns()

        ' Clear and Add Lists
        My.Forms.fMain.b_alvDetected.Clear()
        ' Clear removes the columns as well as the items, which is why every column is added again
        ' below.
        My.Forms.fMain.b_alvDetected.BeginUpdate()

        ' The first column is always added. The others follow the visibility flags in a fixed
        ' order that PopulateLeftList repeats when adding subitems, so each subitem lines up under
        ' its column.
        My.Forms.fMain.b_alvDetected.Columns.Add(LeftColumnOne)
        If ShowSecondColumn Then My.Forms.fMain.b_alvDetected.Columns.Add(LeftColumnTwo)
        If ShowThirdColumn Then My.Forms.fMain.b_alvDetected.Columns.Add(LeftColumnThree)
        If ShowFourthColumn Then My.Forms.fMain.b_alvDetected.Columns.Add(LeftColumnFour)
        If ShowFifthColumn Then My.Forms.fMain.b_alvDetected.Columns.Add(LeftColumnFive)

        My.Forms.fMain.b_alvDetected.EndUpdate()

    End Sub

    ' Adds the columns of the right list
    Public Sub ConfigureRightColumns()

        ' Clear and Add Lists
        My.Forms.fMain.r_alvDetected.Clear()
        My.Forms.fMain.r_alvDetected.BeginUpdate()

        ' Same order and flags as PopulateRightList uses for subitems; changing one side requires
        ' changing the other.
        My.Forms.fMain.r_alvDetected.Columns.Add(RightColumnOne)
        If ShowSecondColumn Then My.Forms.fMain.r_alvDetected.Columns.Add(RightColumnTwo)
        If ShowThirdColumn Then My.Forms.fMain.r_alvDetected.Columns.Add(RightColumnThree)
        If ShowFourthColumn Then My.Forms.fMain.r_alvDetected.Columns.Add(RightColumnFour)
        If ShowFifthColumn Then My.Forms.fMain.r_alvDetected.Columns.Add(RightColumnFive)

        My.Forms.fMain.r_alvDetected.EndUpdate()

    End Sub

    ' Fills the left list from the record catalog
    Public Sub PopulateLeftList()

        DataLoader.Reload()
        ' The current widths are saved before ConfigureLeftColumns clears the columns, and they
        ' are read back after the items are added. Swapping these steps would store or apply
        ' widths on a rebuilt, empty header set.
        SaveLeftColumnWidths()
        ConfigureLeftColumns()
        ' Each refill resets sorting to the first column, ascending.
        AppState.LeftSorter.SortColumn = 0
        AppState.LeftSorter.Order = SortOrder.Ascending

        For Each listEntry As KeyValuePair(Of String, PageListing.PageEntry) In PageListing.ProjectEntries

            Dim record As PageListing.PageEntry = listEntry.Value

            Dim tempListIt As New ListViewItem
            tempListIt.Text = record.Name
            ' Subitems are added under the same flags as the columns. A hidden column adds no
            ' subitem, so later values move left by one position.
            If ShowSecondColumn Then tempListIt.SubItems.Add(record.Location)
            If ShowThirdColumn Then tempListIt.SubItems.Add(record.Revision)
            If ShowFourthColumn Then tempListIt.SubItems.Add(record.Summary)
            If ShowFifthColumn Then tempListIt.SubItems.Add(record.Warning)

            ' Colors items with an error text that is not shown
            If record.Warning <> String.Empty AndAlso Not ShowFifthColumn Then
                tempListIt.ForeColor = Color.FromName(StringResources.LookupString(45762422))
            End If

            ' Updates checkbox status from the last stored value
            tempListIt.Checked = AppState.CheckStates.ReadBoolean(StringResources.LookupString(45770347), tempListIt.Text, True)

            My.Forms.fMain.b_alvDetected.Items.Add(tempListIt)

        Next   ' End looping through dictionary

        ' Widths are applied after the items are added, so the column layout is settled before the
        ' stored values go in.
        LoadLeftColumnWidths()

    End Sub

    ' Fills the right list from the record catalog
    Public Sub PopulateRightList()

        SaveRightColumnWidths()
        ConfigureRightColumns()
        AppState.RightSorter.SortColumn = 0
        AppState.RightSorter.Order = SortOrder.Ascending

        ' Unlike the left list, no check state is restored for these items.
        For Each listEntry As KeyValuePair(Of String, PageListing.PageEntry) In PageListing.ArchivedEntries

            Dim record As PageListing.PageEntry = listEntry.Value

            Dim tempListIt As New ListViewItem
            tempListIt.Text = record.Name
            If ShowSecondColumn Then tempListIt.SubItems.Add(record.Location)
            If ShowThirdColumn Then tempListIt.SubItems.Add(record.Revision)
            If ShowFourthColumn Then tempListIt.SubItems.Add(record.Summary)
            If ShowFifthColumn Then tempListIt.SubItems.Add(record.Warning)

            ' Colors items with an error text that is not shown
            If record.Warning <> String.Empty AndAlso Not ShowFifthColumn Then
                tempListIt.ForeColor = Color.FromName(StringResources.LookupString(45762422))
            End If

            My.Forms.fMain.r_alvDetected.Items.Add(tempListIt)

        Next   ' End looping through dictionary

        LoadRightColumnWidths()

    End Sub

    ' Updates the column and buttons of the custom form
    Friend Sub UpdateLeftPanelState()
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
    Friend Sub UpdateAllPanelStates()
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
