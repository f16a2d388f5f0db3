''' <summary>
''' Sorts ListView items by the text of one column, the one that was clicked.
''' </summary>
Public Class ListViewItemComparerA
    Implements IComparer

    Private col As Integer

    Public Sub New(column As Integer)
        col = column
    End Sub

    Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
        Return String.Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
    End Function
End Class
