''' <summary>
''' A form for a normality test that collects analysis variables, a population condition and a
''' title, and packs them into parallel key and value strings for the main frame to turn into code.
''' loadform records the table identity and, for a positive table number, refills the controls
''' through importTable from a0's Chr(0)-separated strings. The run button filters the variable
''' list, builds strtbparm and strtbvset in getStrTbVset, and saves the table. It asks MainFrame to
''' write and run code only when PC SAS is used or server settings passed. MainFrame.curFormObj and
''' curLstObj are shared so that MainFrame helpers act on this form and its list.
''' </summary>
Public Class s1_normality
    Public thisTableNumber, thisTableIndex As Integer
    Public strtbvset, strtbparm, sasmacLsbName As String

    Private Sub my_Load(ByVal sender As System.Object, ByVal  e As System.EventArgs) Handles MyBase.Load
        ' With Unix SAS and no valid server settings the button reads "Save", which matches
        ' btnrun_Click skipping the run in that case.
        If a0.rununixsas And Not a0.readServerSettingPassed Then btnrun.Text = "Save"
        MainFrame.curFormObj = Me 'here make the form object
        Me.MdiParent = MainFrame
    End Sub

    Public Sub loadform(importTableNumber As Integer, tbidx As Integer, tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        ' With -1 only the index and name are kept and the controls stay unfilled. With 0 the form
        ' starts blank with defaults, and positive numbers import a stored table.
        If importTableNumber = -1 Then Exit Sub
        addPopsltCbxItems(cbxpopslt)
        unboldlabel()
        thisTableNumber = importTableNumber
        If importTableNumber > 0 Then importTable(importTableNumber)
        If txttitle.Text.Trim = "" Then txttitle.Text = "Test for normality"
        ' The default takes item 0, so addPopsltCbxItems must have added at least one entry.
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
    End Sub

    Public Sub importTable(n As Integer)
        ' Any failing step, such as a stored string with fewer than four fields, is skipped and
        ' the remaining steps still run.
        On Error Resume Next
        Dim tmp As String
        Dim tmparr0() As String
        Dim mtable As System.Windows.Forms.ListView
        Dim mcbx As System.Windows.Forms.ComboBox
        Dim objct As Object
        objct = Me
        refreshForm(objct)

        txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)

        tmparr0 = Split(a0.strtbvset(n), Chr(0))

        ' Field 0 holds the variable names and field 3 the selection, which is the same layout
        ' getStrTbVset writes (xvar at 0, where at 3).
        tmp = tmparr0(0)
        mtable = Me.lstxvar
        varname2ListviewItem(tmp, mtable)

        tmp = tmparr0(3)
        mcbx = Me.cbxpopslt
        parmset2CbxPopslt(tmp, mcbx)

    End Sub

    Public Sub unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
    End Sub

    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal  e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        If lblxvar.Font.Bold = False Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = MouseButtons.Right Then showListviewContextMenu(lstxvar)
    End Sub

    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal  e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub

    Private Sub lstxvar_drag(ByVal sender As Object, ByVal  e As System.EventArgs) Handles lstxvar.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal  e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal  e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar
        ' The drop point comes in screen coordinates and is converted to list coordinates. itm is
        ' Nothing when the drop lands below the last item.
        Dim pt As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim itm As ListViewItem = lstxvar.GetItemAt(pt.X, pt.Y)
        dragDropTableListView(lstxvar, itm)
        If lblxvar.Font.Bold = False Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal  e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub

    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal  e As System.EventArgs) Handles btnrun.Click
        If lstxvar.Items.Count < 1 Then Exit Sub
        removeListViewVarByType(lstxvar, "the normality test", 1,9)
        ' The list is checked again because the filter above can remove every variable.
        If lstxvar.Items.Count < 1 Then Exit Sub

        getStrTbVset() 'from appearance to strings
        ' Nothing is generated or run unless the save succeeds.
        If Not saveTable(txttitle.Text.Trim) Then Exit Sub 'strtbtitle and strtbsumm

        If a0.runpcsas Or a0.readServerSettingPassed Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub

    Public Sub getStrTbVset()
        ' Keys and values are matched by index, so after splitting both strings on Chr(0) the
        ' value for a key sits at the same position.
        Dim keyname(7), valnm(7) As String
        keyname(0) = "xvar"
        valnm(0) = joinListViewVarName(lstxvar, 1, " ")
        keyname(1) = "method" : valnm(1) = ""
        keyname(2) = "mshapiro" : valnm(2) = "F"
        ' Only the text before the first colon is kept, so "a: label" gives "a".
        keyname(3) = "where" : valnm(3) = Split(cbxpopslt.Text, ":")(0)
        keyname(4) = "title" : valnm(4) = txttitle.Text.Trim
        keyname(5) = "outfile" : valnm(5) = ""
        strtbparm = Join(keyname, Chr(0))
        strtbvset = Join(valnm, Chr(0))
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal  e As System.EventArgs) Handles btnaboutme.Click
        showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal  e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        sltcondition(cbxpopslt)
    End Sub

    Private Sub lblpopslt_dClick(sender As Object, e As EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub

End Class
