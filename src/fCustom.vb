' Provides a window for managing a list of custom entries, kept in the shared
' PageListing.ListedEntries collection and keyed by each list item's text. Loading restores the
' window position and fills the list view. Closing saves the position and the list, then empties
' the shared collection. Add and Edit open the fCustom_AE dialog after setting
' AppState.AE_FeatureToEdit, and Edit also fills the dialog's fields first. Remove and Clear All
' ask for confirmation, then update both the collection and the list view.
Option Strict On
Option Explicit On
Option Infer Off
Imports System.Windows.Forms

Public Class fCustom
    ''' <summary>
    ''' One sorter lives as long as the form, so it remembers the sorted column and order between
    ''' header clicks.
    ''' </summary>
    Dim LVSorter As New ListViewColumnSorter

    Private Sub fCustom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.GetAppIcon()
        NativeWindow.SetWindowTheme(alvCustom.Handle, "explorer", Nothing)
        ' The comparer is attached before LoadListView, so entries added by the load can be
        ' ordered through it.
        alvCustom.ListViewItemSorter = LVSorter
        Localizer.LoadLanguage()
        AppSettings.LoadCustomWindowPosition()
        PageListing.LoadListView()
        ListViewManager.UpdateCustomFormState()
    End Sub

    Private Sub fCustom_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Position and list are saved before the shared entries are cleared below.
        AppSettings.SaveCustomWindowPosition()
        PageListing.SaveListView()
        PageListing.ListedEntries.Clear()
        Me.Dispose()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AppState.AE_FeatureToEdit = "Add"
        My.Forms.fCustom_AE.ShowDialog(Me)
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        ' AE_NameToEdit keeps the original key, so the dialog can find the entry even if its name
        ' text is changed.
        AppState.AE_FeatureToEdit = "Edit"
        ' A selection is needed here; the button is enabled only while something is selected, and
        ' double-click checks first.
        Dim lvComputer As ListViewItem = alvCustom.SelectedItems(0)
        AppState.AE_NameToEdit = lvComputer.Text
        My.Forms.fCustom_AE.txtEntry.Text = PageListing.ListedEntries(lvComputer.Text).Name
        My.Forms.fCustom_AE.txtDataPath.Text = PageListing.ListedEntries(lvComputer.Text).Location
        ' The "Version: " and "Product ID: " prefixes are stripped, so the dialog fields show only
        ' the bare values.
        My.Forms.fCustom_AE.txtMaskInclude.Text = PageListing.ListedEntries(lvComputer.Text).Timestamp.Replace("Version: ", String.Empty)
        My.Forms.fCustom_AE.txtMaskExclude.Text = PageListing.ListedEntries(lvComputer.Text).Source.Replace("Product ID: ", String.Empty)
        My.Forms.fCustom_AE.txtRegPath.Text = PageListing.ListedEntries(lvComputer.Text).Summary
        My.Forms.fCustom_AE.txtNote.Text = PageListing.ListedEntries(lvComputer.Text).Warning
        My.Forms.fCustom_AE.ShowDialog(Me)
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Dim msgRemove As Integer = MessageBox.Show(Localizer.CustomSixthText, Localizer.CustomSeventhText, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If msgRemove = DialogResult.Yes Then
            If alvCustom.SelectedIndices.Count > 0 Then
                Dim lviToRemove As ListViewItem = alvCustom.SelectedItems(0)
                ' The collection entry and the list item are removed together, keeping both in
                ' step by key.
                PageListing.ListedEntries.Remove(lviToRemove.Text)
                alvCustom.Items.RemoveAt(alvCustom.SelectedIndices(0))
            End If
            ListViewManager.UpdateCustomFormState()
        End If
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        Dim msgRemove As Integer = MessageBox.Show(Localizer.CustomFifthText, Localizer.CustomSeventhText, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If msgRemove = DialogResult.Yes Then
            PageListing.ListedEntries.Clear()
            alvCustom.Items.Clear()
            ListViewManager.UpdateCustomFormState()
            ' With every item gone, nothing is left to edit or remove, so both buttons are turned
            ' off.
            btnRemove.Enabled = False
            btnEdit.Enabled = False
        End If
    End Sub

    Private Sub alvCustom_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles alvCustom.DoubleClick
        If alvCustom.SelectedIndices.Count > 0 Then
            ' Double-click reuses the Edit handler, so both paths fill the dialog the same way.
            btnEdit_Click(alvCustom, e)
        End If
    End Sub

    Private Sub alvCustom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles alvCustom.SelectedIndexChanged
        If alvCustom.SelectedIndices.Count > 0 Then
            btnEdit.Enabled = True
            btnRemove.Enabled = True
        Else
            btnEdit.Enabled = False
            btnRemove.Enabled = False
        End If
    End Sub

    Private Sub alvCustom_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles alvCustom.ColumnClick
        ' Clicking the sorted column again flips its order. A new column starts ascending, so
        ' clicking column 2 twice sorts ascending, then descending.
        If e.Column = LVSorter.SortColumn Then
            If LVSorter.Order = SortOrder.Ascending Then
                LVSorter.Order = SortOrder.Descending
            Else
                LVSorter.Order = SortOrder.Ascending
            End If
        Else
            LVSorter.SortColumn = e.Column
            LVSorter.Order = SortOrder.Ascending
        End If
        alvCustom.Sort()
    End Sub

End Class
