' Orders ListView rows by the text of one column, with the column and direction fixed at
' construction. Compare uses String.CompareTo, which follows the current culture's rules.
Imports System
Imports System.Collections
Imports System.Windows.Forms

'ListView上的数据列的排序类
Public Class ListViewStringSort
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
            ' Text is compared as written, so "10" sorts before "9".
            flag = itemX.Text.CompareTo(itemY.Text)
        Else
            flag = itemX.SubItems.Item(mSortColumn).Text.CompareTo(itemY.SubItems.Item(mSortColumn).Text)
        End If

        If mSortOrder = SortOrder.Descending Then flag = flag * -1
        Return flag
    End Function
End Class
