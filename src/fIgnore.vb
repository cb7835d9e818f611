''' <summary>
''' Lets the user move names between a list of currently detected entries and a list of ignored
''' entries, each with its own column sorter. On load, the ignored list is filled from
''' IgnoreList._lines and the current list from the main form's detected list, skipping names
''' already ignored. Buttons move checked names across or check and uncheck a whole list, and column
''' clicks sort or reverse a list. On close, the window position and ignore list are saved and
''' reloaded, and each ignored name is pruned from the main detected list and
''' PageListing.ProjectEntries before the form disposes itself.
''' </summary>
Public Class fIgnore

    ''' <summary>
    ''' Keeps the last sorted column and direction for the current list, so a repeat click on that
    ''' column can reverse it.
    ''' </summary>
    Private CurrentSorter As ListViewColumnSorter = New ListViewColumnSorter()
    ''' <summary>
    ''' Kept apart from CurrentSorter so each list holds its own sort state.
    ''' </summary>
    Private IgnoredSorter As ListViewColumnSorter = New ListViewColumnSorter()

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.GetAppIcon()
        NativeWindow.SetWindowTheme(alvCurrent.Handle, StringResources.LookupString(-2049132756), Nothing)
        NativeWindow.SetWindowTheme(alvIgnored.Handle, StringResources.LookupString(-2049132756), Nothing)

        ' Once assigned, the Sort calls in the column-click handlers order items through these
        ' sorters.
        alvCurrent.ListViewItemSorter = CurrentSorter
        alvIgnored.ListViewItemSorter = IgnoredSorter

        Localizer.LoadLanguage()
        AppSettings.LoadIgnoreWindowPosition()

        ' The ignored list is filled first because the loop below checks it to keep ignored names
        ' out of the current list.
        For Each sSearchName As String In IgnoreList._lines
            alvIgnored.Items.Add(sSearchName)
        Next

        For Each oModMod As ListViewItem In My.Forms.fMain.b_alvDetected.Items
            If Not ListViewManager.HasItemText(alvIgnored, oModMod.Text) Then
                alvCurrent.Items.Add(oModMod.Text)
            End If
        Next

        ' Runs after the lists are filled and again after every move, so it always sees their
        ' present contents.
        ListViewManager.UpdateIgnoreFormState()

        alvCurrent.Select()

    End Sub

    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        AppSettings.SaveIgnoreWindowPosition()
        IgnoreList.SaveIgnoreList()
        ' The list is saved and then loaded straight back; the pruning below works only from the
        ' items in alvIgnored.
        IgnoreList.LoadIgnoreList()

        ' For each ignored name, only the first matching detected item is removed: if "a" appears
        ' twice there and is ignored, one "a" stays.
        For Each oNuke As ListViewItem In alvIgnored.Items

            If ListViewManager.HasItemText(My.Forms.fMain.b_alvDetected, oNuke.Text) Then

                ' This loop variable is a local ListViewItem that shadows the field of the same
                ' name only inside the loop.
                For Each IgnoredSorter As ListViewItem In My.Forms.fMain.b_alvDetected.Items
                    If IgnoredSorter.Text = oNuke.Text Then
                        My.Forms.fMain.b_alvDetected.Items.Remove(IgnoredSorter)
                        PageListing.ProjectEntries.Remove(IgnoredSorter.Text)
                        ' Leaving right after Remove also stops the enumeration before the
                        ' collection it walks is touched again.
                        Exit For
                    End If
                Next

            End If
        Next

        IgnoreList.UpdateStatusLabel()
        ' The form is disposed rather than hidden, so each opening builds both lists anew.
        Me.Dispose()
    End Sub

    Private Sub btnAddIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddIgnore.Click

        ' Only the text moves; the new item in alvIgnored starts unchecked and without subitems.
        For Each oNukeItem As ListViewItem In alvCurrent.CheckedItems
            alvIgnored.Items.Add(oNukeItem.Text)
            alvCurrent.Items.Remove(oNukeItem)
        Next

        ListViewManager.UpdateIgnoreFormState()
        alvCurrent.Select()
    End Sub

    Private Sub btnRemoveIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveIgnore.Click

        ' Mirrors the add button in reverse, moving checked ignored names back by text.
        For Each oNukeItem As ListViewItem In alvIgnored.CheckedItems
            alvCurrent.Items.Add(oNukeItem.Text)
            alvIgnored.Items.Remove(oNukeItem)
        Next

        ListViewManager.UpdateIgnoreFormState()
        alvIgnored.Select()
    End Sub

    Private Sub btnCurrentSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurrentSelectAll.Click


        ' Select returns focus to the list so keyboard use continues there.
        For Each oNukeItem As ListViewItem In alvCurrent.Items
            oNukeItem.Checked = True
        Next

        alvCurrent.Select()

    End Sub

    Private Sub btnCurrentSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurrentSelectNone.Click


        For Each oNukeItem As ListViewItem In alvCurrent.Items
            oNukeItem.Checked = False
        Next

        alvCurrent.Select()

    End Sub

    Private Sub btnIgnoredSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgnoredSelectAll.Click

        For Each oNukeItem As ListViewItem In alvIgnored.Items
            oNukeItem.Checked = True
        Next

        alvIgnored.Select()
    End Sub

    Private Sub btnIgnoredSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgnoredSelectNone.Click

        For Each oNukeItem As ListViewItem In alvIgnored.Items
            oNukeItem.Checked = False
        Next

        alvIgnored.Select()
    End Sub

    Private Sub alvCurrent_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles alvCurrent.ColumnClick

        ' Determine whether the column is the same as the last column clicked.
        With e
            ' Example: column 0 ascending, click column 0 gives descending, click it again gives
            ' ascending; clicking column 1 then sorts column 1 ascending.
            If .Column = CurrentSorter.SortColumn Then
                ' Reverse the current sort direction for this column.
                If CurrentSorter.Order = SortOrder.Ascending Then
                    CurrentSorter.Order = SortOrder.Descending
                Else
                    CurrentSorter.Order = SortOrder.Ascending
                End If
            Else
                ' Set the column number that is to be sorted; default to ascending.
                CurrentSorter.SortColumn = e.Column
                CurrentSorter.Order = SortOrder.Ascending
            End If
        End With

        ' Perform the sort with these new sort options.
        alvCurrent.Sort()
    End Sub

    Private Sub alvIgnored_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles alvIgnored.ColumnClick

        With e
            ' Same toggle as the current list but on IgnoredSorter, so sorting one list never
            ' alters the other's order.
            If .Column = IgnoredSorter.SortColumn Then
                ' Reverse the current sort direction for this column.
                If IgnoredSorter.Order = SortOrder.Ascending Then
                    IgnoredSorter.Order = SortOrder.Descending
                Else
                    IgnoredSorter.Order = SortOrder.Ascending
                End If
            Else
                ' Set the column number that is to be sorted; default to ascending.
                IgnoredSorter.SortColumn = e.Column
                IgnoredSorter.Order = SortOrder.Ascending
            End If
        End With

        ' Perform the sort with these new sort options.
        alvIgnored.Sort()
    End Sub
End Class
