''' <summary>
''' A form that gathers the settings for a two-sample Hotelling T-square test: analysis variables in
''' a list view, a two-category grouping variable, an optional stratification variable, a population
''' condition and a title. loadform prepares the controls and, for a positive table number, restores
''' saved settings through importTable, which reads Chr(0)-separated strings held in a0 by slot
''' position. On run, getStrTbVset packs the controls into two parallel Chr(0)-joined strings,
''' strtbparm for keys and strtbvset for values, before saveTable is called. Drop handlers read the
''' dragged row of MainFrame.varvw through MainFrame.dragVarToTable, and focus handlers bold the
''' active field's label and record that control in MainFrame.curLstObj.
''' </summary>
Public Class s9_mvt2
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String
    Private Sub my_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With a0.rununixsas set but no server settings read, the button is relabelled "Save", and
        ' btnrun_Click then only saves unless a0.runpcsas is set.
        If a0.rununixsas And Not a0.readServerSettingPassed Then btnrun.Text = "Save"
        MainFrame.curFormObj = Me
        MdiParent = MainFrame
    End Sub

    Public Sub getStrTbVset()
        ' Slots are positional and importTable reads them by index: 0 x variables, 1 column
        ' variable, 2 by variable, 5 where condition, 6 title, 7 outfile. Slots 3 and 4 stay empty
        ' so the later slots keep their positions.
        Dim tbvallist(7), tbvset(7) As String
        tbvallist(0) = "xvar" : tbvset(0) = joinListViewVarName(lstxvar, 1, " ")
        ' Combo text has the form "NAME: label" as built by the drop handlers, so the part before
        ' the first colon is the name, e.g. "grp: Treatment" gives "GRP".
        tbvallist(1) = "colvar" : tbvset(1) = Split(cbxcolvar.Text.ToString, ":")(0).ToUpper
        tbvallist(2) = "byvar" : tbvset(2) = Split(cbxbyvar.Text.ToString, ":")(0).ToUpper
        tbvallist(3) = "" : tbvset(3) = ""
        tbvallist(4) = "" : tbvset(4) = ""
        ' The condition keeps only the text before its first colon and, unlike the variable names,
        ' is not uppercased.
        tbvallist(5) = "where" : tbvset(5) = Split(cbxpopslt.Text, ":")(0)
        tbvallist(6) = "title" : tbvset(6) = txttitle.Text.Trim
        tbvallist(7) = "outfile" : tbvset(7) = ""
        strtbparm = Join(tbvallist, Chr(0))
        strtbvset = Join(tbvset, Chr(0))
        '****************************************************************
    End Sub

#Region "general forms process"

    ''' <summary>
    ''' tbidx and tbname are stored before the early exit, so an importTableNumber of -1 records
    ''' them and leaves every control untouched. A value of 0 gives defaults only, and a positive
    ''' value restores that table.
    ''' </summary>
    Public Sub loadform(importTableNumber As Integer, tbidx As Integer, tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        If importTableNumber = -1 Then Exit Sub
        addPopsltCbxItems(cbxpopslt)
        unboldlabel()
        thisTableNumber = importTableNumber
        If importTableNumber > 0 Then importTable(importTableNumber)
        If txttitle.Text.Trim = "" Then txttitle.Text = "Two sample Hotelling T-square test"
        ' The default takes the first item, so addPopsltCbxItems must have added at least one.
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
    End Sub
    '###########################################################################
    '# Subroutine to importTable
    Public Sub importTable(n As Integer)
        '***************************************************************************
        On Error Resume Next
        refreshForm(Me)
        Dim parmcods() As String
        ' The title comes from the separate a0.strtbtitle store, and only the text before the
        ' first Chr(0) is used.
        txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)
        ' Indices follow getStrTbVset's layout. Under On Error Resume Next, a stored string with
        ' too few fields skips the failing lines instead of stopping the import.
        parmcods = Split(a0.strtbvset(n), Chr(0))
        varname2ListviewItem(parmcods(0), lstxvar)
        varname2cbxtext(parmcods(1), cbxcolvar)
        varname2cbxtext(parmcods(2), cbxbyvar)
        parmset2CbxPopslt(parmcods(5), cbxpopslt)
    End Sub
    ''' <summary>
    ''' Resets all three field labels; callers then bold one, so only the active field's label
    ''' stands out.
    ''' </summary>
    Public Sub unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Regular)
    End Sub
    Private Sub lstxvar_mouseup(sender As Object, e As MouseEventArgs) Handles lstxvar.MouseUp
        '-----------------------------------------------------------------------------
        MainFrame.curLstObj = lstxvar
        ' In a single-line If, both statements after Then run only when the label is not already
        ' bold.
        If lblxvar.Font.Bold = False Then unboldlabel() : lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        If e.Button = MouseButtons.Right Then showListviewContextMenu(lstxvar)
    End Sub
    Private Sub lstxvar_dClick(sender As Object, e As MouseEventArgs) Handles lstxvar.MouseDoubleClick
        '-------------------------------------------------------------
        showTableListViewTheVarCode()
    End Sub
    Private Sub lstxvar_drag(sender As Object, e As EventArgs) Handles lstxvar.ItemDrag
        '------------------------------------------------------------------------------------------------------
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstxvar_dragenter(sender As Object, e As DragEventArgs) Handles lstxvar.DragEnter
        '------------------------------------------------------------------------------------------------------
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstxvar_DragDrop(sender As Object, e As DragEventArgs) Handles lstxvar.DragDrop
        '------------------------------------------------------------------------------------------------------
        MainFrame.curLstObj = lstxvar
        Dim myListViewItem As ListViewItem
        Dim destinationPoint As Point
        ' e.X and e.Y are screen coordinates. Converting them lets GetItemAt find the row under
        ' the cursor, which is Nothing when the drop lands below the last item.
        destinationPoint = lstxvar.PointToClient(New Point(e.X, e.Y))
        myListViewItem = lstxvar.GetItemAt(destinationPoint.X, destinationPoint.Y)
        dragDropTableListView(lstxvar, myListViewItem)
        If lblxvar.Font.Bold = False Then unboldlabel() : lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
    End Sub
    Private Sub lstxvar_gotfocus(sender As Object, e As EventArgs) Handles lstxvar.GotFocus
        '------------------------------------------------------------------------------------------------------
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub
#End Region

#Region "colvarations"
    Private Sub cbxcolvar_dragenter(sender As Object, e As DragEventArgs) Handles cbxcolvar.DragEnter
        '------------------------------------------------------------------------------------------------------
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxcolvar_DragDrop(sender As Object, e As DragEventArgs) Handles cbxcolvar.DragDrop
        '------------------------------------------------------------------------------------------------------
        Dim varname, varlabel, vartype As String
        ' dragVarToTable is a row of MainFrame.varvw, whose subitems 2, 3 and 4 hold name, label
        ' and type.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        varname = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        varlabel = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        vartype = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        ' Only a type text of exactly "2" is accepted for the grouping variable.
        If vartype <> "2" Then
            MsgBox("Variable should have 2 categories only!") : Exit Sub
        End If
        ' StrComp is nonzero when the strings differ ignoring case, so the label is appended only
        ' when it adds something. For example, "sex" with label "Sex" stays "sex", while label
        ' "Gender" gives "sex: Gender".
        If varlabel > "" And StrComp(varname, varlabel, CompareMethod.Text) Then varname = varname + ": " + varlabel
        cbxcolvar.Text = varname
        If lblcolvar.Font.Bold = False Then
            unboldlabel()
            lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
            ' curLstObj is updated only when the label was not already bold.
            MainFrame.curLstObj = cbxcolvar
        End If
    End Sub
    Private Sub cbxcolvar_gotfocus(sender As Object, e As EventArgs) Handles cbxcolvar.GotFocus
        unboldlabel()
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxcolvar
        ' The item list is refilled each time the box gains focus.
        add2CbxCatg2(cbxcolvar, True)
    End Sub
#End Region

#Region "stratified"
    '------------------------------------------------------------------------------------------------------
    Private Sub cbxbyvar_dragenter(sender As Object, e As DragEventArgs) Handles cbxbyvar.DragEnter
        '------------------------------------------------------------------------------------------------------
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxbyvar_DragDrop(sender As Object, e As DragEventArgs) Handles cbxbyvar.DragDrop
        '------------------------------------------------------------------------------------------------------
        Dim varname, varlabel, vartype As String
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        varname = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        varlabel = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        vartype = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        ' Any type except empty or "0" is accepted for stratification.
        If vartype = "" Or vartype = "0" Then Exit Sub
        If varlabel > "" And StrComp(varname, varlabel, CompareMethod.Text) Then varname = varname + ": " + varlabel
        ' The by variable is set only when it differs from the column variable. Both texts use the
        ' same "name: label" form, so equal choices are compared correctly.
        If StrComp(varname, cbxcolvar.Text.Trim, CompareMethod.Text) Then cbxbyvar.Text = varname
        If lblbyvar.Font.Bold = False Then
            unboldlabel()
            lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxbyvar
        End If
    End Sub
    Private Sub cbxbyvar_gotfocus(sender As Object, e As EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar
        addVar2Cbx(cbxbyvar, 1, True)
    End Sub

#End Region

    Private Sub btnrun_Click(sender As Object, e As EventArgs) Handles btnrun.Click
        '------------------------------------------------------------------------------------------------------
        If lstxvar.Items.Count < 1 Then Exit Sub
        ' The list is filtered through removeListViewVarByType, and the count is checked again so
        ' the run stops if nothing remains.
        removeListViewVarByType(lstxvar, "Hotelling T-square test", 1, 7)
        '-------------------------------------------------------
        If lstxvar.Items.Count < 1 Then Exit Sub
        getStrTbVset()
        ' A False result from saveTable stops the run before any code is written.
        If Not saveTable(txttitle.Text.Trim) Then Exit Sub
        ' Code is generated and run only for a local run or after server settings were read.
        ' Otherwise the table is just saved, matching the "Save" caption set in my_Load.
        If a0.runpcsas Or a0.readServerSettingPassed Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub
    Private Sub btnaboutme_Click(sender As Object, e As EventArgs) Handles btnaboutme.Click
        ' The help topic is chosen by the form's name.
        showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(sender As Object, e As MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-button release opens the condition editor; a double-click on lblpopslt
        ' opens the same editor.
        If e.Button <> MouseButtons.Right Then Exit Sub
        sltcondition(cbxpopslt)
    End Sub
    Private Sub lblpopslt_dClick(sender As Object, e As EventArgs) Handles lblpopslt.DoubleClick
        '------------------------------------------------------------------------------------------------------
        sltcondition(cbxpopslt)
    End Sub
End Class
