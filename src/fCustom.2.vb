''' <summary>
''' Manages a list of custom entries shown in alvCustom and held in RecordCatalog.Customs, which is
''' keyed by each list item's Text. On load the form themes the list view, installs a column sorter,
''' applies texts and the window position, loads the entries and refreshes the panel state. On
''' closing it saves the position and entries, clears the catalog and disposes itself. Add and Edit
''' open the shared fEdit dialog after storing values in AppState. Remove and Clear All change both
''' the catalog and the list view so the two stay in step. Column clicks drive the sorter.
''' </summary>
Public Class fCustom

    ' -----------------------------------------------------------------------------------
    ' filelist column sorter
    ' -----------------------------------------------------------------------------------
    Private lvwColumnSorter As New ItemSorter()

    ' -----------------------------------------------------------------------------------
    ' load start events
    ' -----------------------------------------------------------------------------------
    Private Sub FListLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' set icon
        ' --------------------------------------
        Icon = Resources2.GetIcon()

        ' set list view theme
        ' ----------------------------------------------
        Call NativeMethods.SetWindowTheme(Me.alvCustom.Handle, StringResources.LookupString(45766097), Nothing)

        ' create a column sorter
        ' ----------------------------------------------
        Me.alvCustom.ListViewItemSorter = CType(Me.lvwColumnSorter, System.Collections.IComparer)

        ' - apply localized texts
        ' ----------------------------------------------
        Call LocalizedText.ApplyCustomForm()

        ' - load window position
        ' ----------------------------------------------
        Call AppSettings.LoadCustomWindowPosition()

        ' - load reference lists
        ' ----------------------------------------------
        Call AppState.Load_Custom()

        ' - update panel state
        ' ----------------------------------------------
        Call ListViewManager.UpdateCustomFormState()

    End Sub

    ' -----------------------------------------------------------------------------------
    ' loading end events
    ' -----------------------------------------------------------------------------------
    Private Sub FListClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' - save window position
        ' ----------------------------------------------
        Call AppSettings.SaveCustomWindowPosition()

        ' - save reference lists
        ' ----------------------------------------------
        Call AppState.Save_Custom()

        ' - free memory lists
        ' ----------------------------------------------
        RecordCatalog.Customs.Clear()

        ' - free memory form
        ' ----------------------------------------------
        Me.Dispose()

    End Sub

    ' -----------------------------------------------------------------------------------
    ' edit / add files in "custom edit"
    ' -----------------------------------------------------------------------------------
    Private Sub FListBrowse(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Add and Edit store different looked-up values in AppState.access_para before opening the
        ' same fEdit dialog.
        AppState.access_para = StringResources.LookupString(45766118)
        MyForms.GetForms().fEdit.ShowDialog(Me)
    End Sub

    ' -----------------------------------------------------------------------------------
    ' edit / add files in "custom edit"
    ' -----------------------------------------------------------------------------------
    Private Sub FListEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        AppState.access_para = StringResources.LookupString(45766136)
        ' SelectedItems(0) throws when nothing is selected. The Edit button is enabled only while
        ' a selection exists, and the double-click path checks the count first.
        Dim src As ListViewItem = Me.alvCustom.SelectedItems(0)
        ' The item's Text is the key into RecordCatalog.Customs, so it is kept in
        ' AppState.access_item along with the dialog.
        AppState.access_item = src.Text

        ' - load data into edit record
        ' ----------------------------------------------
        MyForms.GetForms().fEdit.CustomName.Text = RecordCatalog.Customs(src.Text).sCustomName
        MyForms.GetForms().fEdit.CustomBaseDirectory.Text = RecordCatalog.Customs(src.Text).sBaseDirectory
        MyForms.GetForms().fEdit.CustomIncludeMask.Text = RecordCatalog.Customs(src.Text).sIncludeMask
        MyForms.GetForms().fEdit.CustomTargetFileName.Text = RecordCatalog.Customs(src.Text).sExportFilename
        MyForms.GetForms().fEdit.CustomTargetFileMask.Text = RecordCatalog.Customs(src.Text).sExportFileMask
        ' ShowDialog(Me) is modal, so this handler returns only after fEdit closes.
        MyForms.GetForms().fEdit.ShowDialog(Me)
    End Sub

    ' -----------------------------------------------------------------------------------
    ' remove entry
    ' -----------------------------------------------------------------------------------
    Private Sub FListRemove(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' The DialogResult is kept as an Integer and compared with DialogResult.Yes. Any other
        ' answer leaves everything unchanged.
        Dim result As Integer = MessageBox.Show(LocalizedText.CustomHintTwo, LocalizedText.CustomNoteText, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If result = DialogResult.Yes Then

            ' Only the first selected item is removed, even when several rows are selected.
            If Me.alvCustom.SelectedIndices.Count > 0 Then
                Dim item As ListViewItem = Me.alvCustom.SelectedItems(0)
                ' The entry is removed from the catalog under the item's Text key and then removed
                ' from the list view. Both must happen, or the saved lists and the display
                ' disagree.
                RecordCatalog.Customs.Remove(item.Text)
                ' SelectedIndices(0) points to the same row as SelectedItems(0) above, so the row
                ' matching the removed key is deleted.
                Me.alvCustom.Items.RemoveAt(Me.alvCustom.SelectedIndices(0))
            End If
            ' The panel state is refreshed after a confirmed removal, even when nothing was
            ' selected.
            Call ListViewManager.UpdateCustomFormState()

        End If
    End Sub

    ' -----------------------------------------------------------------------------------
    ' clear all
    ' -----------------------------------------------------------------------------------
    Private Sub FListClear(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        Dim result As Integer = MessageBox.Show(LocalizedText.CustomHintOne, LocalizedText.CustomNoteText, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If result = DialogResult.Yes Then
            ' Both the catalog and the list view are emptied, so the next save on closing stores
            ' no entries.
            RecordCatalog.Customs.Clear()
            Me.alvCustom.Items.Clear()
            Call ListViewManager.UpdateCustomFormState()
            ' Edit and Remove are disabled because no row can be selected once the list is empty.
            Me.btnRemove.Enabled = False
            Me.btnEdit.Enabled = False
        End If
    End Sub

    ' -----------------------------------------------------------------------------------
    ' double click handling
    ' -----------------------------------------------------------------------------------
    Private Sub FListDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles alvCustom.DoubleClick
        If Me.alvCustom.SelectedIndices.Count > 0 Then
            ' The edit handler is reused here. The count check matters because FListEdit indexes
            ' SelectedItems(0) without checking.
            FListEdit(Me.alvCustom, e)
        End If
    End Sub

    ' -----------------------------------------------------------------------------------
    ' selected index changed 
    ' -----------------------------------------------------------------------------------
    Private Sub FListSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles alvCustom.SelectedIndexChanged
        ' Edit and Remove are enabled only while at least one row is selected. This keeps
        ' FListEdit and FListRemove from acting on an empty selection.
        If Me.alvCustom.SelectedIndices.Count > 0 Then
            Me.btnEdit.Enabled = True
            Me.btnRemove.Enabled = True
        Else
            Me.btnEdit.Enabled = False
            Me.btnRemove.Enabled = False
        End If
    End Sub

    ' -------------------------------------------------------------------------
    ' user clicks a column in a listview
    ' -------------------------------------------------------------------------
    Private Sub FListColumnClick( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.ColumnClickEventArgs _
    ) Handles alvCustom.ColumnClick
        ' The Column value is the zero-based index of the clicked header.
        Dim what As System.Windows.Forms.ColumnClickEventArgs = e

        ' Determine whether the clicked column is already the one that
        ' is being sorted. 

        If (what.Column = Me.lvwColumnSorter.ColumnIndex) Then

            ' Reverse the current sort direction for this column. 
            If (Me.lvwColumnSorter.Order = SortOrder.Ascending) Then
                ' Clicking the column that is already sorted flips its direction. For example,
                ' clicks on column 2 give ascending, then descending, then ascending again.
                Me.lvwColumnSorter.Order = SortOrder.Descending
            Else
                Me.lvwColumnSorter.Order = SortOrder.Ascending
            End If

        Else

            ' Set the column number that is to be sorted - default to
            ' ascending order. 
            Me.lvwColumnSorter.ColumnIndex = e.Column
            ' A newly clicked column always starts ascending, whatever direction the previous
            ' column had.
            Me.lvwColumnSorter.Order = SortOrder.Ascending

        End If

        ' Perform the sort with these new sort options. 
        Me.alvCustom.Sort()
    End Sub
End Class
