''' <summary>
''' Collects the settings for a multivariate regression with several dependent variables and saves
''' them as a table. Inputs are the dependent list (lstyvar), one risk factor (cbxxvar), covariates
''' (lstcovf), an optional stratifier (cbxbyvar), distribution and link, a population selection and
''' a title. loadform must run first: it records the table index and name, and may restore a saved
''' table through importTable. btnrun checks the inputs and fills in a missing distribution or link.
''' It then packs everything with getStrTbVset, saves, and may write and run the code through
''' MainFrame. The focus, mouse and drop handlers bold the label of the active input and keep
''' MainFrame.curLstObj on that control.
''' </summary>
Public Class s9_mvgee
    ''' <summary>
    ''' Set by loadform. thisTableNumber is the imported table number (0 means none was imported)
    ''' and is left unchanged when loadform gets -1.
    ''' </summary>
    Public thisTableNumber, thisTableIndex As Integer
    ''' <summary>
    ''' Built by getStrTbVset as Chr(0)-joined values whose positions match the names in strtbparm.
    ''' importTable reads a stored value string back by the same positions.
    ''' </summary>
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String

    Private Sub my_Load(sender As Object, e As EventArgs) Handles Me.Load
        If a0.rununixsas And Not a0.readServerSettingPassed Then btnrun.Text = "Save"
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub

    Sub getStrTbVset()
        ' The arrays hold 12 slots but only 0 to 10 are filled, so both joined strings end with
        ' one empty field after the last separator.
        Dim strTbParmName(11), strTbParmValue(11) As String
        Dim tmpVarId As Object
        strTbParmName(0) = "yvar" : strTbParmValue(0) = joinListViewVarName(lstyvar, 1, " ")
        ' The drop handlers show a variable as "name: label", so the text before ':' is the name.
        ' Only the risk factor is upper-cased, and that form is used for the type lookup and the
        ' CLASS list.
        strTbParmName(1) = "xvar" : strTbParmValue(1) = Split(cbxxvar.Text.ToString, ":")(0).ToUpper
        strTbParmName(2) = "covf" : strTbParmValue(2) = joinListViewVarName(lstcovf, 1, " ")
        strTbParmName(3) = "byvar" : strTbParmValue(3) = Split(cbxbyvar.Text.ToString, ":")(0)
        strTbParmName(4) = "dist" : strTbParmValue(4) = Split(cbxdist.Text.ToString, ":")(0)
        strTbParmName(5) = "link" : strTbParmValue(5) = Split(cbxlink.Text.ToString, ":")(0)
        'next line, varname to vartype
        strTbParmName(6) = "xtype"
        ' Field 1 of the Chr(0)-split variable record is kept as xtype and compared numerically
        ' with 2. A later 0 means the risk factor is treated as continuous.
        tmpVarId = varname2varid(strTbParmValue(1))
        strTbParmValue(6) = Split(a0.vtxt(tmpVarId), Chr(0))(1)
        If strTbParmValue(6) > 2 Then 'variable with more than 2 categories, could be character or numerical code
            'check if this variable has a defined coding
            Dim tmpValcode As String = Replace(Split(a0.vtxt(tmpVarId), Chr(0))(2), Chr(9), " ")
            ' Example: xtype "3" shows the coding and asks. Yes sets xtype to 0, so the risk
            ' factor stays out of CLASS. No keeps "3", so it is added. A value of "2" or less
            ' skips the prompt.
            Dim tmpUserConfirmValCode = MsgBox(strTbParmValue(1) & " has following coding: " & tmpValcode & vbCrLf _
                   & "Do you want to treat it as continuous variable?", MsgBoxStyle.YesNo)
            If tmpUserConfirmValCode = MsgBoxResult.Yes Then
                strTbParmValue(6) = 0
            End If
        End If
        strTbParmName(7) = "class" : strTbParmValue(7) = joinListViewVarClassName(lstcovf, 2)
        If strTbParmValue(6) <> 0 Then ' if selected xvar is not continuous then add xvar to CLASS
            ' The risk factor goes in front of the CLASS names taken from the covariate list.
            strTbParmValue(7) = strTbParmValue(1) & " " & strTbParmValue(7)
        End If
        strTbParmName(8) = "where" : strTbParmValue(8) = Split(cbxpopslt.Text, ":")(0)
        strTbParmName(9) = "title" : strTbParmValue(9) = txttitle.Text.Trim
        ' Always empty here, so any output file name has to come from somewhere else.
        strTbParmName(10) = "outfile" : strTbParmValue(10) = ""
        '  outfile - is the out sas7bdat file
        strtbparm = Join(strTbParmName, Chr(0))
        strtbvset = Join(strTbParmValue, Chr(0))
    End Sub

    ''' <summary>
    ''' An importTableNumber of -1 only records the index and name, then returns before the combo
    ''' boxes are filled or defaults set. 0 sets defaults without importing, and a positive number
    ''' imports that table first.
    ''' </summary>
    Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        If importTableNumber = -1 Then Return 'Don't import table. I arrive here from copy element from the same table
        addPopsltCbxItems(cbxpopslt)
        unboldlabel()
        thisTableNumber = importTableNumber
        If importTableNumber > 0 Then importTable(importTableNumber)
        If txttitle.Text.Trim = "" Then txttitle.Text = "Multivariate regression using GEE"
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
    End Sub

    Sub importTable(ByVal n As Integer)
        ' Any failing step is skipped and the rest still run, for example when a stored string has
        ' fewer fields than expected.
        On Error Resume Next
        Dim tmpparm() As String
        ' Clears the form before it is refilled from the stored strings.
        refreshForm(Me)
        '1.1 re-display the table
        Me.txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)
        ' Positions follow getStrTbVset: 0 yvar, 1 xvar, 2 covf, 3 byvar, 4 dist, 5 link, 8 where.
        ' The title comes from a separate stored string rather than position 9.
        tmpparm = Split(a0.strtbvset(n), Chr(0))
        varname2ListviewItem(tmpparm(0), lstyvar)
        varname2cbxtext(tmpparm(1), cbxxvar)
        varname2ListviewItem(tmpparm(2), lstcovf)
        varname2cbxtext(tmpparm(3), cbxbyvar)
        cbxdist.Text = tmpparm(4)
        cbxlink.Text = tmpparm(5)
        ' The checkboxes show whether the stored pair is one of the presets. For example,
        ' "binomial" with "logit" ticks logistic, and any other pair leaves both unticked.
        If (tmpparm(4) = "normal" Or tmpparm(4) = "gaussian") And tmpparm(5) = "identity" Then
            chklinear.Checked = True
        Else
            chklinear.Checked = False
        End If
        If tmpparm(4) = "binomial" And tmpparm(5) = "logit" Then
            chklogistic.Checked = True
        Else
            chklogistic.Checked = False
        End If
        parmset2CbxPopslt(tmpparm(8), cbxpopslt)
    End Sub

    ''' <summary>
    ''' Resets all six input labels to regular, but not the selection label. Callers then bold the
    ''' one that belongs to the active control.
    ''' </summary>
    Sub unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblcovf.Font = New Font(lblcovf.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
        lbldist.Font = New Font(lbldist.Font, FontStyle.Regular)
        lbllink.Font = New Font(lbllink.Font, FontStyle.Regular)
    End Sub

    Private Sub lstyvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseUp
        MainFrame.curLstObj = lstyvar
        ' Rebuilds the fonts only when this label is not already bold.
        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            showListviewContextMenu(lstyvar)
        End If
    End Sub
    Private Sub lstyvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.ItemDrag
        ' -1 marks a drag that starts inside this form. The combo box drop handlers ignore a drop
        ' while it is -1.
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstyvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        MainFrame.curLstObj = lstyvar
        Dim updatePoint As Point = lstyvar.PointToClient(New Point(e.X, e.Y))
        ' GetItemAt returns Nothing when the drop lands below the last item. That value is passed
        ' on to dragDropTableListView as it is.
        Dim updateItem As ListViewItem = lstyvar.GetItemAt(updatePoint.X, updatePoint.Y)
        dragDropTableListView(lstyvar, updateItem)
        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.GotFocus
        unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstyvar
    End Sub

    Private Sub lstcovf_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseUp
        MainFrame.curLstObj = lstcovf
        If Not lblcovf.Font.Bold Then
            unboldlabel()
            lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            showListviewContextMenu(lstcovf)
        End If
    End Sub
    Private Sub lstcovf_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub
    Private Sub lstcovf_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcovf.ItemDrag
        ' Same in-form drag marker as the dependent list, so the combo box drops ignore it.
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstcovf.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstcovf_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstcovf_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragDrop
        MainFrame.curLstObj = lstcovf
        Dim updatePoint As Point = lstcovf.PointToClient(New Point(e.X, e.Y))
        Dim updateItem As ListViewItem = lstcovf.GetItemAt(updatePoint.X, updatePoint.Y)
        dragDropTableListView(lstcovf, updateItem)
        If Not lblcovf.Font.Bold Then
            unboldlabel()
            lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstcovf_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcovf.GotFocus
        unboldlabel()
        lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstcovf
    End Sub
    Private Sub cbxdist_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxdist.GotFocus
        unboldlabel()
        lbldist.Font = New Font(lbldist.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxdist
    End Sub
    Private Sub cbxlink_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxlink.GotFocus
        unboldlabel()
        lbllink.Font = New Font(lbllink.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxlink
    End Sub

    Private Sub cbxxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxxvar.DragDrop
        Dim tmpvarName, tmpvarlabel, tmpvartype As String
        ' A value of 0 or more is the row of MainFrame.varvw being dragged. Sub-items 2, 3 and 4
        ' hold its name, label and type.
        If MainFrame.dragVarToTable < 0 Then Return
        tmpvarName = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        tmpvarlabel = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        tmpvartype = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        ' The label is added only when it is not empty and differs from the name without regard to
        ' case. "AGE" with label "age" stays "AGE", while label "Age in years" gives "AGE: Age in
        ' years".
        If tmpvarlabel > "" And StrComp(tmpvarName, tmpvarlabel, CompareMethod.Text) <> 0 Then tmpvarName = tmpvarName & ": " & tmpvarlabel
        cbxxvar.Text = tmpvarName
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxxvar
        End If
    End Sub
    Private Sub cbxxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxxvar
        addVar2Cbx(cbxxvar, 2, True)
    End Sub

    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        Dim tmpvarName, tmpvarlabel, tmpvartype As String
        If MainFrame.dragVarToTable < 0 Then Return
        tmpvarName = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        tmpvarlabel = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        tmpvartype = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        ' Variables whose type is empty or "0" are refused, so only categorical ones can become
        ' the stratifier.
        If tmpvartype = "" Or tmpvartype = "0" Then Return 'only selected categorical variables can be taken in
        If tmpvarlabel > "" And StrComp(tmpvarName, tmpvarlabel, CompareMethod.Text) <> 0 Then tmpvarName = tmpvarName & ": " & tmpvarlabel
        cbxbyvar.Text = tmpvarName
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
        addVar2Cbx(cbxbyvar, 1, True)
    End Sub

    Private Sub chklinear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklinear.Click
        ' Item 0 of each list is the linear pair. Unticking the box leaves the distribution and
        ' link as they are.
        If chklinear.Checked Then
            cbxdist.Text = cbxdist.Items(0).ToString
            cbxlink.Text = cbxlink.Items(0).ToString
            chklogistic.Checked = False
        End If
    End Sub

    Private Sub chklogistic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklogistic.Click
        ' Item 1 of each list is the logistic pair, and ticking it unticks linear.
        If chklogistic.Checked Then
            cbxdist.Text = cbxdist.Items(1).ToString
            cbxlink.Text = cbxlink.Items(1).ToString
            chklinear.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Precedence: a ticked preset wins. If both boxes are empty, the type of the first dependent
    ''' variable decides. Otherwise only the empty one is filled, from the selected position of the
    ''' other.
    ''' </summary>
    Sub autosetdistlink()
        If chklinear.Checked Then
            cbxdist.Text = cbxdist.Items(0).ToString
            cbxlink.Text = cbxlink.Items(0).ToString
        ElseIf chklogistic.Checked Then
            cbxdist.Text = cbxdist.Items(1).ToString
            cbxlink.Text = cbxlink.Items(1).ToString
        ElseIf cbxdist.Text.Trim = "" And cbxlink.Text.Trim = "" And lstyvar.Items.Count > 0 Then
            Dim firstyvarvtype = lstyvar.Items(0).SubItems(3).Text
            ' Sub-item 3 is the variable type. Type 2 picks the logistic pair, and any other type
            ' picks the linear pair.
            If firstyvarvtype = 2 Then
                If cbxdist.Text.Trim = "" Then cbxdist.Text = cbxdist.Items(1).ToString
                If cbxlink.Text.Trim = "" Then cbxlink.Text = cbxlink.Items(1).ToString
                chklogistic.Checked = True
                chklinear.Checked = False
            Else
                If cbxdist.Text.Trim = "" Then cbxdist.Text = cbxdist.Items(0).ToString
                If cbxlink.Text.Trim = "" Then cbxlink.Text = cbxlink.Items(0).ToString
                chklinear.Checked = True
                chklogistic.Checked = False
            End If
        ElseIf cbxlink.Text.Trim = "" Then
            ' The link is the one the chosen distribution names, looked up by its list position,
            ' so reordering either item list needs this map changed too.
            cbxlink.Text = cbxlink.Items(Split("0 1 2 8 2 9 2 3 2 2")(cbxdist.SelectedIndex)).ToString
        ElseIf cbxdist.Text.Trim = "" Then
            ' The reverse case: the distribution that goes with the selected link.
            cbxdist.Text = cbxdist.Items(Split("0 1 2 7 1 7 1 7 3 5 0")(cbxlink.SelectedIndex)).ToString
        End If
    End Sub
    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        ' A multivariate model needs at least two dependent variables.
        If lstyvar.Items.Count < 2 Then
            MsgBox("Number of dependent variables should >=2")
            Return
        End If
        If cbxxvar.Text.Trim = "" Then
            MsgBox("Missing risk factor!")
            Return
        End If
        '2. check if the dependent variable are all categorical or continuous
        Dim firstyvarvtype = lstyvar.Items(0).SubItems(3).Text
        ' The same-type check runs only when the first type is 0 or 2. For example, types "0" then
        ' "2" are refused, while a first type of "1" skips the check.
        If firstyvarvtype = 0 Or firstyvarvtype = 2 Then
            For ii = 1 To lstyvar.Items.Count - 1
                If lstyvar.Items(ii).SubItems(3).Text <> firstyvarvtype Then
                    MsgBox("Outcome variables should be in same type (categorical or continuous)!")
                    Return
                End If
            Next
        End If
        '3. check if the risk factor or the stratified variable is one of the dependent variables
        Dim lstyvarText As String, tmpxvar As String, tmpbyvar As String
        ' Wrapping every name in '*' makes the search match whole names only. For dependents A and
        ' BC the text is "*A*BC*", so "*B*" is not found but "*BC*" is. The comparison ignores
        ' case.
        lstyvarText = "*" & joinListViewVarName(lstyvar, 1, "*") & "*"
        tmpxvar = "*" & Split(cbxxvar.Text.Trim, ":")(0) & "*"
        tmpbyvar = "*" & Split(cbxbyvar.Text.Trim, ":")(0) & "*"
        If InStr(1, lstyvarText, tmpxvar, CompareMethod.Text) > 0 Then
            MsgBox(tmpxvar & " could not be both dependent and independent variable!")
            Return
        End If
        ' "**" means no stratifier was chosen, so those checks are skipped.
        If tmpbyvar <> "**" Then
            If InStr(1, lstyvarText, tmpbyvar, CompareMethod.Text) > 0 Then
                MsgBox(tmpbyvar & " could not be both stratified and dependent variable!")
                Return
            End If
            If StrComp(tmpxvar, tmpbyvar, CompareMethod.Text) = 0 Then
                MsgBox("Risk factor should not be same as stratified variable!")
                Return
            End If
        End If
        '4.3 auto set dist and link if not selected
        If cbxdist.Text.Trim = "" Or cbxlink.Text.Trim = "" Then autosetdistlink()
        ' Packs the current inputs before saving. A False from saveTable stops before any code is
        ' written.
        getStrTbVset()
        If Not saveTable(txttitle.Text.Trim) Then Return
        ' When neither flag is set the table is only saved, which matches the "Save" caption
        ' my_Load gives the button.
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
        ' Help is looked up by the form's Name.
        showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-button release opens the selection-condition dialog. A double click on its
        ' label opens the same dialog.
        If e.Button <> Windows.Forms.MouseButtons.Right Then Return
        sltcondition(cbxpopslt)
    End Sub
    Private Sub lblpopslt_dClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub
End Class
