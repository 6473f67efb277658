''' <summary>
''' A form that gathers x and y measurement variable lists, an optional stratifying variable, a
''' population-selection condition and a title, and stores them as a table. It packs the field names
''' and values into null-separated strings, saves them, and then writes and runs code. When loadform
''' gets a positive table number, importTable reads the stored strings back using the same field
''' positions, so getStrTbVset and importTable must agree on field order. The list views and the
''' by-variable combo mark the active target through MainFrame.curLstObj and a bold label.
''' btnrun_Click validates the input, then calls getStrTbVset, saveTable, and the write and run
''' steps in that order.
''' </summary>
Public Class s4_polychor
    Public thisTableNumber As Integer, thisTableIndex As Integer
    ''' <summary>
    ''' strtbparm holds the field names and strtbvset the matching values; getStrTbVset builds both,
    ''' and they line up by position.
    ''' </summary>
    Public strtbvset As String, strtbparm As String, sasmacLsbName As String

    Private Sub my_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This matches btnrun_Click, which writes and runs code only when runpcsas or
        ' readServerSettingPassed is set.
        If a0.rununixsas And Not a0.readServerSettingPassed Then btnrun.Text = "Save"
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub
    Public Sub getStrTbVset()
        ' Both arrays have eight slots (0 to 7) but only 0 to 6 are filled, so Join adds one empty
        ' final field after the last null separator.
        Dim strtb(7), strtbvar(7) As String
        strtb(0) = "xvar" : strtbvar(0) = joinListViewVarName(lstxvar, 1, " ")
        strtb(1) = "yvar" : strtbvar(1) = joinListViewVarName(lstyvar, 1, " ")

        ' Keeps only the name before the colon, because cbxbyvar_DragDrop may store "name: label";
        ' for example, "AGE: Age group" becomes "AGE". Empty text splits to one empty string, so
        ' this gives "".
        strtb(2) = "byvar" : strtbvar(2) = Split(cbxbyvar.Text.ToString, ":")(0).ToUpper
        strtb(3) = "method" : strtbvar(3) = ""
        ' Field 4 is read back by importTable through parmset2CbxPopslt.
        strtb(4) = "where" : strtbvar(4) = Split(cbxpopslt.Text, ":")(0)
        strtb(5) = "title" : strtbvar(5) = txttitle.Text.Trim
        strtb(6) = "outfile" : strtbvar(6) = ""

        ' Fields 0, 1, 2 and 4 are the positions importTable reads, so their order here must stay
        ' fixed.
        strtbparm = Join(strtb, vbNullChar)
        strtbvset = Join(strtbvar, vbNullChar)

    End Sub
    Public Sub loadform(importTableNumber As Integer, tbidx As Integer, tbname As String)
        thisTableIndex = tbidx : sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        ' With -1 the form records its index and name but skips populating the controls and
        ' applying defaults.
        If importTableNumber = -1 Then Exit Sub
        addPopsltCbxItems(cbxpopslt)
        unboldlabel()
        thisTableNumber = importTableNumber
        ' A table number of 0 skips the import, so the form starts blank and receives the default
        ' title and selection below.
        If importTableNumber > 0 Then importTable(importTableNumber)
        If txttitle.Text.Trim = "" Then txttitle.Text = "Polychoric correlation"
        ' This relies on addPopsltCbxItems having added at least one item.
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
    End Sub
    Public Sub importTable(ByVal n As Integer)
        ' If a stored string has fewer fields than expected, reading strvar(n) raises an error.
        ' Execution then moves on to the next line, so the controls already filled stay filled.
        On Error Resume Next
        Dim strvar() As String
        refreshForm(Me)
        ' The title is the first null-separated field of the stored title string.
        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)
        strvar = Split(a0.strtbvset(n), vbNullChar)
        varname2ListviewItem(strvar(0), lstxvar)
        varname2ListviewItem(strvar(1), lstyvar)
        varname2cbxtext(strvar(2), cbxbyvar)
        parmset2CbxPopslt(strvar(4), cbxpopslt)
    End Sub
    ''' <summary>
    ''' All three labels are reset so that at most one is bold, marking the control that is
    ''' currently the target.
    ''' </summary>
    Public Sub unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
    End Sub

    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar

        ' The bold font is rebuilt only when the label is not already bold.
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = MouseButtons.Right Then showListviewContextMenu(lstxvar)

    End Sub
    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub
    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        ' A value of -1 marks a drag that starts inside this form, so cbxbyvar_DragDrop ignores
        ' it.
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        Dim dropPoint As Point, dropIndex As ListViewItem
        MainFrame.curLstObj = lstxvar
        dropPoint = lstxvar.PointToClient(New Point(e.X, e.Y))
        ' GetItemAt returns Nothing when the drop lands on empty space, and that Nothing is passed
        ' on as the drop position.
        dropIndex = lstxvar.GetItemAt(dropPoint.X, dropPoint.Y)
        dragDropTableListView(lstxvar, dropIndex)
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstxvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub
    Private Sub lstyvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseUp
        MainFrame.curLstObj = lstyvar

        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
        If e.Button = MouseButtons.Right Then showListviewContextMenu(lstyvar)

    End Sub
    Private Sub lstyvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub
    Private Sub lstyvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstyvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        Dim dropPoint As Point, dropIndex As ListViewItem
        MainFrame.curLstObj = lstyvar
        dropPoint = lstyvar.PointToClient(New Point(e.X, e.Y))
        dropIndex = lstyvar.GetItemAt(dropPoint.X, dropPoint.Y)
        dragDropTableListView(lstyvar, dropIndex)
        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstyvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstyvar.GotFocus
        unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstyvar
    End Sub
    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        ' The combo accepts only drags that carry a row index in MainFrame.varvw.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim vname As String, rname As String, vtype As String
        vname = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        rname = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        vtype = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        ' Variables whose type field is empty or "0" are rejected.
        If vtype = "" Or vtype = "0" Then Exit Sub
        ' The label is appended only when it differs from the name ignoring case; for example,
        ' "age" with "AGE" stays "age", while "age" with "Age group" becomes "age: Age group".
        If rname > "" And StrComp(vname, rname, CompareMethod.Text) <> 0 Then vname = vname & ": " & rname
        cbxbyvar.Text = vname
        If Not lblbyvar.Font.Bold Then
            unboldlabel()
            lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
            ' curLstObj is updated only when the label was not already bold.
            MainFrame.curLstObj = cbxbyvar
        End If
    End Sub
    Private Sub cbxbyvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar
        addVar2Cbx(cbxbyvar, 1, True)
    End Sub
    Private Sub btnrun_Click(sender As Object, e As EventArgs) Handles btnrun.Click
        Dim strx As String, stry As String, strby As String
        ' The run needs at least one x variable plus either a y variable or a second x; for
        ' example, x=1 and y=0 stops here, while x=2 and y=0 continues.
        If lstxvar.Items.Count < 1 Then Exit Sub
        If lstyvar.Items.Count < 1 And lstxvar.Items.Count < 2 Then Exit Sub
        ' Removing variables by type can shrink the lists, so the same count checks are repeated
        ' after removal.
        removeListViewVarByType(lstxvar, "the test", 0, 20)
        removeListViewVarByType(lstyvar, "the test", 0, 20)
        If lstxvar.Items.Count < 1 Then Exit Sub
        If lstyvar.Items.Count < 1 And lstxvar.Items.Count < 2 Then Exit Sub
        ' Wrapping the names in asterisks makes InStr match whole names only: "*A*B*" contains
        ' "*B*", but "*AB*" does not.
        strx = "*" & joinListViewVarName(lstxvar, 1, "*") & "*"
        stry = "*" & joinListViewVarName(lstyvar, 1, "*") & "*"
        strby = ""
        If cbxbyvar.Text.Trim > "" Then
            strby = "*" & Trim(Split(cbxbyvar.Text, ":")(0)) & "*"
            ' The comparison ignores case, so "age" in the by-variable clashes with "AGE" in
            ' either list.
            If InStr(1, strx, strby, CompareMethod.Text) > 0 Then
                MsgBox(strby & " could not be both measurement and Stratified variable!")
                Exit Sub
            End If
            If InStr(1, stry, strby, CompareMethod.Text) > 0 Then
                MsgBox(strby & " could not be both measurement and Stratified variable!")
                Exit Sub
            End If
        End If

        getStrTbVset()
        ' If saving fails, the run stops before any code is written.
        If Not saveTable(txttitle.Text.Trim) Then Exit Sub
        If a0.runpcsas Or a0.readServerSettingPassed Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub

    Private Sub btnaboutme_Click(sender As Object, e As EventArgs) Handles btnaboutme.Click
        showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-button release opens the condition picker; a double-click on the label
        ' opens it too.
        If e.Button <> MouseButtons.Right Then Exit Sub
        sltcondition(cbxpopslt)
    End Sub
    Private Sub lblpopslt_dClick(sender As Object, e As EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub
End Class
