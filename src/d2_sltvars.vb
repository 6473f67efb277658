' Implements the dialog where variables are split between a keep list (lstkeep) and a drop list
' (lstdrop). Each row is built from a0.vtxt(i) split on Chr(0): the row text is the index i,
' followed by subitems from fields 0, 4 and 1. import or lblselected_Click fills the lists, and
' the buttons and drag-drop rearrange them. OK or Cancel then sets the select-variables or
' all-variables checkbox on MainFrame.curFormObj, cast to d0_sltobsvar, and returns to MainFrame.
' The size handlers keep the form at least h0 tall and give any extra height to both lists.
Option Strict Off
Option Explicit On
Public Class d2_sltvars
    ''' <summary>
    ''' h0 is the base form height and h1 the base list height, both set in Load; form_sizeChange
    ''' measures growth against them.
    ''' </summary>
    Dim h0, h1 As Integer
    ''' <summary>
    ''' These sort flags are True when the list was last sorted by column 1, so the next header
    ''' click sorts by column 0 instead.
    ''' </summary>
    Dim sortkeep As Boolean = False
    Dim sortdrop As Boolean = False
    Sub import(ByVal str4d2 As String)
        ' Errors, such as a vtxt entry with fewer than five fields, skip the failing statement and
        ' go on.
        On Error Resume Next
        If Trim(str4d2) = "" Then
            Exit Sub
        End If
        Dim flag As String = ""
        Dim t() As String = Split(str4d2, Chr(0))
        lstkeep.Items.Clear()
        lstdrop.Items.Clear()
        Dim keepbedroped As Boolean = False
        Dim tempstr As String = ""
        ' Field 4 of the Chr(0)-separated input is a space-separated list of names to keep.
        ' Padding it with spaces lets every name be matched as a whole token.
        If UBound(t) >= 4 AndAlso Trim(t(4)) > "" Then
            keepbedroped = True
            tempstr = " " & t(4) & " "
        End If

        ' Field 5 restores the variable-order checkbox: "T" checks it and any other value clears
        ' it.
        If UBound(t) >= 5 Then
            If Trim(t(5)) = "T" Then
                chkvarorder.Checked = True
            Else
                chkvarorder.Checked = False
            End If
        End If
        For i = 1 To a0.nnv
            If Trim(a0.vtxt(i)) > "" Then
                Dim d() As String = Split(a0.vtxt(i), Chr(0))
                Dim sublst1 As New ListViewItem(i)
                sublst1.SubItems.Add(d(0))
                sublst1.SubItems.Add(d(4))
                sublst1.SubItems.Add(d(1))
                If keepbedroped Then
                    ' The match ignores case. A matched name is replaced by the variable's index,
                    ' and every occurrence is replaced. For example, with age as variable 1 and
                    ' sex as variable 3, " sex age " becomes " 3 1 ". This keeps the caller's
                    ' order for the keep list.
                    If InStr(1, tempstr, " " & d(0) & " ", CompareMethod.Text) > 0 Then
                        tempstr = Strings.Replace(tempstr, " " & d(0) & " ", " " & i & " ", 1, -1, CompareMethod.Text)
                    Else
                        lstdrop.Items.Add(sublst1)
                    End If
                Else
                    ' With no keep list given, every non-empty variable starts in the keep list.
                    lstkeep.Items.Add(sublst1)
                End If

            End If
        Next
        If tempstr > "" Then
            ' After the loop, numeric tokens are resolved indexes and are added in list order. Any
            ' other token is a name that matched no variable and is collected for the warning.
            Dim x() As String = Split(Trim(tempstr), " ")
            Dim nx As Integer = UBound(x)
            For i = 0 To nx
                If IsNumeric(x(i)) Then
                    ' The string token is converted implicitly to an array index, which Option
                    ' Strict Off allows.
                    Dim y() As String = Split(a0.vtxt(x(i)), Chr(0))
                    Dim sublst1 As New ListViewItem(x(i))
                    sublst1.SubItems.Add(y(0))
                    sublst1.SubItems.Add(y(4))
                    sublst1.SubItems.Add(y(1))
                    lstkeep.Items.Add(sublst1)
                Else
                    flag &= " " & x(i)
                End If
            Next
        End If
        If Trim(flag) > "" Then
            MsgBox("Following variables in keep/drop list were not exist: " & Trim(flag))
        End If
    End Sub

    Private Sub d2_sltvars_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        h0 = 551
        Me.Height = h0

        h1 = 435
        lstkeep.Height = h1
        lstdrop.Height = h1
        Me.SetDesktopLocation(Screen.PrimaryScreen.WorkingArea.Width - Me.Width, 0)

    End Sub
    Private Sub btndrop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btndrop.Click
        If lstkeep.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' Selected keep items move to the drop list and are deselected there, so they don't stay
        ' highlighted in the target list.
        For Each obis In lstkeep.SelectedItems

            lstkeep.Items.Remove(obis)
            lstdrop.Items.Add(obis)
            lstdrop.Items(lstdrop.Items.Count - 1).Selected = False
        Next

    End Sub

    Private Sub btnslt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnslt.Click
        If lstdrop.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        For Each obis In lstdrop.SelectedItems
            lstdrop.Items.Remove(obis)
            lstkeep.Items.Add(obis)
            lstkeep.Items(lstkeep.Items.Count - 1).Selected = False
        Next
    End Sub

    Private Sub btndropall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btndropall.Click
        If lstkeep.Items.Count = 0 Then
            Exit Sub
        End If
        ' Moves the keep items to the drop list without touching selection.
        For Each obis In lstkeep.Items

            lstkeep.Items.Remove(obis)
            lstdrop.Items.Add(obis)

        Next
    End Sub

    Private Sub btnsltall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnsltall.Click
        If lstdrop.Items.Count = 0 Then
            Exit Sub
        End If

        For Each obis In lstdrop.Items
            lstdrop.Items.Remove(obis)
            lstkeep.Items.Add(obis)

        Next

    End Sub

    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        ' A subset is recorded only when both lists hold items or the order checkbox is ticked.
        ' For example, if everything is in the keep list and the box is unchecked, all-variables
        ' is chosen.
        If (lstdrop.Items.Count > 0 And lstkeep.Items.Count > 0) Or chkvarorder.Checked Then
            CType(MainFrame.curFormObj, d0_sltobsvar).chksltvar.Checked = True
            CType(MainFrame.curFormObj, d0_sltobsvar).chkallvar.Checked = False
        Else
            CType(MainFrame.curFormObj, d0_sltobsvar).chksltvar.Checked = False
            CType(MainFrame.curFormObj, d0_sltobsvar).chkallvar.Checked = True
        End If
        Me.DialogResult = DialogResult.OK
        MainFrame.Show()
        MainFrame.Focus()
    End Sub

    Private Sub btncancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btncancel.Click
        ' Confirmation is asked only when dropped items exist or the order box is set. Answering
        ' No leaves the dialog open.
        If chkvarorder.Checked Or lstdrop.Items.Count > 0 Then
            If MsgBox("Do you want to cancel the selection?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        End If
        ' Cancelling always resets the caller to all variables.
        CType(MainFrame.curFormObj, d0_sltobsvar).chkallvar.Checked = True
        CType(MainFrame.curFormObj, d0_sltobsvar).chksltvar.Checked = False
        Me.DialogResult = DialogResult.Cancel
        MainFrame.Show()
        MainFrame.Focus()
    End Sub

    Private Sub lstslt_drag(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemDragEventArgs) Handles lstkeep.ItemDrag
        ' Sets MainFrame.dragVarToTable to -1, then starts a move drag carrying the selected keep
        ' items.
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstkeep.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstslt_dragenter(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DragEventArgs) Handles lstkeep.DragEnter
        eventArgs.Effect = DragDropEffects.Move

    End Sub
    Private Sub lstslt_DragDrop(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DragEventArgs) Handles lstkeep.DragDrop
        ' Drop coordinates arrive in screen space and must be converted before hit-testing. The
        ' target item is Nothing when the drop lands on empty space, and it is passed on as is.
        Dim deroppoint As Point = lstkeep.PointToClient(New Point(eventArgs.X, eventArgs.Y))
        Dim dragopositem As ListViewItem = lstkeep.GetItemAt(deroppoint.X, deroppoint.Y)
        dragDropTableListView(lstkeep, dragopositem)
    End Sub
    Private Sub form_sizeChange(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' Height below h0 snaps back. Above it, the excess goes to both lists: for example, a
        ' 651-high form gives h3 = 100 and lists 535 high.
        If Me.Height < h0 Then
            Me.Height = h0
        Else

            Dim h3 As Integer = Me.Height - h0
            lstkeep.Height = h1 + h3
            lstdrop.Height = h1 + h3
        End If
    End Sub

    Private Sub lstselected_dclick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstkeep.DoubleClick

        If lstkeep.SelectedItems.Count <> 1 Then
            Exit Sub
        End If
        ' Subitem 2 holds field 4 of the variable's vtxt entry.
        MsgBox(lstkeep.SelectedItems(0).SubItems(2).Text)
    End Sub
    Private Sub lstdrop_dclick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstdrop.DoubleClick

        If lstdrop.SelectedItems.Count <> 1 Then
            Exit Sub
        End If
        MsgBox(lstdrop.SelectedItems(0).SubItems(2).Text)
    End Sub

    Private Sub btnaboutme_Click(sender As Object, e As EventArgs) Handles btnaboutme.Click
        showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub lstkeep_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lstkeep.ColumnClick
        ' Only column 1 headers react. Clicks alternate between sorting by column 1 and by column
        ' 0.
        If eventArgs.Column <> 1 Then Exit Sub
        If Not sortkeep Then
            SortMyListView(lstkeep, 1, False, True, "")
            sortkeep = True
        Else
            SortMyListView(lstkeep, 0, False, True, "")
            sortkeep = False
        End If
    End Sub
    Private Sub lstdrop_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lstdrop.ColumnClick
        If eventArgs.Column <> 1 Then Exit Sub
        If Not sortdrop Then
            SortMyListView(lstdrop, 1, False, True, "")
            sortdrop = True
        Else
            SortMyListView(lstdrop, 0, False, True, "")
            sortdrop = False
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds both lists from MainFrame.varvw. Rows whose first column is "Y" and whose second
    ''' column is numeric supply the indexes to keep.
    ''' </summary>
    Private Sub lblselected_Click(sender As Object, e As EventArgs) Handles lblselected.Click
        lstdrop.Items.Clear()
        lstkeep.Items.Clear()
        Dim keepvars As String = ""
        For i = 0 To MainFrame.varvw.Items.Count - 1
            Dim vid As String = MainFrame.varvw.Items(i).SubItems(1).Text.Trim
            Dim vkeep As String = MainFrame.varvw.Items(i).SubItems(0).Text.Trim
            If vid > "" And IsNumeric(vid) And vkeep = "Y" Then
                keepvars &= " " & vid
            End If
        Next
        ' The trailing space lets the last id match the " id " pattern. Thus " 2 15 " matches 15
        ' but not 5.
        keepvars &= " "
        For i = 1 To a0.nnv
            If Trim(a0.vtxt(i)) > "" Then
                Dim d() As String = Split(a0.vtxt(i), Chr(0))
                Dim sublst1 As New ListViewItem(i)
                sublst1.SubItems.Add(d(0))
                sublst1.SubItems.Add(d(4))
                sublst1.SubItems.Add(d(1))
                ' Variables listed in keepvars go to the keep list, and all others go to the drop
                ' list.
                If InStr(1, keepvars, " " & i & " ", CompareMethod.Text) > 0 Then
                    lstkeep.Items.Add(sublst1)

                Else
                    lstdrop.Items.Add(sublst1)
                End If

            End If
        Next

    End Sub
End Class
