''' <summary>
''' Dialog that collects the settings for a mixed model profile analysis: a continuous dependent
''' variable, a categorical group variable, a time variable, a subject ID, an optional stratifying
''' variable, covariates, a population filter and a title. Variables arrive by dragging rows from
''' MainFrame.varvw onto the boxes, or by picking from lists that each box refills when it gets
''' focus, and the focused box is published through MainFrame.curLstObj so shared routines act on
''' it. loadform prepares the boxes, and for an existing table importTable restores them from
''' a0.strtbvset by fixed field positions. The run button validates the choices, packs them with
''' getStrTbVset into two null-separated strings using the same positions, saves the table and may
''' then generate and run the code.
''' </summary>
Public Class s5_mixpfl

    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String

    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When the Unix setting is on but the server settings have not been read, a click only
        ' saves the table and runs nothing (see the end of btnsave_Click), so the button is
        ' relabelled to match.
        If a0.rununixsas And (Not a0.readServerSettingPassed) Then btnrun.Text = "Save"
        ' Registering the form as the current one lets shared MainFrame routines reach its
        ' controls; making it an MDI child keeps it inside the main window.
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub

    Public Sub getStrTbVset()

        ' Two parallel arrays of 11 entries (indices 0 to 10): strset holds the setting names and
        ' valset the values at the same positions. importTable reads values back by these
        ' positions, so the order must not change.
        Dim strset(10), valset(10) As String

        'specify sas macro setting (yvar, xvar, covf, where, title, byvar ..)
        strset(0) = "yvar" : valset(0) = Split(cbxyvar.Text.ToString, ":")(0).ToUpper
        strset(1) = "xvar" : valset(1) = Split(cbxxvar.Text.ToString, ":")(0)
        strset(2) = "time" : valset(2) = Split(cbxtimevar.Text.ToString, ":")(0)
        strset(3) = "covf" : valset(3) = joinListViewVarName(lstcovf, 1, " ")
        strset(4) = "byvar" : valset(4) = Split(cbxbyvar.Text.ToString, ":")(0).ToUpper
        strset(5) = "subject" : valset(5) = Split(cbxsubj.Text.ToString, ":")(0).ToUpper
        ' The type entry is the type of the time variable chosen at index 2, not of the dependent
        ' variable.
        strset(6) = "type" : valset(6) = varname2vartype(valset(2))
        ' The class list is the class names taken from the covariates, followed by the group
        ' variable, so the group variable is always passed as a class variable.
        strset(7) = "class" : valset(7) = joinListViewVarClassName(lstcovf, 2) & " " & valset(1)
        strset(8) = "where" : valset(8) = Split(cbxpopslt.Text, ":")(0)
        strset(9) = "title" : valset(9) = txttitle.Text.Trim
        strset(10) = "outfile" : valset(10) = ""

        ' Both strings use vbNullChar as separator, so any text, including the title, can hold
        ' spaces and colons without breaking the field positions.
        strtbparm = Join((strset), vbNullChar)
        strtbvset = Join((valset), vbNullChar)

    End Sub

    'this sub is to load the form and to give the table number
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        ' These two values are set even for a blank table, before the early exit below.
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me

        'if edit a new table then go back and only keep blank
        If importTableNumber = -1 Then Exit Sub

        'Add the variable to associate population select box 
        addPopsltCbxItems(cbxpopslt)

        'Add all variables to subject ID box
        addVar2Cbx(cbxsubj, 0, True)

        unboldlabel()
        thisTableNumber = importTableNumber

        ' Zero sets up the boxes without importing anything, and a positive number restores that
        ' stored table.
        If importTableNumber > 0 Then importTable(importTableNumber)
        If txttitle.Text.Trim = "" Then txttitle.Text = "Mixed model profile analysis"

        'select the first of the cbxpopslt if it is empty
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
    End Sub

    Public Sub importTable(ByVal n As Integer)
        ' With this in force, any failing step, such as a stored value string with fewer fields
        ' than expected, is skipped, and the rest of the import still runs.
        On Error Resume Next

        'import a table from sas results to evsatra
        Dim strset As String(), tmp, valset(), allsets As String

        MainFrame.curFormObj = Me
        'clear all content

        refreshForm(Me)
        'assign table title and set values to input box

        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)
        tmp = a0.strtbvset(n)
        ' The positions match getStrTbVset: 0 dependent, 1 group, 2 time, 3 covariates, 4
        ' stratifying, 5 subject, 8 population filter. Type, class, title and outfile (6, 7, 9,
        ' 10) are not read back.
        valset = Split(tmp, vbNullChar)
        'assign values to each elements.
        varname2cbxtext(valset(0), cbxyvar)
        varname2cbxtext(valset(1), cbxxvar)
        varname2cbxtext(valset(2), cbxtimevar)
        varname2ListviewItem(valset(3), lstcovf)
        varname2cbxtext(valset(4), cbxbyvar)
        varname2cbxtext(valset(5), cbxsubj)

        parmset2CbxPopslt(valset(8), cbxpopslt)

    End Sub

    ''' <summary>
    ''' Resets the six variable labels to regular weight; each handler calls this before bolding its
    ''' own label, so at most one of them stays bold.
    ''' </summary>
    Public Sub unboldlabel()
        lblcovf.Font = New System.Drawing.Font(lblcovf.Font, FontStyle.Regular)
        lblbyvar.Font = New System.Drawing.Font(lblbyvar.Font, FontStyle.Regular)
        lblyvar.Font = New System.Drawing.Font(lblyvar.Font, FontStyle.Regular)
        lblxvar.Font = New System.Drawing.Font(lblxvar.Font, FontStyle.Regular)
        lblsubj.Font = New System.Drawing.Font(lblsubj.Font, FontStyle.Regular)
        lbltimevar.Font = New System.Drawing.Font(lbltimevar.Font, FontStyle.Regular)
    End Sub

    '\\
    '\\ the cbxyvar dependent variable code is from dragging the variable item
    '\\

    Private Sub cbxyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxyvar.DragDrop
        ' A negative index means the drag started in the covariate list (see lstcovf_drag), so
        ' items dragged from there are ignored here.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim tmp As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim strname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim strtype As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' Shows "name: label" when a label exists and differs from the name ignoring case. For
        ' example, "age" with label "Age at visit" becomes "age: Age at visit", while "age" with
        ' label "AGE" stays "age". Later code splits on the colon to get the name back.
        If strname > "" And StrComp(tmp, strname, CompareMethod.Text) <> 0 Then tmp = tmp & ": " & strname

        cbxyvar.Text = tmp

        'make variable label bold
        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New System.Drawing.Font(lblyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxyvar
        End If
    End Sub

    Private Sub cbxyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxyvar.GotFocus
        unboldlabel()
        lblyvar.Font = New System.Drawing.Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxyvar

        'Add all variables to dependent variables
        addVar2Cbx(cbxyvar, 0, True)
    End Sub

    '\\
    '\\ the cbxxvar independent variable code is from dragging the variable item
    '\\

    Private Sub cbxxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxxvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim tmp As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim strname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim strtype As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        If strname > "" And StrComp(tmp, strname, CompareMethod.Text) <> 0 Then tmp = tmp & ": " & strname

        cbxxvar.Text = tmp

        'make variable label bold
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New System.Drawing.Font(lblxvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxxvar
        End If
    End Sub

    Private Sub cbxxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New System.Drawing.Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxxvar

        'Add categorical variables to group variables
        addVar2Cbx(cbxxvar, 1, True)
    End Sub

    '\\
    '\\ the cbxbyvar stratified variable code is from dragging the variable item
    '\\

    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim tmp As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim strname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim strtype As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' A type of empty or "0" is rejected, so only categorical variables can be dropped here; a
        ' drop of a continuous variable is ignored with no message.
        If strtype = "" Or strtype = "0" Then Exit Sub

        If strname > "" And StrComp(tmp, strname, CompareMethod.Text) <> 0 Then tmp = tmp & ": " & strname

        cbxbyvar.Text = tmp

        'make variable label bold
        If Not lblbyvar.Font.Bold Then
            unboldlabel()
            lblbyvar.Font = New System.Drawing.Font(lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxbyvar
        End If
    End Sub

    Private Sub cbxbyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        lblbyvar.Font = New System.Drawing.Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar

        'Add categorical variables to stratified variables
        addVar2Cbx(cbxbyvar, 1, True)
    End Sub

    '\\
    '\\ the cbxsubj subject identification variable code is from dragging the variable item
    '\\

    Private Sub cbxsubj_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxsubj.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxsubj_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxsubj.DragDrop
        ' The type is not read here, so any variable can be dropped as the subject ID.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim tmp As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim strname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim

        If strname > "" And StrComp(tmp, strname, CompareMethod.Text) <> 0 Then tmp = tmp & ": " & strname

        cbxsubj.Text = tmp

        'make variable label bold
        If Not lblsubj.Font.Bold Then
            unboldlabel()
            lblsubj.Font = New System.Drawing.Font(lblsubj.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxsubj
        End If
    End Sub

    Private Sub cbxsubj_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxsubj.GotFocus
        unboldlabel()
        lblsubj.Font = New System.Drawing.Font(lblsubj.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblsubj
    End Sub

    Public Sub removeLstItem()
        ' Removes the selected row of the current list and then any blank rows that follow it.
        Dim tmp As ListViewItem, txt As Object, n As Integer

        ' Requires curLstObj to be a list with at least one selected item; SelectedItems(0) fails
        ' otherwise.
        tmp = MainFrame.curLstObj.SelectedItems(0)
        n = MainFrame.curLstObj.SelectedIndices(0)

        'if selected item is empty item then return
        If tmp.SubItems(0).Text.Trim = "" Then Exit Sub

        MainFrame.curLstObj.Items.RemoveAt(n)

        ' Nothing follows the removed row, so there are no blank rows to clear.
        If n >= MainFrame.curLstObj.items.count Then
            Exit Sub
        End If

        txt = MainFrame.curLstObj.items(n).subitems(0).text.trim

        ' Blank rows move up into position n after each removal. For example, with rows a, b,
        ' blank, blank, c and b selected (n=1), b and both blanks are removed in turn, leaving a,
        ' c.
        Do While txt = ""
            MainFrame.curLstObj.Items.RemoveAt(n)
            If n < (MainFrame.curLstObj.items.count) Then
                txt = MainFrame.curLstObj.items(n).subitems(0).text.trim
            Else
                txt = ""
            End If
        Loop

    End Sub

    Private Sub cbxpopslt_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxpopslt.GotFocus
        unboldlabel()
        lblpopslt.Font = New System.Drawing.Font(lblpopslt.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxpopslt
    End Sub

    '\\
    '\\ the cbxtimevar time variable code is from dragging the variable item
    '\\

    Private Sub cbxtimevar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxtimevar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxtimevar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxtimevar.DragDrop
        ' Same pattern as the dependent box; the type is not checked, so any variable can serve as
        ' time.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim tmp As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim strname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim

        If strname > "" And StrComp(tmp, strname, CompareMethod.Text) <> 0 Then tmp = tmp & ": " & strname

        cbxtimevar.Text = tmp

        'make variable label bold
        If Not lbltimevar.Font.Bold Then
            unboldlabel()
            lbltimevar.Font = New System.Drawing.Font(lbltimevar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxtimevar
        End If
    End Sub

    Private Sub cbxtimevar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxtimevar.GotFocus
        'make variable label bold
        unboldlabel()
        lbltimevar.Font = New System.Drawing.Font(lbltimevar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lbltimevar
    End Sub

    '\\
    '\\ the covariates code is from dragging the variable item 
    '\\

    Private Sub lstcovf_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseUp
        ' The current list is set on every mouse-up, whatever the label state, so the context menu
        ' and removeLstItem act on this list.
        MainFrame.curLstObj = lstcovf
        If Not lblcovf.Font.Bold Then
            unboldlabel()
            lblcovf.Font = New System.Drawing.Font(lblcovf.Font, FontStyle.Bold)
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            showListviewContextMenu(lstcovf)
        End If
    End Sub

    Private Sub lstcovf_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub

    Private Sub lstcovf_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcovf.ItemDrag
        'Set the drag control from which the variable comes (0 from variable browser 1 from table object)
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstcovf.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstcovf_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstcovf_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragDrop
        MainFrame.curLstObj = lstcovf
        ' Drop coordinates are in screen space and must be converted to the list's own space
        ' before hit-testing. GetItemAt returns Nothing when the drop lands on empty space, and
        ' that value is passed on as is.
        Dim p As Point = lstcovf.PointToClient(New Point(e.X, e.Y))
        Dim item As ListViewItem = lstcovf.GetItemAt(p.X, p.Y)
        dragDropTableListView(lstcovf, item)
        If Not lblcovf.Font.Bold Then
            unboldlabel()
            lblcovf.Font = New System.Drawing.Font(lblcovf.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstcovf_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcovf.GotFocus
        unboldlabel()
        lblcovf.Font = New System.Drawing.Font(lblcovf.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstcovf
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        Dim depvar As String
        Dim indepvar As String
        Dim subjvar As String
        Dim strataid As String
        Dim timevar As String
        Dim covfvars As String

        'Include time variable
        If cbxtimevar.Text.Trim = "" Then
            MsgBox("Missing time variable!")
            Exit Sub
        End If

        If cbxsubj.Text.Trim = "" Then
            MsgBox("Missing subject ID variable!")
            Exit Sub
        End If

        If cbxyvar.Text.Trim = "" Then
            MsgBox("Missing dependent variable!")
            Exit Sub
        End If

        If cbxxvar.Text.Trim = "" Then
            MsgBox("Missing group (risk factor) variable!")
            Exit Sub
        End If

        depvar = Split(cbxyvar.Text, ":")(0)
        indepvar = Split(cbxxvar.Text, ":")(0)
        strataid = Split(cbxbyvar.Text, ":")(0)
        subjvar = Split(cbxsubj.Text, ":")(0)
        timevar = Split(cbxtimevar.Text, ":")(0)
        ' Wrapping the names in "*" lets InStr match whole names only. For example, covariates age
        ' and sex give "*age*sex*", so searching for "*ag*" finds nothing while "*age*" is found.
        covfvars = "*" & joinListViewVarName(lstcovf, 1, "*") & "*"

        ' All name comparisons ignore case, so "Age" and "AGE" count as the same variable.
        If StrComp(depvar, indepvar, CompareMethod.Text) = 0 Then
            MsgBox(depvar & " could not be both dependent and independent variable!")
            Exit Sub
        End If

        If StrComp(depvar, subjvar, CompareMethod.Text) = 0 Then
            MsgBox(depvar & " could not be both dependent and subject ID!")
            Exit Sub
        End If

        If StrComp(depvar, timevar, CompareMethod.Text) = 0 Then
            MsgBox(depvar & " could not be both dependent and time variable!")
            Exit Sub
        End If


        If StrComp(indepvar, subjvar, CompareMethod.Text) = 0 Then
            MsgBox(indepvar & " could not be both risk factor and subject ID!")
            Exit Sub
        End If


        If StrComp(indepvar, timevar, CompareMethod.Text) = 0 Then
            MsgBox(indepvar & " could not be both risk factor and time variable!")
            Exit Sub
        End If

        'Include the dependent variable has to be numeric
        If varname2vartype(depvar) <> 0 Then
            MsgBox("Dependent variable should be continuous and fit Gaussian distribution!")
            Exit Sub
        End If

        'Include the independent variable has to be categorical
        If varname2vartype(indepvar) = 0 Then
            MsgBox("Risk factor should be a categorical variable!")
            Exit Sub
        End If

        If InStr(1, covfvars, "*" & depvar & "*", vbTextCompare) > 0 Then
            MsgBox(depvar & " could not be both dependent and covariates!")
            Exit Sub
        End If

        If InStr(1, covfvars, "*" & indepvar & "*", vbTextCompare) > 0 Then
            MsgBox(indepvar & " could not be both risk factor and covariates!")
            Exit Sub
        End If

        If InStr(1, covfvars, "*" & subjvar & "*", vbTextCompare) > 0 Then
            MsgBox(subjvar & " could not be both subject ID and covariates!")
            Exit Sub
        End If

        If InStr(1, covfvars, "*" & timevar & "*", vbTextCompare) > 0 Then
            MsgBox(timevar & " could not be both time variable and covariates!")
            Exit Sub
        End If

        '''''''''''''''''''''''''''''''''''''Stratified vairable


        If strataid <> "" Then
            If InStr(1, covfvars, "*" & strataid & "*", vbTextCompare) > 0 Then
                MsgBox(strataid & " could not be both stratified and independent variable!")
                Exit Sub
            End If

            If StrComp(depvar, strataid, CompareMethod.Text) = 0 Then
                MsgBox("Dependent variable should not be same as stratified variable!")
                Exit Sub
            End If

            If StrComp(indepvar, strataid, CompareMethod.Text) = 0 Then
                MsgBox("Risk factor should not be same as stratified variable!")
                Exit Sub
            End If

            If StrComp(timevar, strataid, CompareMethod.Text) = 0 Then
                MsgBox("Time variable should not be same as stratified variable!")
                Exit Sub
            End If


            If StrComp(subjvar, strataid, CompareMethod.Text) = 0 Then
                MsgBox("Subject ID should not be same as stratified variable!")
                Exit Sub
            End If
        End If
        '''''''''''''''''''''''''''''''''''''End Stratified vairable

        getStrTbVset()

        ' A failed save stops here, so no code is written or run for an unsaved table.
        If Not saveTable(txttitle.Text.Trim) Then Exit Sub

        ' Code is generated and run only for PC mode or once the server settings have been read;
        ' otherwise the click only saves, matching the "Save" label set in my_Load.
        If a0.runpcsas Or a0.readServerSettingPassed Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If

    End Sub

    Private Sub btnaboutme_mouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show("About this module", btnaboutme)
    End Sub

    Private Sub btnaboutme_mouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(btnaboutme)
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        ' The help topic is chosen by the form's name.
        showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-click opens the condition builder; other buttons leave the box to normal
        ' editing.
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub

        sltcondition(cbxpopslt)
    End Sub

    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        ' Double-clicking the label opens the same condition builder for the population filter
        ' box.
        sltcondition(cbxpopslt)
    End Sub

End Class
