''' <summary>
''' Builds a correlation table from user choices: x and y variable lists, a stratifying variable, a
''' method, a population selection, a title and a pairwise flag. loadform fills the combo boxes and,
''' for a positive table number, importTable restores saved settings by splitting Chr(0)-joined
''' strings from a0. On run, btnrun_Click validates the lists, getStrTbVset packs the settings into
''' two parallel Chr(0)-joined strings held in public fields, then allsubs.saveTable and MainFrame
''' code generation follow. The pairwise box is forced off whenever the two lists differ in length;
''' the mouse-up and drop handlers of both lists, its own change handler and btnrun_Click re-check
''' this.
''' </summary>
Public Class s4_cor
    ''' <summary>
    ''' Set by loadform from its importTableNumber argument, which may be -1, 0 or positive.
    ''' </summary>
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    ''' <summary>
    ''' Values filled by getStrTbVset, parallel by index to the parameter names in strtbparm.
    ''' </summary>
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String

    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' btnrun_Click writes and runs code only when a0.runpcsas or a0.readServerSettingPassed is
        ' set, so in this case the button only saves.
        If a0.rununixsas And Not a0.readServerSettingPassed Then btnrun.Text = "Save"
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub
    ''' <summary>
    ''' Index order must match importTable: 0 x, 1 y, 2 by, 3 method, 4 where, 6 pairwise. For
    ''' example, a by text of "AGE: Age in years" becomes "AGE", and a method text keeps only its
    ''' first space-separated word.
    ''' </summary>
    Public Sub getStrTbVset()
        Dim names(7), vars(7) As String
        names(0) = "xvar" : vars(0) = allsubs.joinListViewVarName(lstxvar, 1, " ")
        names(1) = "yvar" : vars(1) = allsubs.joinListViewVarName(lstyvar, 1, " ")
        names(2) = "byvar" : vars(2) = Split(cbxbyvar.Text.ToString, ":")(0).ToUpper
        names(3) = "method" : vars(3) = Split(cbxmethod.Text, " ")(0)
        names(4) = "where" : vars(4) = Split(cbxpopslt.Text, ":")(0)
        names(5) = "title" : vars(5) = txttitle.Text.Trim
        names(6) = "pairwise" : If chkpair.Checked Then vars(6) = "T" Else vars(6) = "F"
        ' outfile is always stored empty here.
        names(7) = "outfile" : vars(7) = ""
        strtbparm = Join(names, Chr(0))
        strtbvset = Join(vars, Chr(0))
    End Sub


    ''' <summary>
    ''' With importTableNumber -1 only the index, name and pairwise flag are set; 0 fills the combo
    ''' boxes and defaults but imports nothing; a positive number also restores that table's
    ''' settings.
    ''' </summary>
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        chkpair.Checked = False
        If importTableNumber = -1 Then Exit Sub
        allsubs.addPopsltCbxItems(cbxpopslt)
        allsubs.addVar2Cbx(cbxbyvar, 1, True)
        unboldlabel()
        thisTableNumber = importTableNumber
        If importTableNumber > 0 Then importTable(importTableNumber)

        ' Defaults apply only to fields still blank after any import, so restored values are kept.
        If txttitle.Text.Trim = "" Then txttitle.Text = "Correlation"
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
        If cbxmethod.Text.Trim = "" Then cbxmethod.Text = cbxmethod.Items(0).ToString
    End Sub


    ''' <summary>
    ''' On Error Resume Next lets a short or malformed saved set fail field by field, leaving that
    ''' control as refreshForm left it.
    ''' </summary>
    Public Sub importTable(ByVal n As Integer)
        On Error Resume Next
        Dim strtempset() As String

        allsubs.refreshForm(Me)

        ' The title comes from the first Chr(0) part of a0.strtbtitle, not from index 5 of the
        ' value set.
        txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)

        strtempset = Split(a0.strtbvset(n), Chr(0))

        allsubs.varname2ListviewItem(strtempset(0), lstxvar)
        allsubs.varname2ListviewItem(strtempset(1), lstyvar)
        allsubs.varname2cbxtext(strtempset(2), cbxbyvar)

        ' FindString matches the saved first word as a prefix of an item; if nothing matches, the
        ' index is -1, the lookup raises, and the resumed code leaves the method text unchanged.
        cbxmethod.Text = cbxmethod.Items(cbxmethod.FindString(strtempset(3))).ToString
        allsubs.parmset2CbxPopslt(strtempset(4), cbxpopslt)
        ' Reads the "T"/"F" flag written by getStrTbVset.
        If strtempset(6) = "T" Then chkpair.Checked = True Else chkpair.Checked = False
    End Sub

    ''' <summary>
    ''' Used before bolding one label so that only the active input's label stands out; the
    ''' population label is not touched.
    ''' </summary>
    Public Sub unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
        lblmethod.Font = New Font(lblmethod.Font, FontStyle.Regular)
    End Sub


    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        ' Fonts are rebuilt only when the label is not already bold.
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = MouseButtons.Right Then allsubs.showListviewContextMenu(lstxvar)
        ' Pairwise needs equal list lengths, e.g. three x and two y variables clears it.
        If Not lstxvar.Items.Count = lstyvar.Items.Count Then chkpair.Checked = False
    End Sub
    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub

    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        ' -1 marks a drag that started inside this form, which cbxbyvar_DragDrop then ignores.
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub


    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar
        ' Drop coordinates are in screen space and must be converted to the list's client space;
        ' myitem2 is Nothing when dropped on empty space.
        Dim positem As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim myitem2 As ListViewItem = lstxvar.GetItemAt(positem.X, positem.Y)
        allsubs.dragDropTableListView(lstxvar, myitem2)
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        If Not lstxvar.Items.Count = lstyvar.Items.Count Then chkpair.Checked = False
    End Sub

    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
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
        If e.Button = MouseButtons.Right Then allsubs.showListviewContextMenu(lstyvar)
        If Not lstxvar.Items.Count = lstyvar.Items.Count Then chkpair.Checked = False
    End Sub
    Private Sub lstyvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub

    Private Sub lstyvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.ItemDrag
        ' Same -1 marker as the x list, so y items cannot be dropped into the by combo.
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstyvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        MainFrame.curLstObj = lstyvar
        Dim positem As Point = lstyvar.PointToClient(New Point(e.X, e.Y))
        Dim myitem2 As ListViewItem = lstyvar.GetItemAt(positem.X, positem.Y)
        allsubs.dragDropTableListView(lstyvar, myitem2)
        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
        If Not lstxvar.Items.Count = lstyvar.Items.Count Then chkpair.Checked = False
    End Sub

    Private Sub lstyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.GotFocus
        unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstyvar
    End Sub

    Private Sub cbxmethod_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxmethod.GotFocus
        unboldlabel()
        lblmethod.Font = New Font(lblmethod.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxmethod
    End Sub


    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Reads the dragged row of MainFrame.varvw: column 2 name, 3 label, 4 type. A type of "" or
    ''' "0" is refused. A label differing case-insensitively is appended, e.g. "AGE" with "Age in
    ''' years" gives "AGE: Age in years"; later code keeps only the part before ":".
    ''' </summary>
    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim nam, lab, typ As String
        nam = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        lab = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        typ = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If typ = "" Or typ = "0" Then Exit Sub
        If lab > "" And StrComp(nam, lab, vbTextCompare) <> 0 Then nam = nam + ": " + lab

        cbxbyvar.Text = nam
        If Not lblbyvar.Font.Bold Then
            unboldlabel()
            lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxbyvar
        End If
    End Sub

    Private Sub cbxbyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar
        ' The combo's items are refilled on every focus.
        allsubs.addVar2Cbx(cbxbyvar, 1, True)
    End Sub


    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        Dim xvars, yvars As String
        Dim struby As String

        ' Needs at least one x variable, plus either one y variable or a second x variable.
        If lstxvar.Items.Count < 1 Then Exit Sub
        If lstyvar.Items.Count < 1 And lstxvar.Items.Count < 2 Then Exit Sub

        allsubs.removeListViewVarByType(lstxvar, "the test", 1, 7)
        allsubs.removeListViewVarByType(lstyvar, "the test", 1, 7)

        ' Rechecked because the removal above may have emptied the lists.
        If lstxvar.Items.Count < 1 Then Exit Sub
        If lstyvar.Items.Count < 1 And lstxvar.Items.Count < 2 Then Exit Sub

        If cbxmethod.Text.Trim = "" Then cbxmethod.Text = cbxmethod.Items(0).ToString

        If Not lstxvar.Items.Count = lstyvar.Items.Count Then chkpair.Checked = False

        ' Star delimiters make InStr match whole names: "*AGE*" is found in "*WT*AGE*" but not in
        ' "*AGE2*WT*".
        xvars = "*" + allsubs.joinListViewVarName(lstxvar, 1, "*") + "*"
        yvars = "*" + allsubs.joinListViewVarName(lstyvar, 1, "*") + "*"
        struby = ""
        If cbxbyvar.Text.Trim > "" Then
            struby = "*" + Trim(Split(cbxbyvar.Text, ":")(0)) + "*"
            If InStr(1, xvars, struby, vbTextCompare) > 0 Then
                MsgBox(struby + " could not be both measurement and Stratified variable!")
                Exit Sub
            End If
            If InStr(1, yvars, struby, vbTextCompare) > 0 Then
                MsgBox(struby + " could not be both measurement and Stratified variable!")
                Exit Sub
            End If
        End If

        ' Fills strtbparm and strtbvset before the save; a failed save stops before any code is
        ' written.
        getStrTbVset()
        If Not allsubs.saveTable(txttitle.Text.Trim) Then Exit Sub

        ' Writing the code must come before running it.
        If a0.runpcsas Or a0.readServerSettingPassed Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If


    End Sub


    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        ' Help is looked up by the form's name.
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub chkpair_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkpair.CheckedChanged
        ' Unchecking here raises this event once more, which then finds the box already off, so
        ' the box cannot stay checked with unequal lists.
        If Not lstxvar.Items.Count = lstyvar.Items.Count Then chkpair.Checked = False
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-click opens the selection-condition dialog; double-clicking the label opens
        ' the same dialog.
        If Not e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub
        allsubs.sltcondition(cbxpopslt)
    End Sub

    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        allsubs.sltcondition(cbxpopslt)
    End Sub

End Class
