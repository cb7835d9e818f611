' A dialog for moving entries between two checkbox lists, lstCurrent and lstIgnored. On load,
' lstIgnored is filled from c.bb, and lstCurrent takes each entry of l.cv.df.lstIgnored for which
' s.fj against this form's lstIgnored returns False. The buttons move checked entries from one
' list to the other or check and uncheck every entry, and column clicks sort each list with its
' own sorter. On closing, entries of this form's lstIgnored that s.fj finds in l.cv.df.lstIgnored
' are removed from that list and from af.pe, between the calls to c.bc, c.bd and c.be, and then
' the form disposes itself.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms


Public Class Ignore
    ''' <summary>
    ''' Each list view has its own sorter instance, so the sort column and order of one list never
    ''' change the other.
    ''' </summary>
    Dim lvwColumnSorter As New g
    Dim lvwColumnSorter2 As New g

    Private Sub Ignore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.quaranex
        u.changeTheme(Me.lstCurrent.Handle, "explorer", Nothing)
        u.changeTheme(Me.lstIgnored.Handle, "explorer", Nothing)
        Me.lstCurrent.ListViewItemSorter = lvwColumnSorter
        Me.lstIgnored.ListViewItemSorter = lvwColumnSorter2
        t.kd()
        ag.qr()

        ' lstIgnored has to be filled before the loop below, because that loop tests each
        ' candidate against lstIgnored to decide whether it goes into lstCurrent.
        For Each string_user As String In c.bb
            Me.lstIgnored.Items.Add(string_user)
        Next

        For Each item As Windows.Forms.ListViewItem In l.cv.df.lstIgnored.Items
            If Not (s.fj(Me.lstIgnored, item.Text)) Then
                Me.lstCurrent.Items.Add(item.Text)
            End If

        Next

        s.fi()
        Me.lstCurrent.Select()
    End Sub

    Private Sub Ignore_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ag.qs()
        c.bc()
        c.bd()


        For Each item As Windows.Forms.ListViewItem In Me.lstIgnored.Items
            If s.fj(l.cv.df.lstIgnored, item.Text) Then
                ' The matching item is found by its text, because l.cv.df.lstIgnored holds
                ' different ListViewItem objects than this form.
                For Each item2 As Windows.Forms.ListViewItem In l.cv.df.lstIgnored.Items
                    If item2.Text = item.Text Then
                        l.cv.df.lstIgnored.Items.Remove(item2)
                        af.pe.Remove(item2.Text)
                        ' Leaving the loop right after Remove ends the enumeration before it can
                        ' continue over a collection that was just changed, and at most one item
                        ' is removed for each matching text.
                        Exit For
                    End If
                Next
            End If
        Next
        c.be()
        Me.Dispose()
    End Sub
    Private Sub btnAddIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddIgnore.Click
        For Each item As Windows.Forms.ListViewItem In Me.lstCurrent.CheckedItems
            Me.lstIgnored.Items.Add(item.Text)
            Me.lstCurrent.Items.Remove(item)
        Next
        ' After the move the focus goes back to the source list. s.fi runs here in the same way as
        ' after loading.
        s.fi()
        Me.lstCurrent.Select()
    End Sub

    Private Sub btnRemoveIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveIgnore.Click
        For Each item As Windows.Forms.ListViewItem In Me.lstIgnored.CheckedItems
            Me.lstCurrent.Items.Add(item.Text)
            Me.lstIgnored.Items.Remove(item)
        Next
        s.fi()
        Me.lstIgnored.Select()
    End Sub

    Private Sub btnCurrentSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurrentSelectAll.Click
        For Each item As Windows.Forms.ListViewItem In Me.lstCurrent.Items
            item.Checked = True
        Next
        Me.lstCurrent.Select()
    End Sub

    Private Sub btnCurrentSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurrentSelectNone.Click
        For Each item As Windows.Forms.ListViewItem In Me.lstCurrent.Items
            item.Checked = False
        Next
        Me.lstCurrent.Select()
    End Sub

    Private Sub btnIgnoredSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgnoredSelectAll.Click
        For Each item As Windows.Forms.ListViewItem In Me.lstIgnored.Items
            item.Checked = True
        Next
        Me.lstIgnored.Select()
    End Sub

    Private Sub btnIgnoredSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgnoredSelectNone.Click
        For Each item As Windows.Forms.ListViewItem In Me.lstIgnored.Items
            item.Checked = False
        Next
        Me.lstIgnored.Select()
    End Sub

    Private Sub lstIgnored_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstIgnored.ColumnClick
        ' A click on the column already sorted flips its order. A click on another column sorts
        ' that column ascending. Example: click column 1 after column 0 and column 1 is sorted
        ' ascending; click column 1 again and it becomes descending.
        If e.Column = lvwColumnSorter2.getColumn Then
            If lvwColumnSorter2.getOrder = SortOrder.Ascending Then
                lvwColumnSorter2.setOrder(SortOrder.Descending)
            Else
                lvwColumnSorter2.setOrder(SortOrder.Ascending)
            End If
        Else
            lvwColumnSorter2.setColumn(e.Column)
            lvwColumnSorter2.setOrder(SortOrder.Ascending)
        End If
        Me.lstIgnored.Sort()
    End Sub

    ''' <summary>
    ''' The same toggle as for lstIgnored, but it uses lstCurrent's own sorter.
    ''' </summary>
    Private Sub lstCurrent_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstCurrent.ColumnClick
        If e.Column = lvwColumnSorter.getColumn Then
            If lvwColumnSorter.getOrder = SortOrder.Ascending Then
                lvwColumnSorter.setOrder(SortOrder.Descending)
            Else
                lvwColumnSorter.setOrder(SortOrder.Ascending)
            End If
        Else
            lvwColumnSorter.setColumn(e.Column)
            lvwColumnSorter.setOrder(SortOrder.Ascending)
        End If
        Me.lstCurrent.Sort()
    End Sub
End Class
