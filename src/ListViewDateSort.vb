' Orders ListView rows by the date in one column. It works the same way as ListViewColumnSorter,
' but the direction is the Windows Forms SortOrder, so any value other than Descending sorts
' ascending.
Imports System
Imports System.Collections
Imports System.Windows.Forms

'ListView上的数据列的排序类
Public Class ListViewDateSort
    Implements IComparer
    Private mSortColumn As Integer
    Private mSortOrder As SortOrder

    Public Sub New(ByVal sortColumn As System.Int32, ByVal sortOrder As SortOrder)
        MyBase.New()
        mSortColumn = sortColumn
        mSortOrder = sortOrder
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim itemX As ListViewItem
        Dim itemY As ListViewItem
        Dim flag As Integer
        ' Convert the objects to ListViewItem
        itemX = CType(x, ListViewItem)
        itemY = CType(y, ListViewItem)
        ' we're handling the first column
        If mSortColumn = 0 Then
            ' Date and DateTime are the same type. Text that cannot be read as a date raises an
            ' InvalidCastException, which stops the sort.
            flag = DateTime.Compare(CType(itemX.Text, DateTime), CType(itemY.Text, DateTime))
        Else
            flag = DateTime.Compare(CType(itemX.SubItems.Item(mSortColumn).Text, DateTime), CType(itemY.SubItems.Item(mSortColumn).Text, DateTime))
        End If
        If mSortOrder = SortOrder.Descending Then flag = flag * -1
        Return flag
    End Function
End Class
