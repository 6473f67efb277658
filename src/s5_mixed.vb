''' <summary>
''' Form that gathers the settings for a mixed model regression table: dependent variable,
''' covariates (each may carry an "R" random-effect mark in sub-item 4), by variable, subject ID,
''' random intercept, correlation, distribution, population selection and title. loadform prepares
''' the controls and, for an existing table, importTable restores them from the stored
''' Chr(0)-separated value set. btnrun_Click validates the choices, packs them with getStrTbVset
''' into the two public strings, saves the table through allsubs and may then have MainFrame write
''' and run code. Focus and drop handlers bold the active label and record the active control in
''' MainFrame.curLstObj.
''' </summary>
Public Class s5_mixed
    ''' <summary>
    ''' Set from loadform's importTableNumber, except when loadform returns early on -1.
    ''' </summary>
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    ''' <summary>
    ''' Filled together by getStrTbVset: parameter names and their values, parallel fields joined
    ''' with Chr(0).
    ''' </summary>
    Public strtbvset, strtbparm As String
    Public sasmacLsbName As String

    Private Sub my_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In this case the button only saves; btnrun_Click skips writing and running code unless
        ' a0.runpcsas is set.
        If (a0.rununixsas And Not a0.readServerSettingPassed) Then
            Me.btnrun.Text = "Save"
        End If
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub

    Public Sub getStrTbVset()
        ' A VB bound of 12 gives 13 slots (0 to 12); slot 12 is never assigned.
        Dim strtbparmarr(12), strtbvsetarr(12) As String
        strtbparmarr(0) = "yvar"
        ' Combo text has the form "NAME: label", as built by the drop handlers, so the part before
        ' the first colon is kept; "AGE: Age in years" gives "AGE".
        strtbvsetarr(0) = Split(Me.cbxyvar.Text.ToString(), ":")(0).ToUpper

        strtbparmarr(1) = "method"
        strtbvsetarr(1) = Split(Me.cbxdist.Text.ToString(), ":")(0)

        strtbparmarr(2) = "xvar"
        strtbvsetarr(2) = allsubs.joinListViewVarName(Me.lstcovf, 1, " ")

        strtbparmarr(3) = "random"
        strtbvsetarr(3) = ""
        ' Collects the names (sub-item 1) of covariate rows marked "R", each prefixed by a space;
        ' rows AGE(R), SEX, BMI(R) give " AGE BMI". Rows with fewer than five sub-items are
        ' skipped.
        For i = 0 To Me.lstcovf.Items.Count - 1 Step 1
            If Me.lstcovf.Items(i).SubItems.Count >= 5 Then
                If Me.lstcovf.Items(i).SubItems(4).Text.Trim = "R" Then
                    strtbvsetarr(3) = strtbvsetarr(3) + " " + Me.lstcovf.Items(i).SubItems(1).Text.Trim
                End If
            End If
        Next

        strtbparmarr(4) = "byvar"
        strtbvsetarr(4) = Split(Me.cbxbyvar.Text.ToString(), ":")(0).ToUpper

        strtbparmarr(5) = "subject"
        strtbvsetarr(5) = Trim(Split(Me.cbxsubj.Text, ":")(0)).ToUpper

        strtbparmarr(6) = "rdmint"
        ' Stored as "1" or "0"; importTable compares this field with the number 1.
        If Me.chkrdmintercept.Checked Then
            strtbvsetarr(6) = "1"
        Else
            strtbvsetarr(6) = "0"
        End If

        strtbparmarr(7) = "corr"
        strtbvsetarr(7) = Split(Me.cbxcorr.Text, ":")(0)

        strtbparmarr(8) = "class"
        strtbvsetarr(8) = allsubs.joinListViewVarClassName(Me.lstcovf, 2)

        strtbparmarr(9) = "where"
        strtbvsetarr(9) = Split(Me.cbxpopslt.Text, ":")(0)

        strtbparmarr(10) = "title"
        strtbvsetarr(10) = Me.txttitle.Text.Trim

        strtbparmarr(11) = "outfile"
        strtbvsetarr(11) = ""

        ' Position k of strtbparm names position k of strtbvset, and importTable reads the values
        ' back by position only.
        strtbparm = Join(strtbparmarr, Chr(0))
        strtbvset = Join(strtbvsetarr, Chr(0))
    End Sub

    Public Sub loadform(importTableNumber As Integer, tbidx As Integer, tbname As String)
        Me.thisTableIndex = tbidx
        Me.sasmacLsbName = tbname
        MainFrame.curFormObj = Me

        chkrdmintercept.Checked = True

        ' -1 stops after the random intercept box is ticked, before combos are filled or defaults
        ' set.
        If importTableNumber = -1 Then Return
        allsubs.addPopsltCbxItems(Me.cbxpopslt)
        allsubs.addVar2Cbx(Me.cbxsubj, 0, True)

        Call Me.unboldlabel()

        Me.thisTableNumber = importTableNumber
        ' 0 skips the import but still applies the defaults below.
        If importTableNumber > 0 Then
            Call Me.importTable(importTableNumber)
        End If

        If Me.txttitle.Text.Trim = "" Then Me.txttitle.Text = "Mixed model regression"
        ' Empty combos default to their first item; an empty item list would make Items(0) fail.
        If Me.cbxpopslt.Text.Trim = "" Then Me.cbxpopslt.Text = Me.cbxpopslt.Items(0).ToString
        If Me.cbxcorr.Text.Trim = "" Then Me.cbxcorr.Text = Me.cbxcorr.Items(0).ToString
        If Me.cbxdist.Text.Trim = "" Then Me.cbxdist.Text = Me.cbxdist.Items(0).ToString
    End Sub

    Public Sub importTable(ByVal n As Integer)
        ' Any failing step, such as a stored set with too few fields, is skipped and the remaining
        ' controls are still filled.
        On Error Resume Next
        Call allsubs.refreshForm(Me)

        chkrdmintercept.Checked = True
        ' The title field stored in the value set replaces this one further down.
        Me.txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)
        Dim parms() As String = Split(a0.strtbvset(n), Chr(0))
        Call allsubs.varname2cbxtext(parms(0), Me.cbxyvar)
        Me.cbxdist.Text = parms(1)

        Call allsubs.varname2ListviewItem(parms(2), Me.lstcovf)
        For i = 0 To Me.lstcovf.Items.Count - 1 Step 1
            ' Pads each row so that sub-item 4, which holds the "R" mark, always exists.
            If Me.lstcovf.Items(i).SubItems.Count < 5 Then Me.lstcovf.Items(i).SubItems.Add("")
            ' Surrounding both strings with spaces makes this a whole-name, case-insensitive
            ' match; " AGE BMI" marks BMI but not a variable named AG.
            If InStr(" " + parms(3) + " ", " " + Me.lstcovf.Items(i).SubItems(1).Text.Trim + " ", CompareMethod.Text) > 0 Then
                Me.lstcovf.Items(i).SubItems(4).Text = "R"
            End If
        Next

        Call allsubs.varname2cbxtext(parms(4), Me.cbxbyvar)
        Call allsubs.varname2cbxtext(parms(5), Me.cbxsubj)
        If parms(6) = 1 Then
            chkrdmintercept.Checked = True
        Else
            chkrdmintercept.Checked = False
        End If
        Me.cbxcorr.Text = parms(7)

        Call allsubs.parmset2CbxPopslt(parms(9), Me.cbxpopslt)

        Me.txttitle.Text = parms(10)
    End Sub

    ''' <summary>
    ''' Resets four labels to regular; the focus and drop handlers call it before bolding their own
    ''' label.
    ''' </summary>
    Public Sub unboldlabel()
        lblcovf.Font = New Drawing.Font(lblcovf.Font, FontStyle.Regular)
        lblbyvar.Font = New Drawing.Font(lblbyvar.Font, FontStyle.Regular)
        lblyvar.Font = New Drawing.Font(lblyvar.Font, FontStyle.Regular)
        lbldist.Font = New Drawing.Font(lbldist.Font, FontStyle.Regular)
    End Sub

    Private Sub lstcovf_mouseup(sender As Object, e As MouseEventArgs) Handles lstcovf.MouseUp
        MainFrame.curLstObj = lstcovf
        ' Font is rebuilt only when the label is not already bold.
        If lblcovf.Font.Bold = False Then
            Call unboldlabel()
            lblcovf.Font = New Drawing.Font(lblcovf.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            allsubs.showlstGammXvarContextMenu(lstcovf)
        End If
    End Sub

    Private Sub lstcovf_dClick(sender As Object, e As EventArgs) Handles lstcovf.DoubleClick
        Call allsubs.showTableListViewTheVarCode()
    End Sub

    Private Sub lstcovf_drag(sender As Object, e As System.EventArgs) Handles lstcovf.ItemDrag
        ' -1 tells the combo drop handlers that the drag comes from this list and not from
        ' MainFrame.varvw, so they exit without changes.
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstcovf.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstcovf_dragenter(sender As Object, e As DragEventArgs) Handles lstcovf.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstcovf_DragDrop(sender As Object, e As DragEventArgs) Handles lstcovf.DragDrop
        MainFrame.curLstObj = lstcovf
        ' Drop coordinates are in screen space; GetItemAt gives Nothing when dropped below the
        ' last row, and that is passed on unchanged.
        Dim p As Drawing.Point = lstcovf.PointToClient(New Drawing.Point(e.X, e.Y))
        Dim dragToItem As ListViewItem = lstcovf.GetItemAt(p.X, p.Y)

        allsubs.dragDropTableListView(lstcovf, dragToItem)

        If lblcovf.Font.Bold = False Then
            Call unboldlabel()
            lblcovf.Font = New Drawing.Font(lblcovf.Font, FontStyle.Bold)
        End If

        ' Rows added by the drop may lack the fifth sub-item used for the "R" mark.
        For ii = lstcovf.Items.Count - 1 To 0 Step -1
            If lstcovf.Items(ii).SubItems.Count < 5 Then lstcovf.Items(ii).SubItems.Add("")
        Next
    End Sub
    Private Sub lstcovf_gotfocus(sender As Object, e As EventArgs) Handles lstcovf.GotFocus
        Call unboldlabel()
        lblcovf.Font = New Drawing.Font(lblcovf.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstcovf
    End Sub

    Private Sub cbxdist_gotfocus(sender As Object, e As EventArgs) Handles cbxdist.GotFocus
        Call unboldlabel()
        lbldist.Font = New Drawing.Font(lbldist.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxdist
    End Sub

    Private Sub cbxyvar_dragenter(sender As Object, e As DragEventArgs) Handles cbxyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxyvar_DragDrop(sender As Object, e As DragEventArgs) Handles cbxyvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        ' MainFrame.dragVarToTable is the row index in MainFrame.varvw; columns 2, 3 and 4 are
        ' read as name, label and type.
        Dim varlabel As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim varVlabel As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim vartype As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' The label is appended only when non-empty and different from the name ignoring case:
        ' "AGE"/"Age" stays "AGE", "AGE"/"Age in years" becomes "AGE: Age in years".
        If varVlabel > "" And StrComp(varlabel, varVlabel, CompareMethod.Text) <> 0 Then varlabel = varlabel + ": " + varVlabel
        Me.cbxyvar.Text = varlabel

        If Me.lblyvar.Font.Bold = False Then
            Call unboldlabel()
            Me.lblyvar.Font = New Drawing.Font(Me.lblyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = Me.cbxyvar
        End If
    End Sub
    Private Sub cbxyvar_gotfocus(sender As Object, e As EventArgs) Handles cbxyvar.GotFocus
        Call unboldlabel()
        Me.lblyvar.Font = New Drawing.Font(Me.lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.cbxyvar
        ' The item list is refilled on every focus; the by-variable combo passes 1 here instead of
        ' 0.
        allsubs.addVar2Cbx(Me.cbxyvar, 0, True)
    End Sub
    Private Sub cbxbyvar_dragenter(sender As Object, e As DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxbyvar_DragDrop(sender As Object, e As DragEventArgs) Handles cbxbyvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim varlabel As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim varVlabel As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim vartype As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim


        ' Variables with an empty or "0" type cannot be dropped as the by variable, while
        ' btnrun_Click requires type 0 for the dependent variable.
        If vartype = "" Or vartype = "0" Then Return
        If varVlabel > "" And StrComp(varlabel, varVlabel, CompareMethod.Text) <> 0 Then varlabel = varlabel + ": " + varVlabel
        ' The by variable is left unchanged when it would equal the current dependent text.
        If StrComp(varlabel, Me.cbxyvar.Text.Trim, CompareMethod.Text) <> 0 Then Me.cbxbyvar.Text = varlabel

        If Me.lblbyvar.Font.Bold = False Then
            Call unboldlabel()
            Me.lblbyvar.Font = New Drawing.Font(Me.lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = Me.cbxbyvar
        End If
    End Sub
    Private Sub cbxbyvar_gotfocus(sender As Object, e As EventArgs) Handles cbxbyvar.GotFocus
        Call unboldlabel()
        Me.lblbyvar.Font = New Drawing.Font(Me.lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.cbxbyvar
        allsubs.addVar2Cbx(Me.cbxbyvar, 1, True)
    End Sub

    Private Sub cbxsubj_dragenter(sender As Object, e As DragEventArgs) Handles cbxsubj.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxsubj_DragDrop(sender As Object, e As DragEventArgs) Handles cbxsubj.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim varlabel As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim varVlabel As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        If varVlabel > "" And StrComp(varlabel, varVlabel, CompareMethod.Text) <> 0 Then varlabel = varlabel + ": " + varVlabel

        Me.cbxsubj.Text = varlabel
        If Me.lblsubj.Font.Bold = False Then
            Call unboldlabel()
            Me.lblsubj.Font = New Drawing.Font(Me.lblsubj.Font, FontStyle.Bold)
            MainFrame.curLstObj = Me.cbxsubj
        End If
    End Sub

    Private Sub cbxsubj_gotfocus(sender As Object, e As EventArgs) Handles cbxsubj.GotFocus
        Call unboldlabel()
        Me.lblsubj.Font = New Drawing.Font(Me.lblsubj.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.lblsubj
    End Sub

    Private Sub btnrun_Click(sender As Object, e As EventArgs) Handles btnrun.Click
        ' Checks run in order and the first failure shows a message and stops before anything is
        ' saved.
        If lstcovf.Items.Count < 1 Then
            MsgBox("Missing independent variables!")
            Return
        End If
        If Me.cbxyvar.Text.Trim = "" Then
            MsgBox("Missing dependent variables!")
            Return
        End If
        If Me.cbxsubj.Text.Trim = "" Then
            MsgBox("Missing subject ID variable!")
            Return
        End If

        Dim iv, dv, strat, subj As String
        ' Wrapping names in asterisks lets InStr match whole names only: iv "*AGE*BMI*" contains
        ' "*AGE*" but not "*AG*".
        iv = "*" + allsubs.joinListViewVarName(Me.lstcovf, 1, "*") + "*"
        dv = "*" + Split(Me.cbxyvar.Text.Trim, ":")(0) + "*"
        strat = "*" + Split(Me.cbxbyvar.Text.Trim, ":")(0) + "*"

        ' varname2vartype must return 0 for the dependent variable.
        If allsubs.varname2vartype(Split(Me.cbxyvar.Text.Trim, ":")(0)) <> 0 Then
            MsgBox("Dependent variable should be continuous and fit a Gaussian distribution!")
            Return
        End If
        subj = "*" + Split(Me.cbxsubj.Text.Trim, ":")(0) + "*"
        If InStr(1, iv, dv, CompareMethod.Text) > 0 Then
            MsgBox(dv + " could not be both dependent and independent variable!")
            Return
        End If
        If InStr(1, iv, subj, CompareMethod.Text) > 0 Then
            MsgBox(subj + " could not be both subject and independent variable!")
            Return
        End If
        ' An empty by variable yields "**", which skips both by-variable checks.
        If strat <> "**" Then
            If InStr(1, iv, strat, CompareMethod.Text) > 0 Then
                MsgBox(strat + " could not be both stratified and independent variable!")
                Return
            End If
            If StrComp(dv, strat, CompareMethod.Text) = 0 Then
                MsgBox("Dependent variable should not be same as stratified variable!")
                Return
            End If
        End If

        ' Packing must come before saveTable, which is given only the title.
        Call getStrTbVset()
        If Not (allsubs.saveTable(txttitle.Text.Trim)) Then Return

        ' Saving alone happens when neither PC SAS nor a passed server setting is available.
        If (a0.runpcsas Or a0.readServerSettingPassed) Then
            Call MainFrame.wrtCode4theTable()
            Call MainFrame.runCode()
        End If
    End Sub
    Private Sub btnaboutme_mouseEnter(sender As Object, e As EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show("About this module", btnaboutme)
    End Sub

    Private Sub btnaboutme_mouseLeave(sender As Object, e As EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(btnaboutme)
    End Sub

    Private Sub btnaboutme_Click(sender As Object, e As EventArgs) Handles btnaboutme.Click
        ' Help is looked up by the form's Name.
        allsubs.showHelp(Me.Name.ToString().Trim())
    End Sub
    Private Sub cbxpopslt_mouseRclick(sender As Object, e As MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Right-click on the combo and double-click on its label both open the same
        ' selection-condition editor.
        If (e.Button = MouseButtons.Right) Then
            allsubs.sltcondition(Me.cbxpopslt)
        End If
    End Sub
    Private Sub lblpopslt_dClick(sender As Object, e As EventArgs) Handles lblpopslt.DoubleClick
        allsubs.sltcondition(Me.cbxpopslt)
    End Sub

End Class
