' Orders ListView rows by the numeric value of one column, with the column and direction fixed at
' construction. Compare turns each cell into a Decimal, puts non-numeric text in as a fixed value,
' then compares and applies the direction.
Imports System
Imports System.Collections
Imports System.Windows.Forms

'ListView上的数据列的排序类
Public Class ListViewNumericSort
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
        Dim textX As Decimal
        Dim textY As Decimal
        Dim flag As Integer

        ' Convert the objects to ListViewItem
        itemX = CType(x, ListViewItem)
        itemY = CType(y, ListViewItem)

        ' we're handling the first column
        If mSortColumn = 0 Then

            If IsNumeric(itemX.Text) Then
                textX = CType(itemX.Text, Decimal)
            Else
                ' Non-numeric text stands as 9999999, so "abc" against "5" compares 9999999 with
                ' 5, gives 1, and sorts after the number when ascending.
                textX = 9999999
            End If

            If IsNumeric(itemY.Text) Then
                textY = CType(itemY.Text, Decimal)
            Else
                textY = 9999999
            End If

            flag = Decimal.Compare(textX, textY)
        Else

            If IsNumeric(itemX.SubItems.Item(mSortColumn).Text) Then
                textX = CType(itemX.SubItems.Item(mSortColumn).Text, Decimal)
            Else
                textX = 9999999
            End If
            If IsNumeric(itemY.SubItems.Item(mSortColumn).Text) Then
                textY = CType(itemY.SubItems.Item(mSortColumn).Text, Decimal)
            Else
                textY = 9999999
            End If
            flag = Decimal.Compare(textX, textY)
        End If

        ' Any Windows Forms SortOrder other than Descending, None included, keeps the ascending
        ' result.
        If mSortOrder = SortOrder.Descending Then flag *= -1
        Return flag
    End Function
End Class
