''' <summary>
''' Collects the settings for one generalized linear model table, optionally a GEE model, in an MDI
''' child form: dependent, independent and stratifying variables, distribution, link, GEE subject
''' and type, population filter and title. loadform opens it and either restores a saved table
''' through importTable or fills defaults. Drop handlers read the source row index from
''' mainframe.dragVarToTable, and focus handlers bold one label and record the active control in
''' mainframe.curLstObj. btnrun_Click validates the choices, lets autosetdistlink fill a blank
''' distribution or link, packs the fields with getStrTbVset, saves, and then writes and runs the
''' code through mainframe.
''' </summary>
Public Class s5_glm
    ''' <summary>
    ''' Set by loadform from importTableNumber; importTable is only called when this is above zero.
    ''' </summary>
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    ''' <summary>
    ''' Filled by getStrTbVset as 11 Chr(0)-joined fields: strtbparm holds the field names and
    ''' strtbvset the values in the same positions.
    ''' </summary>
    Public strtbvset, strtbparm As String
    Public sasmacLsbName As String    'ver 2.17

    ''' <summary>
    ''' A Unix SAS run without server settings shows "Save" here, because btnrun_Click only writes
    ''' and runs code when a0.runpcsas or a0.readServerSettingPassed is set.
    ''' </summary>
    Private Sub my_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load 'ver 2.12
        'ver 2.11
        If a0.rununixsas And Not a0.readServerSettingPassed Then btnrun.Text = "Save"
        'ver 2.8
        mainframe.curFormObj = Me
        'ver 2.8
        Me.MdiParent = mainframe
    End Sub

    ''' <summary>
    ''' Builds two parallel 11-slot arrays, field names and current values, whose positions
    ''' importTable later reads back by index (0 to 6 and 8), so a slot must not move. Combo texts
    ''' may read "name: label", so each value keeps only the part before the first colon; empty text
    ''' gives an empty field.
    ''' </summary>
    Sub getStrTbVset()
        Dim strSA(10) As String
        Dim tbPartName(10) As String

        ''''''''''''''''''''''''''''''''The set string '''''''''''''''''''''''''
        strSA(0) = "yvar"                               'ver 2.7
        ' For example "AGE: Age in years" becomes "AGE"; variable names are upper-cased, while
        ' dist and link keep their case.
        tbPartName(0) = Split(cbxyvar.Text.ToString, ":")(0).ToUpper     'ver 2.14.2, dependent var.

        strSA(1) = "xvar"
        tbPartName(1) = joinListViewVarName(lstxvar, 1, " ")    'ver 2.11

        strSA(2) = "byvar"           'ver 2.7
        tbPartName(2) = Split(cbxbyvar.Text.ToString, ":")(0).ToUpper

        strSA(3) = "dist"           'ver 2.7,  dist
        tbPartName(3) = Split(cbxdist.Text.ToString, ":")(0)

        strSA(4) = "link"           'ver 2.7,  link
        tbPartName(4) = Split(cbxlink.Text.ToString, ":")(0)        'ver 2.14.2

        strSA(5) = "subject"
        tbPartName(5) = Split(cbxgeesubj.Text.ToString(), ":")(0).ToUpper  'ver 2.9

        strSA(6) = "type"
        tbPartName(6) = Split(cbxgeetype.Text.ToString().Trim(), ":")(0)   'ver 2.9

        strSA(7) = "class"          'ver 2.7
        ' Takes column 2 of the same list view that supplied the x variables.
        tbPartName(7) = joinListViewVarClassName(lstxvar, 2)    'ver 2.14, only for list view

        strSA(8) = "where"                              'ver 2.8, population
        tbPartName(8) = Split(cbxpopslt.Text, ":")(0)

        strSA(9) = "title"                              'ver 2.8, title
        tbPartName(9) = txttitle.Text.Trim              'ver 2.8, title

        'ver 2.14.2
        strSA(10) = "outfile"
        ' Always stored empty from this form.
        tbPartName(10) = ""

        ' importTable splits on the same Chr(0) separator, giving e.g. "yvar", Chr(0), "xvar",
        ' Chr(0), ... "outfile".
        strtbparm = Join(strSA, Chr(0))
        strtbvset = Join(tbPartName, Chr(0))
    End Sub

    ''' <summary>
    ''' A value of -1 returns right after storing the index and name, before any combo is filled. A
    ''' value of 0 fills the combos and defaults without importing, and a value above 0 also
    ''' restores that saved table.
    ''' </summary>
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        Me.thisTableIndex = tbidx
        Me.sasmacLsbName = tbname
        'ver 2.8, add the next line because the first time and import the table
        mainframe.curFormObj = Me
        'ver 2.8
        If importTableNumber = -1 Then Exit Sub  'ver 2.8, return when importTableNumber = -1
        addPopsltCbxItems(cbxpopslt)    'ver 2.8  Add the population variable to this form
        addVar2Cbx(cbxgeesubj, 0, True)
        unboldlabel()       'ver 2.8
        Me.thisTableNumber = importTableNumber
        If importTableNumber > 0 Then
            importTable(importTableNumber)      'ver 2.8
        End If
        ' The default title applies only when no imported title filled the box.
        If txttitle.Text.Trim = "" Then txttitle.Text = "Generalize linear model" 'ver 2.10
        'ver 2.9, add this. Because the pop slt cbx is empty before import table (ver 2.8)
        If cbxpopslt.Text.Trim() = "" Then cbxpopslt.Text = cbxpopslt.Items.Item(0).ToString()  'ver 2.9
    End Sub

    ''' <summary>
    ''' Restores the controls from a0.strtbvset(n) by field position. Under On Error Resume Next a
    ''' failing step, such as a saved string with fewer fields, is skipped and the later steps still
    ''' run.
    ''' </summary>
    Public Sub importTable(ByVal n As Integer)
        'ver 2.8
        On Error Resume Next
        Dim tmpstr() As String
        refreshForm(Me)
        ' The title is the first Chr(0) field of a0.strtbtitle(n).
        txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)      'ver 2.8

        'set the parm set string
        tmpstr = Split(a0.strtbvset(n), Chr(0))

        'ver 2.11, ver 2.9
        varname2cbxtext(tmpstr(0), cbxyvar)
        varname2ListviewItem(tmpstr(1), lstxvar)   'ver 2.11
        varname2cbxtext(tmpstr(2), cbxbyvar)    'ver 2.7

        cbxdist.Text = tmpstr(3)
        cbxlink.Text = tmpstr(4)
        ' The check boxes mirror the two named pairs, normal/identity and binomial/logit; any
        ' other pair leaves both unchecked.
        If tmpstr(3) = "normal" And tmpstr(4) = "identity" Then
            chklinear.Checked = True
        Else
            chklinear.Checked = False
        End If
        If tmpstr(3) = "binomial" And tmpstr(4) = "logit" Then
            chklogistic.Checked = True
        Else
            chklogistic.Checked = False
        End If

        varname2cbxtext(tmpstr(5), cbxgeesubj)      'ver 2.11
        cbxgeetype.Text = tmpstr(6)         'ver 2.7

        ' Field 8 is the population condition; fields 7, 9 and 10 are not read back here.
        parmset2CbxPopslt(tmpstr(8), cbxpopslt)

    End Sub

    ''' <summary>
    ''' Clears the bold on these five labels, so each focus or drop handler can then bold only its
    ''' own label.
    ''' </summary>
    Public Sub unboldlabel()

        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
        lbldist.Font = New Font(lbldist.Font, FontStyle.Regular)
        lbllink.Font = New Font(lbllink.Font, FontStyle.Regular)

    End Sub

    ''' <summary>
    ''' A right click also opens the list view context menu for this list.
    ''' </summary>
    Private Sub lstxvar_mouseup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        'ver 2.8, begin
        mainframe.curLstObj = lstxvar

        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If

        If e.Button() = MouseButtons.Right Then
            showListviewContextMenu(lstxvar)
        End If
        'ver 2.8, end
    End Sub

    Private Sub lstxvar_dClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        'ver 2.14, sepcify each value of the selected variable
        showTableListViewTheVarCode()
    End Sub

    Private Sub lstxvar_drag(sender As System.Object, e As System.EventArgs) Handles lstxvar.ItemDrag
        ' A value of -1 makes every combo drop handler in this form exit early, so items dragged
        ' out of this list are ignored there.
        mainframe.dragVarToTable = -1   'indicates drag from the table list view
        DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstxvar_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstxvar_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        mainframe.curLstObj = lstxvar   'ver 2.8

        ' Drop coordinates come in screen space; the target is the item under the pointer, or
        ' Nothing when dropped on blank space.
        Dim pt As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim target As ListViewItem = lstxvar.GetItemAt(pt.X, pt.Y)

        dragDropTableListView(lstxvar, target)

        'ver 2.8, begin
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        'ver 2.8, end
    End Sub

    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        mainframe.curLstObj = lstxvar
    End Sub


    Private Sub cbxdist_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxdist.GotFocus
        unboldlabel()
        lbldist.Font = New Font(lbldist.Font, FontStyle.Bold)
        mainframe.curLstObj = cbxdist
    End Sub

    Private Sub cbxlink_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxlink.GotFocus
        unboldlabel()
        lbllink.Font = New Font(lbllink.Font, FontStyle.Bold)
        mainframe.curLstObj = cbxlink
    End Sub


    Private Sub cbxyvar_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    ''' <summary>
    ''' mainframe.dragVarToTable is the dragged row in mainframe.varvw, whose columns 2, 3 and 4
    ''' hold name, label and type. A label is appended only when it is non-empty and differs from
    ''' the name ignoring case. For example "bmi" with "Body mass index" gives "bmi: Body mass
    ''' index", while "bmi" with "BMI" stays "bmi".
    ''' </summary>
    Private Sub cbxyvar_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles cbxyvar.DragDrop
        If mainframe.dragVarToTable < 0 Then Exit Sub
        Dim varnm As String = mainframe.varvw.Items(mainframe.dragVarToTable).SubItems(2).Text.Trim()
        Dim lblnm As String = mainframe.varvw.Items(mainframe.dragVarToTable).SubItems(3).Text.Trim()
        Dim vartype As String = mainframe.varvw.Items(mainframe.dragVarToTable).SubItems(4).Text.Trim()
        If lblnm > "" And StrComp(varnm, lblnm, CompareMethod.Text) <> 0 Then
            varnm = varnm & ": " & lblnm
        End If
        cbxyvar.Text = varnm

        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
            mainframe.curLstObj = cbxyvar
        End If
    End Sub

    Private Sub cbxyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxyvar.GotFocus
        unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        mainframe.curLstObj = cbxyvar
        ' The item list is rebuilt on every focus; this combo uses code 2, while the by-variable
        ' combo uses 1.
        addVar2Cbx(cbxyvar, 2, True)   '1 indicate categorical and numeric variable, ver 2.9, add True
    End Sub

    ''' <summary>
    ''' Choosing a new dependent variable reruns the automatic distribution and link choice.
    ''' </summary>
    Private Sub cbxyvar_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxyvar.SelectedIndexChanged
        autosetdistlink()
    End Sub

    Private Sub cbxbyvar_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxbyvar_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        If mainframe.dragVarToTable < 0 Then Exit Sub
        Dim varnm As String = mainframe.varvw.Items(mainframe.dragVarToTable).SubItems(2).Text.Trim()
        Dim lblnm As String = mainframe.varvw.Items(mainframe.dragVarToTable).SubItems(3).Text.Trim()
        Dim vartype As String = mainframe.varvw.Items(mainframe.dragVarToTable).SubItems(4).Text.Trim()

        'ver 2.14, do not accept the categorical variable into cbxbyvar
        If vartype = "" Or vartype = "0" Then Return

        If lblnm > "" And StrComp(varnm, lblnm, CompareMethod.Text) <> 0 Then
            varnm = varnm & ": " & lblnm
        End If
        ' A variable equal to the dependent one, ignoring case, is silently not set.
        If StrComp(varnm, cbxyvar.Text.Trim, CompareMethod.Text) <> 0 Then cbxbyvar.Text = varnm           'ver 2.14, must not as the same variable

        If Not lblbyvar.Font.Bold Then
            unboldlabel()
            lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
            mainframe.curLstObj = cbxbyvar                      'ver 2.11
        End If

    End Sub

    Private Sub cbxbyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
        mainframe.curLstObj = cbxbyvar
        addVar2Cbx(cbxbyvar, 1, True)   '1 indicate categorical and numeric variable, ver 2.9, add True
    End Sub

    Private Sub cbxgeesubj_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxgeesubj_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragDrop
        If mainframe.dragVarToTable < 0 Then Exit Sub
        Dim varnm As String = mainframe.varvw.Items(mainframe.dragVarToTable).SubItems(2).Text.Trim()
        Dim lblnm As String = mainframe.varvw.Items(mainframe.dragVarToTable).SubItems(3).Text.Trim()

        If lblnm > "" And StrComp(varnm, lblnm, CompareMethod.Text) <> 0 Then
            varnm = varnm & ": " & lblnm
        End If
        cbxgeesubj.Text = varnm

        If Not lblgeesubj.Font.Bold Then
            unboldlabel()
            lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Bold)
            mainframe.curLstObj = cbxgeesubj
        End If
    End Sub


    Private Sub cbxgeesubj_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeesubj.GotFocus
        unboldlabel()
        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Bold)
        mainframe.curLstObj = lblgeesubj
    End Sub

    ''' <summary>
    ''' Each time focus leaves a non-empty subject box, the GEE type is reset to the first item,
    ''' replacing any earlier choice.
    ''' </summary>
    Private Sub cbxgeesubj_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeesubj.LostFocus
        'ver 2.9, add to reduce typing of option geetype=
        If cbxgeesubj.Text.Trim() > "" Then
            cbxgeetype.Text = cbxgeetype.Items.Item(0).ToString()
        End If
    End Sub

    Private Sub cbxgeetype_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeetype.GotFocus
        unboldlabel()
        lblgeetype.Font = New Font(lblgeetype.Font, FontStyle.Bold)
        mainframe.curLstObj = lblgeetype
    End Sub

    ''' <summary>
    ''' Checking loads the first distribution and link items and unchecks logistic; unchecking
    ''' leaves both combos as they are.
    ''' </summary>
    Private Sub chklinear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chklinear.Click
        If chklinear.Checked Then
            cbxdist.Text = cbxdist.Items.Item(0).ToString()     'ver 2.9
            cbxlink.Text = cbxlink.Items.Item(0).ToString()
            chklogistic.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors chklinear_Click with the second items, keeping at most one of the two boxes checked.
    ''' </summary>
    Private Sub chklogistic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chklogistic.Click
        If chklogistic.Checked Then
            cbxdist.Text = cbxdist.Items.Item(1).ToString()     'ver 2.9
            cbxlink.Text = cbxlink.Items.Item(1).ToString()
            chklinear.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the distribution and link in priority order. A checked linear or logistic box forces
    ''' items 0 or 1 of both combos. When both are blank, the pair comes from the dependent
    ''' variable's type. When only the link is blank, it is looked up by the distribution's
    ''' SelectedIndex through Choose, e.g. index 3 gives Choose(4, ...) = link item 8. When only the
    ''' distribution is blank, it comes from the link's index the same way, e.g. index 3 gives
    ''' distribution item 7.
    ''' </summary>
    Sub autosetdistlink()
        If chklinear.Checked Then
            cbxdist.Text = cbxdist.Items.Item(0).ToString()     'ver 2.10
            cbxlink.Text = cbxlink.Items.Item(0).ToString()
            Exit Sub
        End If

        If chklogistic.Checked Then
            cbxdist.Text = cbxdist.Items.Item(1).ToString()     'ver 2.10
            cbxlink.Text = cbxlink.Items.Item(1).ToString()
        ElseIf cbxdist.Text.Trim = "" And cbxlink.Text.Trim = "" Then
            'determine the distribution and link automatically
            Dim selvarname As String = Split(cbxyvar.Text.Trim(), ":")(0)
            Dim tmpvid As Object
            'get the vid of the selected variable
            If selvarname = "" Then Exit Sub
            tmpvid = varname2varid(selvarname)           'ver 2.14.2
            ' Field 1 of the variable's Chr(0) record is its type; CDbl lets "2" and "2.0" both
            ' select the logistic pair.
            Dim v1() As String = Split(a0.vtxt(CInt(tmpvid)), Chr(0))
            Dim vtyp As String = v1(1)
            If CDbl(vtyp) = 2 Then
                If cbxdist.Text.Trim = "" Then cbxdist.Text = cbxdist.Items.Item(1).ToString()
                If cbxlink.Text.Trim = "" Then cbxlink.Text = cbxlink.Items.Item(1).ToString()
                chklogistic.Checked = True
                chklinear.Checked = False
            Else
                If cbxdist.Text.Trim = "" Then cbxdist.Text = cbxdist.Items.Item(0).ToString()
                If cbxlink.Text.Trim = "" Then cbxlink.Text = cbxlink.Items.Item(0).ToString()
                chklinear.Checked = True
                chklogistic.Checked = False
            End If
        ElseIf cbxlink.Text.Trim = "" Then
            ' Takes the link the chosen distribution names in its item, e.g. "Gamma: inverse
            ' (power(-1))" gives "power(-1)"; zip and zinb take log.
            cbxlink.Text = cbxlink.Items.Item(Choose(cbxdist.SelectedIndex + 1, 0, 1, 2, 8, 2, 9, 2, 3, 2, 2)).ToString()
        ElseIf cbxdist.Text.Trim = "" Then
            ' The distribution whose link that is, e.g. "clogit" gives multinomial.
            cbxdist.Text = cbxdist.Items.Item(Choose(cbxlink.SelectedIndex + 1, 0, 1, 2, 7, 1, 7, 1, 7, 3, 5, 0)).ToString()
        End If

    End Sub

    ''' <summary>
    ''' Checks the inputs, fills a blank distribution or link, packs and saves the table, and only
    ''' then generates and runs code.
    ''' </summary>
    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click

        If lstxvar.Items.Count < 1 Then MsgBox("Missing independent variables!") : Exit Sub
        If cbxyvar.Text.Trim = "" Then MsgBox("Missing dependent variables!") : Exit Sub
        ' A blank GEE type is saved as the first item rather than empty.
        If cbxgeetype.Text.Trim = "" Then cbxgeetype.Text = cbxgeetype.Items(0).ToString()  'ver 2.9

        Dim bar1, xvarlst, yvar, byvar As String

        bar1 = "*"
        ' Star delimiters make InStr match whole names only: with xvarlst "*AGE*SEX*", yvar
        ' "*AGE*" is found but "*AG*" is not; the comparison ignores case.
        xvarlst = bar1 & joinListViewVarName(lstxvar, 1, "*") & "*"
        yvar = "*" & Split(cbxyvar.Text.Trim(), ":")(0) & "*"
        byvar = "*" & Split(cbxbyvar.Text.Trim(), ":")(0) & "*"

        If InStr(1, xvarlst, yvar, CompareMethod.Text) > 0 Then MsgBox(yvar & " could not be both dependent and independent variable!") : Exit Sub
        'ver 2.10
        If byvar <> "**" Then
            If InStr(1, xvarlst, byvar, CompareMethod.Text) > 0 Then MsgBox(byvar & " could not be both stratified and independent variable!") : Exit Sub
            If StrComp(yvar, byvar, CompareMethod.Text) = 0 Then MsgBox("Dependent variable should not be same as stratified variable!") : Exit Sub      'ver 2.10
        End If
        'ver 2.9
        If cbxdist.Text.Trim = "" Or cbxlink.Text.Trim = "" Then 'running reg1
            autosetdistlink()   'ver 2.9
        End If
        ' This must follow autosetdistlink so that the packed strings carry the filled-in
        ' distribution and link.
        getStrTbVset()
        ' A failed save stops here, so no code is written or run.
        If Not saveTable(txttitle.Text.Trim()) Then Exit Sub
        If a0.runpcsas Or a0.readServerSettingPassed Then   'ver 2.11, input information to server
            mainframe.wrtCode4theTable()
            mainframe.runCode()
        End If

    End Sub

    ''' <summary>
    ''' The last item is an entry slot. Choosing it prompts for a number, and a numeric entry
    ''' replaces that item, e.g. "3" becomes "MDEP(3)". An empty or non-numeric entry leaves the
    ''' item unchanged, and because the slot stays last, choosing it again prompts again.
    ''' </summary>
    Private Sub cbxgeetype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxgeetype.SelectedIndexChanged
        'ver 2.9, add entry
        Dim mentry As String
        If cbxgeetype.SelectedIndex = cbxgeetype.Items.Count - 1 Then
            mentry = InputBox("Enter the number ==>", "Empower(S)").Trim()
            If mentry > "" And IsNumeric(mentry) Then
                cbxgeetype.Items.Item(cbxgeetype.Items.Count - 1) = "MDEP(" & mentry & ")"
                cbxgeetype.Text = "MDEP(" & mentry & ")"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like the GEE type entry slot: a numeric lambda of "0.5" replaces the last link item
    ''' with "power(0.5)".
    ''' </summary>
    Private Sub cbxlink_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxlink.SelectedIndexChanged
        'ver 2.10, add entry
        Dim mentry As String
        If cbxlink.SelectedIndex = cbxlink.Items.Count - 1 Then
            mentry = InputBox("Enter the Lamda ==>", "Empower(S)").Trim()
            If mentry > "" And IsNumeric(mentry) Then
                cbxlink.Items.Item(cbxlink.Items.Count - 1) = "power(" & mentry & ")"
                cbxlink.Text = "power(" & mentry & ")"
            End If
        End If
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        showHelp(Me.Name.ToString.Trim)
    End Sub

    ''' <summary>
    ''' Only a right mouse-up opens the condition picker; double-clicking the population label opens
    ''' the same picker.
    ''' </summary>
    Private Sub cbxpopslt_mouseRclick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button() <> MouseButtons.Right Then Exit Sub
        sltcondition(cbxpopslt)
    End Sub

    Private Sub lblpopslt_dClick(sender As Object, e As System.EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub

End Class
