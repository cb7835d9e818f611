''' <summary>
''' Lets the user move watchlist names between a list of current signals and a list of ignored ones,
''' then applies the outcome when the window closes. On load the ignored list is filled from
''' IgnoreStore._lines, and the current list from the main form's watchlist names not already in the
''' ignored list. The add and remove buttons move checked items across by their text, and each move
''' is followed by Catalog.UpdateIgnoreFormState. Closing calls IgnoreStore.SaveIgnoreList and
''' LoadIgnoreList, then drops every ignored name from the main watchlist and from
''' EntryStore.Entries. Each list keeps its own sorter, which column clicks toggle.
''' </summary>
Public Class fIgnore

    ' listviews column sorting...
    Private sortCurrent As New ItemSorter
    ''' <summary>
    ''' Each sorter keeps its SortColumn and lstsrt between clicks, and the column click handlers
    ''' compare against that stored state.
    ''' </summary>
    Private sortIgnored As New ItemSorter

#Region "form level..."
    Private Sub fIgnore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' set icon
        Me.Icon = Images.GetIcon()

        ' set theme
        NativeMethods.SetWindowTheme(Me.alvCurrent.Handle, "Explorer", Nothing)
        NativeMethods.SetWindowTheme(Me.alvIgnored.Handle, "Explorer", Nothing)

        ' set listviews column sorting
        Me.alvCurrent.ListViewItemSorter = sortCurrent
        Me.alvIgnored.ListViewItemSorter = sortIgnored

        Messages.ApplyIgnoreForm()
        Session.LoadIgnoreWindowPosition()

        ' fill currently ignored positions...
        For Each strName As String In IgnoreStore._lines
            Me.alvIgnored.Items.Add(strName)
        Next

        ' fill all other signals...
        For Each lviItem As ListViewItem In AppServices.GetForms().fMain.lvnWatchlist.Items
            ' Catalog.HasItemText is checked against the ignored list before each add, so a
            ' watchlist name already listed as ignored is not added to the current list too.
            If Not Catalog.HasItemText(Me.alvIgnored, lviItem.Text) Then Me.alvCurrent.Items.Add(lviItem.Text)
        Next

        ' This runs only after both lists are filled, so it works on their final contents.
        Catalog.UpdateIgnoreFormState()

        ' set focus
        Me.alvCurrent.Select()
    End Sub
    Private Sub fIgnore_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Session.SaveIgnoreWindowPosition()
        IgnoreStore.SaveIgnoreList()
        IgnoreStore.LoadIgnoreList()
        ' For each ignored name that is still on the watchlist, the inner loop removes the first
        ' matching watchlist item and the entry with that key. Exit For leaves the inner loop
        ' right after the removal, so it does not keep enumerating the collection it just changed.
        For Each lviLeft As ListViewItem In Me.alvIgnored.Items
            If Catalog.HasItemText(AppServices.GetForms().fMain.lvnWatchlist, lviLeft.Text) Then
                For Each lviRight As ListViewItem In AppServices.GetForms().fMain.lvnWatchlist.Items
                    If lviRight.Text = lviLeft.Text Then
                        AppServices.GetForms().fMain.lvnWatchlist.Items.Remove(lviRight)
                        EntryStore.Entries.Remove(lviRight.Text)
                        Exit For
                    End If
                Next
            End If
        Next

        IgnoreStore.UpdateStatusLabel()
        ' Disposing here releases the form once the ignore changes have been applied to the main
        ' window.
        Me.Dispose()
    End Sub
#End Region

#Region "control level..."
    ' add ignore...
    Private Sub btnAddIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddIgnore.Click
        Dim lviThis As ListViewItem
        ' add position
        For Each lviThis In Me.alvCurrent.CheckedItems
            Me.alvIgnored.Items.Add(lviThis.Text)
            Me.alvCurrent.Items.Remove(lviThis)
        Next

        ' change focus
        Catalog.UpdateIgnoreFormState()
        Me.alvCurrent.Select()
    End Sub

    ' remove ignore...
    Private Sub btnRemoveIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveIgnore.Click
        Dim lviThis As ListViewItem
        ' remove position
        For Each lviThis In Me.alvIgnored.CheckedItems
            ' The reverse of the add handler: each checked ignored name is added back to the
            ' current list as a new item, again by text only.
            Me.alvCurrent.Items.Add(lviThis.Text)
            Me.alvIgnored.Items.Remove(lviThis)
        Next

        ' change focus
        Catalog.UpdateIgnoreFormState()
        Me.alvIgnored.Select()
    End Sub

    ' all signals - select all...
    Private Sub btnCurrentSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurrentSelectAll.Click
        Dim lviThis As ListViewItem
        ' Setting Checked changes what CheckedItems returns, and the add handler uses that to
        ' choose which items to move.
        For Each lviThis In Me.alvCurrent.Items
            lviThis.Checked = True
        Next

        ' change focus
        Me.alvCurrent.Select()
    End Sub

    ' all signals - select none...
    Private Sub btnCurrentSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurrentSelectNone.Click
        Dim lviThis As ListViewItem
        For Each lviThis In Me.alvCurrent.Items
            lviThis.Checked = False
        Next

        ' change focus
        Me.alvCurrent.Select()
    End Sub

    ' ignored signals - select all...
    Private Sub btnIgnoredSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgnoredSelectAll.Click
        Dim lviThis As ListViewItem
        For Each lviThis In Me.alvIgnored.Items
            lviThis.Checked = True
        Next

        ' change focus
        Me.alvCurrent.Select()
    End Sub

    ' ignored signals - select none...
    Private Sub btnIgnoredSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgnoredSelectNone.Click
        Dim lviThis As ListViewItem
        For Each lviThis In Me.alvIgnored.Items
            lviThis.Checked = False
        Next

        ' change focus
        Me.alvCurrent.Select()
    End Sub
#End Region

#Region "listview sorting..."
    ' listview column sort...
    Private Sub alvCurrent_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles alvCurrent.ColumnClick
        With e
            ' Clicking the stored column again flips the direction, and any other column resets to
            ' ascending. With SortColumn 0 and Ascending, a click on column 0 gives Descending,
            ' while a click on column 1 gives column 1 Ascending.
            If .Column = sortCurrent.SortColumn Then
                If sortCurrent.lstsrt = SortOrder.Ascending Then
                    sortCurrent.lstsrt = SortOrder.Descending
                Else
                    sortCurrent.lstsrt = SortOrder.Ascending
                End If
            Else
                sortCurrent.SortColumn = e.Column
                sortCurrent.lstsrt = SortOrder.Ascending
            End If
        End With
        Me.alvCurrent.Sort()
    End Sub

    ' listview column sort...
    Private Sub alvIgnored_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles alvIgnored.ColumnClick
        With e
            ' Same toggle as for the current list, but on sortIgnored, so each list keeps its own
            ' column and direction.
            If .Column = sortIgnored.SortColumn Then
                If sortIgnored.lstsrt = SortOrder.Ascending Then
                    sortIgnored.lstsrt = SortOrder.Descending
                Else
                    sortIgnored.lstsrt = SortOrder.Ascending
                End If
            Else
                sortIgnored.SortColumn = e.Column
                sortIgnored.lstsrt = SortOrder.Ascending
            End If
        End With
        Me.alvIgnored.Sort()
    End Sub
#End Region
End Class
