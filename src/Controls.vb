''' <summary>
''' The list view that every form's lists use.
''' </summary>
Public Class CustomListView
    Inherits ListView
End Class

''' <summary>
''' The main window's tab control.
''' </summary>
Public Class MainTabControl
    Inherits TabControl
End Class

''' <summary>
''' A page of the main window's tab control.
''' </summary>
Public Class TabPageItem
    Inherits TabPage
End Class

''' <summary>
''' Sorts list items by the text of one column, as the lists' column clicks set it.
''' </summary>
Public Class ListViewColumnSorter
    Implements IComparer

    Friend SortColumn As Integer
    Friend Order As SortOrder = SortOrder.None

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim result As Integer = String.Compare(ColumnText(x), ColumnText(y), StringComparison.CurrentCultureIgnoreCase)
        If Order = SortOrder.Descending Then Return -result
        If Order = SortOrder.Ascending Then Return result
        Return 0
    End Function

    Private Function ColumnText(ByVal item As Object) As String
        Dim listItem As ListViewItem = CType(item, ListViewItem)
        If SortColumn < listItem.SubItems.Count Then Return listItem.SubItems(SortColumn).Text
        Return String.Empty
    End Function

End Class
