' Handles the variable lists of the analysis dialogs. It moves variables dragged from
' MainFrame.varvw into a table list view, or reorders rows already in the table, and it builds the
' right-click menus for those lists. A row whose column 1 is blank is a code row that belongs to
' the variable row above it. The drop code and removeLstItem both step over such rows. The menu
' handlers take no list argument and act on MainFrame.curLstObj, so that field must already point
' at the list the menu was opened on.
Partial Module allsubs

    Public Sub dragDropTableListViewYvar(ByRef theListView As Object, ByRef dragToItem As Object, typeStr As String)
        ' Errors are skipped without notice, so a row with too few sub-items makes the code read
        ' an empty value instead of stopping.
        On Error Resume Next
        Dim targetidx As Integer
        Dim cdrugName As Object
        If (dragToItem Is Nothing) Then
            targetidx = theListView.Items.Count
        Else
            targetidx = dragToItem.Index
            cdrugName = dragToItem.SubItems(1).Text.Trim
            ' Dropping onto a code row moves the target down to the next variable row, or to the
            ' end of the list, so the new rows never split a variable from its codes.
            Do While cdrugName = ""
                targetidx = targetidx + 1
                If targetidx = theListView.items.count Then
                    Exit Do
                End If
                cdrugName = theListView.items(targetidx).SubItems(1).Text.Trim
            Loop
        End If

        ' A non-negative MainFrame.dragVarToTable marks a drag from the variable view; any other
        ' value means rows of this table are being reordered.
        If MainFrame.dragVarToTable >= 0 Then
            ' The existing names are wrapped as "*a*b*", so each name searched for as "*x*"
            ' matches only a whole entry. With CompareMethod.Text the match ignores case, and
            ' duplicates are not added again.
            Dim varNameStr As String = "*" & joinListViewVarName(theListView, 0, "*") & "*"
            ' The selection is copied before any rows are inserted, so the loop works from a fixed
            ' list of items.
            Dim Selitems(MainFrame.varvw.SelectedItems.Count) As ListViewItem
            For i As Integer = 0 To MainFrame.varvw.SelectedItems.Count - 1
                Selitems(i) = MainFrame.varvw.SelectedItems(i)
            Next
            For i As Integer = 0 To MainFrame.varvw.SelectedItems.Count - 1
                With Selitems(i)
                    If InStr(varNameStr, "*" & .SubItems(1).Text & "*", CompareMethod.Text) = 0 Then
                        ' The first character of the fourth null-separated field of a0.vtxt for
                        ' this id is read; "$" marks a string variable, which is refused.
                        Dim subName As String = Mid(Trim(Split(a0.vtxt(.SubItems(1).Text.Trim), vbNullChar)(3)), 1, 1)
                        ' This compares strings, not numbers; when the id text sorts after a0.nv,
                        ' the string check is skipped.
                        If .SubItems(1).Text.Trim > a0.nv Then
                            subName = ""
                        End If

                        If subName = "$" Then
                            MsgBox(.SubItems(2).Text & " is a string variable, please code it to numeric first!")
                            GoTo nextvrb
                        End If

                        Dim lstitm As New ListViewItem(.SubItems(1).Text)
                        lstitm.SubItems.Add(.SubItems(2).Text)
                        lstitm.SubItems.Add(.SubItems(3).Text)
                        lstitm.SubItems.Add(.SubItems(4).Text)
                        ' The new row copies source columns 1 to 4. Its extra columns hold typeStr
                        ' when one is given; otherwise they hold defaults chosen by the open form
                        ' and by whether column 4 is "2".
                        If typeStr > "" Then
                            lstitm.SubItems.Add(typeStr)
                        Else
                            Dim casetype As String = .SubItems(4).Text
                            Select Case MainFrame.curFormObj.name.ToString.ToUpper
                                Case "T7_PHREG"
                                    lstitm.SubItems.Add("Breslow")
                                Case "G1_GAM"
                                    If casetype <> "2" Then
                                        lstitm.SubItems.Add("Gaussian")
                                        lstitm.SubItems.Add("Identity")
                                    Else
                                        lstitm.SubItems.Add("Binomial")
                                        lstitm.SubItems.Add("Logit")
                                    End If
                                Case Else
                                    If casetype <> "2" Then
                                        lstitm.SubItems.Add("Normal")
                                        lstitm.SubItems.Add("Identity")
                                    Else
                                        lstitm.SubItems.Add("Binomial")
                                        lstitm.SubItems.Add("Logit")
                                    End If
                            End Select
                        End If

                        ' Each variable goes after the one inserted before it, so several dropped
                        ' together keep their selection order.
                        theListView.Items.Insert(targetidx, lstitm)
                        targetidx = targetidx + 1
                        lstitm.Selected = True

                    End If
nextvrb:
                End With
            Next
        Else
            '******拖动table里面的元素
            If theListView.SelectedItems.Count = 0 Then Return
            ' The selected items are copied first, because Insert and Remove renumber the list
            ' while the loop runs.
            Dim items(theListView.SelectedItems.Count) As ListViewItem
            For i As Integer = 0 To theListView.SelectedItems.Count - 1
                items(i) = theListView.SelectedItems.Item(i)
            Next

            For i As Integer = 0 To theListView.SelectedItems.Count - 1
                Dim lstitm As ListViewItem = items(i)
                Dim ctargetidx As Integer = targetidx
                ' If an item already sits at the target, the whole move stops, including any
                ' selected items after it.
                If ctargetidx = lstitm.Index Then Return
                ' For items moving up, adding i places each one after the one before it. For
                ' example, items 5 and 6 dropped at 2 end up at 2 and 3. Items moving down are
                ' inserted at the target and then shift down one place when the original is
                ' removed. For example, items 1 and 2 dropped at 5 end up at 3 and 4.
                If (lstitm.Index > ctargetidx) Then
                    ctargetidx = targetidx + i
                End If

                If ctargetidx > theListView.Items.Count Then
                    ctargetidx = theListView.Items.Count
                End If
                ' A clone is inserted before the original is removed; the original keeps its own
                ' index until it is removed.
                Dim cLstItm As ListViewItem = lstitm.Clone()
                theListView.Items.Insert(ctargetidx, cLstItm)
                theListView.Items.Remove(lstitm)
                cLstItm.Selected = True
            Next
        End If
    End Sub

    Private Sub changeDegreeFreedom(sender As Object, e As EventArgs)
        ' Cancel gives an empty string and non-numeric text is ignored. Only values from 0 up to,
        ' but not including, 20 are stored.
        Dim nstr As String = InputBox("Change the degree of freedom for the independent variable (enter 0 to use method=GCV)", "Degree of freedom", 4)
        nstr = nstr.Trim
        If nstr.Trim = "" Then Return
        If Not IsNumeric(nstr) Then Return
        If nstr >= 0 And nstr < 20 Then
            ' The value goes into column 4 of the selected row; that column is added when the row
            ' has only four sub-items.
            If MainFrame.curLstObj.SelectedItems(0).SubItems.Count < 5 Then
                MainFrame.curLstObj.SelectedItems(0).SubItems.Add(nstr)
            Else
                MainFrame.curLstObj.SelectedItems(0).SubItems(4).Text = nstr
            End If
        End If
    End Sub
    ''' <summary>
    ''' For a single selected row, cox picks the extra items: 1 adds Cox ties methods and 2 adds
    ''' trait types, both handled by changeTiesMethod. When cox is neither, yidx 1 adds a
    ''' link-function item and yidx 3 adds a degree-of-freedom item.
    ''' </summary>
    Public Sub showlstYvarContextMenu(ByRef theListView As Object, yidx As Integer, Optional cox As Integer = 0)
        On Error Resume Next
        Dim lstxmenu As New ContextMenuStrip
        Dim needseparator As Boolean = False
        If theListView.selecteditems.count = 1 Then
            lstxmenu.Items.Add("Delete", Nothing, AddressOf removeLstItem)
            If cox = 1 Then
                lstxmenu.Items.Add(New ToolStripSeparator)
                lstxmenu.Items.Add("Change ties method to:")
                lstxmenu.Items.Add("  Efron", Nothing, AddressOf changeTiesMethod)
                lstxmenu.Items.Add("  Breslow", Nothing, AddressOf changeTiesMethod)
                lstxmenu.Items.Add("  Exact", Nothing, AddressOf changeTiesMethod)
                lstxmenu.Items.Add("  Discrete", Nothing, AddressOf changeTiesMethod)
            ElseIf cox = 2 Then
                lstxmenu.Items.Add(New ToolStripSeparator)
                lstxmenu.Items.Add("Trait type：")
                lstxmenu.Items.Add("  normal", Nothing, AddressOf changeTiesMethod)
                lstxmenu.Items.Add("  binomial", Nothing, AddressOf changeTiesMethod)
                lstxmenu.Items.Add("  ordinal", Nothing, AddressOf changeTiesMethod)
                lstxmenu.Items.Add("  poisson", Nothing, AddressOf changeTiesMethod)
            ElseIf yidx = 1 Then
                lstxmenu.Items.Add("Change link function", Nothing, AddressOf changeyfunction)
            ElseIf yidx = 3 Then
                lstxmenu.Items.Add("Change degree of freedom", Nothing, AddressOf changeDegreeFreedom)
            End If
            needseparator = True
        End If
        ' Delete all and Copy are offered only when the list holds more than one row.
        If theListView.Items.Count > 1 Then
            If needseparator Then lstxmenu.Items.Add(New ToolStripSeparator)
            lstxmenu.Items.Add("Delete all", Nothing, AddressOf removeAllLstItem)
            lstxmenu.Items.Add("Copy the list", Nothing, AddressOf copyAllLstItem)
        End If
        If Clipboard.GetText.Trim > "" Then
            ' Paste is offered only when the clipboard text starts with a digit, as the id list
            ' from copyAllLstItem does. yidx picks the paste mode, 1 to 3; any other yidx adds
            ' only a separator.
            If IsNumeric(Mid(Clipboard.GetText.Trim, 1, 1)) Then
                If needseparator Then lstxmenu.Items.Add(New ToolStripSeparator)
                If yidx = 1 Then
                    lstxmenu.Items.Add("Paste list", Nothing, AddressOf pasteAllLstItemYvar)
                End If
                If yidx = 2 Then
                    lstxmenu.Items.Add("Paste list", Nothing, AddressOf pasteAllLstItemYCox)
                End If
                If yidx = 3 Then
                    lstxmenu.Items.Add("Paste list", Nothing, AddressOf pasteAllLstItemXgam)
                End If
            End If
        End If
        lstxmenu.Show(Cursor.Position, ToolStripDropDownDirection.Default)
    End Sub

    Public Sub showListviewContextMenu(ByRef theListView As Object)
        On Error Resume Next
        Dim lstxmenu As New ContextMenuStrip
        Dim needseparator As Boolean = False
        If theListView.selecteditems.count = 1 Then
            lstxmenu.Items.Add("Delete", Nothing, AddressOf removeLstItem)
            needseparator = True
        End If
        ' The shared tail adds the bulk items, the code show/hide items and paste in mode 0.
        addListMenuItems(theListView, lstxmenu, needseparator)
        lstxmenu.Show(Cursor.Position, ToolStripDropDownDirection.Default)
    End Sub
    Public Sub showlstGammXvarContextMenu(ByRef theListView As Object)
        ' The x list of s5_mixed: column 4 holds "R" for a random effect.
        On Error Resume Next
        Dim lstxmenu As New ContextMenuStrip
        Dim needseparator As Boolean = False
        If theListView.selecteditems.count = 1 Then
            lstxmenu.Items.Add("Delete", Nothing, AddressOf removeLstItem)
            ' The random-effect toggle is offered only on a variable row, not on a code row.
            If theListView.SelectedItems(0).SubItems(1).Text.Trim > "" Then
                If theListView.SelectedItems(0).SubItems(4).Text.Trim = "R" Then
                    lstxmenu.Items.Add("Set as fixed effect", Nothing, AddressOf changeRandomEffect)
                Else
                    lstxmenu.Items.Add("Set as random effect", Nothing, AddressOf changeRandomEffect)
                End If
            End If
            needseparator = True
        End If
        addListMenuItems(theListView, lstxmenu, needseparator)
        lstxmenu.Show(Cursor.Position, ToolStripDropDownDirection.Default)
    End Sub
    Private Sub addListMenuItems(ByRef theListView As Object, lstxmenu As ContextMenuStrip, needseparator As Boolean)
        If theListView.Items.Count > 1 Then
            If needseparator Then lstxmenu.Items.Add(New ToolStripSeparator)
            lstxmenu.Items.Add("Delete all", Nothing, AddressOf removeAllLstItem)
            lstxmenu.Items.Add("Copy the list", Nothing, AddressOf copyAllLstItem)
        End If
        ' Show and hide are offered as soon as the list has any row.
        If theListView.Items.Count > 0 Then
            lstxmenu.Items.Add("Show all codes", Nothing, AddressOf ShowTableListViewAllVarCode)
            lstxmenu.Items.Add("Hide all codes", Nothing, AddressOf hideTableListviewAllVarCode)
        End If
        ' Unlike the y-list menu, this paste check runs even when the clipboard is empty, and it
        ' always adds its separator.
        If IsNumeric(Mid(Clipboard.GetText.Trim, 1, 1)) Then
            lstxmenu.Items.Add(New ToolStripSeparator)
            lstxmenu.Items.Add("Paste list", Nothing, Sub() pasteAllLstItem1(0))
        End If
    End Sub
    Private Sub changeRandomEffect()
        Dim theItem As ListViewItem = MainFrame.curLstObj.SelectedItems(0)
        ' Rows with only four sub-items get a blank column 4 first, so the toggle has a cell to
        ' write.
        If theItem.SubItems.Count < 5 Then theItem.SubItems.Add("")
        ' The toggle turns "R" into blank, and any other text, including blank, into "R".
        theItem.SubItems(4).Text = IIf(theItem.SubItems(4).Text.Trim = "R", "", "R")
    End Sub
    Public Sub removeLstItem()
        ' Removes the selected variable with the code rows (blank column 1) shown below it.
        If MainFrame.curLstObj.SelectedItems.Count = 0 Then Exit Sub
        ' Only the first selected row is used, even when more are selected.
        Dim n As Integer = MainFrame.curLstObj.SelectedIndices(0)
        ' A selected code row is left alone; removing it would leave its variable with an
        ' incomplete code list.
        If MainFrame.curLstObj.Items(n).SubItems(1).Text.Trim = "" Then Exit Sub
        MainFrame.curLstObj.Items.RemoveAt(n)
        ' After the RemoveAt, index n holds the next row. Code rows are removed from there until a
        ' variable row or the end of the list is reached.
        Do While n < MainFrame.curLstObj.Items.Count
            If MainFrame.curLstObj.Items(n).SubItems(1).Text.Trim > "" Then Exit Do
            MainFrame.curLstObj.Items.RemoveAt(n)
        Loop
    End Sub
    Public Sub removeAllLstItem()
        ' The whole list is cleared, codes included, without asking.
        MainFrame.curLstObj.Items.Clear()
    End Sub
    Public Sub copyAllLstItem()
        ' The variable ids, separated by blanks, as pasteAllLstItem1 reads them.
        Clipboard.SetText(joinListViewVarName(MainFrame.curLstObj, 0, " "))
    End Sub
    Public Sub pasteAllLstItemYvar()
        ' The three paste wrappers fix the mode passed to pasteAllLstItem1, because a menu handler
        ' cannot take an argument. Mode 1 is for y variables, 2 for the Cox y list and 3 for the
        ' GAM x list.
        pasteAllLstItem1(1)
    End Sub
    Public Sub pasteAllLstItemYCox()
        pasteAllLstItem1(2)
    End Sub
    Public Sub pasteAllLstItemXgam()
        pasteAllLstItem1(3)
    End Sub

End Module
