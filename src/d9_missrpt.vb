''' <summary>
''' Collects the variables, population filter and output name for a missing-value report, saves them
''' as a numbered data-management step and runs it. loadform must be called first: it fills the
''' population list and either rebuilds the variable lists from a saved step through importTable or
''' lists every non-empty entry of a0.vtxt. The move buttons and drag-drop shift items between
''' lstallvar and lstsltvar, and btnOK stays enabled only while lstsltvar has items. btnOK_Click
''' gets two parallel null-separated strings from getStrTbVset and stores them in a0's arrays at
''' thisDtmgNumber. It then updates the tree, clears old files for the name and calls
''' d0_sltobsvar.rundtmgsas.
''' </summary>
Public Class d9_missrpt
    ''' <summary>
    ''' thisDtmgNumber is the step being edited; 0 or less means a new step, which btnOK_Click
    ''' numbers as a0.ndtmg + 1.
    ''' </summary>
    Public thisDtmgNumber, thisTableIndex As Integer
    Public strtbvset, strtbparm, sasmacLsbName As String
    Dim allvarStr As String
    ''' <summary>
    ''' nodeTxt holds the output name of an imported step, so btnOK_Click can tell whether the user
    ''' renamed it.
    ''' </summary>
    Dim nodeTxt As String
    ''' <summary>
    ''' sortvname records whether lstallvar is currently sorted by name, so each click on the name
    ''' header flips the order.
    ''' </summary>
    Dim sortvname As Boolean = False
    Private Sub d9_missrpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The OK button is labelled "Report" when either a0 flag is set and "Save" otherwise.
        If a0.runpcsas Or a0.readServerSettingPassed Then
            btnOK.Text = "Report"
        Else
            btnOK.Text = "Save"
        End If
        Me.MdiParent = MainFrame
        MainFrame.curFormObj = Me
    End Sub
    ''' <summary>
    ''' Fills strarr with keyword names and vset with their values at the same positions, then joins
    ''' each with vbNullChar into strtbparm and strtbvset for btnOK_Click.
    ''' </summary>
    Sub getStrTbVset()
        Dim strarr(3), vset(3) As String

        strarr(0) = "var"
        ' Joins subitem 1 of each selected row, the variable name, with spaces, for example "age
        ' sex".
        vset(0) = allsubs.joinListViewVarName(lstsltvar, 1, " ")
        strarr(1) = "where"
        ' Only the text before the first colon of the population entry is kept. For example
        ' "adult: age>=18" becomes "adult".
        vset(1) = Split(cbxpopslt.Text, ":")(0)
        strarr(2) = "title"
        vset(2) = ""
        strarr(3) = "outfile"
        ' Keeps only the text before the first dot, so "rpt.txt" becomes "rpt".
        vset(3) = Split(txtoutfile.Text.Trim, ".")(0)

        Me.strtbparm = Join(strarr, vbNullChar)
        Me.strtbvset = Join(vset, vbNullChar)
    End Sub

    Sub loadform(ByVal importDtmgNumber As Integer, ByVal idx As Integer, ByVal tbidx As Integer, ByVal tbname As String)

        Dim x() As String
        Dim itmx As ListViewItem
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        allsubs.addPopsltCbxItems(cbxpopslt)
        cbxpopslt.SelectedIndex = 0
        thisDtmgNumber = importDtmgNumber
        ' A positive step number restores a saved step; otherwise every non-empty variable entry
        ' goes into lstallvar and lstsltvar starts empty.
        If importDtmgNumber > 0 Then
            importTable(importDtmgNumber)
        Else
            For j As Integer = 1 To a0.nnv
                If Trim(a0.vtxt(j)) > "" Then
                    x = Split(a0.vtxt(j), vbNullChar)
                    ' Rows show the variable index, then fields 0, 4 and 1 of the null-separated
                    ' vtxt entry.
                    itmx = New ListViewItem(CStr(j))
                    itmx.SubItems.Add(x(0))
                    itmx.SubItems.Add(x(4))
                    itmx.SubItems.Add(x(1))
                    lstallvar.Items.Add(itmx)
                End If
            Next
            lstsltvar.Items.Clear()
            txtoutfile.Text = a0.ssdname & "_missrpt"
        End If

        If lstsltvar.Items.Count <= 0 Then btnOK.Enabled = False

    End Sub

    Sub importTable(ByVal n As Integer)
        Dim x(), y() As String
        Dim itmx As ListViewItem
        ' With this line any error, such as a saved entry with too few fields, makes execution
        ' continue at the next statement.
        On Error Resume Next
        lstsltvar.Items.Clear()
        lstallvar.Items.Clear()
        x = Split(a0.strtdvset(n), vbNullChar)
        nodeTxt = x(3)
        ' Padding the saved name list with spaces lets each name match only as a whole word.
        Dim listvname As String = " " + Trim(x(0)) + " "

        For j As Integer = 1 To a0.nnv
            If Trim(a0.vtxt(j)) > "" Then
                y = Split(a0.vtxt(j), vbNullChar)
                itmx = New ListViewItem(CStr(j))
                itmx.SubItems.Add(y(0))
                itmx.SubItems.Add(y(4))
                itmx.SubItems.Add(y(1))
                ' The match ignores case, and each found name is removed so only names with no
                ' matching variable remain. For example " age sex bmi " with variables age and sex
                ' leaves " bmi ", which is reported below.
                If InStr(1, listvname, " " + y(0) + " ", CompareMethod.Text) > 0 Then
                    listvname = Replace(listvname, " " + y(0) + " ", " ", 1, -1, CompareMethod.Text)
                    lstsltvar.Items.Add(itmx)
                Else
                    lstallvar.Items.Add(itmx)
                End If
            End If
        Next

        If Trim(listvname) > "" Then
            MsgBox("Following variables in selected list were not exist: " + Trim(listvname))
        End If
        ' Field 1 of the saved step holds the where setting, and field 3 holds the output name.
        allsubs.parmset2CbxPopslt(x(1), cbxpopslt)
        txtoutfile.Text = Trim(x(3))
    End Sub


    Private Sub btndsltvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsltvar.Click
        Dim selitm As Object

        If lstallvar.SelectedItems.Count = 0 Then Exit Sub
        For Each selitm In lstallvar.SelectedItems
            lstallvar.Items.Remove(selitm)
            lstsltvar.Items.Add(selitm)
            ' Moved items are deselected so they do not stay highlighted in the target list.
            lstsltvar.Items(lstsltvar.Items.Count - 1).Selected = False
        Next
        If lstsltvar.Items.Count > 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If

    End Sub

    Private Sub btndelvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelvar.Click
        Dim selitm As Object

        If lstsltvar.SelectedItems.Count = 0 Then Exit Sub
        For Each selitm In lstsltvar.SelectedItems
            lstsltvar.Items.Remove(selitm)
            lstallvar.Items.Add(selitm)
            lstallvar.Items(lstallvar.Items.Count - 1).Selected = False
        Next
        If lstsltvar.Items.Count > 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    Private Sub btnsltall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsltall.Click
        Dim selitm As Object

        If lstallvar.Items.Count = 0 Then Exit Sub
        For Each selitm In lstallvar.Items
            lstallvar.Items.Remove(selitm)
            lstsltvar.Items.Add(selitm)
        Next
        If lstsltvar.Items.Count > 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If

    End Sub

    Private Sub btndelall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelall.Click
        Dim selitm As Object

        If lstsltvar.Items.Count = 0 Then Exit Sub
        For Each selitm In lstsltvar.Items
            lstsltvar.Items.Remove(selitm)
            lstallvar.Items.Add(selitm)
        Next
        If lstsltvar.Items.Count > 0 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim newdtname As String

        If lstsltvar.Items.Count <= 0 Then
            btnOK.Enabled = False
            Exit Sub
        End If
        If txtoutfile.Text.Trim = "" Then
            MsgBox("Please enter output report file name!")
            Exit Sub
        End If
        ' The step name is the output name before its first dot, matching the outfile value from
        ' getStrTbVset.
        newdtname = Split(txtoutfile.Text.Trim, ".")(0)
        getStrTbVset()
        Dim nparm(4) As String
        nparm(0) = 0
        nparm(1) = newdtname
        nparm(2) = thisTableIndex
        nparm(3) = sasmacLsbName
        nparm(4) = a0.startdatetime
        ' Keeping the same name (case-insensitive) overwrites the existing step. A new name, like
        ' a new step, must pass chkdatastepExist and is then appended as step a0.ndtmg + 1, which
        ' leaves the old step in place.
        If thisDtmgNumber > 0 Then
            If StrComp(nodeTxt, newdtname, CompareMethod.Text) <> 0 Then
                If allsubs.chkdatastepExist(newdtname) = False Then Exit Sub
                thisDtmgNumber = a0.ndtmg + 1
            End If
        Else
            If allsubs.chkdatastepExist(newdtname) = False Then Exit Sub
            thisDtmgNumber = a0.ndtmg + 1
        End If

        a0.strtdtitle(thisDtmgNumber) = Join(nparm, vbNullChar)
        a0.strtdparm(thisDtmgNumber) = Me.strtbparm
        a0.strtdvset(thisDtmgNumber) = Me.strtbvset
        ' Tree node indexes under Nodes(1) run one above step numbers, so step 3 is node 4; an
        ' appended step increments the count and adds a node instead.
        If a0.ndtmg < thisDtmgNumber Then
            a0.ndtmg += 1
            MainFrame.trvw.Nodes(1).Nodes.Add(newdtname)
        Else
            MainFrame.trvw.Nodes(1).Nodes(thisDtmgNumber + 1).Text = newdtname
        End If

        'sas program file
        If IO.Directory.Exists(a0.wkpath & "\datastep") Then
            Dim file As String
            Dim files() As String = IO.Directory.GetFiles( _
               a0.wkpath & "\datastep", newdtname & ".*")
            For Each file In files
                IO.File.Delete(file)
            Next
        Else
            IO.Directory.CreateDirectory(a0.wkpath & "\datastep")
        End If
        MainFrame.curNode = thisDtmgNumber + 1

        d0_sltobsvar.rundtmgsas(thisDtmgNumber)
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    Private Sub lstsltvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstsltvar.ItemDrag
        ' Sets MainFrame.dragVarToTable to -1 before the selected rows are dragged.
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstsltvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstsltvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstsltvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstsltvar_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstsltvar.DragDrop
        Dim p As Point
        Dim item As ListViewItem

        ' Drop coordinates come in screen space and are converted to list coordinates; the item is
        ' Nothing when dropped below the last row.
        p = lstsltvar.PointToClient(New Point(e.X, e.Y))
        item = lstsltvar.GetItemAt(p.X, p.Y)

        allsubs.dragDropTableListView(lstsltvar, item)

    End Sub
    Private Sub lstallvar_dclick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstallvar.DoubleClick
        If lstallvar.SelectedItems.Count <> 1 Then Exit Sub
        ' Subitem 2 is field 4 of the variable's vtxt entry.
        MsgBox(lstallvar.SelectedItems(0).SubItems(2).Text)
    End Sub
    Private Sub lstsltvar_dclick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstsltvar.DoubleClick
        If lstsltvar.SelectedItems.Count <> 1 Then Exit Sub
        MsgBox(lstsltvar.SelectedItems(0).SubItems(2).Text)
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub lstallvar_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstallvar.ColumnClick
        ' Only the name column sorts; clicks alternate between sorting by name and by the index
        ' column.
        If e.Column <> 1 Then Exit Sub
        If Not (sortvname) Then
            allsubs.SortMyListView(lstallvar, 1, False, True, "")
            sortvname = True
        Else
            allsubs.SortMyListView(lstallvar, 0, False, True, "")
            sortvname = False
        End If
    End Sub

End Class
