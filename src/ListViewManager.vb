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
        Dim chkBoxInt As Integer = AppState2.Settings.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45770314), -2)
        ' The default of -2 sizes the column to its header text when no width has been stored yet.
        LeftColumnOne.Width = chkBoxInt
        ' Gets saved width of remaining columns
        LeftColumnTwo.Width = AppState2.Settings.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760840), -2)
        LeftColumnThree.Width = AppState2.Settings.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760891), -2)
        LeftColumnFour.Width = AppState2.Settings.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761157), -2)
        LeftColumnFive.Width = AppState2.Settings.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761191), -2)

    End Sub

    ' Saves the column widths of the left list
    Public Sub SaveLeftColumnWidths()

        ' An empty list saves nothing, so an unfilled list never overwrites widths stored from an
        ' earlier session.
        If My.Forms.fMain.GetLeftListView().Items.Count = 0 Then Exit Sub

        AppState2.Settings.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45770314), LeftColumnOne.Width)
        AppState2.Settings.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760840), LeftColumnTwo.Width)
        AppState2.Settings.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760891), LeftColumnThree.Width)
        AppState2.Settings.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761157), LeftColumnFour.Width)
        AppState2.Settings.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761191), LeftColumnFive.Width)

    End Sub

    ' Gets the saved widths of the right list columns
    Public Sub LoadRightColumnWidths()

        ' Sets width for first column
        Dim chkBoxInt As Integer = AppState2.Settings.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45770332), -2)
        RightColumnOne.Width = chkBoxInt
        ' Gets saved width of remaining columns
        RightColumnOne.Width = AppState2.Settings.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45770321), -2)
        RightColumnTwo.Width = AppState2.Settings.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760834), -2)
        RightColumnThree.Width = AppState2.Settings.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760882), -2)
        RightColumnFour.Width = AppState2.Settings.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761183), -2)
        RightColumnFive.Width = AppState2.Settings.ReadInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761209), -2)

    End Sub

    ' Saves the column widths of the right list
    Public Sub SaveRightColumnWidths()

        If My.Forms.fMain.GetRightListView().Items.Count = 0 Then Exit Sub

        AppState2.Settings.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45770321), RightColumnOne.Width)
        AppState2.Settings.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760834), RightColumnTwo.Width)
        AppState2.Settings.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45760882), RightColumnThree.Width)
        AppState2.Settings.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761183), RightColumnFour.Width)
        AppState2.Settings.WriteInteger(StringResources.LookupString(45760831), StringResources.LookupString(45761209), RightColumnFive.Width)

    End Sub

    ' Adds the columns of the left list
    Public Sub ConfigureLeftColumns()

        ' Clear and Add Lists
        My.Forms.fMain.GetLeftListView().Clear()
        ' Clear removes the columns as well as the items, which is why every column is added again
        ' below.
        My.Forms.fMain.GetLeftListView().BeginUpdate()

        ' The first column is always added. The others follow the visibility flags in a fixed
        ' order that PopulateLeftList repeats when adding subitems, so each subitem lines up under
        ' its column.
        My.Forms.fMain.GetLeftListView().Columns.Add(LeftColumnOne)
        If ShowSecondColumn Then My.Forms.fMain.GetLeftListView().Columns.Add(LeftColumnTwo)
        If ShowThirdColumn Then My.Forms.fMain.GetLeftListView().Columns.Add(LeftColumnThree)
        If ShowFourthColumn Then My.Forms.fMain.GetLeftListView().Columns.Add(LeftColumnFour)
        If ShowFifthColumn Then My.Forms.fMain.GetLeftListView().Columns.Add(LeftColumnFive)

        My.Forms.fMain.GetLeftListView().EndUpdate()

    End Sub

    ' Adds the columns of the right list
    Public Sub ConfigureRightColumns()

        ' Clear and Add Lists
        My.Forms.fMain.GetRightListView().Clear()
        My.Forms.fMain.GetRightListView().BeginUpdate()

        ' Same order and flags as PopulateRightList uses for subitems; changing one side requires
        ' changing the other.
        My.Forms.fMain.GetRightListView().Columns.Add(RightColumnOne)
        If ShowSecondColumn Then My.Forms.fMain.GetRightListView().Columns.Add(RightColumnTwo)
        If ShowThirdColumn Then My.Forms.fMain.GetRightListView().Columns.Add(RightColumnThree)
        If ShowFourthColumn Then My.Forms.fMain.GetRightListView().Columns.Add(RightColumnFour)
        If ShowFifthColumn Then My.Forms.fMain.GetRightListView().Columns.Add(RightColumnFive)

        My.Forms.fMain.GetRightListView().EndUpdate()

    End Sub

    ' Fills the left list from the record catalog
    Public Sub PopulateLeftList()

        Bootstrap2.LoadRecords()
        ' The current widths are saved before ConfigureLeftColumns clears the columns, and they
        ' are read back after the items are added. Swapping these steps would store or apply
        ' widths on a rebuilt, empty header set.
        SaveLeftColumnWidths()
        ConfigureLeftColumns()
        ' Each refill resets sorting to the first column, ascending.
        AppState2.LeftSorter.SetColumn(0)
        AppState2.LeftSorter.SetOrder(SortOrder.Ascending)

        For Each listEntry As KeyValuePair(Of String, AppState2.ListRecord) In RecordCatalog.ListRecords

            Dim record As AppState2.ListRecord = listEntry.Value

            Dim tempListIt As New ListViewItem
            tempListIt.Text = record.Name
            ' Subitems are added under the same flags as the columns. A hidden column adds no
            ' subitem, so later values move left by one position.
            If ShowSecondColumn Then tempListIt.SubItems.Add(record.Location)
            If ShowThirdColumn Then tempListIt.SubItems.Add(record.Size)
            If ShowFourthColumn Then tempListIt.SubItems.Add(record.Modified)
            If ShowFifthColumn Then tempListIt.SubItems.Add(record.ErrorText)

            ' Colors items with an error text that is not shown
            If record.ErrorText <> String.Empty AndAlso Not ShowFifthColumn Then
                tempListIt.ForeColor = Color.FromName(StringResources.LookupString(45762422))
            End If

            ' Updates checkbox status from the last stored value
            tempListIt.Checked = AppState2.CheckStates.ReadBoolean(StringResources.LookupString(45770347), tempListIt.Text, True)

            My.Forms.fMain.GetLeftListView().Items.Add(tempListIt)

        Next   ' End looping through dictionary

        ' Widths are applied after the items are added, so the column layout is settled before the
        ' stored values go in.
        LoadLeftColumnWidths()

    End Sub

    ' Fills the right list from the record catalog
    Public Sub PopulateRightList()

        SaveRightColumnWidths()
        ConfigureRightColumns()
        AppState2.RightSorter.SetColumn(0)
        AppState2.RightSorter.SetOrder(SortOrder.Ascending)

        ' Unlike the left list, no check state is restored for these items.
        For Each listEntry As KeyValuePair(Of String, AppState2.ArchiveRecord) In RecordCatalog.ArchiveRecords

            Dim record As AppState2.ArchiveRecord = listEntry.Value

            Dim tempListIt As New ListViewItem
            tempListIt.Text = record.Name
            If ShowSecondColumn Then tempListIt.SubItems.Add(record.Location)
            If ShowThirdColumn Then tempListIt.SubItems.Add(record.Size)
            If ShowFourthColumn Then tempListIt.SubItems.Add(record.Modified)
            If ShowFifthColumn Then tempListIt.SubItems.Add(record.ErrorText)

            ' Colors items with an error text that is not shown
            If record.ErrorText <> String.Empty AndAlso Not ShowFifthColumn Then
                tempListIt.ForeColor = Color.FromName(StringResources.LookupString(45762422))
            End If

            My.Forms.fMain.GetRightListView().Items.Add(tempListIt)

        Next   ' End looping through dictionary

        LoadRightColumnWidths()

    End Sub

    ' Updates the column and buttons of the custom form
    Friend Sub UpdateLeftPanelState()
        With My.Forms.fCustom
            ' On the last column, -2 fills the remaining width of the list; the next line keeps
            ' the column 2 pixels short of that width.
            .GetCustomColumn().Width = -2
            .GetCustomColumn().Width -= 2
            .GetCustomColumn().Text = LocalizedText.CustomIntroText & StringResources.LookupString(45766648) & .GetCustomListView().Items.Count
            ' Clear All is enabled only while the custom list has items.
            If .GetCustomListView().Items.Count > 0 Then
                .GetClearAllButton().Enabled = True
            Else
                .GetClearAllButton().Enabled = False
            End If
        End With
    End Sub

    ' Updates the columns and buttons of the ignore form
    Friend Sub UpdateAllPanelStates()
        With My.Forms.fIgnore
            ' Each column is first sized with -2 and then made 2 pixels narrower, the same as on
            ' the custom form.
            .GetCurrentColumn().Width = -2
            .GetCurrentColumn().Width -= 2
            .GetIgnoredColumn().Width = -2
            .GetIgnoredColumn().Width -= 2
            ' Each side's buttons follow its own item count, so an empty list cannot be acted on.
            If .GetCurrentListView().Items.Count > 0 Then
                .GetAddIgnoreButton().Enabled = True
                .GetCurrentSelectAllButton().Enabled = True
                .GetCurrentSelectNoneButton().Enabled = True
            Else
                .GetAddIgnoreButton().Enabled = False
                .GetCurrentSelectAllButton().Enabled = False
                .GetCurrentSelectNoneButton().Enabled = False
            End If
            If .GetIgnoredListView().Items.Count > 0 Then
                .GetRemoveIgnoreButton().Enabled = True
                .GetIgnoredSelectAllButton().Enabled = True
                .GetIgnoredSelectNoneButton().Enabled = True
            Else
                .GetRemoveIgnoreButton().Enabled = False
                .GetIgnoredSelectAllButton().Enabled = False
                .GetIgnoredSelectNoneButton().Enabled = False
            End If
            .GetCurrentColumn().Text = LocalizedText.IgnoreHintOne & StringResources.LookupString(45766648) & .GetCurrentListView().Items.Count
            .GetIgnoredColumn().Text = LocalizedText.IgnoreHintTwo & StringResources.LookupString(45766648) & .GetIgnoredListView().Items.Count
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
