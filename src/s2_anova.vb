''' <summary>
''' Collects the settings for an analysis-of-variance table: analysis variables in a list view,
''' optional column and by variables in combo boxes, a population selection and a title. loadform
''' prepares the form and, for a positive table number, refills it from stored strings through
''' importTable. The run button checks the inputs, packs the settings with getStrTbVset, saves the
''' table and, when a run is possible, writes and runs code. The label of the control in use is
''' bolded, and MainFrame.curLstObj is kept pointing at that control. Dragging relies on
''' MainFrame.dragVarToTable, which is -1 for list view drags and otherwise a row of
''' MainFrame.varvw.
''' </summary>
Public Class s2_anova

    ''' <summary>
    ''' Table number passed to loadform: positive values were imported, and 0 leaves the form at its
    ''' defaults.
    ''' </summary>
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    ''' <summary>
    ''' Setting values joined by Chr(0), in the same order as the parameter names in strtbparm.
    ''' </summary>
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String

    Private Sub my_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
        ' btnrun_Click only runs code when runpcsas or readServerSettingPassed is set, so in this
        ' case the button just saves.
        If a0.rununixsas And (Not a0.readServerSettingPassed) Then
            btnrun.Text = "Save"
        End If
    End Sub

    Public Sub getStrTbVset()
        ' Eight slots (indices 0 to 7). importTable reads positions 0, 1, 2 and 5 back, so the
        ' order must not change.
        Dim these(7) As String
        Dim those(7) As String
        these(0) = "xvar"
        those(0) = joinListViewVarName(lstxvar, 1, " ")
        these(1) = "colvar"
        ' Keeps only the code before the colon of the "code: name" text built on drop, so "AGEGRP:
        ' Age group" is stored as "AGEGRP".
        those(1) = Split(cbxcolvar.Text.ToString, ":")(0).ToUpper
        these(2) = "byvar"
        those(2) = Split(cbxbyvar.Text.ToString, ":")(0).ToUpper
        these(3) = "manova"
        ' The manova flag is fixed at "F", and h1 and outfile are always stored empty.
        those(3) = "F"
        these(4) = "h1"
        those(4) = ""
        these(5) = "where"
        those(5) = Split(cbxpopslt.Text, ":")(0)
        these(6) = "title"
        those(6) = txttitle.Text.Trim
        these(7) = "outfile"
        those(7) = ""
        strtbparm = Join(these, Chr(0))
        strtbvset = Join(those, Chr(0))
    End Sub

    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        ' With -1 the index and name are recorded, but the controls are not filled.
        If importTableNumber = -1 Then Exit Sub ' meaning user does not specify a table to import
        addPopsltCbxItems(cbxpopslt)
        unboldlabel()
        thisTableNumber = importTableNumber
        If importTableNumber > 0 Then
            importTable(importTableNumber)
        End If
        If txttitle.Text.Trim = "" Then
            txttitle.Text = "Analysis of variance"
        End If
        If cbxpopslt.Text.Trim = "" Then
            ' Falls back to the first entry that addPopsltCbxItems put in the list.
            cbxpopslt.Text = cbxpopslt.Items(0).ToString
        End If
    End Sub

    Public Sub importTable(ByVal n As Integer)
        ' Any failing step, such as a stored set with fewer than six fields, is skipped, so an
        ' import can fill the form only partly.
        On Error Resume Next
        Dim these() As String
        refreshForm(Me)
        ' The title is the first Chr(0)-separated field of the stored title string.
        txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)
        these = Split(a0.strtbvset(n), Chr(0))
        varname2ListviewItem(these(0), lstxvar) ' get varname from strtbvset(0)=i;strtbvset(1)=varname; strtvset(2)=varcode
        varname2cbxtext(these(1), cbxcolvar)
        varname2cbxtext(these(2), cbxbyvar)
        parmset2CbxPopslt(these(5), cbxpopslt)
    End Sub


    ''' <summary>
    ''' Every handler calls this before bolding its own label, so at most one of the three labels is
    ''' bold.
    ''' </summary>
    Public Sub unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Regular)
    End Sub

    Private Sub lstxvar_mouseup(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        ' The check skips creating a new font when the label is already bold.
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call showListviewContextMenu(lstxvar)
        End If
    End Sub
    Private Sub lstxvar_dClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub

    Private Sub lstxvar_drag(sender As Object, e As System.EventArgs) Handles lstxvar.ItemDrag
        ' A value of -1 makes the combo box drop handlers ignore this drag, because it did not
        ' come from the variable list.
        MainFrame.dragVarToTable = -1 ' indicate that this var is dragged to a listview
        DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstxvar_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub


    Private Sub lstxvar_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar
        Dim p As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        ' This is Nothing when the drop lands on empty space below the items.
        Dim idx As ListViewItem = lstxvar.GetItemAt(p.X, p.Y)
        dragDropTableListView(lstxvar, idx)
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstxvar_gotfocus(sender As Object, e As EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub

    Private Sub cbxcolvar_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxcolvar_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        ' A negative value means the drag came from a list view, so there is no varvw row to read.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        ' Columns 2, 3 and 4 of a varvw row hold the code, the name and the data type.
        Dim varcode As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim varname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim datatype As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        ' A blank or "0" data type is rejected. Here the user gets a message, while the
        ' by-variable drop exits silently.
        If datatype = "0" Or datatype = "" Then
            MsgBox("Variable should be categorical!")
            Exit Sub
        End If
        ' The name is appended only when it is present and differs from the code ignoring case.
        ' "sex"/"SEX" stays "sex", but "AGEGRP"/"Age group" becomes "AGEGRP: Age group".
        If varname > "" And StrComp(varcode, varname, CompareMethod.Text) <> 0 Then
            varcode &= ": " & varname
        End If
        cbxcolvar.Text = varcode
        If Not lblcolvar.Font.Bold Then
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
        ' Refreshes the combo box choices each time it gains focus.
        addVar2Cbx(cbxcolvar, 1, True)
    End Sub

    Private Sub cbxbyvar_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxbyvar_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim varcode As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim varname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim datatype As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If datatype = "" Or datatype = "0" Then
            Exit Sub
        End If
        If varname > "" And StrComp(varcode, varname, CompareMethod.Text) <> 0 Then
            varcode &= ": " & varname
        End If
        ' The by variable is left unchanged when it matches the column variable text, ignoring
        ' case.
        If StrComp(varcode, cbxcolvar.Text.Trim, CompareMethod.Text) <> 0 Then
            cbxbyvar.Text = varcode
        End If
        If Not lblbyvar.Font.Bold Then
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

    Private Sub btnrun_Click(sender As System.Object, e As System.EventArgs) Handles btnrun.Click
        If lstxvar.Items.Count < 1 Then Exit Sub
        ' This can remove items, so the count is checked again afterwards.
        removeListViewVarByType(lstxvar, "ANOVA", 1, 5)
        If lstxvar.Items.Count < 1 Then Exit Sub
        ' Without a column variable, the analysis compares the listed variables, which needs at
        ' least two of them.
        If cbxcolvar.Text = "" Then ' only one variable
            If lstxvar.Items.Count < 2 Then
                MsgBox("If no group variable specified, ANOVA comparing multiple variables only!")
                Exit Sub
            End If
        End If
        ' Packs the current control values before saveTable, so the saved table matches what is on
        ' screen.
        getStrTbVset()
        If Not saveTable(txttitle.Text.Trim) Then Exit Sub
        ' Otherwise the table is only saved, which matches the "Save" caption set on load.
        If a0.runpcsas Or a0.readServerSettingPassed Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub

    Private Sub btnaboutme_Click(sender As System.Object, e As System.EventArgs) Handles btnaboutme.Click
        ' Help is looked up by the form's Name.
        showHelp(Me.Name.ToString.Trim)
    End Sub
    Private Sub cbxpopslt_mouseRclick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-button release opens the selection-condition editor, and double-clicking
        ' the label does the same.
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        sltcondition(cbxpopslt)
    End Sub
    Private Sub lblpopslt_dClick(sender As Object, e As System.EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub
End Class
