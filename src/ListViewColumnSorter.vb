' Orders ListView rows by the date in one column, as an IComparer a ListView can sort with. The
' constructor fixes the column and the direction, and Compare parses both cells as dates. The
' direction type here is the nested enum declared below, not the Windows Forms one.
Imports System
Imports System.Collections
Imports System.Windows.Forms

' ListView上的数据列的排序类
Public Class ListViewColumnSorter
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
            flag = Date.Compare(CType(itemX.Text, Date), CType(itemY.Text, Date))
        Else
            flag = Date.Compare(CType(itemX.SubItems.Item(mSortColumn).Text, Date), CType(itemY.SubItems.Item(mSortColumn).Text, Date))
        End If
        ' Negating flips the order: an earlier x gives -1 ascending and 1 descending.
        If mSortOrder = SortOrder.Descending Then flag *= -1
        Return flag
    End Function

    Public Enum SortOrder
        Ascending
        Descending
    End Enum
End Class
