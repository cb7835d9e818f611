''' <summary>
''' Form that lists the entries of the CustomList dictionary in lstCustom and lets the user add,
''' edit, remove or clear them. Add and edit both open the CustInput dialog, told apart by the
''' EntryStatus value set first; edit also fills the dialog and ListEntryName from the selected
''' entry. Remove and clear change both the dictionary and the list view, then call
''' DAL.CustomList_Save. Load pairs the cryptography and local environment Init calls with the Fini
''' calls made on closing.
''' </summary>
Public Class Custom
    ''' <summary>
    ''' One sorter instance is kept for the form's life, so the sort column and direction carry over
    ''' from one header click to the next.
    ''' </summary>
    Dim lstItemSort As ListViewColumnSorter = New ListViewColumnSorter

    Private Sub Custom_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.Nomads_Settings
        SetWindowTheme(lstCustom.Handle, "Default", Nothing)
        lstCustom.ListViewItemSorter = lstItemSort
        CustomList_Load()
        Cryptography.CryptoInit()
        GetLocalInfo.Local_Environment_Init()
        DAL.CustomList_Save()
    End Sub
    Private Sub Custom_Closing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Cryptography.CryptoFini()
        GetLocalInfo.Local_Environment_Fini()
        ' CustomList is not a member of this form, so it is emptied here rather than released with
        ' the form.
        CustomList.Clear()
        Me.Dispose()
    End Sub
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        EntryStatus = LASTEST_ENTRY_STATUS
        CustInput.ShowDialog(Me)
    End Sub
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        EntryStatus = CHANGE_ENTRY_STATUS
        ' SelectedItems(0) needs a selection; the edit button is enabled only while one exists.
        Dim lstItem As ListViewItem = lstCustom.SelectedItems(0)
        ListEntryName = lstItem.Text
        ' The item text is the dictionary key, and each field of that entry is copied into the
        ' dialog before it opens modally.
        CustInput.txtCustomKey.Text = CustomList(lstItem.Text).SvrAddr
        CustInput.txtCustomPath.Text = CustomList(lstItem.Text).PathPtr
        CustInput.txtCustomINIPath.Text = CustomList(lstItem.Text).IniPtr
        CustInput.txtCustomVERPath.Text = CustomList(lstItem.Text).VerPtr
        CustInput.txtCustomIPCPath.Text = CustomList(lstItem.Text).IpcPtr
        CustInput.ShowDialog(Me)
    End Sub
    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        Dim Dialog As Integer = MessageBox.Show(Strings.RemoveMsgEntry, Strings.ConfirmStr, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If Dialog = Windows.Forms.DialogResult.Yes Then
            If lstCustom.SelectedIndices.Count > 0 Then
                Dim lstItem As ListViewItem = lstCustom.SelectedItems(0)
                ' The same selected item gives both the dictionary key and the list row, which
                ' keeps the two collections in step.
                CustomList.Remove(lstItem.Text)
                lstCustom.Items.RemoveAt(lstCustom.SelectedIndices(0))
            End If
            ' Saving runs on every Yes answer, even when nothing was selected.
            DAL.CustomList_Save()
        End If
    End Sub
    Private Sub btnClearAll_Click(sender As Object, e As EventArgs) Handles btnClearAll.Click
        Dim DialogAll As Integer = MessageBox.Show(Strings.RemoveAllEntry, Strings.ConfirmStr, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If DialogAll = Windows.Forms.DialogResult.Yes Then
            CustomList.Clear()
            lstCustom.Items.Clear()
            DAL.CustomList_Save()
            ' Nothing remains to select, so the buttons that need a selection are turned off.
            btnRemove.Enabled = False
            btnEdit.Enabled = False
        End If
    End Sub
    Private Sub lstCustom_DoubleClick(sender As Object, e As EventArgs) Handles lstCustom.DoubleClick
        If lstCustom.SelectedIndices.Count > 0 Then
            btnEdit_Click(lstCustom, e)
        End If
    End Sub
    Private Sub lstCustom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCustom.SelectedIndexChanged
        If lstCustom.SelectedIndices.Count > 0 Then
            btnEdit.Enabled = True
            btnRemove.Enabled = True
        Else
            btnEdit.Enabled = False
            btnRemove.Enabled = False
        End If
    End Sub
    Private Sub lstCustom_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lstCustom.ColumnClick
        With e
            ' Clicking a new column, say 2, sets SortColumn to 2 and sorts ascending. Clicking
            ' column 2 again flips the order to descending.
            If .Column = lstItemSort.SortColumn Then
                If lstItemSort.Order = SortOrder.Ascending Then
                    lstItemSort.Order = SortOrder.Descending
                Else
                    lstItemSort.Order = SortOrder.Ascending
                End If
            Else
                lstItemSort.SortColumn = e.Column
                lstItemSort.Order = SortOrder.Ascending
            End If
            lstCustom.Sort()
        End With
    End Sub
End Class
