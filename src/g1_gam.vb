Public Class g1_gam
    Public thisTableNumber As Integer 'the No. of the table entry in the opened proj
    Public thisTableIndex As Integer 'the Index of the table object in form
    Public strtbvset As String 'the String of the table variable set
    Public strtbparm As String 'the initial string of the table parameter set

    Public sasmacLsbName As String 'the sas macro program name for this particular table

    Private Sub form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
        ' Without runpcsas, running depends on the server settings check. If that check failed,
        ' the button is disabled.
        If Not a0.runpcsas Then Me.btnrun.Text = "Run"
        If Not a0.runpcsas And Not a0.readServerSettingPassed Then Me.btnrun.Enabled = False
    End Sub

    Public Sub loadform(ByVal importTableNumber As Integer, tbidx As Integer, tbname As String)

        thisTableIndex = tbidx     'need for output the sas table view
        Me.sasmacLsbName = tbname     'need for output the table program

        MainFrame.curFormObj = Me

        ' With -1 the method returns before the lists, combos and title are filled. Only the table
        ' index, macro name and current form are set.
        If importTableNumber = -1 Then Exit Sub 'entering the second table of a User-defined statistical task without import end-user defined info.

        chkmltx.Visible = False 'initial the checkbox invisible

        allsubs.addPopsltCbxItems(Me.cbxpopslt) 'insert subpopulation selections into combobox

        'insert all variables into combobox
        allsubs.addVar2Cbx(Me.cbxbyvar, 1, True)

        unboldlabel() ' give every metadata label on the interface the regular font

        Me.lblyvar.Font = New Font(Me.lblyvar.Font, FontStyle.Bold) ' give the bold font style to the lblyvar

        ' The outcome list starts as the current list, which matches its bold label.
        MainFrame.curLstObj = Me.lstyvar
        Me.thisTableNumber = importTableNumber

        ' 0 fills the form from the a0 globals. A positive number instead reloads the stored table
        ' entry with that number.
        If importTableNumber = 0 Then InitialInput() 'initial input of a non-user defined task

        If importTableNumber > 0 Then  ' import user-defined information
            ' An imported entry always uses "g1_gam" as its macro name, replacing the tbname
            ' passed in.
            Me.sasmacLsbName = "g1_gam" 'this is for the general_statistics table first generation
            import(importTableNumber)
        End If

        If Me.txttitle.Text.Trim = "" Then Me.txttitle.Text = "Spline smoothing plot"
        ' An empty population selection falls back to the first combo entry.
        If Me.cbxpopslt.Text.Trim = "" Then Me.cbxpopslt.Text = Me.cbxpopslt.Items.Item(0).ToString

    End Sub

    Public Sub InitialInput()

        On Error Resume Next

        'initialize the form
        allsubs.refreshForm(Me)

        'initialize the stratified by variable (byvar)
        If a0.byvar > "" Then
            Me.cbxbyvar.Text = a0.byvar
        Else
            If a0.colvar > "" Then Me.cbxbyvar.Text = a0.colvar
        End If

        ' The stratifying variable is already set at this point, so it survives this early exit
        ' when no Y or X is given.
        If Trim(a0.yvar) = "" And Trim(a0.xvar) = "" Then
            Exit Sub
        End If

        allsubs.inputvarStr2Listview(a0.yvar, Me.lstyvar, True, 2)

        allsubs.inputvarStr2Listview(allsubs.varname2contvname(a0.xvar, True), Me.lstxvar, False, 2)

        allsubs.inputvarStr2Listview(a0.covf, Me.lstcovf, False, 2)

        'putting a lot of xs into one model?
        If Me.lstxvar.Items.Count > 1 Then
            chkmltx.Enabled = True
        Else
            chkmltx.Enabled = False
        End If

        chksctpoint.Checked = False
    End Sub

    ' import info from a predifined task, this case is user defined statistical task
    Public Sub import(n As Integer)
        ' Errors are skipped, so a stored entry with fewer fields than expected leaves the
        ' remaining controls as refreshForm set them.
        On Error Resume Next

        Dim a() As String

        'initialize the form
        allsubs.refreshForm(Me)

        ' Only the text before the first ChrW(0) is used as the title.
        Me.txttitle.Text = Split(a0.strtbtitle(n), ChrW(0))(0)

        'extract the variable setting information
        a = Split(a0.strtbvset(n), ChrW(0))

        allsubs.varname2ListviewYvar(a(0), a(1), "", Me.lstyvar)

        'sub-plot the scatter points? 
        If a(2) = "T" Then
            Me.chksctpoint.Checked = True
        Else
            Me.chksctpoint.Checked = False
        End If

        allsubs.varname2ListviewSvar(a(3), a(4), Me.lstxvar)

        'putting a lot of xs into one model? 
        If a(5) = 0 Then
            Me.chkmltx.Checked = True
        Else
            Me.chkmltx.Checked = False
        End If

        allsubs.varname2ListviewItem(a(6), Me.lstcovf)

        allsubs.varname2cbxtext(a(7), Me.cbxbyvar)


        ' Fields 8, 9 and 11 to 13 are not read back. They are recomputed by getStrTbvset on the
        ' next save.
        allsubs.parmset2CbxPopslt(a(10), Me.cbxpopslt)

    End Sub

    'give every metadata label on the interface the regular font
    Public Sub unboldlabel()
        Me.lbltitle.Font = New Font(Me.lbltitle.Font, FontStyle.Regular)
        Me.lblpopslt.Font = New Font(Me.lblpopslt.Font, FontStyle.Regular)
        Me.lblyvar.Font = New Font(Me.lblyvar.Font, FontStyle.Regular)
        Me.lblxvar.Font = New Font(Me.lblxvar.Font, FontStyle.Regular)
        Me.lblcovf.Font = New Font(Me.lblcovf.Font, FontStyle.Regular)
        Me.lblbyvar.Font = New Font(Me.lblbyvar.Font, FontStyle.Regular)
    End Sub

    'change the form inputs to code
    Public Sub getStrTbvset()
        Dim i, cnt As Integer
        Dim sVarNames() As String
        Dim sVarValues() As String

        cnt = Me.lstxvar.Items.Count - 1

        For i = 0 To cnt
            ' A row with four or fewer subitems has no DF column. Adding "0" gives
            ' joinListViewVarDF a value at index 4 for every row, so the DF list stays aligned
            ' with the sx list.
            If Me.lstxvar.Items.Item(i).SubItems.Count <= 4 Then
                'set default value of df
                Me.lstxvar.Items.Item(i).SubItems.Add("0")
            End If
        Next

        ' Fourteen fields, 0 to 13. import reads them back by position (a(0) to a(7) and a(10)),
        ' so the order here and the indices there must change together.
        ReDim sVarNames(13), sVarValues(13)

        '----------------table information-----
        sVarNames(0) = "yvar"  'the first element in the array
        sVarValues(0) = allsubs.joinListViewVarName(Me.lstyvar, 1, " ")

        sVarNames(1) = "dist"  'the distribution of the outcome
        sVarValues(1) = allsubs.joinListViewVarName(Me.lstyvar, 4, " ")


        sVarNames(2) = "sctpoint"  'scatter plot the original points
        sVarValues(2) = "F"
        If Me.chksctpoint.Checked Then sVarValues(2) = "T"

        sVarNames(3) = "sx"  'the risk factors
        sVarValues(3) = allsubs.joinListViewVarName(Me.lstxvar, 1, " ")

        sVarNames(4) = "df"  'the degrees of freedom
        sVarValues(4) = allsubs.joinListViewVarDF(Me.lstxvar, 4, " ")

        sVarNames(5) = "xmdl" 'put all xs in one model or not
        If Me.chkmltx.Checked Then
            ' The stored flag is inverted: 0 means all Xs go in one model (box checked) and 1
            ' means separate models. import reads a(5) = 0 as checked.
            sVarValues(5) = 0
        Else
            sVarValues(5) = 1
        End If

        sVarNames(6) = "adjvar"  'the adjustment variables
        sVarValues(6) = allsubs.joinListViewVarName(Me.lstcovf, 1, " ")

        sVarNames(7) = "byvar" 'If the byvar/stratification variable exist
        ' Combo text may read "name: label" (see cbxbyvar_DragDrop). Only the part before the
        ' first ":" is stored, so "sex: Gender" becomes "sex".
        sVarValues(7) = Trim(Split(Me.cbxbyvar.Text, ":")(0))

        sVarNames(8) = "class"  'the class variables
        sVarValues(8) = allsubs.joinListViewVarClassName(Me.lstcovf, 3)

        sVarNames(9) = "outdata"  'the output data
        sVarValues(9) = ""

        sVarNames(10) = "where" 'the condition to subset population
        ' Only the text before ":" is kept, so a description after the condition is not stored.
        sVarValues(10) = Split(Me.cbxpopslt.Text, ":")(0) '== necessary to identify only where condition and not other var

        sVarNames(11) = "dev" 'the device
        sVarValues(11) = "gif"

        sVarNames(12) = "title" 'the plot title
        sVarValues(12) = Me.txttitle.Text.ToString


        sVarNames(13) = "outfile" 'the output file
        sVarValues(13) = ""



        '----------------table variable information-----
        Me.strtbparm = Join(sVarNames, ChrW(0)) 'seperate them by Chr(0) to facilitate "split" function
        Me.strtbvset = Join(sVarValues, ChrW(0))
    End Sub

    Private Sub txttitle_gotfocus(sender As Object, e As EventArgs) Handles txttitle.GotFocus
        unboldlabel()
        Me.lbltitle.Font = New Font(Me.lbltitle.Font, FontStyle.Bold) ' give the bold font style to the lbltitle
        MainFrame.curLstObj = Me.txttitle
    End Sub

    Private Sub cbxpopslt_gotfocus(sender As Object, e As EventArgs) Handles cbxpopslt.GotFocus
        unboldlabel()
        Me.lblpopslt.Font = New Font(Me.lblpopslt.Font, FontStyle.Bold) ' give the bold font style to the lblpopslt
        MainFrame.curLstObj = Me.cbxpopslt
    End Sub

    Private Sub lstyvar_mouseup(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseUp
        MainFrame.curLstObj = Me.lstyvar
        ' The font is rebuilt only when the label is not already bold, so repeated clicks do not
        ' create new Font objects.
        If Me.lblyvar.Font.Bold = False Then
            unboldlabel()
            Me.lblyvar.Font = New Font(Me.lblyvar.Font, FontStyle.Bold) ' give the bold font style to the lblyvar
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            allsubs.showlstYvarContextMenu(Me.lstyvar, 1, 0)
        End If
    End Sub

    Private Sub lstyvar_drag(sender As Object, e As System.EventArgs) Handles lstyvar.ItemDrag
        ' -1 means no entry of MainFrame.varvw is the drag source. cbxbyvar_DragDrop uses this
        ' value as an index into that list.
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(Me.lstyvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstyvar_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstyvar_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        Dim dragtotable As ListViewItem

        MainFrame.curLstObj = Me.lstyvar

        'find destination target on the table
        Dim p1 As Point = Me.lstyvar.PointToClient(New Point(e.X, e.Y))

        dragtotable = Me.lstyvar.GetItemAt(p1.X, p1.Y) 'from clientpoint to figure out the listviewitem location

        allsubs.dragDropTableListViewYvar(Me.lstyvar, dragtotable, "")

        If Me.lblyvar.Font.Bold = False Then
            unboldlabel()
            Me.lblyvar.Font = New Font(Me.lblyvar.Font, FontStyle.Bold) ' give the bold font style to the lblyvar
        End If
    End Sub

    Private Sub lstyvar_gotfocus(sender As Object, e As EventArgs) Handles lstyvar.GotFocus
        unboldlabel()
        Me.lblyvar.Font = New Font(Me.lblyvar.Font, FontStyle.Bold) ' give the bold font style to the lblyvar
        MainFrame.curLstObj = Me.lstyvar
    End Sub

    Private Sub lstxvar_mouseup(sender As Object, e As MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = Me.lstxvar
        If Me.lblxvar.Font.Bold = False Then
            unboldlabel()
            Me.lblxvar.Font = New Font(Me.lblxvar.Font, FontStyle.Bold) ' give the bold font style to the lblxvar
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            allsubs.showlstYvarContextMenu(Me.lstxvar, 3, 0)
        End If
    End Sub

    Private Sub lstxvar_dClick(sender As Object, e As MouseEventArgs) Handles lstxvar.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub

    Private Sub lstxvar_drag(sender As Object, e As System.EventArgs) Handles lstxvar.ItemDrag
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(Me.lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstxvar_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstxvar_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        Dim dragtotable As ListViewItem

        MainFrame.curLstObj = Me.lstxvar

        'find destination target on the table
        Dim p1 As Point = Me.lstxvar.PointToClient(New Point(e.X, e.Y))

        dragtotable = Me.lstxvar.GetItemAt(p1.X, p1.Y) 'from clientpoint to figure out the listviewitem location

        ' names already in the X list before this drop; those rows were checked on earlier drops
        Dim keptxvars As String = ""
        If Me.lstxvar.Items.Count > 0 Then keptxvars = "*" & allsubs.joinListViewVarName(Me.lstxvar, 1, "*") & "*"

        allsubs.dragDropTableListViewYvar(Me.lstxvar, dragtotable, "0")

        If Me.lblxvar.Font.Bold = False Then
            unboldlabel()
            Me.lblxvar.Font = New Font(Me.lblxvar.Font, FontStyle.Bold)
        End If

        Dim cnt, ii As Integer
        Dim ddftype, ddfname As String

        'remove non-continuous variables from the lstxvar listbox
        cnt = Me.lstxvar.Items.Count - 1

        ' Loop backwards because removing a row shifts the indices of the rows after it.
        For ii = cnt To 0 Step -1
            ddftype = Me.lstxvar.Items.Item(ii).SubItems(3).Text.Trim()
            ddfname = Me.lstxvar.Items.Item(ii).SubItems(1).Text
            If InStr(1, keptxvars, "*" & ddfname.Trim & "*", vbTextCompare) > 0 Then Continue For
            'warning
            If CDbl(ddftype) >= 5 Then
                If MsgBox(ddfname & " is a categorical variable, do you want to treat it as continuous?",
                          MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Me.lstxvar.Items.Item(ii).Remove()
                End If
            ElseIf CDbl(ddftype) > 0 Then
                MsgBox(ddfname & " is not a continuous variable, removed!")
                Me.lstxvar.Items.Item(ii).Remove()
            End If
        Next

    End Sub

    Private Sub lstxvar_gotfocus(sender As Object, e As EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        Me.lblxvar.Font = New Font(Me.lblxvar.Font, FontStyle.Bold) ' give the bold font style to the lblxvar
        MainFrame.curLstObj = Me.lstxvar
    End Sub

    Private Sub lstxvar_changed(sender As Object, e As EventArgs) Handles lstxvar.SelectedIndexChanged
        Dim tmpcnt As Integer

        ' insert more than 1 x into one model
        tmpcnt = allsubs.countListViewVars(Me.lstxvar)

        ' The one-model option is only offered when more than one X is listed.
        If tmpcnt > 1 Then
            chkmltx.Visible = True
        Else
            chkmltx.Visible = False
        End If

    End Sub

    Private Sub lstcovf_mouseup(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseUp
        MainFrame.curLstObj = Me.lstcovf
        If Me.lblcovf.Font.Bold = False Then
            unboldlabel()
            Me.lblcovf.Font = New Font(Me.lblcovf.Font, FontStyle.Bold)
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            allsubs.showListviewContextMenu(Me.lstcovf)
        End If
    End Sub

    Private Sub lstcovf_dClick(sender As Object, e As MouseEventArgs) Handles lstcovf.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub

    Private Sub lstcovf_drag(sender As Object, e As System.EventArgs) Handles lstcovf.ItemDrag
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(Me.lstcovf.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstcovf_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstcovf_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragDrop
        Dim dragtotable As ListViewItem

        MainFrame.curLstObj = Me.lstcovf

        'find destination target on the table
        Dim p1 As Point = Me.lstcovf.PointToClient(New Point(e.X, e.Y))

        dragtotable = Me.lstcovf.GetItemAt(p1.X, p1.Y) 'from clientpoint to figure out the listviewitem location

        allsubs.dragDropTableListView(Me.lstcovf, dragtotable)

        If Me.lblcovf.Font.Bold = False Then
            unboldlabel()
            Me.lblcovf.Font = New Font(Me.lblcovf.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstcovf_gotfocus(sender As Object, e As EventArgs) Handles lstcovf.GotFocus
        unboldlabel()
        Me.lblcovf.Font = New Font(Me.lblcovf.Font, FontStyle.Bold) ' give the bold font style to the lblcovf
        MainFrame.curLstObj = Me.lstcovf
    End Sub


    'when drag the variable to byvar if any
    Private Sub cbxbyvar_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxbyvar_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        Dim byvarName, byvarLabel, byvarDF As String

        'read the dragged variable from the variable list
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        byvarName = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(2).Text.Trim()
        byvarLabel = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(3).Text.Trim()
        byvarDF = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(4).Text.Trim()

        ' A dragged variable is ignored when its column 4 in the main variable list is empty or
        ' "0".
        If (byvarDF = "" Or byvarDF = "0") Then Exit Sub

        ' The label is appended only when it differs from the name ignoring case. For example,
        ' "sex"/"Sex" stays "sex", while "sex"/"Gender" becomes "sex: Gender".
        If byvarLabel > "" And StrComp(byvarName, byvarLabel, vbTextCompare) <> 0 Then byvarName = byvarName & ": " & byvarLabel

        cbxbyvar.Text = byvarName

        If Me.lblbyvar.Font.Bold = False Then
            unboldlabel()
            Me.lblbyvar.Font = New Font(Me.lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = Me.cbxbyvar
        End If
    End Sub

    Private Sub cbxbyvar_gotfocus(sender As Object, e As EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        Me.lblbyvar.Font = New Font(Me.lblbyvar.Font, FontStyle.Bold) ' give the bold font style to the lblbyvar
        MainFrame.curLstObj = Me.cbxbyvar
    End Sub

    ' save button: 
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        If Not chkVariablesEntry() Then Exit Sub
        getStrTbvset()
        allsubs.saveTable(Me.txttitle.Text.Trim)
    End Sub

    ' refresh button: refresh all the information in this form
    Private Sub btnrefresh_Click(sender As Object, e As EventArgs) Handles btnrefresh.Click
        allsubs.refreshForm(Me)
    End Sub

    'hide a table when close button is clicked.
    Private Sub form_close(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled and the form only hides, so the same instance and its settings are
        ' reused when it is shown again.
        e.Cancel = True
        Me.Hide()
    End Sub

    Public Function chkVariablesEntry() As Boolean

        If Me.txttitle.Text = "" Then
            Me.txttitle.Text = "Spline smoothing plot"
        End If

        If Me.lstyvar.Items.Count < 1 Then '  no y variable selected
            MsgBox("Missing Outcome Variable!")
            Return False
        End If

        If Me.lstxvar.Items.Count < 1 Then '  no x variable selected
            MsgBox("Missing Risk Factors(X)!")
            Return False
        End If

        Dim sx, sy, sm, sVar As String
        Dim i As Integer

        ' getVarsType must return 0, meaning every X is continuous. Drops into the X list can
        ' still add a categorical variable if the user chooses to keep it.
        If allsubs.getVarsType(Me.lstxvar) <> 0 Then
            MsgBox("Risk Factors(X) should be continuous variables only")
            Return False
        End If

        sm = ""
        '1. check covariates
        If Me.lstcovf.Items.Count > 0 Then
            ' Each name list is wrapped in "*" so that InStr matches whole names only. For
            ' example, "*age*" is found in "*bmi*age*" but not in "*bmi*age2*". The match ignores
            ' case.
            sm = "*" & allsubs.joinListViewVarName(Me.lstcovf, 1, "*") & "*"
        End If

        sx = "*" & allsubs.joinListViewVarName(Me.lstxvar, 1, "*") & "*"

        sy = "*" & allsubs.joinListViewVarName(Me.lstyvar, 1, "*") & "*"

        sVar = ""
        If Me.cbxbyvar.Text.Trim > "" Then
            ' The stratifying name is cut at ":" the same way as in getStrTbvset, so the checks
            ' compare exactly what gets saved.
            sVar = "*" & Trim(Split(Me.cbxbyvar.Text, ":")(0)) & "*"

            If InStr(1, sm, sVar, vbTextCompare) > 0 Then
                MsgBox(sVar & " could not be both Adjusting and Stratified variable!")
                Return False
            End If

            If InStr(1, sx, sVar, vbTextCompare) > 0 Then
                MsgBox(sVar & " could not be both Risk Factors(X) and Stratified variable!")
                Return False
            End If

            If InStr(1, sy, sVar, vbTextCompare) > 0 Then
                MsgBox(sVar & " could not be both Outcome and Stratified variable!")
                Return False
            End If
        End If

        sVar = ""

        For i = 0 To Me.lstyvar.Items.Count - 1
            ' Names are compared on SubItems(1), the hidden variable name, while the messages show
            ' SubItems(2).
            sVar = "*" & Me.lstyvar.Items(i).SubItems(1).Text.Trim & "*"

            If InStr(1, sx, sVar, vbTextCompare) > 0 Then
                MsgBox(Me.lstyvar.Items(i).SubItems(2).Text & " could not be both Outcome and Risk Factors(X)!")
                Return False
            End If

            If InStr(1, sm, sVar, vbTextCompare) > 0 Then
                MsgBox(Me.lstyvar.Items(i).SubItems(2).Text & " could not be both Outcome and Adjusting variable!")
                Return False
            End If
        Next

        For i = 0 To Me.lstxvar.Items.Count - 1

            sVar = "*" & Me.lstxvar.Items(i).SubItems(1).Text.Trim & "*"

            If InStr(1, sm, sVar, vbTextCompare) > 0 Then
                MsgBox(Me.lstxvar.Items(i).SubItems(2).Text & " could not be both Risk Factors(X) and Adjusting variable!")
                Return False
            End If
        Next

        Return True
    End Function

    Private Sub btnrun_Click(sender As Object, e As EventArgs) Handles btnrun.Click
        Dim nextproc As Boolean

        If Not chkVariablesEntry() Then Exit Sub

        getStrTbvset()

        ' Code is written and run only when saveTable reports success. The Save button does not
        ' check this result.
        nextproc = allsubs.saveTable(Me.txttitle.Text.Trim)

        If nextproc Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub

    Private Sub btnaboutme_mouseEnter(sender As Object, e As EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show("About this module", btnaboutme)
    End Sub

    Private Sub btnaboutme_mouseLeave(sender As Object, e As EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(btnaboutme)
    End Sub

    'button-> help
    Private Sub btnaboutme_Click(sender As Object, e As EventArgs) Handles btnaboutme.Click
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub

    'Identify a condition by clicking right button on the subset.
    Private Sub cbxpopslt_mouseRclick(sender As Object, e As MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only the right button opens the condition picker. Left clicks keep normal combo
        ' behaviour.
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        allsubs.sltcondition(Me.cbxpopslt)
    End Sub

    'Identify a condition by double clicking the population label.
    Private Sub lblpopslt_dClick(sender As Object, e As EventArgs) Handles lblpopslt.DoubleClick
        allsubs.sltcondition(Me.cbxpopslt)
    End Sub
End Class
