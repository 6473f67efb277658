''' <summary>
''' A form that collects the settings for a Cox model regression: a dependent variable, either one
''' time variable or a start/stop pair, a list of independent variables, an optional stratification
''' variable, a ties option, a population selection and a title. Variables arrive by dragging from
''' MainFrame.varvw, whose row index is passed in MainFrame.dragVarToTable, or through the combo box
''' lists. Focus and drop handlers bold the matching label and record the active control in
''' MainFrame.curLstObj. loadform prepares the form, and importTable refills it from a stored
''' null-separated settings string. btnrun_Click checks the variable roles, has getStrTbVset rebuild
''' strtbparm and strtbvset, calls saveTable, and then may ask MainFrame to write and run the code.
''' </summary>
Public Class s6_cox
    Public thisTableNumber As Integer
    ''' <summary>
    ''' Set from the tbidx argument of loadform.
    ''' </summary>
    Public thisTableIndex As Integer
    ''' <summary>
    ''' Holds the ten values built by getStrTbVset, joined with vbNullChar. Their positions match
    ''' the names held in strtbparm.
    ''' </summary>
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String

    ''' <summary>
    ''' Under the a0.rununixsas flag, when readServerSettingPassed is false, the button reads
    ''' "Save". This matches btnrun_Click, which then stores the table but does not run code.
    ''' </summary>
    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If a0.rununixsas And Not a0.readServerSettingPassed Then btnrun.Text = "Save"

        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub
    ''' <summary>
    ''' Builds two parallel ten-slot arrays: varn(i) is a parameter name and strvview(i) is its
    ''' value. Slots 0 to 7 follow the same order that importTable splits back into the controls.
    ''' </summary>
    Public Sub getStrTbVset()
        Dim varn(9) As String
        Dim strvview(9) As String

        varn(0) = "yvar"
        ' Keeps the text before the first colon and upper-cases it, so "age: Age in years" becomes
        ' "AGE". Unlike the time boxes below, it is not trimmed first.
        strvview(0) = Split(cbxyvar.Text.ToString, ":")(0).ToUpper
        varn(1) = "time"
        strvview(1) = Trim(Split(cbxcolvar.Text, ":")(0)).ToUpper()
        varn(2) = "start"
        strvview(2) = Trim(Split(cbxstart.Text, ":")(0)).ToUpper()
        varn(3) = "stop"
        strvview(3) = Trim(Split(cbxstop.Text, ":")(0)).ToUpper()
        varn(4) = "xvar"
        ' The independent variables are joined with spaces, for example "AGE SEX".
        strvview(4) = joinListViewVarName(lstxvar, 1, " ")

        varn(5) = "byvar"
        strvview(5) = Split(cbxbyvar.Text.ToString, ":")(0).ToUpper
        varn(6) = "ties"
        strvview(6) = cbxdist.Text.ToString()

        varn(7) = "where"
        ' The selection condition keeps its case and is not trimmed.
        strvview(7) = Split(cbxpopslt.Text, ":")(0)
        varn(8) = "title"
        strvview(8) = txttitle.Text.Trim

        varn(9) = "outfile"
        ' The outfile value is always empty here, but its slot keeps both strings at ten fields.
        strvview(9) = ""


        ' vbNullChar is used as the separator, so spaces inside values such as the title or the
        ' xvar list do not split fields.
        strtbparm = Join(varn, vbNullChar)
        strtbvset = Join(strvview, vbNullChar)
    End Sub
    ''' <summary>
    ''' With importTableNumber -1 the method only records the index, name and current form, and
    ''' returns before the combos are filled or defaults are set. A value of 0 gives a fresh form
    ''' with defaults, and a positive value first imports that stored table.
    ''' </summary>
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me

        If importTableNumber = -1 Then Exit Sub

        addPopsltCbxItems(cbxpopslt)
        Call unboldlabel()

        thisTableNumber = importTableNumber
        If importTableNumber > 0 Then Call importTable(importTableNumber)

        If txttitle.Text.Trim = "" Then txttitle.Text = "Cox model regression"
        ' Defaulting to Items(0) assumes the selection and ties lists each hold at least one item.
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
        If cbxdist.Text.Trim = "" Then cbxdist.Text = cbxdist.Items(0).ToString
    End Sub
    ''' <summary>
    ''' On Error Resume Next makes a missing field or failed lookup skip that step silently. A
    ''' stored string with fewer than eight fields leaves the later controls as refreshForm left
    ''' them.
    ''' </summary>
    Public Sub importTable(ByVal n As Integer)
        On Error Resume Next
        Dim strvl() As String
        Call refreshForm(Me)

        ' The title comes from the first null-separated field of a0.strtbtitle(n), not from slot 8
        ' of the settings string.
        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)

        strvl = Split(a0.strtbvset(n), vbNullChar)

        ' Indices 0 to 7 must stay in the order written by getStrTbVset.
        Call varname2cbxtext(strvl(0), cbxyvar)
        Call varname2cbxtext(strvl(1), cbxcolvar)
        Call varname2cbxtext(strvl(2), cbxstart)
        Call varname2cbxtext(strvl(3), cbxstop)
        Call varname2ListviewItem(strvl(4), lstxvar)
        Call varname2cbxtext(strvl(5), cbxbyvar)
        cbxdist.text = strvl(6)
        Call parmset2CbxPopslt(strvl(7), cbxpopslt)


    End Sub
    ''' <summary>
    ''' Resets these five labels. Each focus or drop handler calls this before bolding its own
    ''' label, so one of them marks the active input. lblpopslt is not among them.
    ''' </summary>
    Public Sub unboldlabel()

        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
        lbldist.Font = New Font(lbldist.Font, FontStyle.Regular)
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Regular)
    End Sub
    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lstxvar.MouseUp
        ' Recording the list as the current control comes before the right-click check, so code
        ' reached through the context menu sees this list.
        MainFrame.curLstObj = CType(sender, Control)

        If Not lblxvar.Font.Bold Then
            Call unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        'here to popup the menu to remove item from listview.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call showListviewContextMenu(lstxvar)
        End If
    End Sub

    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lstxvar.MouseDoubleClick
        Call showTableListViewTheVarCode()

    End Sub

    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As EventArgs) Handles lstxvar.ItemDrag
        ' Setting -1 marks the drag as coming from this list rather than from MainFrame.varvw.
        ' Every combo DragDrop handler returns early on a negative value, so these items cannot be
        ' dropped into a combo box.
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = sender
        ' The drop event gives screen coordinates, so they are converted to the list's own
        ' coordinates. GetItemAt yields Nothing when the drop lands below the last item.
        Dim p As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim dragToItem As ListViewItem = (CType(lstxvar.GetItemAt(p.X, p.Y), ListViewItem))

        Call dragDropTableListView(lstxvar, dragToItem)

        If Not lblxvar.Font.Bold Then
            Call unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If

    End Sub

    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles lstxvar.GotFocus
        Call unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)

        MainFrame.curLstObj = Me.lstxvar
    End Sub
    Private Sub cbxdist_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles cbxdist.GotFocus
        Call unboldlabel()
        lbldist.Font = New Font(lbldist.Font, FontStyle.Bold)

        MainFrame.curLstObj = cbxdist
    End Sub
    Private Sub cbxyvar_dragenter(ByVal sender As Object, ByVal e As DragEventArgs) Handles cbxyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    ''' <summary>
    ''' Reads sub-items 2 and 3 of the dragged varvw row. If sub-item 3 is non-empty and differs
    ''' from sub-item 2 ignoring case, the text becomes "name: label". For example "age" with "Age"
    ''' stays "age", while "age" with "Age in years" becomes "age: Age in years".
    ''' </summary>
    Private Sub cbxyvar_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles cbxyvar.DragDrop
        Dim varlb, vartt, vartp As String
        If MainFrame.dragVarToTable < 0 Then Exit Sub

        varlb = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        vartt = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        vartp = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        If vartt > "" Then
            If StrComp(varlb, vartt, CompareMethod.Text) <> 0 Then
                varlb = varlb & ": " & vartt
            End If
        End If

        cbxyvar.Text = varlb

        If Not lblyvar.Font.Bold Then
            Call unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
            ' curLstObj is updated only when the label was not already bold. Otherwise the earlier
            ' focus handler has set it already.
            MainFrame.curLstObj = Me.cbxyvar
        End If
    End Sub

    Private Sub cbxyvar_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles cbxyvar.GotFocus
        Call unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxyvar

        Call addVar2Cbx(cbxyvar, 2, True)

    End Sub
    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles cbxbyvar.DragDrop
        Dim varlb, vartt, vartp As String
        If MainFrame.dragVarToTable < 0 Then Exit Sub

        varlb = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        vartt = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        vartp = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' Unlike the dependent box, the strata box refuses a variable whose sub-item 4 is empty or
        ' "0".
        If vartp = "" Or vartp = "0" Then Exit Sub

        If vartt > "" Then
            If StrComp(varlb, vartt, CompareMethod.Text) <> 0 Then
                varlb = varlb & ": " & vartt
            End If
        End If

        ' A variable equal to the current dependent text, ignoring case, is silently not placed in
        ' the strata box.
        If StrComp(varlb, cbxyvar.Text.Trim, CompareMethod.Text) <> 0 Then cbxbyvar.Text = varlb
        If Not lblbyvar.Font.Bold Then
            Call unboldlabel()
            lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxbyvar
        End If
    End Sub
    Private Sub cbxbyvar_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles cbxbyvar.GotFocus
        Call unboldlabel()
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar

        Call addVar2Cbx(cbxbyvar, 1, True)

    End Sub
    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As DragEventArgs) Handles cbxcolvar.DragEnter, cbxstart.DragEnter, cbxstop.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    ''' <summary>
    ''' One handler serves the time, start and stop boxes. It writes to whichever box raised the
    ''' drop through late-bound sender.Text.
    ''' </summary>
    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles cbxcolvar.DragDrop, cbxstart.DragDrop, cbxstop.DragDrop
        Dim varlb, vartt, vartp As String
        If MainFrame.dragVarToTable < 0 Then Exit Sub

        varlb = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        vartt = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        vartp = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        If vartp = "" Then Exit Sub
        If vartt > "" Then
            If StrComp(varlb, vartt, CompareMethod.Text) <> 0 Then
                varlb = varlb & ": " & vartt
            End If
        End If
        ' The time box and the start and stop boxes take their variable alike.
        sender.Text = varlb
        MainFrame.curLstObj = sender
    End Sub
    Private Sub cbxcolvar_gotfocus(ByVal sender As Object, ByVal e As EventArgs) Handles cbxcolvar.GotFocus
        Call unboldlabel()
        MainFrame.curLstObj = cbxcolvar
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
    End Sub
    ''' <summary>
    ''' A non-empty time variable clears and disables the start/stop pair, so a model uses either
    ''' one time variable or a counting-process pair. Clearing the time box enables the pair again.
    ''' </summary>
    Private Sub cbxcolvar_lostfocus(ByVal sender As Object, ByVal e As EventArgs) Handles cbxcolvar.LostFocus
        If cbxcolvar.Text.Trim > "" Then
            cbxstart.Text = ""
            cbxstop.Text = ""
            cbxstart.Enabled = False
            cbxstop.Enabled = False
        Else
            cbxstart.Enabled = True
            cbxstop.Enabled = True

        End If
    End Sub

    Private Sub btnrun_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnrun.Click
        '1. check variable not null

        If lstxvar.Items.Count < 1 Then
            MsgBox("Missing independent variables!")
            Exit Sub
        End If
        If cbxyvar.Text.Trim = "" Then
            MsgBox("Missing dependent variables!")
            Exit Sub
        End If
        If cbxcolvar.Text.Trim = "" Then
            ' Without a time variable, both start and stop are required.
            If cbxstop.Text.Trim = "" Or cbxstart.Text.Trim = "" Then
                MsgBox("Missing time variables!")
                Exit Sub
            End If
        End If

        Dim ik As String = "*"
        Dim tm As String
        Dim lvxs, lvt, lvm As String
        Dim lcv, byx As String


        ' Wrapping each name in asterisks makes InStr match whole names only. For lvxs
        ' "*AGE*SEX*", a dependent "*AG*" is not found, while "*AGE*" is. An empty box becomes
        ' "**".
        lvxs = ik & joinListViewVarName(lstxvar, 1, "*") & "*"
        tm = "*" & Split(cbxyvar.Text.Trim, ":")(0) & "*"
        lcv = "*" & Split(cbxcolvar.Text.Trim, ":")(0) & "*"
        lvt = "*" & Split(cbxstart.Text.Trim, ":")(0) & "*"
        lvm = "*" & Split(cbxstop.Text.Trim, ":")(0) & "*"
        byx = "*" & Split(cbxbyvar.Text.Trim, ":")(0) & "*"

        ' If the time box is empty, lcv is "**", and this cannot match because the dependent
        ' variable is non-empty by now.
        If StrComp(tm, lcv, CompareMethod.Text) = 0 Then
            MsgBox("Dependent variable should not be same as time variable!")
            Exit Sub
        End If
        ' "**" means no stratification variable, so the strata checks are skipped.
        If byx <> "**" Then
            If StrComp(tm, byx, CompareMethod.Text) = 0 Then
                MsgBox("Dependent variable should not be same as stratified variable!")
                Exit Sub
            End If
            If StrComp(byx, lcv, CompareMethod.Text) = 0 Then
                MsgBox("Time variable should not be same as stratified variable!")
                Exit Sub
            End If
            If StrComp(byx, lvt, CompareMethod.Text) = 0 Then
                MsgBox("Time variable should not be same as stratified variable!")
                Exit Sub
            End If
            If StrComp(byx, lvm, CompareMethod.Text) = 0 Then
                MsgBox("Time variable should not be same as stratified variable!")
                Exit Sub
            End If
            If InStr(1, lvxs, byx, CompareMethod.Text) > 0 Then
                MsgBox(byx & " could not be both stratified and independent variable!")
                Exit Sub
            End If
        End If

        ' The start/stop checks run only when a start variable is set. The lost-focus handler
        ' clears the pair whenever a time variable is present.
        If lvt <> "**" Then
            If StrComp(tm, lvt, CompareMethod.Text) = 0 Then
                MsgBox("Dependent variable should not be same as time variable!")
                Exit Sub
            End If
            If StrComp(tm, lvm, CompareMethod.Text) = 0 Then
                MsgBox("Dependent variable should not be same as time variable!")
                Exit Sub
            End If
            If StrComp(lvm, lvt, CompareMethod.Text) = 0 Then
                MsgBox("Start time and stop time variable should not be the same!")
                Exit Sub
            End If
            If InStr(1, lvxs, lvt, CompareMethod.Text) > 0 Then
                MsgBox(lvt & " could not be both time and independent variable!")
                Exit Sub
            End If
            If InStr(1, lvxs, lvm, CompareMethod.Text) > 0 Then
                MsgBox(lvm & " could not be both time and independent variable!")
                Exit Sub
            End If

        End If

        If InStr(1, lvxs, tm, CompareMethod.Text) > 0 Then
            MsgBox(tm & " could not be both dependent and independent variable!")
            Exit Sub
        Else
            If InStr(1, lvxs, lcv, CompareMethod.Text) > 0 Then
                MsgBox(lcv & " could not be both time and independent variable!")
                Exit Sub
            End If
        End If

        ' If no ties option is chosen, the first listed one is used.
        If cbxdist.Text.Trim = "" Then cbxdist.Text = cbxdist.Items(0).ToString


        ' strtbparm and strtbvset are refreshed from the validated controls just before saveTable.
        ' A failed save stops before any code is written.
        Call getStrTbVset()

        If Not saveTable(txttitle.Text.Trim) Then Exit Sub

        ' Code is generated and run only under runpcsas or readServerSettingPassed. Otherwise the
        ' table is only saved, as the "Save" caption set in my_Load indicates.
        If a0.runpcsas Or a0.readServerSettingPassed Then
            Call MainFrame.wrtCode4theTable()
            Call MainFrame.runCode()
        End If

    End Sub


    Private Sub btnaboutme_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnaboutme.Click
        ' The help topic is chosen by the form's Name property.
        Call showHelp(Me.Name.ToString.Trim)
    End Sub
    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-button release opens the condition builder. Left clicks keep the normal
        ' combo behaviour.
        If Not e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub

        Call sltcondition(cbxpopslt)

    End Sub
    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As EventArgs) Handles lblpopslt.DoubleClick

        Call sltcondition(cbxpopslt)

    End Sub

End Class
