''' <summary>
''' Compares two ListViewItems by the text of column SortColumn, in the direction Order.
''' </summary>
Public Class ListViewColumnSorter
    Implements IComparer

    Public Property SortColumn As Integer = 0
    Public Property Order As SortOrder = SortOrder.None

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim result As Integer = String.Compare(CType(x, ListViewItem).SubItems(SortColumn).Text, CType(y, ListViewItem).SubItems(SortColumn).Text, StringComparison.CurrentCultureIgnoreCase)
        If Order = SortOrder.Ascending Then Return result
        If Order = SortOrder.Descending Then Return -result
        Return 0
    End Function
End Class
