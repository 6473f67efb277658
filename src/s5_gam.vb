''' <summary>
''' Lets the user build one analysis table from a dependent variable, smoothing variables in
''' lstxvar, linear covariates in lstcovf, an optional stratifying variable, a distribution and a
''' population condition. loadform must be called first: it fills the population list and, for a
''' positive table number, calls importTable, which splits a stored null-separated value string back
''' onto the controls. btnrun_Click checks the choices, then calls getStrTbVset to rebuild the
''' parallel strtbparm/strtbvset strings in a fixed slot order, saves the table, and generates and
''' runs code when the run settings allow it. The focus, click and drop handlers share one rule: the
''' input that was touched gets a bold label and becomes MainFrame.curLstObj.
''' </summary>
Public Class s5_gam
    ' thisTableNumber holds the number of the table to be imported
    Public thisTableNumber As Integer
    ''' <summary>
    ''' Set by loadform from tbidx.
    ''' </summary>
    Public thisTableIndex As Integer
    ''' <summary>
    ''' Null-character-joined values from getStrTbVset; value k belongs to name k in strtbparm, so
    ''' slot 0 holds the upper-cased dependent variable name.
    ''' </summary>
    Public strtbvset As String
    ''' <summary>
    ''' Null-character-joined slot names (yvar, sx, df, ...), always eleven entries in the same
    ''' order as strtbvset.
    ''' </summary>
    Public strtbparm As String
    ''' <summary>
    ''' Set by loadform from tbname.
    ''' </summary>
    Public sasmacLsbName As String

    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When rununixsas is set but the server settings have not passed, the button only saves,
        ' because btnrun_Click skips code generation unless runpcsas or readServerSettingPassed
        ' holds.
        If a0.rununixsas And Not a0.readServerSettingPassed Then btnrun.Text = "Save"
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub

    Public Sub getStrTbVset()
        ' Bounds of 10 give eleven slots, 0 to 10, and every slot is assigned below, so Join
        ' always yields eleven fields.
        Dim strArrName(10), strArrValue(10) As String, tmpstr As String = ""

        strArrName(0) = "yvar"
        ' Only the part before the colon is kept, so "age: Age in years" becomes "AGE"; the drop
        ' handlers build that "name: label" form.
        strArrValue(0) = Split(cbxyvar.Text.ToString, ":")(0).ToUpper

        strArrName(1) = "sx"
        strArrValue(1) = joinListViewVarName(lstxvar, 1, " ")

        strArrName(2) = "df"
        ' Degrees of freedom come from column 4 in the same item order as the names in slot 1, so
        ' importTable can pair slots 1 and 2 again.
        strArrValue(2) = joinListViewVarDF(lstxvar, 4, " ")

        strArrName(3) = "covf"
        strArrValue(3) = joinListViewVarName(lstcovf, 1, " ")

        strArrName(4) = "byvar"
        strArrValue(4) = Split(cbxbyvar.Text.ToString, ":")(0).ToUpper

        strArrName(5) = "dist"
        strArrValue(5) = cbxdist.Text.ToString

        strArrName(6) = "link"
        strArrValue(6) = "" ' We always use default link here, specify the link in the dist statement

        strArrName(7) = "class"
        ' Built from the same covariate list as slot 3, but from column 2 and with its own join.
        strArrValue(7) = joinListViewVarClassName(lstcovf, 2)


        strArrName(8) = "where"
        ' importTable passes this slot back to parmset2CbxPopslt when the table is reopened.
        strArrValue(8) = Split(cbxpopslt.Text, ":")(0)

        strArrName(9) = "title"
        strArrValue(9) = txttitle.Text.Trim


        strArrName(10) = "outfile"
        strArrValue(10) = ""

        ' The slot order is the stored format: importTable reads 0 as yvar, 1 and 2 as sx/df, 3 as
        ' covf, 4 as byvar, 5 as dist and 8 as where, so reordering or inserting slots breaks
        ' reopening saved tables.
        strtbparm = Join(strArrName, vbNullChar)
        strtbvset = Join(strArrValue, vbNullChar)
    End Sub

    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        ' Index and name are recorded before the -1 check, so they and curFormObj are set even
        ' when the rest of the setup is skipped.
        thisTableIndex = tbidx
        sasmacLsbName = tbname

        MainFrame.curFormObj = Me
        ' With -1 the population list, labels and table number stay untouched.
        If importTableNumber = -1 Then Exit Sub
        ' Populate the population
        ' This has to be done with all forms
        addPopsltCbxItems(cbxpopslt)
        ' Un-embolden all labels
        unboldlabel()
        ' This form will open the table "importTableNumber"
        thisTableNumber = importTableNumber

        ' A table number of 0 gets only the defaults below; a positive number loads that saved
        ' table first.
        If importTableNumber > 0 Then importTable(importTableNumber)

        ' Defaults fill only blank fields, so an imported title or population survives.
        If txttitle.Text.Trim = "" Then txttitle.Text = "Generalize additive model"
        ' Takes the first population entry, so addPopsltCbxItems must leave at least one item in
        ' the list.
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
    End Sub

    Public Sub importTable(ByVal n As Integer)
        ' After an error, execution continues at the next statement; a stored string with fewer
        ' fields skips only the steps that index past its end.
        On Error Resume Next   ' If this form was not opened by a table then error will occur.
        Dim strArrValue() As String


        ' Clean this form
        refreshForm(Me)
        ' Read each table property & set property to this form
        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)
        ' Slots come back in the order getStrTbVset wrote them; the title is read from strtbtitle,
        ' not from slot 9.
        strArrValue = Split(a0.strtbvset(n), vbNullChar)
        ' Set table variable property to this form
        varname2cbxtext(strArrValue(0), cbxyvar)
        ' Slot 1 names and slot 2 degrees of freedom are restored together into the smoothing
        ' list.
        varname2ListviewSvar(strArrValue(1), strArrValue(2), lstxvar)
        varname2ListviewItem(strArrValue(3), lstcovf)
        varname2cbxtext(strArrValue(4), cbxbyvar)

        cbxdist.Text = strArrValue(5)

        ' The link is saved blank (the distribution's default), so the distribution alone decides.
        If StrComp(strArrValue(5), "gaussian", CompareMethod.Text) = 0 Then chklinear.Checked = True Else chklinear.Checked = False
        ' Case is ignored, so a stored "Binomial" checks chklogistic and clears chklinear; any
        ' name other than gaussian or binomial leaves both boxes unchecked.
        If StrComp(strArrValue(5), "binomial", CompareMethod.Text) = 0 Then chklogistic.Checked = True Else chklogistic.Checked = False

        ' Slots 6, 7, 9 and 10 are not read back.
        parmset2CbxPopslt(strArrValue(8), cbxpopslt)
    End Sub

    Public Sub unboldlabel()
        ' Resets all five input labels so that callers can then bold exactly one; lblpopslt is not
        ' included.
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblcovf.Font = New Font(lblcovf.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
        lbldist.Font = New Font(lbldist.Font, FontStyle.Regular)
    End Sub

    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        ' The bold test avoids rebuilding fonts when this label is already highlighted.
        If lblxvar.Font.Bold = False Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If

        If e.Button = MouseButtons.Right Then showlstYvarContextMenu(lstxvar, 3, 0)
    End Sub
    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lstxvar.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub

    '*** To drag and drop varlist to tbvar listbox    
    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        ' A negative dragVarToTable makes the cbxyvar and cbxbyvar drop handlers exit, so items
        ' dragged out of this list cannot fill those boxes.
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstxvar_dragenter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar
        Dim p As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim dropITM As ListViewItem = lstxvar.GetItemAt(p.X, p.Y)
        ' Variables already in the list were checked when they were dropped.
        Dim kept As String = "*" & joinListViewVarName(lstxvar, 1, "*") & "*"
        ' kept was captured before this call adds the dropped items, so the loop below questions
        ' only new variables; with AGE already present, kept is "*AGE*" and dropping BMI checks
        ' BMI alone.
        dragDropTableListViewYvar(lstxvar, dropITM, "0")

        If lblxvar.Font.Bold = False Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If

        ' Remove categorical variables
        For i As Integer = lstxvar.Items.Count - 1 To 0 Step -1
            ' The loop runs backwards so removing item i does not shift the indexes still to be
            ' visited.
            Dim tmp As String = lstxvar.Items(i).SubItems(3).Text.Trim
            Dim v As String = lstxvar.Items(i).SubItems(1).Text
            If InStr(1, kept, "*" & v.Trim & "*", CompareMethod.Text) > 0 Then Continue For

            ' Column 3 decides: 5 or more asks whether to keep the variable as continuous, a value
            ' above 0 and below 5 removes it at once, and 0 keeps it silently.
            If tmp >= 5 Then
                If MsgBox(v & " is a categorical variable, do you want to treat it as continuous?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    lstxvar.Items(i).Remove()
                End If
            ElseIf tmp > 0 Then
                MsgBox(v & " is not a continuous variable, removed!")
                lstxvar.Items(i).Remove()
            End If
        Next
    End Sub
    Private Sub lstxvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub


    Private Sub lstcovf_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseUp
        MainFrame.curLstObj = lstcovf
        If lblcovf.Font.Bold = False Then
            unboldlabel()
            lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        End If

        ' The covariate list uses the general list context menu rather than the one used for
        ' lstxvar.
        If e.Button = MouseButtons.Right Then showListviewContextMenu(lstcovf)
    End Sub
    Private Sub lstcovf_dClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lstcovf.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub

    '*** To drag and drop varlist to tbvar listbox    
    Private Sub lstcovf_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcovf.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstcovf.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstcovf_dragenter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstcovf_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles lstcovf.DragDrop
        MainFrame.curLstObj = lstcovf
        Dim p As Point = lstcovf.PointToClient(New Point(e.X, e.Y))
        Dim dropITM As ListViewItem = lstcovf.GetItemAt(p.X, p.Y)
        ' Unlike lstxvar, dropped covariates are not filtered by column 3.
        dragDropTableListView(lstcovf, dropITM)

        If lblcovf.Font.Bold = False Then
            unboldlabel()
            lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstcovf_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstcovf.GotFocus
        unboldlabel()
        lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstcovf

    End Sub

    Private Sub cbxdist_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxdist.GotFocus
        unboldlabel()
        lbldist.Font = New Font(lbldist.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxdist
    End Sub

    Private Sub cbxyvar_dragenter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxyvar_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxyvar.DragDrop
        ' A negative index means the drag did not start from MainFrame.varvw, for example a drag
        ' out of lstxvar or lstcovf.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim v As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim vl As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim t As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' With name "age" and label "Age in years" the box shows "age: Age in years"; if the label
        ' is empty or equals the name ignoring case, only the name is shown.
        If vl > "" And StrComp(v, vl, CompareMethod.Text) <> 0 Then v = v & ": " & vl
        cbxyvar.Text = v

        If lblyvar.Font.Bold = False Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxyvar
        End If
    End Sub
    Private Sub cbxyvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxyvar.GotFocus
        unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxyvar

        ' The list is refilled each time the box gains focus.
        addVar2Cbx(cbxyvar, 2, True)
    End Sub
    Private Sub cbxyvar_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxyvar.SelectedIndexChanged
        ' Picking a dependent variable can set the distribution and check boxes through
        ' autosetdistlink.
        autosetdistlink()
    End Sub

    Private Sub cbxbyvar_dragenter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxbyvar_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim v As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim vl As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim t As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' A variable whose column 4 is blank or "0" cannot be a stratifying variable, and the drop
        ' is ignored.
        If t = "" Or t = "0" Then Exit Sub
        If vl > "" And StrComp(v, vl, CompareMethod.Text) <> 0 Then v = v & ": " & vl
        ' The same text as the dependent variable is refused, leaving the previous stratifying
        ' variable in place.
        If StrComp(v, cbxyvar.Text.Trim, CompareMethod.Text) <> 0 Then cbxbyvar.Text = v


        If lblbyvar.Font.Bold = False Then
            unboldlabel()
            lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxbyvar
        End If

    End Sub
    Private Sub cbxbyvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar

        addVar2Cbx(cbxbyvar, 1, True)
    End Sub

    Private Sub chklinear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklinear.Click
        If chklinear.Checked Then
            ' Item 0 of cbxdist is the gaussian entry and item 1 the binomial one, so the item
            ' order in the list matters; unchecking a box leaves the distribution as it was.
            cbxdist.Text = cbxdist.Items(0).ToString
            chklogistic.Checked = False
        End If
    End Sub

    Private Sub chklogistic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklogistic.Click
        If chklogistic.Checked Then
            cbxdist.Text = cbxdist.Items(1).ToString
            chklinear.Checked = False
        End If
    End Sub

    Public Sub autosetdistlink()
        ' A checked box wins; the dependent variable decides only when neither box is checked and
        ' the distribution is still blank.
        If chklinear.Checked Then
            cbxdist.Text = cbxdist.Items(0).ToString
        ElseIf chklogistic.Checked Then
            cbxdist.Text = cbxdist.Items(1).ToString
        ElseIf cbxdist.Text.Trim = "" Then
            ' automatically set distribution, link and ... options
            Dim j As Object, y As String

            y = Split(cbxyvar.Text.Trim, ":")(0)
            ' Without a dependent variable nothing is changed.
            If y = "" Then Exit Sub

            j = varname2varid(y)
            ' Field 1 of the variable's null-separated entry decides: 2 picks item 1 and the
            ' logistic box, and any other value picks item 0 and the linear box.
            y = Split(a0.vtxt(j), vbNullChar)(1)
            If y = 2 Then
                ' dependent Y is a dichotomous variable
                ' so logistic on       
                If cbxdist.Text.Trim = "" Then cbxdist.Text = cbxdist.Items(1).ToString ' binomial link:logit
                chklogistic.Checked = True
                chklinear.Checked = False
            Else
                If cbxdist.Text.Trim = "" Then cbxdist.Text = cbxdist.Items(0).ToString ' gaussian link:identity
                chklinear.Checked = True
                chklogistic.Checked = False
            End If
        End If
    End Sub

    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        Dim s1, s2, s, v, sb As String

        If lstxvar.Items.Count < 1 Then
            MsgBox("Missing independent variables!")
        ElseIf cbxyvar.Text.Trim = "" Then
            MsgBox("Missing dependent variables!")
        Else
            ' Wrapping names in asterisks makes the InStr tests match whole names: "*AGE*BMI*"
            ' contains "*AGE*" but not "*AG*".
            s1 = "*" & joinListViewVarName(lstxvar, 1, "*") & "*"
            s2 = "*" & joinListViewVarName(lstcovf, 1, "*") & "*"
            s = "*" & Split(cbxyvar.Text.Trim, ":")(0) & "*"
            sb = "*" & Split(cbxbyvar.Text.Trim, ":")(0) & "*"
            ' The dependent variable is checked against both lists before anything is saved.
            If InStr(1, s1, s, CompareMethod.Text) > 0 Then
                MsgBox(s & " could not be both dependent and independent variable!")
            ElseIf InStr(1, s2, s, CompareMethod.Text) > 0 Then
                MsgBox(s & " could not be both dependent and independent variable!")
            Else
                ' "**" means no stratifying variable was chosen, so those checks are skipped.
                If sb <> "**" Then
                    If InStr(1, s1, sb, CompareMethod.Text) > 0 Then
                        MsgBox(sb & " could not be both stratified and independent variable!")
                        Exit Sub
                    ElseIf InStr(1, s2, sb, CompareMethod.Text) > 0 Then
                        MsgBox(sb & " could not be both stratified and independent variable!")
                        Exit Sub
                    ElseIf StrComp(s, sb, CompareMethod.Text) = 0 Then
                        MsgBox("Dependent variable should not be same as stratified variable!")
                        Exit Sub
                    End If
                End If

                For i As Integer = 0 To lstxvar.Items.Count - 1
                    ' Each smoothing variable is checked against the covariates; the message shows
                    ' column 2 of the item rather than its name.
                    v = "*" & lstxvar.Items(i).SubItems(1).Text.Trim & "*"
                    If InStr(1, s2, v, CompareMethod.Text) > 0 Then
                        MsgBox(lstxvar.Items(i).SubItems(2).Text & " could not be both smoothing and linear variable!")
                        Exit Sub
                    End If
                Next


                ' automatically set distribution, link and ... options
                If cbxdist.Text.Trim = "" Then autosetdistlink()

                ' This follows the automatic distribution choice, so the chosen distribution is
                ' stored in slot 5.
                getStrTbVset()
                ' A failed save stops here, before any code is written or run.
                If Not saveTable(txttitle.Text.Trim) Then Exit Sub

                ' When neither flag holds, the table is only saved, which matches the "Save"
                ' caption set in my_Load.
                If a0.runpcsas Or a0.readServerSettingPassed Then
                    MainFrame.wrtCode4theTable()
                    MainFrame.runCode()
                End If
            End If
        End If
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        ' The help topic is chosen by the form's name.
        showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-click opens the condition editor; a double-click on lblpopslt opens it too.
        If e.Button <> MouseButtons.Right Then Exit Sub
        sltcondition(cbxpopslt)
    End Sub
    Private Sub lblpopslt_dClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub
End Class
