''' <summary>
''' Collects the settings for a two-sample t test: analysis variables in a list view, a two-category
''' column variable, an optional by variable, a population condition and a title. loadform records
''' the table slot and, when given a positive table number, refills the controls from stored
''' settings through importTable. btnrun validates the choices, packs them with getStrTbVset into
''' the public strings strtbparm and strtbvset, saves them, and then writes and runs code through
''' MainFrame. The drop handlers read a row of MainFrame.varvw indexed by MainFrame.dragVarToTable,
''' and a bold label plus MainFrame.curLstObj mark the input currently in use.
''' </summary>
Public Class s2_ttest2

    Public thisTableNumber, thisTableIndex As Integer
    Public strtbvset, strtbparm, sasmacLsbName As String


    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the a0.rununixsas flag is set but a0.readServerSettingPassed is not, the button is
        ' relabelled "Save", which matches btnrun_Click stopping after saveTable in that case.
        If (a0.rununixsas And Not a0.readServerSettingPassed) Then
            btnrun.Text = "Save"
        End If
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub
    ''' <summary>
    ''' Builds two parallel arrays of eight entries, names and values, and joins each with null
    ''' characters so that position k in strtbparm names position k in strtbvset; importTable splits
    ''' a stored strtbvset in this same order.
    ''' </summary>
    Public Sub getStrTbVset()

        ' xvar, colvar, byvar, method, h1, where, title, outfile
        Dim strarr(7), parmarr(7) As String
        strarr(0) = "xvar" : parmarr(0) = joinListViewVarName(lstxvar, 1, " ")
        ' Keeps only the text before the first colon, upper-cased, so a dropped "sex: Gender" is
        ' stored as "SEX".
        strarr(1) = "colvar" : parmarr(1) = (Split(cbxcolvar.Text.ToString, ":")(0)).ToUpper
        strarr(2) = "byvar" : parmarr(2) = (Split(cbxbyvar.Text.ToString, ":")(0)).ToUpper
        strarr(3) = "method" : parmarr(3) = ""
        strarr(4) = "h1" : parmarr(4) = ""
        strarr(5) = "where" : parmarr(5) = Split(cbxpopslt.Text, ":")(0)
        strarr(6) = "title" : parmarr(6) = txttitle.Text.Trim
        strarr(7) = "outfile" : parmarr(7) = ""

        strtbparm = Join(strarr, vbNullChar)
        strtbvset = Join(parmarr, vbNullChar)
    End Sub

    Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)

        thisTableIndex = tbidx : sasmacLsbName = tbname
        MainFrame.curFormObj = Me

        ' A value of -1 only records the index and name, leaving the selection combo unfilled and
        ' thisTableNumber unchanged.
        If importTableNumber = -1 Then Exit Sub

        addPopsltCbxItems(cbxpopslt)
        unboldlabel()

        ' for imported table
        thisTableNumber = importTableNumber
        ' Zero skips the import, so the form keeps fresh defaults for a new table.
        If importTableNumber > 0 Then Call importTable(importTableNumber)

        If txttitle.Text.Trim = "" Then txttitle.Text = "Two sample t test"
        ' This needs addPopsltCbxItems to have added at least one item, or Items(0) raises an
        ' error.
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString

    End Sub

    Sub importTable(ByVal n As Integer)        ' table to tableimport (zero-based)
        ' With Resume Next, a stored string holding fewer fields makes the failing index lines be
        ' skipped and the remaining controls are still filled.
        On Error Resume Next

        Dim arr() As String

        refreshForm(Me)  ' new added 10/07/2012
        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)

        ' xvar, colvar, byvar, method, h1, where, title, outfile
        arr = Split(a0.strtbvset(n), vbNullChar)
        varname2ListviewItem(arr(0), lstxvar)
        varname2cbxtext(arr(1), cbxcolvar)
        varname2cbxtext(arr(2), cbxbyvar)
        parmset2CbxPopslt(arr(5), cbxpopslt)


    End Sub
    Sub unboldlabel() ' set all label font to regular
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Regular)
    End Sub

    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        If lblxvar.Font.Bold = False Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            showListviewContextMenu(lstxvar)
        End If

    End Sub
    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub
    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        ' A negative value makes the colvar and byvar drop handlers ignore drags that start in
        ' this list.
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar
        Dim p As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim dropTarget As ListViewItem = lstxvar.GetItemAt(p.X, p.Y)
        dragDropTableListView(lstxvar, dropTarget)
        If lblxvar.Font.Bold = False Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub

    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        ' Sub-items 2, 3 and 4 of the dragged row are read as name, category label and type, and
        ' only a type of "2" is accepted here.
        Dim varname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim catgname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim vartype As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If vartype <> "2" Then
            MsgBox("Variable should have 2 categories only!")
        Else
            ' For name "sex" and label "Gender" the box shows "sex: Gender"; when the label equals
            ' the name ignoring case, only the name is shown.
            If catgname > "" And StrComp(varname, catgname, CompareMethod.Text) <> 0 Then
                varname = varname & ": " & catgname
            End If
            cbxcolvar.Text = varname
            If lblcolvar.Font.Bold = False Then
                unboldlabel()
                lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
                ' curLstObj is updated only when the label was not already bold.
                MainFrame.curLstObj = cbxcolvar
            End If
        End If
    End Sub
    Private Sub cbxcolvar_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles cbxcolvar.GotFocus
        unboldlabel()
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxcolvar
        add2CbxCatg2(cbxcolvar, True)
    End Sub

    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim varname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim catgname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim vartype As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        ' An empty or "0" type is rejected silently, unlike the message shown for the column
        ' variable.
        If vartype = "" Or vartype = "0" Then Exit Sub
        If catgname > "" And StrComp(varname, catgname, CompareMethod.Text) <> 0 Then
            varname = varname & ": " & catgname
        End If
        ' The full displayed text, label suffix included, is compared with the column box ignoring
        ' case, so the same variable is not set as both group and by variable.
        If StrComp(varname, cbxcolvar.Text.Trim, CompareMethod.Text) <> 0 Then
            cbxbyvar.Text = varname
        End If
        If lblbyvar.Font.Bold = False Then
            unboldlabel()
            lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxbyvar
        End If

    End Sub
    Private Sub cbxbyvar_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar
        addVar2Cbx(cbxbyvar, 1, True)
    End Sub


    Private Sub btnrun_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnrun.Click
        If lstxvar.Items.Count < 1 Then Exit Sub

        ' The call may remove entries from the list, so the count is checked again afterwards.
        removeListViewVarByType(lstxvar, "the t test", 1, 5)
        If lstxvar.Items.Count < 1 Then Exit Sub

        ' Without a group variable the test compares variables pairwise, so exactly two are
        ' required.
        If cbxcolvar.Text = "" Then
            If lstxvar.Items.Count <> 2 Then
                MsgBox("If no group variable specified, T-Test will only compare 2 variables!")
                Exit Sub
            End If
        End If

        Call getStrTbVset()
        ' The settings strings must be built before saving; a failed save stops the run.
        If Not saveTable(txttitle.Text.Trim) Then Exit Sub

        ' The table stays saved even when this check stops execution.
        If Not (a0.runpcsas Or a0.readServerSettingPassed) Then Exit Sub
        MainFrame.wrtCode4theTable()
        MainFrame.runCode()

    End Sub

    Private Sub btnaboutme_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnaboutme.Click
        showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button <> System.Windows.Forms.MouseButtons.Right Then Exit Sub
        sltcondition(cbxpopslt)
    End Sub
    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub
End Class
