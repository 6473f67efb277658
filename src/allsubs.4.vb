' Edits ListView tables in which some rows have a blank second column. One routine deletes the
' blank-column rows next to the first selected row of MainFrame.curLstObj. The other drops rows at
' an insertion point: when MainFrame.dragVarToTable is non-negative it copies the selected rows of
' MainFrame.varvw, and otherwise it moves the list's own selected rows.
Partial Module allsubs

    Public Sub hideTableListviewTheVarCode()
        Dim theVarNumTxt As String = ""

        Dim i As Object
        Dim s As Object

        s = MainFrame.curLstObj.selectedindices(0)

        i = s + 1
        ' Deletes blank-column rows just after the anchor, stopping at the first row with a value
        ' or at the end; i is not advanced after a removal because the next row shifts into slot
        ' i.
        Do While theVarNumTxt = ""
            If i >= MainFrame.curLstObj.Items.Count Then
                Exit Do
            End If

            theVarNumTxt = MainFrame.curLstObj.Items(i).SubItems(1).Text.Trim
            If theVarNumTxt = "" Then
                MainFrame.curLstObj.Items.RemoveAt(i)
            End If

        Loop
        ' If the anchor row itself is blank, it is deleted and the walk goes upward, deleting
        ' blank rows until one with a value is reached or the top is passed.
        i = s

        theVarNumTxt = MainFrame.curLstObj.items(i).subitems(1).text.trim

        Do While theVarNumTxt = ""
            MainFrame.curLstObj.Items.RemoveAt(i)

            i = i - 1
            If i < 0 Then Exit Sub
            theVarNumTxt = MainFrame.curLstObj.Items(i).SubItems(1).Text.Trim
        Loop
    End Sub

    Public Sub dragDropTableListView(ByRef theListView As Object, ByRef dragToItem As Object)
        On Error Resume Next
        Dim i As Integer
        Dim theVarNumTxt As Object

        ' With no target the rows go at the end; otherwise the target index is pushed past
        ' blank-column rows, e.g. rows 2 and 3 blank and row 4 holding 7 gives i=4.
        If dragToItem Is Nothing Then
            i = theListView.Items.Count
        Else
            i = dragToItem.Index

            theVarNumTxt = dragToItem.SubItems(1).Text.trim

            Do While theVarNumTxt = ""
                i = i + 1

                If i = theListView.items.count Then Exit Do

                theVarNumTxt = theListView.items(i).SubItems(1).Text.Trim
            Loop
        End If


        Dim dragItemStr As String

        If MainFrame.dragVarToTable >= 0 Then
            ' Wrapping in asterisks lets InStr on *name* match a whole entry only.
            dragItemStr = "*" & joinListViewVarName(theListView, 0, "*") & "*"


            Dim listitem(MainFrame.varvw.selecteditems.count) As ListViewItem
            Dim xj As Integer

            For xj = 0 To MainFrame.varvw.selecteditems.count - 1
                listitem(xj) = MainFrame.varvw.selecteditems.item(xj)
            Next

            For xj = 0 To MainFrame.varvw.selecteditems.count - 1
                Dim vi As ListViewItem = listitem(xj)

                ' Rows whose number is already in the table are skipped, ignoring case.
                If InStr(dragItemStr, "*" & vi.subitems(1).text & "*", CompareMethod.Text) > 0 Then GoTo movetotheFrom

                Dim typestr As String
                ' The type marker is the first character of the fourth Chr(0)-separated field;
                ' numbers above a0.nv get none, and '$' rejects the row.
                typestr = Mid(Trim(Split(a0.vtxt(vi.subitems(1).text.trim), Chr(0))(3)), 1, 1)

                If vi.subitems(1).text.trim > a0.nv Then
                    typestr = ""
                End If

                If typestr = "$" Then
                    MsgBox(vi.subitems(2).text & " is a string variable, please code it to numeric first!")
                    GoTo movetotheFrom
                End If

                Dim newitem As New ListViewItem(vi.subitems(1).text)

                newitem.SubItems.Add(vi.subitems(2).text)
                newitem.SubItems.Add(vi.subitems(3).text)
                newitem.SubItems.Add(vi.subitems(4).text)
                theListView.Items.Insert(i, newitem)
                ' Advancing i keeps copied rows in selection order.
                i = i + 1

                newitem.Selected = True


movetotheFrom:

            Next
            Exit Sub
        End If

        If theListView.SelectedItems.Count = 0 Then Exit Sub
        Dim listitem2(theListView.SelectedItems.Count) As ListViewItem

        Dim l As Integer

        For l = 0 To theListView.SelectedItems.Count - 1
            listitem2(l) = theListView.SelectedItems.Item(l)
        Next


        For l = 0 To theListView.SelectedItems.Count - 1
            Dim lvi As ListViewItem = listitem2(l)

            Dim newitemnum As Integer

            newitemnum = i

            ' A row already at the insertion point ends the whole move.
            If lvi.Index = newitemnum Then Exit Sub

            ' Rows above the target land at i+l so they keep their order, e.g. rows 5 and 6 moved
            ' to 2 land at 2 and 3.
            If lvi.index > newitemnum Then
                newitemnum = i + l
            End If

            If newitemnum > theListView.Items.Count Then
                newitemnum = theListView.Items.Count
            End If


            Dim newitem1 As ListViewItem = lvi.Clone

            theListView.Items.Insert(newitemnum, newitem1)

            theListView.Items.Remove(lvi)

            newitem1.Selected = True
        Next

    End Sub

End Module
