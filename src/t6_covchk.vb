''' <summary>
''' A form for setting up a covariate checking and selection table. It collects the outcome, the
''' risk factors, the fixed and the potential adjusting covariates, an optional stratifying
''' variable, the GEE subject and type, the selection options, the population subset and a title.
''' loadform either fills the controls from the a0 defaults (InitialInput) or restores a saved table
''' (import) by splitting a null-char joined value string, and getStrTbvset builds that string back
''' from the controls in the same field order. Save and Run both call chkVariablesEntry, then
''' getStrTbvset, then allsubs.saveTable, and Run also generates and runs code through MainFrame
''' only when the save succeeds. The focus, mouse and drop handlers unbold all labels through
''' unboldlabel, bold the label of the active control and record a control in MainFrame.curLstObj;
''' the combobox drops read the dragged variable from the MainFrame.varvw row given by
''' MainFrame.dragVarToTable.
''' </summary>
Public Class t6_covchk

#Region "Form_load, getstrTbvset, unboldlable, import, Initial input"
    ''' <summary>
    ''' thisTableNumber is 0 for a new table and above 0 for a restored saved table; loadform sets
    ''' it only after the -1 early exit, so a -1 call leaves its earlier value.
    ''' </summary>
    Public thisTableNumber As Integer, thisTableIndex As Integer
    ''' <summary>
    ''' strtbparm and strtbvset are filled only by getStrTbvset, as 17 fields joined by vbNullChar,
    ''' and both are empty until Save or Run has called it.
    ''' </summary>
    Public strtbvset As String, strtbparm As String, sasmacLsbName As String


    ''' <summary>
    ''' When a0.runpcsas is False the run button is relabelled, and it is disabled only when the
    ''' server settings check has also not passed.
    ''' </summary>
    Private Sub form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MainFrame.curFormObj = Me
        If Not a0.runpcsas Then
            btnrun.Text = "Run"
        End If
        If Not a0.runpcsas And Not a0.readServerSettingPassed Then
            btnrun.Enabled = False
        End If
        Me.MdiParent = MainFrame
        allsubs.setGEEtype(cbxgeetype)
    End Sub

    ''' <summary>
    ''' Records the index and name, then branches on importTableNumber: -1 stops before any control
    ''' is filled, 0 loads the a0 defaults and any positive value restores that saved table. Blank
    ''' controls then get fixed defaults.
    ''' </summary>
    Sub loadform(importTableNumber As Integer, tbidx As Integer, tbname As String)
        thisTableIndex = tbidx : sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        ' With -1 the population, by-variable and subject comboboxes are never given their items.
        If importTableNumber = -1 Then Exit Sub

        'set default values:
        chkmltx.Visible = False
        allsubs.addPopsltCbxItems(cbxpopslt)
        allsubs.addVar2Cbx(cbxbyvar, 1, True)
        allsubs.addVar2Cbx(cbxgeesubj, 0, True)

        'set contorl
        unboldlabel()
        lblyvar.Font = New Drawing.Font(lblyvar.Font, FontStyle.Bold)
        ' The outcome list starts as the active control, which matches its bold label.
        MainFrame.curLstObj = lstyvar
        ' The label text is built from Chr codes, so the characters shown depend on the system
        ' ANSI code page.
        lblsltopt2.Text = "Exposure" & Chr(146) & "s " & Chr(223) & " change"
        'show old table values
        thisTableNumber = importTableNumber
        ' thisTableNumber must be set before these calls so that the chosen branch and any later
        ' save see the same table number.
        If importTableNumber = 0 Then InitialInput()
        If importTableNumber > 0 Then import(importTableNumber)
        If txttitle.Text.Trim = "" Then txttitle.Text = "Covariates checking and selection"
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
        ' These defaults pick fixed item positions, so cbxsltopt1 needs at least four items and
        ' cbxsltopt2 at least three, or Items throws.
        If cbxsltopt1.Text.Trim = "" Then cbxsltopt1.Text = cbxsltopt1.Items(3).ToString
        If cbxsltopt2.Text.Trim = "" Then cbxsltopt2.Text = cbxsltopt2.Items(2).ToString
        ' A restored table or the defaults can leave both radio buttons unchecked; this keeps
        ' exactly one of the pair checked.
        If rbn_or.Checked = False And rbn_and.Checked = False Then rbn_or.Checked = True
    End Sub

    Sub InitialInput()
        ' Any failing statement below is skipped silently, so a bad default only leaves its
        ' control unchanged.
        On Error Resume Next
        allsubs.refreshForm(Me)

        If a0.byvar > "" Then
            cbxbyvar.Text = a0.byvar
        End If

        If a0.geesubj > "" Then
            cbxgeesubj.Text = a0.geesubj
        End If

        If a0.geetype > "" Then
            cbxgeetype.Text = a0.geetype
        End If
        ' When both the outcome and the risk factors are blank, the covariate lists are not filled
        ' either, even if a0.covf or a0.covp hold names.
        If Trim(a0.yvar) = "" And Trim(a0.xvar) = "" Then Exit Sub
        allsubs.inputvarStr2Listview(a0.yvar, lstyvar, True, 2)
        allsubs.inputvarStr2Listview(a0.xvar, lstxvar, False, 2)
        allsubs.inputvarStr2Listview(a0.covf, lstcovf, False, 2)
        allsubs.inputvarStr2Listview(a0.covp, lstcovp, False, 2)
        '---------------------checkbox visible-----------------
        If lstxvar.Items.Count > 1 Then chkmltx.Visible = True Else chkmltx.Visible = False
    End Sub

    ''' <summary>
    ''' Reads the fields in the positions getStrTbvset writes them. The title comes from strtbtitle
    ''' instead of field 15, and field 16 is not read. Under Resume Next, a missing field or a bad
    ''' index leaves its control as refreshForm left it.
    ''' </summary>
    Sub import(n As Integer)
        On Error Resume Next
        Dim tmp() As String
        allsubs.refreshForm(Me)
        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)
        tmp = Split(a0.strtbvset(n), vbNullChar)
        '                                       0       1         2         3      4       5       6        7      8        9        10       11       12      13     14
        allsubs.varname2ListviewYvar(tmp(0), tmp(1), tmp(2), lstyvar)
        lstxvar.Items.Clear() : allsubs.varname2ListviewItem(tmp(3), lstxvar)
        lstcovf.Items.Clear() : lstcovp.Items.Clear()
        allsubs.varname2ListviewItem(tmp(4), lstcovf) : allsubs.varname2ListviewItem(tmp(5), lstcovp)
        allsubs.varname2cbxtext(tmp(6), cbxbyvar)

        ' Field 8 holds 0 when the multiple-X box was checked and 1 otherwise, so 0 restores the
        ' check.
        If tmp(8) = 0 Then
            chkmltx.Checked = True
        Else
            chkmltx.Checked = False
        End If
        ' The subject must be set before the type, because setting the subject resets cbxgeetype
        ' to its first item; setting the type afterwards keeps the saved type.
        allsubs.varname2cbxtext(tmp(9), cbxgeesubj)
        cbxgeetype.Text = tmp(10)
        '---------------------
        cbxsltopt1.Text = cbxsltopt1.Items(tmp(11)).ToString
        cbxsltopt2.Text = cbxsltopt2.Items(tmp(12)).ToString

        ' Only an exact "T" selects AND; any other value, including a blank, selects OR.
        If tmp(13) = "T" Then
            rbn_and.Checked = True : rbn_or.Checked = False
        Else
            rbn_and.Checked = False : rbn_or.Checked = True
        End If
        allsubs.parmset2CbxPopslt(tmp(14), cbxpopslt)
    End Sub

    ''' <summary>
    ''' Resets ten labels to regular style so that each caller can bold just its own label
    ''' afterwards; lblsltopt2 is not among them.
    ''' </summary>
    Sub unboldlabel()
        lbltitle.Font = New Drawing.Font(lbltitle.Font, FontStyle.Regular)
        lblpopslt.Font = New Drawing.Font(lblpopslt.Font, FontStyle.Regular)
        lblyvar.Font = New Drawing.Font(lblyvar.Font, FontStyle.Regular)
        lblxvar.Font = New Drawing.Font(lblxvar.Font, FontStyle.Regular)
        lblcovf.Font = New Drawing.Font(lblcovf.Font, FontStyle.Regular)
        lblcovp.Font = New Drawing.Font(lblcovp.Font, FontStyle.Regular)
        lblbyvar.Font = New Drawing.Font(lblbyvar.Font, FontStyle.Regular)
        lblgeesubj.Font = New Drawing.Font(lblgeesubj.Font, FontStyle.Regular)
        lblgeetype.Font = New Drawing.Font(lblgeetype.Font, FontStyle.Regular)
        lblsltopt.Font = New Drawing.Font(lblsltopt.Font, FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Builds 17 name/value pairs in index-aligned arrays, where (16) gives indexes 0 to 16. The
    ''' local strtbvset hides the field of the same name, so the field is set through Me at the end.
    ''' </summary>
    Sub getStrTbvset()
        ' add new variable after the last one
        Dim strtbparmset(16) As String, strtbvset(16) As String
        strtbparmset(0) = "yvar" : strtbvset(0) = allsubs.joinListViewVarName(lstyvar, 1, " ")
        ' Distribution and link are read from columns 4 and 5 of the outcome list, and the
        ' variable names from column 1.
        strtbparmset(1) = "dist" : strtbvset(1) = allsubs.joinListViewVarName(lstyvar, 4, " ")
        strtbparmset(2) = "link" : strtbvset(2) = allsubs.joinListViewVarName(lstyvar, 5, " ")
        strtbparmset(3) = "xvar" : strtbvset(3) = allsubs.joinListViewVarName(lstxvar, 1, " ")
        strtbparmset(4) = "adjvar" : strtbvset(4) = allsubs.joinListViewVarName(lstcovf, 1, " ")
        strtbparmset(5) = "adjvslt" : strtbvset(5) = allsubs.joinListViewVarName(lstcovp, 1, " ")
        ' The comboboxes show "name: label", so only the text before the first colon is kept:
        ' "age: Age in years" gives "age".
        strtbparmset(6) = "byvar" : strtbvset(6) = Trim(Split(cbxbyvar.Text, ":")(0))
        ' The class list starts with column 3 of the risk factors, and each covariate list that
        ' has items adds its classes after a space.
        strtbparmset(7) = "class" : strtbvset(7) = allsubs.joinListViewVarClassName(lstxvar, 3)
        If lstcovf.Items.Count > 0 Then strtbvset(7) = strtbvset(7) & " " & allsubs.joinListViewVarClassName(lstcovf, 3)
        If lstcovp.Items.Count > 0 Then strtbvset(7) = strtbvset(7) & " " & allsubs.joinListViewVarClassName(lstcovp, 3)
        strtbparmset(8) = "xmdl"
        ' The numbers become the strings "0" and "1" in the array; import tests for 0 to restore
        ' the check.
        If chkmltx.Checked Then strtbvset(8) = 0 Else strtbvset(8) = 1
        strtbparmset(9) = "subject" : strtbvset(9) = Trim(Split(cbxgeesubj.Text, ":")(0))
        strtbparmset(10) = "type" : strtbvset(10) = Trim(Split(cbxgeetype.Text, ":")(0))
        ' SelectedIndex is -1 when nothing is selected, and import would then look up item -1.
        strtbparmset(11) = "sltopt1" : strtbvset(11) = cbxsltopt1.SelectedIndex.ToString()
        strtbparmset(12) = "sltopt2" : strtbvset(12) = cbxsltopt2.SelectedIndex.ToString()

        strtbparmset(13) = "sltand"
        If rbn_and.Checked Then
            strtbvset(13) = "T"
        Else
            strtbvset(13) = "F"
        End If

        ' Unlike the other combobox fields, the population condition before the colon is not
        ' trimmed.
        strtbparmset(14) = "where" : strtbvset(14) = Split(cbxpopslt.Text, ":")(0)
        strtbparmset(15) = "title" : strtbvset(15) = txttitle.Text.ToString()
        strtbparmset(16) = "outfile" : strtbvset(16) = ""

        '.....................................
        strtbparm = Join(strtbparmset, vbNullChar)
        Me.strtbvset = Join(strtbvset, vbNullChar)
    End Sub
#End Region
    ''' <summary>
    ''' Every gotfocus handler follows the same pattern: unbold all labels, bold its own label and
    ''' record the active control in MainFrame.curLstObj.
    ''' </summary>
    Private Sub txttitle_gotfocus(sender As Object, e As EventArgs) Handles txttitle.GotFocus
        unboldlabel()
        lbltitle.Font = New Drawing.Font(lbltitle.Font, FontStyle.Bold)
        MainFrame.curLstObj = txttitle
    End Sub

    Private Sub cbxpopslt_gotfocus(sender As Object, e As EventArgs) Handles cbxpopslt.GotFocus
        unboldlabel()
        lblpopslt.Font = New Drawing.Font(lblpopslt.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxpopslt
    End Sub

#Region "outcome variable listview"
    ''' <summary>
    ''' The label is recreated only when it is not already bold, which saves building a new font on
    ''' every click. A right click opens the outcome context menu.
    ''' </summary>
    Private Sub lstyvar_mouseup(sender As Object, e As MouseEventArgs) Handles lstyvar.MouseUp
        MainFrame.curLstObj = lstyvar
        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New Drawing.Font(lblyvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            allsubs.showlstYvarContextMenu(lstyvar, 1, 0)
        End If
    End Sub

    ''' <summary>
    ''' -1 marks a drag that starts inside this form rather than in the main variable view, so the
    ''' combobox drop handlers ignore it.
    ''' </summary>
    Private Sub lstyvar_drag(sender As Object, e As System.EventArgs) Handles lstyvar.ItemDrag
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstyvar.SelectedItems, System.Windows.Forms.DragDropEffects.Move)
    End Sub

    Private Sub lstyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        ' Any drag entering the list is accepted as a move, whatever its source.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstyvar_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        MainFrame.curLstObj = lstyvar
        ' The drop point arrives in screen coordinates; GetItemAt returns Nothing when the drop
        ' lands below the last item, and that Nothing is passed on as the target.
        Dim pointTolst As Point = lstyvar.PointToClient(New Point(e.X, e.Y))
        Dim thisItem As ListViewItem = lstyvar.GetItemAt(pointTolst.X, pointTolst.Y)
        ' Outcome drops use their own routine, which also carries the distribution and link
        ' columns that getStrTbvset reads.
        allsubs.dragDropTableListViewYvar(lstyvar, thisItem, "")
        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New Drawing.Font(lblyvar.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstyvar_gotfocus(sender As Object, e As EventArgs) Handles lstyvar.GotFocus
        unboldlabel()
        lblyvar.Font = New Drawing.Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstyvar
    End Sub

#End Region

#Region "risk factor listview"
    Private Sub lstxvar_mouseup(sender As Object, e As MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Drawing.Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' A right click opens the generic list context menu shared by the risk factor and
            ' covariate lists.
            allsubs.showListviewContextMenu(lstxvar)
        End If
    End Sub

    Private Sub lstxvar_dClick(sender As Object, e As MouseEventArgs) Handles lstxvar.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub

    Private Sub lstxvar_drag(sender As Object, e As System.EventArgs) Handles lstxvar.ItemDrag
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub


    Private Sub lstxvar_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstxvar_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar
        Dim pointTolst As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim thisItem As ListViewItem = lstxvar.GetItemAt(pointTolst.X, pointTolst.Y)
        allsubs.dragDropTableListView(lstxvar, thisItem)
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Drawing.Font(lblxvar.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstxvar_gotfocus(sender As Object, e As EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Drawing.Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub

    Private Sub lstxvar_changed(sender As Object, e As EventArgs) Handles lstxvar.SelectedIndexChanged
        ' The multiple-X checkbox is shown only while more than one risk factor is counted; the
        ' check runs on selection change, not when items are added.
        Dim n As Integer = allsubs.countListViewVars(lstxvar)
        If n > 1 Then chkmltx.Visible = True Else chkmltx.Visible = False
    End Sub
#End Region

#Region "covf listview"
    Private Sub lstcovf_mouseup(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseUp
        MainFrame.curLstObj = lstcovf
        If Not lblcovf.Font.Bold Then
            unboldlabel()
            lblcovf.Font = New Drawing.Font(lblcovf.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            allsubs.showListviewContextMenu(lstcovf)
        End If
    End Sub

    Private Sub lstcovf_dClick(sender As Object, e As MouseEventArgs) Handles lstcovf.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub


    Private Sub lstcovf_drag(sender As Object, e As System.EventArgs) Handles lstcovf.ItemDrag
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstcovf.SelectedItems, DragDropEffects.Move)
    End Sub


    Private Sub lstcovf_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstcovf_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragDrop
        MainFrame.curLstObj = lstcovf
        Dim pointTolst As Point = lstcovf.PointToClient(New Point(e.X, e.Y))
        Dim thisItem As ListViewItem = lstcovf.GetItemAt(pointTolst.X, pointTolst.Y)
        allsubs.dragDropTableListView(lstcovf, thisItem)
        If Not lblcovf.Font.Bold Then
            unboldlabel()
            lblcovf.Font = New Drawing.Font(lblcovf.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstcovf_gotfocus(sender As Object, e As EventArgs) Handles lstcovf.GotFocus
        unboldlabel()
        lblcovf.Font = New Drawing.Font(lblcovf.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstcovf
    End Sub
#End Region

#Region "covp listview"
    Private Sub lstcovp_mouseup(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstcovp.MouseUp
        MainFrame.curLstObj = lstcovp
        If Not lblcovp.Font.Bold Then
            unboldlabel()
            lblcovp.Font = New Drawing.Font(lblcovp.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            allsubs.showListviewContextMenu(lstcovp)
        End If
    End Sub

    Private Sub lstcovp_dClick(sender As Object, e As MouseEventArgs) Handles lstcovp.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub

    Private Sub lstcovp_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcovp.ItemDrag
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstcovp.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstcovp_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstcovp.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstcovp_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles lstcovp.DragDrop
        MainFrame.curLstObj = lstcovp
        Dim pointTolst As Point = lstcovp.PointToClient(New Point(e.X, e.Y))
        Dim thisItem As ListViewItem = lstcovp.GetItemAt(pointTolst.X, pointTolst.Y)
        allsubs.dragDropTableListView(lstcovp, thisItem)
        If Not lblcovp.Font.Bold Then
            unboldlabel()
            lblcovp.Font = New Drawing.Font(lblcovp.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstcovp_gotfocus(sender As Object, e As EventArgs) Handles lstcovp.GotFocus
        unboldlabel()
        lblcovp.Font = New Drawing.Font(lblcovp.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstcovp
    End Sub
#End Region

#Region "combobox byvar"
    Private Sub cbxbyvar_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxbyvar_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        ' Only drags from the main variable view are taken: a negative row index means a drag from
        ' one of this form's lists, which has no varvw row.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim tempVarName As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim tempVarLbl As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        ' Columns 2, 3 and 4 of the varvw row hold the name, the label and a type field; a blank
        ' or "0" type is rejected for the stratifying variable only.
        Dim inputType As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If inputType = "" Or inputType = "0" Then Exit Sub
        ' The label is appended only when it is non-blank and differs from the name without regard
        ' to case: "sex" with label "SEX" stays "sex", and with label "Gender" becomes "sex:
        ' Gender".
        If tempVarLbl > "" And StrComp(tempVarName, tempVarLbl, CompareMethod.Text) <> 0 Then tempVarName = tempVarName & ": " & tempVarLbl
        cbxbyvar.Text = tempVarName
        ' curLstObj is updated only when the label was not already bold.
        If Not lblbyvar.Font.Bold Then
            unboldlabel()
            lblbyvar.Font = New Drawing.Font(lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxbyvar
        End If
    End Sub


    Private Sub cbxbyvar_gotfocus(sender As Object, e As EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        lblbyvar.Font = New Drawing.Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar
    End Sub
#End Region


#Region "combobox geesubj"
    Private Sub cbxgeesubj_dragenter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxgeesubj_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragDrop
        ' Same drop logic as the by-variable, but without the type check, so any varvw row can
        ' become the GEE subject.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim tempVarName As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim tempVarLbl As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        If tempVarLbl > "" And StrComp(tempVarName, tempVarLbl, vbTextCompare) <> 0 Then tempVarName = tempVarName & ": " & tempVarLbl
        cbxgeesubj.Text = tempVarName

        If Not lblgeesubj.Font.Bold Then
            unboldlabel()
            lblgeesubj.Font = New Drawing.Font(lblgeesubj.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxgeesubj
        End If
    End Sub

    Private Sub cbxgeesubj_gotfocus(sender As Object, e As System.EventArgs) Handles cbxgeesubj.GotFocus
        unboldlabel()
        lblgeesubj.Font = New Drawing.Font(lblgeesubj.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblgeesubj
    End Sub

    Private Sub cbxgeesubj_textchanged(sender As Object, e As System.EventArgs) Handles cbxgeesubj.TextChanged
        ' Any non-blank subject, whether typed, dropped or restored, resets the GEE type to the
        ' first item.
        If cbxgeesubj.Text.Trim > "" Then cbxgeetype.Text = cbxgeetype.Items(0).ToString
    End Sub
#End Region


#Region "combobox geetype"
    Private Sub cbxgeetype_gotfocus(sender As Object, e As System.EventArgs) Handles cbxgeetype.GotFocus
        unboldlabel()
        lblgeetype.Font = New Drawing.Font(lblgeetype.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblgeetype
    End Sub
#End Region
#Region "combobox address"
    ''' <summary>
    ''' Both selection option comboboxes share the single lblsltopt label.
    ''' </summary>
    Private Sub cbxsltopt1_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxsltopt1.GotFocus
        unboldlabel()
        lblsltopt.Font = New Drawing.Font(lblsltopt.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblsltopt
    End Sub
    Private Sub cbxsltopt2_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxsltopt2.GotFocus
        unboldlabel()
        lblsltopt.Font = New Drawing.Font(lblsltopt.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblsltopt
    End Sub
#End Region

#Region "save table/run"
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles btnsave.Click
        ' Validation runs first, so an invalid form is never serialized or saved; the result of
        ' saveTable is not used here.
        If chkVariablesEntry() = False Then Exit Sub
        getStrTbvset() : allsubs.saveTable(txttitle.Text.Trim())
    End Sub

    Private Sub btnrefresh_Click(sender As Object, e As EventArgs) Handles btnrefresh.Click
        allsubs.refreshForm(Me)
    End Sub

    ''' <summary>
    ''' Returns False at the first conflict after a message, and True otherwise. Each list is joined
    ''' as "*a*b*" so that InStr with "*name*" matches whole names only and ignores case: "*age*" is
    ''' found in "*AGE*agegrp*", but "*ag*" is not. It also fills in a blank title.
    ''' </summary>
    Function chkVariablesEntry() As Boolean
        Dim strxvarlist As String, stryvarlist As String, stradjfixlist As String, stradjpotlist As String, strbyvarlist As String
        Dim tmp As String
        If txttitle.Text = "" Then txttitle.Text = "Covariates checking and selection"

        '--------check yvar-------------------------
        If lstyvar.Items.Count < 1 Then
            MsgBox("Missing Outcome Variable!")
            Return False
        End If


        '--------check xvar-------------------------
        If lstxvar.Items.Count < 1 Then
            MsgBox("Missing Risk Factors(X)!")
            Return False
        End If

        '-----covf and covp-----
        stradjfixlist = ""
        If lstcovf.Items.Count > 0 Then
            ' An empty list stays "", so the InStr searches below find nothing in it.
            stradjfixlist = "*" & allsubs.joinListViewVarName(lstcovf, 1, "*") & "*"
        End If
        stradjpotlist = ""
        If lstcovp.Items.Count > 0 Then
            stradjpotlist = "*" & allsubs.joinListViewVarName(lstcovp, 1, "*") & "*"
        End If
        strxvarlist = "*" & allsubs.joinListViewVarName(lstxvar, 1, "*") & "*"
        stryvarlist = "*" & allsubs.joinListViewVarName(lstyvar, 1, "*") & "*"

        '-----bylist-----
        strbyvarlist = ""
        If cbxbyvar.Text.Trim > "" Then
            strbyvarlist = "*" & Trim(Split(cbxbyvar.Text, ":")(0)) & "*"
            ' Joining the fixed and potential strings gives "*a**b*", which still delimits every
            ' name.
            If InStr(1, stradjfixlist & stradjpotlist, strbyvarlist, vbTextCompare) > 0 Then  'comparision should be case-insensitive
                MsgBox(strbyvarlist & " could not be both Adjusting and Stratified variable!")
                Return False
            End If
            If InStr(1, strxvarlist, strbyvarlist, vbTextCompare) > 0 Then  'comparision should be case-insensitive
                MsgBox(strbyvarlist & " could not be both Risk Factors(X) and Stratified variable!")
                Return False
            End If
            If InStr(1, stryvarlist, strbyvarlist, vbTextCompare) > 0 Then  'comparision should be case-insensitive
                MsgBox(strbyvarlist & " could not be both Outcome and Stratified variable!")
                Return False
            End If
        End If

        '-----compare yvar and xvar-----
        tmp = ""
        ' Matching uses column 1 of each row, while the messages show the text of column 2.
        For i As Integer = 0 To lstyvar.Items.Count - 1
            tmp = "*" & lstyvar.Items.Item(i).SubItems(1).Text.Trim & "*"
            If InStr(1, strxvarlist, tmp, vbTextCompare) > 0 Then  'comparision should be case-insensitive
                MsgBox(lstyvar.Items.Item(i).SubItems(2).Text & " could not be both Outcome and Risk Factors(X)!")
                Return False
            End If
            If InStr(1, stradjfixlist & stradjpotlist, tmp, vbTextCompare) > 0 Then  'comparision should be case-insensitive
                MsgBox(lstyvar.Items.Item(i).SubItems(2).Text & " could not be both Outcome and Adjusting variable!")
                Return False
            End If
        Next

        '-----compare xvar and covp-----
        For i As Integer = 0 To lstxvar.Items.Count - 1
            tmp = "*" & lstxvar.Items.Item(i).SubItems(1).Text.Trim & "*"
            If InStr(1, stradjfixlist & stradjpotlist, tmp, vbTextCompare) > 0 Then  'comparision should be case-insensitive
                MsgBox(lstxvar.Items.Item(i).SubItems(2).Text & " could not be both Risk Factors(X) and Adjusting variable!")
                Return False
            End If
        Next

        '----- covf and covp-----
        For i As Integer = 0 To lstcovf.Items.Count - 1
            tmp = "*" & lstcovf.Items.Item(i).SubItems(1).Text.Trim & "*"
            If InStr(1, stradjpotlist, tmp, vbTextCompare) > 0 Then  'comparision should be case-insensitive
                MsgBox(lstcovf.Items.Item(i).SubItems(2).Text & " could not be both Fixed and Potential Adjusting variable!")
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Code is written and run only when the save reports success, so a failed save never runs
    ''' stale code.
    ''' </summary>
    Private Sub btnrun_Click(sender As Object, e As EventArgs) Handles btnrun.Click
        If chkVariablesEntry() = False Then Exit Sub
        getStrTbvset()
        If allsubs.saveTable(txttitle.Text.Trim()) Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub

    ''' <summary>
    ''' The two handlers keep the pair opposite. Setting the other button raises its handler, which
    ''' then sets this button to the value it already has, so no further event follows and the calls
    ''' stop.
    ''' </summary>
    Private Sub rbn_and_CheckedChanged(sender As Object, e As EventArgs) Handles rbn_and.CheckedChanged
        If rbn_and.Checked Then
            rbn_or.Checked = False
        Else
            rbn_or.Checked = True
        End If
    End Sub

    Private Sub rbn_or_CheckedChanged(sender As Object, e As EventArgs) Handles rbn_or.CheckedChanged
        If rbn_or.Checked Then
            rbn_and.Checked = False
        Else
            rbn_and.Checked = True
        End If
    End Sub

#End Region
    Private Sub btnaboutme_mouseEnter(sender As Object, e As System.EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show("About this module", btnaboutme)
    End Sub

    Private Sub btnaboutme_mouseLeave(sender As Object, e As System.EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(btnaboutme)
    End Sub

    Private Sub btnaboutme_Click(sender As Object, e As EventArgs) Handles btnaboutme.Click
        ' Help is looked up by the form's Name.
        allsubs.showHelp(Me.Name.ToString().Trim())
    End Sub

    ''' <summary>
    ''' Only the right button opens the population condition builder; other clicks keep normal
    ''' combobox behaviour.
    ''' </summary>
    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        allsubs.sltcondition(cbxpopslt)
    End Sub

    ''' <summary>
    ''' Double-clicking the label opens the same condition builder for cbxpopslt.
    ''' </summary>
    Private Sub lblpopslt_dClick(sender As Object, e As EventArgs) Handles lblpopslt.DoubleClick
        allsubs.sltcondition(cbxpopslt)
    End Sub
End Class
