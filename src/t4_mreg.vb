' Windows Forms MDI child that gathers the settings for a multiple-regression table and turns them
' into two parallel Chr(0)-joined strings (parameter names and values) for saving and running.
' loadform fills the form either from a stored table through import or from a0 values through
' InitialInput. Event handlers keep a chain of dependent options in step: initialModelObsOptions
' calls initialColumnOptions, which calls initialRowOptions, which first calls getColumnOptions;
' the row combos then cascade row1 to row2 to row3 through their SelectedIndexChanged handlers.
' Save and Run both call chkVariablesEntry, then getStrTbVset, then saveTable, and Run also asks
' MainFrame to write and run the code. The form shares state with MainFrame through curFormObj,
' curLstObj and dragVarToTable.
Imports System.Web
Public Class t4_mreg
    ''' <summary>
    ''' Set by loadform: 0 means a new table filled from a0 values, a positive number is the index
    ''' import reads from a0.strtbtitle and a0.strtbvset. A call with -1 returns before this is
    ''' assigned.
    ''' </summary>
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    ''' <summary>
    ''' strtbparm holds the parameter names and strtbvset the matching values, both built by
    ''' getStrTbVset and split apart by Chr(0). sasCall is the macro chosen there, and sasmacLsbName
    ''' starts as the name passed to loadform but is replaced by "t4_mreg " &amp; sasCall on every
    ''' getStrTbVset.
    ''' </summary>
    Public strtbvset, strtbparm, sasCall, sasmacLsbName As String
    Private Sub form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainFrame.curFormObj = Me
        ' When a0.runpcsas is True the button keeps its designer text.
        If Not a0.runpcsas Then btnrun.Text = "Run"
        If Not a0.runpcsas And Not a0.readServerSettingPassed Then btnrun.Enabled = False   'If under server mode, disable the view button until read server setting successful
        Me.MdiParent = MainFrame
        ' cbxgeesubj_textchanged later reads cbxgeetype.Items(0), so that handler depends on the
        ' list this call prepares at load time.
        allsubs.setGEEtype(cbxgeetype)
    End Sub

    ''' <summary>
    ''' Entry point after the form is created. Index, name and curFormObj are stored before the -1
    ''' check, so even a -1 call registers the form. The combo lists are filled before import or
    ''' InitialInput, because both set Text on those combos and import maps stored names onto their
    ''' items.
    ''' </summary>
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        If importTableNumber = -1 Then Exit Sub
        allsubs.addPopsltCbxItems(cbxpopslt)
        allsubs.addVar2Cbx(cbxcolvar, 1, True)
        allsubs.addVar2Cbx(cbxbyvar, 1, True)
        allsubs.addVar2Cbx(cbxgeesubj, 0, True)
        unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        ' lstyvar starts as the active list, matching the bold outcome label.
        MainFrame.curLstObj = lstyvar

        thisTableNumber = importTableNumber
        ' Any negative value other than -1 runs neither branch, leaving the refreshed-by-nobody
        ' controls and then applying the defaults below.
        If importTableNumber = 0 Then InitialInput()
        If importTableNumber > 0 Then import(importTableNumber)
        If txttitle.Text.Trim = "" Then txttitle.Text = "Multiple regressions"
        If cbxpopslt.Text.Trim = "" Then
            ' Requires cbxpopslt to hold at least one item, which addPopsltCbxItems is called to
            ' supply above.
            cbxpopslt.Text = cbxpopslt.Items(0).ToString
        End If
        If cbxdec.Text.Trim = "" Then cbxdec.Text = cbxdec.Items(0).ToString
        ' The default column layout is the second entry, so cbxcolprn must hold at least two
        ' items; getStrTbVset stores SelectedIndex + 1, so this default is saved as "2".
        If cbxcolprn.Text.Trim = "" Then cbxcolprn.Text = cbxcolprn.Items(1).ToString
    End Sub

    ''' <summary>
    ''' Restores the form from the value string at index n, using the same positions getStrTbVset
    ''' writes: 0-2 outcome name/dist/link, 3 exposures, 4-6 adjustment lists, 7 colvar, 8 byvar, 10
    ''' column option, 11 row order, 13 mdlobs, 14-16 model names, 17 xmdl, 18 colprn, 19-20 GEE
    ''' subject and type, 21 dec, 22 where. Positions 9 and 12 are derived on save and not read
    ''' back.
    ''' </summary>
    Public Sub import(ByVal n As Integer)
        ' A short or malformed string makes each failing statement be skipped, so any field that
        ' cannot be read is left as refreshForm set it.
        On Error Resume Next
        refreshForm(Me)
        txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)
        Dim s = Split(a0.strtbvset(n), Chr(0))
        allsubs.varname2ListviewYvar(s(0), s(1), s(2), lstyvar)
        allsubs.varname2ListviewItem(s(3), lstxvar)
        allsubs.varname2ListviewItem(s(4), lstadj1)
        allsubs.varname2ListviewItem(s(5), lstadj2)
        allsubs.varname2ListviewItem(s(6), lstadj3)
        allsubs.varname2cbxtext(s(7), cbxcolvar)
        allsubs.varname2cbxtext(s(8), cbxbyvar)

        txtmdlname1.Text = s(14)
        txtmdlname2.Text = s(15)
        txtmdlname3.Text = s(16)
        ' "0" means all exposures in one model, the same code getStrTbVset writes when chkmltx is
        ' checked.
        If s(17) = 0 Then chkmltx.Checked = True Else chkmltx.Checked = False
        ' Stored 1-based, so a saved "2" selects Items(1).
        cbxcolprn.Text = cbxcolprn.Items(s(18) - 1).ToString
        allsubs.varname2cbxtext(s(19), cbxgeesubj)
        cbxgeetype.Text = s(20)
        cbxdec.Text = s(21)
        allsubs.parmset2CbxPopslt(s(22), cbxpopslt)
        ' Must come after the adjustment lists are filled, since it counts models from them and
        ' rebuilds cbxmdlobs, and before the column and row choices are restored, since its
        ' cascade may auto-check a column option that the saved one below then replaces.
        initialModelObsOptions()
        ' Checking one column box fires its CheckedChanged handler, which unchecks the others and
        ' rebuilds the row combos; the saved row order is therefore applied only afterwards.
        If s(10) = "G" Then chkcolvar.Checked = True
        If s(10) = "Y" Then chkycol.Checked = True
        If s(10) = "M" Then chkmcol.Checked = True
        If s(10) = "X" Then chkxcol.Checked = True
        If s(10) = "C" Then chkccol.Checked = True
        ' Also 1-based; with a single model cbxmdlobs has no items, the lookup fails and is
        ' skipped.
        cbxmdlobs.Text = cbxmdlobs.Items(s(13) - 1).ToString
        ' Row order is a space-separated letter list, e.g. "G Y M X" gives row1 "G: Stratified
        ' groups", row2 "Y: Outcomes", row3 "M: Models"; letters past the third are ignored.
        Dim t = Split(s(11), " ")
        Dim name4row As String = ""
        For j As Integer = 0 To UBound(t)
            ' A letter that matches none of these keeps name4row from the previous position.
            If t(j) = "G" Then name4row = "G: Stratified groups"    'Different parameter comming from pre svr9.3.
            If t(j) = "Y" Then name4row = "Y: Outcomes"
            If t(j) = "X" Then name4row = "X: Exposures"
            If t(j) = "M" Then name4row = "M: Models"
            ' Rows are set in order because row2 and row3 item lists are rebuilt from the
            ' selection of the row above in their SelectedIndexChanged handlers.
            If j = 0 Then cbxrow1.Text = name4row
            If j = 1 Then cbxrow2.Text = name4row
            If j = 2 Then cbxrow3.Text = name4row
        Next
    End Sub

    ''' <summary>
    ''' Seeds a new table from values held in a0; each combo is set only when its value is
    ''' non-empty, so refreshForm's state stays otherwise.
    ''' </summary>
    Public Sub InitialInput()
        refreshForm(Me)
        If a0.colvar > "" Then cbxcolvar.Text = a0.colvar
        If a0.byvar > "" Then cbxbyvar.Text = a0.byvar
        If a0.geesubj > "" Then cbxgeesubj.Text = a0.geesubj
        If a0.geetype > "" Then cbxgeetype.Text = a0.geetype
        If a0.dec > "" Then cbxdec.Text = a0.dec
        ' With neither outcomes nor exposures there is nothing to list, and the model and column
        ' options are not recalculated.
        If Trim(a0.yvar) = "" And Trim(a0.xvar) = "" Then Exit Sub
        allsubs.inputvarStr2Listview(a0.yvar, lstyvar, True, 2)
        allsubs.inputvarStr2Listview(a0.xvar, lstxvar, False, 2)
        allsubs.inputvarStr2Listview(a0.covf, lstadj1, False, 2)
        ' lstadj2 receives both a0.covf and a0.covp joined by Chr(0), while lstadj1 receives covf
        ' alone, so the second model repeats the first model's covariates plus covp.
        allsubs.inputvarStr2Listview(a0.covf & Chr(0) & a0.covp, lstadj2, False, 2)
        ' Run after the lists are filled so the model count, column options and row options
        ' reflect them.
        initialModelObsOptions()
    End Sub

    ''' <summary>
    ''' Builds 25 name/value pairs in t and s (indexes 0 to 24), joins each with Chr(0) into
    ''' strtbparm and strtbvset, and picks the macro in sasCall. The value positions must stay in
    ''' step with import, which reads them back by index.
    ''' </summary>
    Public Sub getStrTbVset()
        ' Cleared first so the count-table branch below can claim it before the xmdl choice fills
        ' it in.
        sasCall = ""
        Dim t(24), s(24) As String
        t(0) = "yvar" : s(0) = allsubs.joinListViewVarName(lstyvar, 1, " ")
        t(1) = "dist" : s(1) = allsubs.joinListViewVarName(lstyvar, 4, " ")
        t(2) = "link" : s(2) = allsubs.joinListViewVarName(lstyvar, 5, " ")
        t(3) = "xvar" : s(3) = allsubs.joinListViewVarName(lstxvar, 1, " ")
        t(4) = "adj1" : s(4) = allsubs.joinListViewVarName(lstadj1, 1, " ")
        t(5) = "adj2" : s(5) = allsubs.joinListViewVarName(lstadj2, 1, " ")
        t(6) = "adj3" : s(6) = allsubs.joinListViewVarName(lstadj3, 1, " ")
        ' Combo text is "name: label", e.g. "age: Age in years" gives "age"; text without a colon
        ' is kept whole.
        t(7) = "colvar" : s(7) = Trim(Split(cbxcolvar.Text, ":")(0))
        t(8) = "byvar" : s(8) = Trim(Split(cbxbyvar.Text, ":")(0))
        ' Class list starts from the exposures' column 2 and appends column 3 of each non-empty
        ' adjustment list, then is trimmed so empty parts leave no stray spaces.
        t(9) = "class" : s(9) = allsubs.joinListViewVarClassName(lstxvar, 2)
        If s(4) > "" Then s(9) = Trim(s(9)) & " " & allsubs.joinListViewVarClassName(lstadj1, 3)
        If s(5) > "" Then s(9) = Trim(s(9)) & " " & allsubs.joinListViewVarClassName(lstadj2, 3)
        If s(6) > "" Then s(9) = Trim(s(9)) & " " & allsubs.joinListViewVarClassName(lstadj3, 3)
        s(9) = Trim(s(9))

        t(10) = "cols"
        ' Checked boxes are tested in the order G, Y, X, C, and "M" is the fallback when none of
        ' those is checked; chkVariablesEntry rejects the all-unchecked case before Save or Run
        ' reaches here.
        If chkcolvar.Checked Then
            s(10) = "G"
        ElseIf chkycol.Checked Then
            s(10) = "Y"
        ElseIf chkxcol.Checked Then
            s(10) = "X"
        ElseIf chkccol.Checked Then
            s(10) = "C"
            ' Only the count-table option fixes the macro here; every other option takes it from
            ' xmdl below.
            sasCall = "t4_mcx1"
        Else
            s(10) = "M"
        End If

        t(11) = "rorder"
        ' Starts with the letter before ":" in each non-empty row combo, then appends every row3
        ' item that is not selected, so each remaining dimension appears once. Example: row1 G,
        ' row2 Y, row3 items [M, X] with M selected gives "G Y M X".
        s(11) = Split(cbxrow1.Text.ToString, ":")(0)
        If cbxrow2.Text.Trim > "" Then s(11) = s(11) & " " & Split(cbxrow2.Text.ToString, ":")(0)
        If cbxrow3.Text.Trim > "" Then s(11) = s(11) & " " & Split(cbxrow3.Text.ToString, ":")(0)
        For i As Integer = 0 To cbxrow3.Items.Count - 1
            If cbxrow3.SelectedIndex <> i Then s(11) = s(11) & " " & Split(cbxrow3.Items(i).ToString, ":")(0)
        Next
        ' "X" is the row order used when no row combo produced any letter.
        If Trim(s(11)) = "" Then s(11) = "X"

        ' 1, 2 or 3 from countNmodels; the name defaults below compare it numerically.
        t(12) = "nmdl" : s(12) = countNmodels()
        t(13) = "mdlobs" : s(13) = Split(cbxmdlobs.Text.ToString, ":")(0)
        ' "1" (each model uses its available obs.) is the value when cbxmdlobs is empty, as
        ' happens with a single model.
        If s(13) = "" Then s(13) = "1"

        t(14) = "mdlname1" : s(14) = txtmdlname1.Text.Trim
        ' Without a first adjustment list the first model is unadjusted, hence "Crude".
        If s(14) = "" Then
            If Trim(s(4)) = "" Then
                s(14) = "Crude"
            Else
                s(14) = "Model I"
            End If
        End If

        t(15) = "mdlname2" : s(15) = txtmdlname2.Text.Trim
        ' With no first adjustment list the later models are named "Adjusted" (two models) or
        ' "Adjusted I"/"Adjusted II" (three); otherwise "Model II"/"Model III". Example: adj1
        ' empty, adj2 {age}, adj3 empty gives nmdl 2 and names "Crude", "Adjusted", "".
        If s(15) = "" And s(12) > 1 Then
            s(15) = "Model II"
            If Trim(s(4)) = "" And s(12) = 2 Then s(15) = "Adjusted"
            If Trim(s(4)) = "" And s(12) = 3 Then s(15) = "Adjusted I"
        End If

        t(16) = "mdlname3" : s(16) = txtmdlname3.Text.Trim
        If s(16) = "" And s(12) > 2 Then
            s(16) = "Model III"
            If Trim(s(4)) = "" And s(12) = 3 Then s(16) = "Adjusted II"
        End If
        ' A model name is blanked when its list is empty, even if typed, because countNmodels
        ' reports 3 whenever adj3 is filled and adj2 may then be empty.
        If Trim(s(6)) = "" Then s(16) = ""
        If Trim(s(5)) = "" Then s(15) = ""

        t(17) = "xmdl"
        ' chkmltx checked writes "0", which selects t4_mxx0 below and is read back by import.
        If chkmltx.Checked Then s(17) = "0" Else s(17) = "1"
        If sasCall = "" Then
            sasCall = If(s(17) = "0", "t4_mxx0", "t4_mxx1")
        End If

        ' Guarantees a value of at least 1 in the 1-based colprn field.
        If cbxcolprn.SelectedIndex < 0 Then cbxcolprn.SelectedIndex = 0
        t(18) = "colprn" : s(18) = cbxcolprn.SelectedIndex + 1
        t(19) = "subject" : s(19) = Trim(Split(cbxgeesubj.Text, ":")(0))
        t(20) = "type" : s(20) = Trim(Split(cbxgeetype.Text, ":")(0))

        t(21) = "dec" : s(21) = cbxdec.Text.Trim
        ' Only the part before ":" of the population selection is stored.
        t(22) = "where" : s(22) = Split(cbxpopslt.Text, ":")(0)
        t(23) = "title" : s(23) = txttitle.Text.ToString
        t(24) = "outfile" : s(24) = ""
        strtbparm = Join(t, Chr(0))
        strtbvset = Join(s, Chr(0))
        ' Overwrites the name passed to loadform, so the saved macro name always reflects the
        ' current column and xmdl choices.
        sasmacLsbName = "t4_mreg " & sasCall
    End Sub
    ''' <summary>
    ''' Every focus and drop handler calls this and then bolds its own label, so only the last-used
    ''' area is shown bold; cbxcolvar's focus handler calls it without bolding anything.
    ''' </summary>
    Public Sub unboldlabel()            'this sub procedure is used to unbold all label of the form when a cbx or list activate
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Regular)
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Regular)
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lbladj1.Font = New Font(lbladj1.Font, FontStyle.Regular)
        lbladj2.Font = New Font(lbladj2.Font, FontStyle.Regular)
        lbladj3.Font = New Font(lbladj3.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblrow1.Font = New Font(lblrow1.Font, FontStyle.Regular)
        lblrow2.Font = New Font(lblrow2.Font, FontStyle.Regular)
        lblrow3.Font = New Font(lblrow3.Font, FontStyle.Regular)
        lblcolprn.Font = New Font(lblcolprn.Font, FontStyle.Regular)
        lblmdlobs.Font = New Font(lblmdlobs.Font, FontStyle.Regular)
        lbldec.Font = New Font(lbldec.Font, FontStyle.Regular)
        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Regular)
        lblgeetype.Font = New Font(lblgeetype.Font, FontStyle.Regular)
    End Sub
    Private Sub txttitle_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttitle.GotFocus
        unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Bold)
        ' MainFrame.curLstObj records the control last used on this form.
        MainFrame.curLstObj = txttitle
    End Sub
    Private Sub cbxpopslt_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxpopslt.GotFocus
        unboldlabel()
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxpopslt
    End Sub
    ''' <summary>
    ''' The bold check avoids creating a new Font on every click once the label is already bold.
    ''' Right-click opens the outcome-specific context menu, not the generic one used by the other
    ''' lists.
    ''' </summary>
    Private Sub lstyvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseUp
        MainFrame.curLstObj = lstyvar
        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then allsubs.showlstYvarContextMenu(lstyvar, 1, 0)
    End Sub
    Private Sub lstyvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.ItemDrag
        ' -1 marks a drag that starts inside this form; the combo drop handlers exit on a negative
        ' value, so list items dropped on cbxcolvar, cbxbyvar or cbxgeesubj are ignored.
        MainFrame.dragVarToTable = -1  'Drag from variable list to table
        Me.DoDragDrop(lstyvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        MainFrame.curLstObj = lstyvar
        ' Drop coordinates are in screen space and must be converted before GetItemAt; dragtoitem
        ' is Nothing when the drop lands below the last item.
        Dim p1 As Point = lstyvar.PointToClient(New Point(e.X, e.Y))
        Dim dragtoitem As ListViewItem = lstyvar.GetItemAt(p1.X, p1.Y)
        allsubs.dragDropTableListViewYvar(lstyvar, dragtoitem, "")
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
    Private Sub lstyvar_mouseleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.MouseLeave
        Dim n = allsubs.countListViewVars(lstyvar)
        ' Outcome count and type feed the Y and C column options, so they are recalculated
        ' whenever the pointer leaves the list after a possible change.
        initialColumnOptions()
    End Sub
    '-------
    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(lstxvar)
    End Sub
    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub
    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        MainFrame.dragVarToTable = -1  'Drag from variable list to table
        Me.DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar
        Dim p1 As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim dragtoitem As ListViewItem = lstxvar.GetItemAt(p1.X, p1.Y)
        allsubs.dragDropTableListView(lstxvar, dragtoitem)
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub
    Private Sub lstxvar_mouseleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.MouseLeave
        Dim n = allsubs.countListViewVars(lstxvar)
        ' Putting all exposures in one model only makes sense with two or more of them.
        If n > 1 Then chkmltx.Enabled = True Else chkmltx.Enabled = False
        initialColumnOptions()
    End Sub
    Private Sub chkmltx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmltx.CheckedChanged
        ' chkxcol is re-enabled first so unchecking chkmltx restores it; chkccol is not re-enabled
        ' here and waits for the next initialColumnOptions.
        chkxcol.Enabled = True  'Clear last state to get new state
        If chkmltx.Checked Then 'x variables will be put in one model
            ' When getVarsType reports below 1 for the exposures, the one-model choice leaves the
            ' X and C column options untouched.
            If allsubs.getVarsType(lstxvar) < 1 Then Exit Sub
            chkxcol.Checked = False
            chkxcol.Enabled = False
            chkccol.Enabled = False 'Show Count(%) or Regression and Count(%) table
            chkccol.Checked = False
        End If
    End Sub
    '-------
    Private Sub lstadj1_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj1.MouseUp
        MainFrame.curLstObj = lstadj1
        If Not lbladj1.Font.Bold Then
            unboldlabel()
            lbladj1.Font = New Font(lbladj1.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(lstadj1)
    End Sub
    Private Sub lstadj1_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj1.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub
    Private Sub lstadj1_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj1.ItemDrag
        MainFrame.dragVarToTable = -1   'Drag from variable list to table
        Me.DoDragDrop(lstadj1.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstadj1_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj1.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstadj1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj1.DragDrop
        MainFrame.curLstObj = lstadj1
        Dim p1 As Point = lstadj1.PointToClient(New Point(e.X, e.Y))
        Dim dragtoitem As ListViewItem = lstadj1.GetItemAt(p1.X, p1.Y)
        allsubs.dragDropTableListView(lstadj1, dragtoitem)
        If Not lbladj1.Font.Bold Then
            unboldlabel()
            lbladj1.Font = New Font(lbladj1.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstadj1_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj1.GotFocus
        unboldlabel()
        lbladj1.Font = New Font(lbladj1.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstadj1
    End Sub
    '-------
    Private Sub lstadj2_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj2.MouseUp
        MainFrame.curLstObj = lstadj2
        If Not lbladj2.Font.Bold Then
            unboldlabel()
            lbladj2.Font = New Font(lbladj2.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(lstadj2)
    End Sub
    Private Sub lstadj2_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj2.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub
    Private Sub lstadj2_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj2.ItemDrag
        MainFrame.dragVarToTable = -1   'Drag from variable list to table
        Me.DoDragDrop(lstadj2.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstadj2_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj2.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstadj2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj2.DragDrop
        MainFrame.curLstObj = lstadj2
        Dim p1 As Point = lstadj2.PointToClient(New Point(e.X, e.Y))
        Dim dragtoitem As ListViewItem = lstadj2.GetItemAt(p1.X, p1.Y)
        allsubs.dragDropTableListView(lstadj2, dragtoitem)
        If Not lbladj2.Font.Bold Then
            unboldlabel()
            lbladj2.Font = New Font(lbladj2.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstadj2_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj2.GotFocus
        unboldlabel()
        lbladj2.Font = New Font(lbladj2.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstadj2
    End Sub
    Private Sub lstadj2_mouseleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj2.MouseLeave
        ' Filling or emptying adj2 can change the model count, so the mdlobs choices and the
        ' column and row options are rebuilt; lstadj1 has no such handler because countNmodels
        ' ignores it.
        initialModelObsOptions()
    End Sub
    '-----
    Private Sub lstadj3_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj3.MouseUp
        MainFrame.curLstObj = lstadj3
        If Not lbladj3.Font.Bold Then
            unboldlabel()
            lbladj3.Font = New Font(lbladj3.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(lstadj3)
    End Sub
    Private Sub lstadj3_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj3.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub
    Private Sub lstadj3_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj3.ItemDrag
        MainFrame.dragVarToTable = -1   'Drag from variable list to table
        Me.DoDragDrop(lstadj3.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstadj3_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj3.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstadj3_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj3.DragDrop
        MainFrame.curLstObj = lstadj3
        Dim p1 As Point = lstadj3.PointToClient(New Point(e.X, e.Y))
        Dim dragtoitem As ListViewItem = lstadj3.GetItemAt(p1.X, p1.Y)
        allsubs.dragDropTableListView(lstadj3, dragtoitem)
        If Not lbladj3.Font.Bold Then
            unboldlabel()
            lbladj3.Font = New Font(lbladj3.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstadj3_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj3.GotFocus
        unboldlabel()
        lbladj3.Font = New Font(lbladj3.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstadj3
    End Sub
    Private Sub lstadj3_mouseleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj3.MouseLeave
        initialModelObsOptions()
    End Sub
    '-----
    Private Sub txtmdlname1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmdlname1.GotFocus
        unboldlabel()
        lbladj1.Font = New Font(lbladj1.Font, FontStyle.Bold)
    End Sub
    Private Sub txtmdlname2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmdlname2.GotFocus
        unboldlabel()
        lbladj2.Font = New Font(lbladj2.Font, FontStyle.Bold)
    End Sub
    Private Sub txtmdlname3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmdlname3.GotFocus
        unboldlabel()
        lbladj3.Font = New Font(lbladj3.Font, FontStyle.Bold)
    End Sub
    ''' <summary>
    ''' Counts models from the highest non-empty adjustment list, not from how many are filled: adj3
    ''' filled gives 3 even with adj2 empty, and adj1 alone still gives 1.
    ''' </summary>
    Public Function countNmodels() As Integer
        Dim n As Integer = 1
        If lstadj3.Items.Count > 0 Then
            n = 3
        ElseIf lstadj2.Items.Count > 0 Then
            n = 2
        End If
        Return n
    End Function
    Public Sub initialModelObsOptions()    'chcek each model adjusting datagrid to obtain the available observations in order to set the parameter mdlobs
        Dim n As Integer = countNmodels()
        ' Two models offer options 1 to 4 and three models add option 5; a single model leaves the
        ' list empty and the combo disabled.
        cbxmdlobs.Items.Clear()
        If n = 1 Then
            cbxmdlobs.Enabled = False
            lblmdlobs.Enabled = False
        End If
        If n >= 2 Then
            cbxmdlobs.Items.Add("1: Each model use it's available obs.")
            cbxmdlobs.Items.Add("2: All model use obs. with completed data")
            cbxmdlobs.Items.Add("3: Model I use obs. with completed data")
            cbxmdlobs.Items.Add("4: Model II use obs with completed data")
        End If
        If n >= 3 Then cbxmdlobs.Items.Add("5: Model III use obs. with completed data")
        If n > 1 Then
            cbxmdlobs.Enabled = True
            lblmdlobs.Enabled = True
        Else
            cbxmdlobs.Enabled = False
            lblmdlobs.Enabled = False
        End If
        ' Option 1 is the default when the combo has items but no text; a kept text is not checked
        ' against the rebuilt list.
        If cbxmdlobs.Text.Trim = "" AndAlso cbxmdlobs.Items.Count > 0 Then cbxmdlobs.Text = cbxmdlobs.Items.Item(0).ToString    ' Set default option
        ' Ends the model cascade by updating column and, through it, row options.
        initialColumnOptions()
    End Sub
    Private Sub cbxmdlobs_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxmdlobs.GotFocus
        lblmdlobs.Font = New Font(lblmdlobs.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxmdlobs
    End Sub
    Public Sub getColumnOptions()   'set default column option if none has been selected
        Dim nmodel As Integer = countNmodels()
        ' Preference order when nothing is checked: C when allowed with one model; Y when several
        ' outcomes are listed, or when X is unavailable with one model; then X; then M. Checking a
        ' box fires its handler, which calls initialRowOptions and so this method again, but that
        ' call finds a box checked and does nothing.
        If chkcolvar.Checked = False And chkmcol.Checked = False And chkycol.Checked = False And chkxcol.Checked = False And chkccol.Checked = False Then
            If chkccol.Enabled = True And nmodel = 1 Then
                chkccol.Checked = True
            ElseIf (lstyvar.Enabled = True And lstyvar.Items.Count > 1) Or (Not chkxcol.Enabled And nmodel <= 1) Then
                chkycol.Checked = True
            ElseIf chkxcol.Enabled Then
                chkxcol.Checked = True
            ElseIf chkmcol.Enabled Then
                chkmcol.Checked = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enables each column option from the current lists: X for 1 to 5 exposures with getVarsType
    ''' 0, Y for 1 to 5 outcomes, C when exposure type is 1 and outcome type is not 2. Disabling an
    ''' option also unchecks it, which fires its handler.
    ''' </summary>
    Public Sub initialColumnOptions()
        Dim nvartb As Integer = allsubs.countListViewVars(lstxvar)
        Dim TBType As Integer = allsubs.getVarsType(lstxvar)
        Dim Ny As Integer = allsubs.countListViewVars(lstyvar)
        Dim TBTypey As Integer = allsubs.getVarsType(lstyvar)
        Dim Nmodel As Integer = countNmodels()
        If nvartb >= 1 And nvartb <= 5 And TBType = 0 Then
            chkxcol.Enabled = True 'enable Table by x
        Else
            chkxcol.Enabled = False
            chkxcol.Checked = False
        End If
        chkmcol.Enabled = True
        If Ny >= 1 And Ny <= 5 Then
            chkycol.Enabled = True
        Else
            chkycol.Enabled = False
            chkycol.Checked = False
        End If
        If TBType = 1 And TBTypey <> 2 Then
            chkccol.Enabled = True
        Else
            chkccol.Enabled = False
            chkccol.Checked = False
        End If
        ' Any text in cbxcolvar forces the stratified-column option on, and its handler clears the
        ' other column boxes; an empty cbxcolvar disables and clears it.
        If cbxcolvar.Text.Trim > "" Then
            chkcolvar.Checked = True
            chkcolvar.Enabled = True
        Else
            chkcolvar.Enabled = False
            chkcolvar.Checked = False
        End If
        If Not chkycol.Enabled And Not chkxcol.Enabled And Not chkccol.Enabled And Not chkcolvar.Enabled Then chkmcol.Enabled = True
        ' Row options depend on the column choice, so they are always rebuilt last.
        initialRowOptions()     'Update the choice for row options
    End Sub
    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        ' Only drags from MainFrame.varvw set a non-negative row index; drags from this form's
        ' lists use -1 and are ignored.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim vn = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim 'Get the varname
        Dim lbn = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim  'Get the label
        Dim tpn = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim  'Get the type (N/D)
        ' Variables whose type column is blank or "0" are refused.
        If tpn = "" Or tpn = "0" Then Exit Sub
        ' Example: name "age" with label "Age in years" gives "age: Age in years"; a label equal
        ' to the name, ignoring case, adds nothing. getStrTbVset later keeps only the part before
        ' ":".
        If lbn > "" And StrComp(vn, lbn, CompareMethod.Text) <> 0 Then vn = vn & ": " & lbn
        cbxcolvar.Text = vn
        MainFrame.curLstObj = cbxcolvar
    End Sub
    Private Sub cbxcolvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolvar.GotFocus
        unboldlabel()
        MainFrame.curLstObj = cbxcolvar
    End Sub
    Private Sub cbxcolvar_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolvar.TextChanged 'check the available column options: Table by colvar, by not colvar
        ' Text changes, including the clears done by the column handlers, re-evaluate which column
        ' options are available.
        initialColumnOptions()  'Clear last state to get new state
    End Sub
    Private Sub chkcolvar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcolvar.CheckedChanged    'Table stratfied by colvar
        If chkcolvar.Checked = True Then
            chkycol.Checked = False
            chkxcol.Checked = False
            chkmcol.Checked = False
            chkccol.Checked = False
        Else
            ' Unchecking the stratified column also empties cbxcolvar, whose TextChanged reruns
            ' initialColumnOptions; otherwise that method would check this box again.
            cbxcolvar.Text = ""
        End If
        initialRowOptions()
    End Sub
    Private Sub chkycol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkycol.CheckedChanged
        ' The column checkboxes act as one choice: checking any one clears the others and empties
        ' cbxcolvar.
        If chkycol.Checked = True Then
            chkcolvar.Checked = False
            cbxcolvar.Text = ""
            chkxcol.Checked = False
            chkmcol.Checked = False
            chkccol.Checked = False
        End If
        initialRowOptions()
    End Sub
    Private Sub chkxcol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkxcol.CheckedChanged
        If chkxcol.Checked = True Then
            chkcolvar.Checked = False
            cbxcolvar.Text = ""
            chkycol.Checked = False
            chkmcol.Checked = False
            chkccol.Checked = False
        End If
        initialRowOptions()
    End Sub
    Private Sub chkmcol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmcol.CheckedChanged
        If chkmcol.Checked = True Then
            chkcolvar.Checked = False
            cbxcolvar.Text = ""
            chkycol.Checked = False
            chkccol.Checked = False
            chkxcol.Checked = False
        End If
        initialRowOptions()
    End Sub
    Private Sub chkccol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkccol.CheckedChanged
        ' The count table works with a single model, so adj2 and adj3 and their names are emptied,
        ' one-model exposures are turned off and the later-model controls are disabled;
        ' countNmodels then returns 1. Unchecking re-enables them but does not restore the lists.
        If chkccol.Checked = True Then
            chkcolvar.Checked = False
            cbxcolvar.Text = ""
            chkycol.Checked = False
            chkmcol.Checked = False
            chkxcol.Checked = False
            lstadj2.Items.Clear() : txtmdlname2.Text = ""
            lstadj3.Items.Clear() : txtmdlname3.Text = ""
            chkmltx.Checked = False     ' putxx in one models
            lbladj2.Enabled = False : lstadj2.Enabled = False
            lbladj3.Enabled = False : lstadj3.Enabled = False
            lblmdlobs.Enabled = False : cbxmdlobs.Enabled = False
        Else
            lbladj2.Enabled = True : lstadj2.Enabled = True
            lbladj3.Enabled = True : lstadj3.Enabled = True
            lblmdlobs.Enabled = True : cbxmdlobs.Enabled = True
        End If
        initialRowOptions()
    End Sub
    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim vn = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim 'Get the varname
        Dim lbn = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim  'Get the label
        Dim tpn = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim  'Get the type (N/D)
        If tpn = "" Or tpn = "0" Then Exit Sub
        If lbn > "" And StrComp(vn, lbn, CompareMethod.Text) <> 0 Then vn = vn & ": " & lbn
        ' The comparison uses the full text, label included, so a by-variable equal to the column
        ' variable is not set; chkVariablesEntry repeats this check.
        If StrComp(vn, cbxcolvar.Text.Trim, CompareMethod.Text) <> 0 Then cbxbyvar.Text = vn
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
    End Sub
    Private Sub cbxbyvar_changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxbyvar.SelectedIndexChanged
        initialRowOptions()
    End Sub
    ''' <summary>
    ''' Rebuilds the row dimensions from scratch. Row1 lists G only with a by-variable, M only with
    ''' more than one model, and leaves out whichever of Y, M, X is the column. Example: by-variable
    ''' set, X column, two models gives [G, Y, M].
    ''' </summary>
    Public Sub initialRowOptions()
        getColumnOptions()  ' search available column options
        cbxrow1.Items.Clear()
        cbxrow2.Items.Clear()
        cbxrow3.Items.Clear()
        cbxrow1.Text = "" : cbxrow2.Text = "" : cbxrow3.Text = ""
        cbxrow1.Enabled = False : lblrow1.Enabled = False
        cbxrow2.Enabled = False : lblrow2.Enabled = False
        cbxrow3.Enabled = False : lblrow3.Enabled = False
        If cbxbyvar.Text.Trim > "" Then cbxrow1.Items.Add("G: Stratified groups") 'Different parameter comming from pre svr9.3.
        Dim nmodel As Integer = countNmodels()
        If chkycol.Checked = False Then cbxrow1.Items.Add("Y: Outcomes")
        If chkmcol.Checked = False And nmodel > 1 Then cbxrow1.Items.Add("M: Models")
        If chkxcol.Checked = False Then cbxrow1.Items.Add("X: Exposures")
        ' Selecting the first item fires cbxrow1_SelectedIndexChanged, which fills row2; row1
        ' stays disabled when it has only one choice, since nothing could be changed.
        If cbxrow1.Items.Count > 0 Then If cbxrow1.SelectedIndex < 0 Then cbxrow1.SelectedIndex = 0
        If cbxrow1.Items.Count > 1 Then
            cbxrow1.Enabled = True
            lblrow1.Enabled = True
        End If
    End Sub
    Private Sub cbxrow1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxrow1.SelectedIndexChanged
        If chkmltx.Checked Then
            ' With all exposures in one model, X cannot be a row, so picking it resets to the
            ' first item; this re-fires the handler. If the first item is itself X, it stays.
            If Mid(cbxrow1.Text.ToString, 1, 1) = "X" Then cbxrow1.SelectedIndex = 0 'In the avdanced option: all x will be using all x in one regression(model)
        End If
        cbxrow2.Items.Clear()
        cbxrow2.Text = ""
        ' Row2 gets every row1 item except the selected one, e.g. row1 G from [G, Y, M] leaves [Y,
        ' M]; selecting its first item then fills row3 the same way.
        For i As Integer = 0 To cbxrow1.Items.Count - 1
            If cbxrow1.SelectedIndex <> i Then cbxrow2.Items.Add(cbxrow1.Items(i))
        Next
        If cbxrow2.Items.Count > 0 Then If cbxrow2.SelectedIndex < 0 Then cbxrow2.SelectedIndex = 0
        If cbxrow2.Items.Count > 1 Then
            cbxrow2.Enabled = True
            lblrow2.Enabled = True
        End If
    End Sub
    Private Sub cbxrow1_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxrow1.GotFocus
        unboldlabel()
        lblrow1.Font = New Font(lblrow1.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxrow1
    End Sub
    Private Sub cbxrow2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxrow2.SelectedIndexChanged
        If chkmltx.Checked Then
            If Mid(cbxrow2.Text.ToString, 1, 1) = "X" Then cbxrow2.SelectedIndex = 0 'In the avdanced option: all x will be using all x in one regression(model)
        End If
        cbxrow3.Items.Clear()
        cbxrow3.Text = ""
        For i As Integer = 0 To cbxrow2.Items.Count - 1
            If cbxrow2.SelectedIndex <> i Then cbxrow3.Items.Add(cbxrow2.Items(i))
        Next
        If cbxrow3.Items.Count > 0 Then If cbxrow3.SelectedIndex < 0 Then cbxrow3.SelectedIndex = 0
        If cbxrow3.Items.Count > 1 Then
            cbxrow3.Enabled = True
            lblrow3.Enabled = True
        End If
    End Sub
    Private Sub cbxrow2_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxrow2.GotFocus
        unboldlabel()
        lblrow2.Font = New Font(lblrow2.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxrow2
    End Sub
    Private Sub cbxrow3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxrow3.SelectedIndexChanged
        ' Row3 has no row below it, so only the X rule applies.
        If chkmltx.Checked Then
            If Mid(cbxrow3.Text.ToString, 1, 1) = "X" Then cbxrow3.SelectedIndex = 0 'In the avdanced option: all x will be using all x in one regression(model)
        End If
    End Sub
    Private Sub cbxrow3_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxrow3.GotFocus
        unboldlabel()
        lblrow3.Font = New Font(lblrow3.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxrow3
    End Sub
    Private Sub cbxcolprn_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolprn.GotFocus
        unboldlabel()
        lblcolprn.Font = New Font(lblcolprn.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxcolprn
    End Sub
    Private Sub cbxdec_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxdec.GotFocus
        unboldlabel()
        lbldec.Font = New Font(lbldec.Font, FontStyle.Bold)
        ' curLstObj here receives the label rather than the combo, unlike most other focus
        ' handlers.
        MainFrame.curLstObj = lbldec
    End Sub
    Private Sub cbxgeesubj_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    ''' <summary>
    ''' Unlike the column and by-variable drops, no type check is made before the subject is set.
    ''' </summary>
    Private Sub cbxgeesubj_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim vn = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim 'Get the varname
        Dim lbn = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim  'Get the label
        If lbn > "" And StrComp(vn, lbn, CompareMethod.Text) <> 0 Then vn = vn & ": " & lbn
        cbxgeesubj.Text = vn
        If Not lblgeesubj.Font.Bold Then
            unboldlabel()
            lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxgeesubj
        End If
    End Sub
    Private Sub cbxgeesubj_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeesubj.GotFocus
        unboldlabel()
        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblgeesubj
    End Sub
    Private Sub cbxgeesubj_textchanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeesubj.TextChanged
        ' Every change of subject text resets the GEE type to the first entry, and clearing the
        ' subject clears the type.
        If cbxgeesubj.Text.Trim > "" Then cbxgeetype.Text = cbxgeetype.Items(0).ToString Else cbxgeetype.Text = ""
    End Sub
    Private Sub cbxgeetype_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeetype.GotFocus
        unboldlabel()
        lblgeetype.Font = New Font(lblgeetype.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblgeetype
    End Sub
    '-----
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' Nothing is built or saved unless validation passes; the title is passed trimmed.
        If chkVariablesEntry() = False Then Exit Sub
        getStrTbVset()
        saveTable(txttitle.Text.Trim)
    End Sub
    Private Sub btnrefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnrefresh.Click
        refreshForm(Me)
        ' Clearing cbxcolvar fires its TextChanged handler, which recalculates the column and row
        ' options.
        cbxbyvar.Text = "" : cbxcolvar.Text = ""
    End Sub
    ''' <summary>
    ''' Sets a default title, requires at least one outcome, one exposure and one column option,
    ''' then rejects any variable used in two roles. Names are joined between "*" marks so matches
    ''' are whole names: exposures "age bmi" give "*age*bmi*", which contains "*age*" but not
    ''' "*ag*". All checks ignore case.
    ''' </summary>
    Public Function chkVariablesEntry() As Boolean
        If txttitle.Text = "" Then txttitle.Text = "Multiple regressions"
        If lstyvar.Items.Count < 1 Then
            MsgBox("Missing Outcome Variable!")
            Return False
        End If
        If lstxvar.Items.Count < 1 Then
            MsgBox("Missing Risk Factors(X)!")
            Return False
        End If
        If chkccol.Checked = False And chkmcol.Checked = False And chkcolvar.Checked = False And chkxcol.Checked = False And chkycol.Checked = False Then
            MsgBox("Please check Column Options!")
            Return False
        End If
        Dim adjvn As String = "", xvn As String, yvn As String, tmpvn As String
        ' Each non-empty list adds "*" plus its names, and a closing "*" is added once, e.g. adj1
        ' "a b" and adj2 "c" give "*a*b*c*".
        If lstadj1.Items.Count > 0 Then adjvn &= "*" & allsubs.joinListViewVarName(lstadj1, 1, "*")
        If lstadj2.Items.Count > 0 Then adjvn &= "*" & allsubs.joinListViewVarName(lstadj2, 1, "*")
        If lstadj3.Items.Count > 0 Then adjvn &= "*" & allsubs.joinListViewVarName(lstadj3, 1, "*")
        If adjvn > "" Then adjvn &= "*"
        xvn = "*" & allsubs.joinListViewVarName(lstxvar, 1, "*") & "*"
        yvn = "*" & allsubs.joinListViewVarName(lstyvar, 1, "*") & "*"
        ' Compares the full combo texts, labels included, so the same variable shown with
        ' different labels is not caught here; the name checks below do not compare the two combos
        ' with each other.
        If StrComp(cbxcolvar.Text, cbxbyvar.Text, CompareMethod.Text) = 0 And Trim(cbxbyvar.Text) > "" Then
            MsgBox(cbxcolvar.Text & " should not be both Column and Row startafied variable!")
            Return False
        End If
        tmpvn = ""
        If Trim(cbxcolvar.Text) > "" Then
            tmpvn = "*" & Trim(Split(cbxcolvar.Text, ":")(0)) & "*"
            If adjvn > "" Then
                If InStr(1, adjvn, tmpvn, CompareMethod.Text) > 0 Then
                    MsgBox(tmpvn & " could not be both Adjusting and Stratified variable!")
                    Return False
                End If
            End If
            If InStr(1, xvn, tmpvn, CompareMethod.Text) > 0 Then
                MsgBox(tmpvn & " could not be both stratified and Risk Factors(X)!")
                Return False
            End If
            If InStr(1, yvn, tmpvn, CompareMethod.Text) > 0 Then
                MsgBox(tmpvn & " could not be both stratified and outcome variable!")
                Return False
            End If
        End If
        tmpvn = ""
        If Trim(cbxbyvar.Text) > "" Then
            tmpvn = "*" & Trim(Split(cbxbyvar.Text, ":")(0)) & "*"
            If adjvn > "" Then
                If InStr(1, adjvn, tmpvn, CompareMethod.Text) > 0 Then
                    MsgBox(tmpvn & " could not be both Adjusting and Stratified variable!")
                    Return False
                End If
            End If
            If InStr(1, xvn, tmpvn, CompareMethod.Text) > 0 Then
                MsgBox(tmpvn & " could not be both stratified and Risk Factors(X)!")
                Return False
            End If
            If InStr(1, yvn, tmpvn, CompareMethod.Text) > 0 Then
                MsgBox(tmpvn & " could not be both stratified and outcome variable!")
                Return False
            End If
        End If
        tmpvn = ""
        For i As Integer = 0 To lstyvar.Items.Count - 1
            ' Column 1 holds the outcome name used for matching, while the message shows column 2.
            tmpvn = "*" & lstyvar.Items.Item(i).SubItems(1).Text.Trim & "*"
            If InStr(1, xvn, tmpvn, CompareMethod.Text) > 0 Then
                MsgBox(lstyvar.Items.Item(i).SubItems(2).Text & " could not be both Outcome and Risk Factors(X)!")
                Return False
            End If
            If adjvn > "" Then
                If InStr(1, adjvn, tmpvn, CompareMethod.Text) > 0 Then
                    MsgBox(lstyvar.Items.Item(i).SubItems(2).Text & " could not be both Outcome and Adjusted variable!")
                    Return False
                End If
            End If
        Next
        Return True
    End Function
    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        If chkVariablesEntry() = False Then Exit Sub
        getStrTbVset()
        ' Code is written and run only when saveTable returns True; Save ignores that result.
        If saveTable(txttitle.Text.Trim) Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub
    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        ' Help is selected by the form's Name.
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub
    Private Sub btnaboutme_mouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show("About this module", btnaboutme)
    End Sub
    Private Sub btnaboutme_mouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(btnaboutme)
    End Sub
    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-button release opens the selection-condition dialog; double-clicking the
        ' label below opens the same dialog.
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        sltcondition(cbxpopslt)
    End Sub

    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub
End Class
