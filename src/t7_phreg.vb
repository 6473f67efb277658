' A data-entry form for a Cox regression table. It gathers outcomes with their ties method, a time
' variable, exposures, up to three adjustment lists and a stratifying variable, then checks them,
' turns them into a name/value string pair and either saves the table or saves it and runs it.
' loadform fills the combos and then takes starting values from the a0 defaults (InitialInput) or
' from stored table n (import). The column checkboxes (G, Y, X, M) are kept mutually exclusive,
' and cbxrow1 to cbxrow3 cascade, so each row combo lists only the dimensions that no earlier row
' or the column has taken. MainFrame.curLstObj records the focused control, and
' MainFrame.dragVarToTable tells drops from the main variable view apart from drags inside the
' form.
Option Explicit On
Public Class t7_phreg
    ''' <summary>
    ''' Set by loadform from importTableNumber: 0 means a new table built from a0 defaults, and a
    ''' positive value is the stored table that was imported.
    ''' </summary>
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    ''' <summary>
    ''' getStrTbVset fills strtbparm and strtbvset with 21 field names and 21 values, each joined
    ''' with vbNullChar in the same order, so position k in one names position k in the other.
    ''' sasmacLsbName holds the tbname passed to loadform.
    ''' </summary>
    Public strtbvset, strtbparm, sasmacLsbName As String

    ''' <summary>
    ''' Registers this form with MainFrame and docks it as an MDI child of it.
    ''' </summary>
    Private Sub form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainFrame.curFormObj = Me
        If Not a0.runpcsas Then btnrun.Text = "Run"
        ' The run button is disabled only when both a0.runpcsas and a0.readServerSettingPassed are
        ' False.
        If Not a0.runpcsas And Not a0.readServerSettingPassed Then btnrun.Enabled = False
        Me.MdiParent = MainFrame
    End Sub

    ''' <summary>
    ''' Order matters here: the index and name are stored first, so a call with -1 still records
    ''' them. The combos are filled before import or InitialInput write into them, and the
    ''' blank-field fallbacks run last so they only cover what neither path set.
    ''' </summary>
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        ' With -1 the form keeps its index and name, but no list or combo is filled.
        If importTableNumber = -1 Then Exit Sub
        ' The multiple-exposure option stays disabled until the exposure list holds more than one
        ' item. It is re-enabled below and by lstxvar_changed.
        chkmltx.Enabled = False
        allsubs.addPopsltCbxItems(cbxpopslt)
        allsubs.addVar2Cbx(cbxcolvar, 2, True)
        allsubs.addVar2Cbx(cbxbyvar, 1, True)
        unboldlabel()
        ' The outcome label starts bold and lstyvar starts as the active list, the same state
        ' lstyvar_gotfocus would set.
        lblyvar.Font = New System.Drawing.Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstyvar
        txttitle.Text = "" : cbxpopslt.SelectedIndex = 0 : cbxcolprn.SelectedIndex = 1
        cbxdec.SelectedIndex = 0
        thisTableNumber = importTableNumber
        ' Only 0 and positive numbers load data. Any other negative value besides -1 leaves the
        ' lists empty and falls through to the defaults below.
        If importTableNumber = 0 Then InitialInput()
        If importTableNumber > 0 Then import(importTableNumber)
        ' Without a stratifying variable the G column cannot be chosen.
        If cbxbyvar.Text.Trim = "" Then chkcolvar.Enabled = False
        If lstxvar.Items.Count() > 1 Then chkmltx.Enabled = True
        ' Fallbacks for fields that the stored set or the a0 defaults left blank. cbxcolprn falls
        ' back to Items(1), the same default set above.
        If txttitle.Text.Trim = "" Then txttitle.Text = "Cox Regression Model"
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
        If cbxdec.Text.Trim = "" Then cbxdec.Text = cbxdec.Items(0).ToString
        If cbxcolprn.Text.Trim = "" Then cbxcolprn.Text = cbxcolprn.Items(1).ToString

    End Sub
    ''' <summary>
    ''' Rebuilds the form from stored table n. Because of On Error Resume Next, a missing field or a
    ''' bad conversion skips only that statement and leaves the control as it was, for example when
    ''' a stored set has fewer than 19 fields.
    ''' </summary>
    Public Sub import(ByVal n As Integer)
        On Error Resume Next
        allsubs.refreshForm(Me)
        ' Only the part of the stored title before the first vbNullChar is used.
        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)
        ' Field positions match getStrTbVset: 0 outcome, 1 ties, 2 time, 3 xvar, 4 to 6 adj1 to
        ' adj3, 8 byvar, 10 column letter, 11 row order, 12 to 14 model names, 15 xmdl, 16 colprn,
        ' 17 dec and 18 where. Fields 7 (class) and 9 (nmdl) are not read here, because
        ' getStrTbVset rebuilds them from the lists on save.
        Dim v() As String = Split(a0.strtbvset(n), vbNullChar)

        Dim yvar As String = v(0)
        Dim ties As String = v(1)
        ' Outcome names and their ties values are restored together into lstyvar.
        allsubs.varname2ListviewSvar(yvar, ties, lstyvar)
        Dim tvar As String = v(2)
        allsubs.varname2cbxtext(tvar, cbxcolvar)
        Dim xvar As String = v(3)
        allsubs.varname2ListviewItem(xvar, lstxvar)
        Dim cov_f As String = v(4)
        allsubs.varname2ListviewItem(cov_f, lstadj1)
        Dim cov_p As String = v(5)
        allsubs.varname2ListviewItem(cov_p, lstadj2)
        Dim cov_c As String = v(6)
        allsubs.varname2ListviewItem(cov_c, lstadj3)
        Dim bv As String = v(8)
        allsubs.varname2cbxtext(bv, cbxbyvar)

        txtmdlname1.Text = v(12) : txtmdlname2.Text = v(13) : txtmdlname3.Text = v(14)
        ' "0" means the multiple-exposure box was checked, the same coding getStrTbVset writes.
        If CDbl(v(15)) = 0 Then chkmltx.Checked = True Else chkmltx.Checked = False
        ' colprn is stored one-based. A stored "2" gives v(16) - 1 = 1, which selects Items(1).
        cbxcolprn.Text = cbxcolprn.Items(CInt(v(16) - 1)).ToString
        cbxdec.Text = v(17)
        Dim popslt As String = v(18)
        allsubs.parmset2CbxPopslt(popslt, cbxpopslt)

        ' The row combos are rebuilt before the stored column letter is applied. Through
        ' getColumnOptions this may tick a default column box first, and checking the stored box
        ' below then clears the others through its CheckedChanged handler and rebuilds the rows
        ' again.
        initialRowOptions()

        ' Only one letter can match, and each checkbox handler unchecks the other three.
        If v(10) = "G" Then chkcolvar.Checked = True
        If v(10) = "Y" Then chkycol.Checked = True
        If v(10) = "M" Then chkmcol.Checked = True
        If v(10) = "X" Then chkxcol.Checked = True

        ' The row order is stored as space-separated letters such as "Y M X". The first three go
        ' to cbxrow1, cbxrow2 and cbxrow3, and any further letters are ignored.
        Dim rorder() As String = Split(v(11), " ")
        Dim str2 As String = ""
        For i As Integer = 0 To UBound(rorder)
            If rorder(i) = "G" Then str2 = "G: Stratified groups"
            If rorder(i) = "Y" Then str2 = "Y: Outcomes"
            If rorder(i) = "X" Then str2 = "X: Exposures"
            If rorder(i) = "M" Then str2 = "M: Models"

            If i = 0 Then cbxrow1.Text = str2
            If i = 1 Then cbxrow2.Text = str2
            If i = 2 Then cbxrow3.Text = str2
        Next
    End Sub

    ''' <summary>
    ''' Seeds a new table from the a0 defaults. a0.colvar goes into the stratifying combo cbxbyvar.
    ''' </summary>
    Public Sub InitialInput()
        If a0.colvar > "" Then cbxbyvar.Text = a0.colvar
        If a0.dec > "" Then cbxdec.Text = a0.dec

        ' With no default outcomes and no default exposures the lists stay empty, but the
        ' by-variable and dec defaults set above are kept.
        If Trim(a0.yvar) = "" And Trim(a0.xvar) = "" Then Exit Sub
        ' Column 4 of the outcome list is Ties, so outcomes come in without distribution and link.
        allsubs.inputvarStr2Listview(a0.yvar, lstyvar, False, 2)
        ' Each outcome gets "Breslow" as an extra subitem, and getStrTbVset later reads it from
        ' column 4 as the ties value.
        For Each itm As ListViewItem In lstyvar.Items : itm.SubItems.Add("Breslow") : Next
        allsubs.inputvarStr2Listview(a0.xvar, lstxvar, False, 2)
        allsubs.inputvarStr2Listview(a0.covf, lstadj1, False, 2)
        ' lstadj2 receives covf and covp together, so the second model contains the first model's
        ' covariates plus covp.
        allsubs.inputvarStr2Listview(a0.covf & vbNullChar & a0.covp, lstadj2, False, 2)

        ' Column options come first, because initialRowOptions builds its choices from whichever
        ' column box is checked.
        initialColumnOptions()
        initialRowOptions()
    End Sub
    ''' <summary>
    ''' Turns the form into parallel name/value arrays of 21 entries each. The Save and Run handlers
    ''' call it only after chkVariablesEntry passes, and before saveTable. The last entry, outfile,
    ''' is always empty.
    ''' </summary>
    Public Sub getStrTbVset()
        Dim beforevset(20), vset(20) As String
        beforevset(0) = "outcome"
        vset(0) = allsubs.joinListViewVarName(lstyvar, 1, " ")
        beforevset(1) = "ties"
        vset(1) = allsubs.joinListViewVarName(lstyvar, 4, " ")

        beforevset(2) = "time"
        ' The combo text can be "name: label", as built in cbxcolvar_DragDrop, so only the part
        ' before ":" is kept. For example "futime: Follow-up time" becomes "futime".
        vset(2) = Trim(Split(cbxcolvar.Text, ":")(0))
        beforevset(3) = "xvar"
        vset(3) = allsubs.joinListViewVarName(lstxvar, 1, " ")
        beforevset(4) = "adj1"
        vset(4) = allsubs.joinListViewVarName(lstadj1, 1, " ")
        beforevset(5) = "adj2"
        vset(5) = allsubs.joinListViewVarName(lstadj2, 1, " ")
        beforevset(6) = "adj3"
        vset(6) = allsubs.joinListViewVarName(lstadj3, 1, " ")
        beforevset(7) = "class"
        ' Class names come from column 2 of the exposure list and from column 3 of each non-empty
        ' adjustment list. Trimming before each append keeps the result free of a leading space
        ' when an earlier list added nothing.
        vset(7) = allsubs.joinListViewVarClassName(lstxvar, 2)
        If vset(4) > "" Then vset(7) = Trim(vset(7)) & " " & allsubs.joinListViewVarClassName(lstadj1, 3)
        If vset(5) > "" Then vset(7) = Trim(vset(7)) & " " & allsubs.joinListViewVarClassName(lstadj2, 3)
        If vset(6) > "" Then vset(7) = Trim(vset(7)) & " " & allsubs.joinListViewVarClassName(lstadj3, 3)
        vset(7) = Trim(vset(7))
        beforevset(8) = "byvar"
        vset(8) = Trim(Split(cbxbyvar.Text, ":")(0))

        beforevset(9) = "nmdl"
        vset(9) = CStr(countNmodels())
        beforevset(10) = "cols"
        ' When more than one box is checked, G wins over Y, then X. If none is checked the value
        ' falls back to "M".
        If chkcolvar.Checked Then vset(10) = "G" _
            Else If chkycol.Checked Then vset(10) = "Y" _
            Else If chkxcol.Checked Then vset(10) = "X" _
            Else vset(10) = "M"

        beforevset(11) = "rorder"
        ' Stores the letters of the three chosen rows and then every cbxrow3 item that is not
        ' selected, so the full order is recorded. If cbxrow1 picks G and cbxrow2 picks Y, and
        ' cbxrow3 offers M and X with M selected, the value is "G Y M X".
        vset(11) = Split(cbxrow1.Text.ToString, ":")(0)
        If cbxrow2.Text.Trim > "" Then vset(11) = vset(11) & " " & Split(cbxrow2.Text.ToString, ":")(0)
        If cbxrow3.Text.Trim > "" Then vset(11) = vset(11) & " " & Split(cbxrow3.Text.ToString, ":")(0)
        For i As Integer = 0 To cbxrow3.Items.Count - 1
            If cbxrow3.SelectedIndex <> i Then vset(11) = vset(11) & " " & Split(cbxrow3.Items.Item(i).ToString, ":")(0)
        Next
        beforevset(12) = "mdlname1"
        vset(12) = txtmdlname1.Text.Trim()
        If vset(12) = "" Then
            If Trim(vset(4)) = "" Then vset(12) = "Crude" Else vset(12) = "Model I"
        End If
        beforevset(13) = "mdlname2"
        vset(13) = txtmdlname2.Text.Trim()
        ' A second name is filled in only when countNmodels reports at least two models, and a
        ' third name only with three.
        If vset(13) = "" And CDbl(vset(9)) > 1 Then
            vset(13) = "Model II"
            If Trim(vset(4)) = "" And CDbl(vset(9)) = 2 Then vset(13) = "Adjusted"
            If Trim(vset(4)) = "" And CDbl(vset(9)) = 3 Then vset(13) = "Adjusted I"
        End If
        beforevset(14) = "mdlname3"
        vset(14) = txtmdlname3.Text.Trim()
        If vset(14) = "" And CDbl(vset(9)) > 2 Then
            vset(14) = "Model III"
            If Trim(vset(4)) = "" And CDbl(vset(9)) = 3 Then vset(14) = "Adjusted II"
        End If
        beforevset(15) = "xmdl"
        If chkmltx.Checked Then vset(15) = "0" Else vset(15) = "1"
        ' A model name is kept only when its own adjustment list has variables. For example,
        ' lstadj3 filled with lstadj2 empty gives three models, but the second name is cleared.
        If Trim(vset(6)) = "" Then vset(14) = ""
        If Trim(vset(5)) = "" Then vset(13) = ""

        ' An unselected print option is forced to the first item before being stored one-based, so
        ' colprn is never 0.
        If cbxcolprn.SelectedIndex < 0 Then cbxcolprn.SelectedIndex = 0
        beforevset(16) = "colprn"
        vset(16) = CStr(cbxcolprn.SelectedIndex + 1)
        beforevset(17) = "dec"
        vset(17) = cbxdec.Text.Trim
        beforevset(18) = "where"
        ' Only the condition key before ":" is stored as the population filter.
        vset(18) = Split(cbxpopslt.Text, ":")(0)
        beforevset(19) = "title"
        vset(19) = txttitle.Text.ToString
        beforevset(20) = "outfile"
        vset(20) = ""
        ' Both joins use vbNullChar, so import can Split them back into the same positions.
        strtbparm = Join(beforevset, vbNullChar)
        strtbvset = Join(vset, vbNullChar)
    End Sub

    ''' <summary>
    ''' Resets every label to a regular font, so each focus handler can call this and then bold only
    ''' its own label.
    ''' </summary>
    Public Sub unboldlabel()
        lbltitle.Font = New System.Drawing.Font(lbltitle.Font, FontStyle.Regular)
        lblpopslt.Font = New System.Drawing.Font(lblpopslt.Font, FontStyle.Regular)

        lblyvar.Font = New System.Drawing.Font(lblyvar.Font, FontStyle.Regular)
        lblxvar.Font = New System.Drawing.Font(lblxvar.Font, FontStyle.Regular)
        lbladj1.Font = New System.Drawing.Font(lbladj1.Font, FontStyle.Regular)
        lbladj2.Font = New System.Drawing.Font(lbladj2.Font, FontStyle.Regular)
        lbladj3.Font = New System.Drawing.Font(lbladj3.Font, FontStyle.Regular)

        lblcolvar.Font = New System.Drawing.Font(lblcolvar.Font, FontStyle.Regular)
        lblbyvar.Font = New System.Drawing.Font(lblbyvar.Font, FontStyle.Regular)
        lblrow1.Font = New System.Drawing.Font(lblrow1.Font, FontStyle.Regular)
        lblrow2.Font = New System.Drawing.Font(lblrow2.Font, FontStyle.Regular)
        lblrow3.Font = New System.Drawing.Font(lblrow3.Font, FontStyle.Regular)
        lblcolprn.Font = New System.Drawing.Font(lblcolprn.Font, FontStyle.Regular)
        lbldec.Font = New System.Drawing.Font(lbldec.Font, FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' Focus handlers all follow the same pattern: bold the matching label and record the control
    ''' as MainFrame.curLstObj.
    ''' </summary>
    Private Sub txttitle_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttitle.GotFocus
        unboldlabel()
        lbltitle.Font = New System.Drawing.Font(lbltitle.Font, FontStyle.Bold)
        MainFrame.curLstObj = txttitle
    End Sub
    Private Sub cbxpopslt_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxpopslt.GotFocus
        unboldlabel()
        lblpopslt.Font = New System.Drawing.Font(lblpopslt.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxpopslt
    End Sub
    ''' <summary>
    ''' The font is rebuilt only when the label is not already bold. A right-click opens the
    ''' outcome-specific context menu rather than the generic one used by the other lists.
    ''' </summary>
    Private Sub lstyvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseUp
        MainFrame.curLstObj = lstyvar
        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New System.Drawing.Font(lblyvar.Font, FontStyle.Bold)
        End If
        If e.Button = System.Windows.Forms.MouseButtons.Right Then allsubs.showlstYvarContextMenu(lstyvar, 2, 1)
    End Sub
    ''' <summary>
    ''' Setting dragVarToTable to -1 marks the drag as coming from inside this form, so the
    ''' cbxcolvar and cbxbyvar drop handlers, which exit on a negative index, ignore it.
    ''' </summary>
    Private Sub lstyvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstyvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        MainFrame.curLstObj = lstyvar
        ' Drop coordinates arrive in screen space and are converted to client space. GetItemAt
        ' returns Nothing when the drop lands below the last item.
        Dim p As System.Drawing.Point = lstyvar.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Dim destinationItem As ListViewItem = lstyvar.GetItemAt(p.X, p.Y)
        ' "Breslow" is passed as the ties value for outcomes dropped into this list, matching what
        ' InitialInput appends.
        allsubs.dragDropTableListViewYvar(lstyvar, destinationItem, "Breslow")
        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New System.Drawing.Font(lblyvar.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.GotFocus
        unboldlabel()
        lblyvar.Font = New System.Drawing.Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstyvar
    End Sub
    ''' <summary>
    ''' A change in the outcomes can enable or disable the Y column and the Y row choice, so the
    ''' column options are recomputed.
    ''' </summary>
    Private Sub lstyvar_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.SelectedIndexChanged
        Dim nvarY As Integer = allsubs.countListViewVars(lstyvar)
        initialColumnOptions()
    End Sub
    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New System.Drawing.Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = System.Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(lstxvar)
    End Sub
    ''' <summary>
    ''' A double-click opens the variable-code view through allsubs.
    ''' </summary>
    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub
    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar
        Dim p As System.Drawing.Point = lstxvar.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Dim destinationItem As ListViewItem = lstxvar.GetItemAt(p.X, p.Y)
        allsubs.dragDropTableListView(lstxvar, destinationItem)
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New System.Drawing.Font(lblxvar.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New System.Drawing.Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub
    Private Sub lstxvar_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.SelectedIndexChanged
        Dim nx As Integer = allsubs.countListViewVars(lstxvar)
        ' The multiple-exposure option only makes sense with two or more exposures.
        If nx > 1 Then chkmltx.Enabled = True Else chkmltx.Enabled = False
        initialColumnOptions()
    End Sub

    ''' <summary>
    ''' Classifies the exposure list by subitem 3. A blank is skipped, "0" counts as binary and any
    ''' other non-blank value counts as continuous. The result is -1 when the list is empty or all
    ''' blank. For example, the values "0", "" and "4" give nm0 = 1 and nm1 = 1, so the result is 2.
    ''' </summary>
    Function getVarsType(ByRef theListview As Object) As Integer
        Dim i As Integer
        Dim nm0, nm1, nmx As Integer
        Dim bv As String = ""
        nm0 = 0 : nm1 = 0 : nmx = 0
        For i = 0 To theListview.items.count - 1
            bv = theListview.items(i).subitems(3).text.trim
            If bv > "" Then
                nmx = nmx + 1
                If bv = "0" Then nm0 = nm0 + 1 Else nm1 = nm1 + 1
            End If
        Next
        'type=0 binary; type=1 continuous; type=2 mixed
        getVarsType = -1
        ' Mixed is tested first, because the later branches would otherwise report only one of the
        ' two kinds.
        If nm0 > 0 And nm1 > 0 Then getVarsType = 2 Else If nm0 > 0 Then getVarsType = 0 Else If nm1 > 0 Then getVarsType = 1
    End Function

    ''' <summary>
    ''' chkxcol is re-enabled first, then unchecked and disabled when multiple-exposure mode is on
    ''' and any exposure is non-binary (type 1 or 2). initialColumnOptions keeps it disabled in that
    ''' case, because it also requires type 0.
    ''' </summary>
    Private Sub chkmltx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmltx.CheckedChanged
        chkxcol.Enabled = True
        If chkmltx.Checked Then If getVarsType(lstxvar) >= 1 Then chkxcol.Checked = False : chkxcol.Enabled = False
        initialColumnOptions()
    End Sub

    ''' <summary>
    ''' The three adjustment lists repeat the exposure list's handlers, each with its own label.
    ''' </summary>
    Private Sub lstadj1_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj1.MouseUp
        MainFrame.curLstObj = lstadj1
        If Not lbladj1.Font.Bold Then
            unboldlabel()
            lbladj1.Font = New System.Drawing.Font(lbladj1.Font, FontStyle.Bold)
        End If
        If e.Button = System.Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(lstadj1)
    End Sub
    Private Sub lstadj1_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj1.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub

    Private Sub lstadj1_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj1.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstadj1.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstadj1_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj1.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstadj1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj1.DragDrop
        MainFrame.curLstObj = lstadj1
        Dim p As System.Drawing.Point = lstadj1.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Dim destinationItem As ListViewItem = lstadj1.GetItemAt(p.X, p.Y)
        allsubs.dragDropTableListView(lstadj1, destinationItem)
        If Not lbladj1.Font.Bold Then
            unboldlabel()
            lbladj1.Font = New System.Drawing.Font(lbladj1.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstadj1_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj1.GotFocus
        unboldlabel()
        lbladj1.Font = New System.Drawing.Font(lbladj1.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstadj1
    End Sub

    Private Sub lstadj2_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj2.MouseUp
        MainFrame.curLstObj = lstadj2
        If Not lbladj2.Font.Bold Then
            unboldlabel()
            lbladj2.Font = New System.Drawing.Font(lbladj2.Font, FontStyle.Bold)
        End If
        If e.Button = System.Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(lstadj2)
    End Sub
    Private Sub lstadj2_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj2.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub
    Private Sub lstadj2_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj2.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstadj2.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstadj2_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj2.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstadj2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj2.DragDrop
        MainFrame.curLstObj = lstadj2
        Dim p As System.Drawing.Point = lstadj2.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Dim destinationItem As ListViewItem = lstadj2.GetItemAt(p.X, p.Y)
        allsubs.dragDropTableListView(lstadj2, destinationItem)
        If Not lbladj2.Font.Bold Then
            unboldlabel()
            lbladj2.Font = New System.Drawing.Font(lbladj2.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstadj2_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj2.GotFocus
        unboldlabel()
        lbladj2.Font = New System.Drawing.Font(lbladj2.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstadj2
    End Sub
    ''' <summary>
    ''' Adding to lstadj2 or lstadj3 changes the model count, which controls the M column and the M
    ''' row choice.
    ''' </summary>
    Private Sub lstadj2_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj2.SelectedIndexChanged
        initialColumnOptions()
    End Sub
    Private Sub lstadj3_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj3.MouseUp
        MainFrame.curLstObj = lstadj3
        If Not lbladj3.Font.Bold Then
            unboldlabel()
            lbladj3.Font = New System.Drawing.Font(lbladj3.Font, FontStyle.Bold)
        End If
        If e.Button = System.Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(lstadj3)
    End Sub

    Private Sub lstadj3_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj3.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub

    Private Sub lstadj3_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj3.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstadj3.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstadj3_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj3.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstadj3_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj3.DragDrop
        MainFrame.curLstObj = lstadj3
        Dim p As System.Drawing.Point = lstadj3.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Dim destinationItem As ListViewItem = lstadj3.GetItemAt(p.X, p.Y)
        allsubs.dragDropTableListView(lstadj3, destinationItem)
        If Not lbladj3.Font.Bold Then
            unboldlabel()
            lbladj3.Font = New System.Drawing.Font(lbladj3.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstadj3_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj3.GotFocus
        unboldlabel()
        lbladj3.Font = New System.Drawing.Font(lbladj3.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstadj3
    End Sub
    Private Sub lstadj3_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj3.SelectedIndexChanged
        initialColumnOptions()
    End Sub

    ''' <summary>
    ''' Counts models from the highest non-empty adjustment list: 3 if lstadj3 has items even when
    ''' lstadj2 is empty, otherwise 2 if lstadj2 has items, otherwise 1. lstadj1 alone does not add
    ''' a model.
    ''' </summary>
    Function countNmodels() As Integer
        countNmodels = 1
        If lstadj3.Items.Count > 0 Then
            countNmodels = 3
        ElseIf lstadj2.Items.Count > 0 Then
            countNmodels = 2
        End If
    End Function
    ''' <summary>
    ''' Enables the column choices. X needs one to five exposures, all binary. Y needs one to five
    ''' outcomes. G needs a stratifying variable. M needs more than one model.
    ''' </summary>
    Public Sub initialColumnOptions()
        Dim nx As Integer = allsubs.countListViewVars(lstxvar)
        Dim nxtype As Integer = getVarsType(lstxvar)
        Dim ny As Integer = allsubs.countListViewVars(lstyvar)
        Dim nmodels As Integer = countNmodels()

        If nx >= 1 And nx <= 5 And nxtype = 0 Then chkxcol.Enabled = True Else chkxcol.Enabled = False
        If ny >= 1 And ny <= 5 Then chkycol.Enabled = True Else chkycol.Enabled = False

        If cbxbyvar.Text.Trim > "" Then chkcolvar.Enabled = True Else chkcolvar.Enabled = False
        If nmodels > 1 Then chkmcol.Enabled = True Else chkmcol.Enabled = False
        ' If nothing else is available, M is enabled anyway, so at least one column option can
        ' always be checked.
        If Not chkycol.Enabled And Not chkxcol.Enabled And Not chkcolvar.Enabled Then chkmcol.Enabled = True
        initialRowOptions()
    End Sub
    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    ''' <summary>
    ''' Accepts only variables dragged from MainFrame.varvw, whose index is at least 0. It reads the
    ''' name from column 2, the label from column 3 and a value from column 4, and refuses the drop
    ''' when column 4 is blank.
    ''' </summary>
    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim vname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim varl As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim

        Dim ties As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If ties = "" Then Exit Sub
        ' A label that differs from the name, ignoring case, is appended, giving text such as
        ' "futime: Follow-up time". getStrTbVset and chkVariablesEntry strip it again at ":".
        If varl > "" And StrComp(vname, varl, CompareMethod.Text) <> 0 Then vname = vname & ": " & varl
        cbxcolvar.Text = vname
        MainFrame.curLstObj = cbxcolvar
    End Sub

    Private Sub cbxcolvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxcolvar.GotFocus
        unboldlabel()
        MainFrame.curLstObj = cbxcolvar
        lblcolvar.Font = New System.Drawing.Font(lblcolvar.Font, FontStyle.Bold)
    End Sub
    Private Sub chkcolvar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcolvar.CheckedChanged
        ' Each column checkbox unchecks the other three when it is checked, then rebuilds the
        ' rows.
        If chkcolvar.Checked Then chkycol.Checked = False : chkxcol.Checked = False : chkmcol.Checked = False
        initialRowOptions()
    End Sub
    Private Sub chkycol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkycol.CheckedChanged
        If chkycol.Checked Then chkcolvar.Checked = False : chkxcol.Checked = False : chkmcol.Checked = False
        initialRowOptions()
    End Sub
    Private Sub chkxcol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkxcol.CheckedChanged
        If chkxcol.Checked Then chkcolvar.Checked = False : chkycol.Checked = False : chkmcol.Checked = False
        initialRowOptions()
    End Sub
    Private Sub chkmcol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmcol.CheckedChanged
        If chkmcol.Checked Then chkcolvar.Checked = False : chkycol.Checked = False : chkxcol.Checked = False
        initialRowOptions()
    End Sub
    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    ''' <summary>
    ''' Same as the time-variable drop, except that a column-4 value of "0" is also refused. The
    ''' variable is not set if it equals the current time variable text, ignoring case.
    ''' </summary>
    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim vname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim varl As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim ties As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If ties = "" Or ties = "0" Then Exit Sub
        If varl > "" And StrComp(vname, varl, CompareMethod.Text) <> 0 Then vname = vname & ": " & varl
        If StrComp(vname, cbxcolvar.Text.Trim, CompareMethod.Text) <> 0 Then cbxbyvar.Text = vname
        If Not lblbyvar.Font.Bold Then
            unboldlabel()
            lblbyvar.Font = New System.Drawing.Font(lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxbyvar
        End If
    End Sub
    Private Sub cbxbyvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        lblbyvar.Font = New System.Drawing.Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar
        ' The item list is refilled each time the combo gets focus.
        allsubs.addVar2Cbx(cbxbyvar, 1, True)
    End Sub
    Private Sub cbxbyvar_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxbyvar.TextChanged
        If cbxbyvar.Text.Trim > "" Then
            chkcolvar.Enabled = True
        Else
            ' Clearing the stratifying variable also unchecks G, so the stored column letter can't
            ' point at an empty dimension.
            chkcolvar.Enabled = False : chkcolvar.Checked = False
        End If
        initialRowOptions()
    End Sub

    ''' <summary>
    ''' When no column box is checked, one is picked: G if there is a stratifying variable, else Y
    ''' if enabled, else X if enabled, else M. Checking a box fires its handler, which calls
    ''' initialRowOptions and comes back here. By then one box is checked, so nothing more is
    ''' picked.
    ''' </summary>
    Public Sub getColumnOptions()
        Dim nmodels As Integer = countNmodels()
        If Not chkcolvar.Checked And Not chkmcol.Checked And Not chkycol.Checked And Not chkxcol.Checked Then
            If cbxbyvar.Text.Trim > "" Then chkcolvar.Checked = True _
            Else If chkycol.Enabled Then chkycol.Checked = True _
            Else If chkxcol.Enabled Then chkxcol.Checked = True _
            Else chkmcol.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Clears and disables all three row combos, then offers in cbxrow1 each dimension that is not
    ''' the column and has more than one level. G needs a stratifying variable. Y needs more than
    ''' one outcome. M needs more than one model. X needs more than one exposure or a non-binary
    ''' one.
    ''' </summary>
    Public Sub initialRowOptions()
        getColumnOptions()
        cbxrow1.Items.Clear() : cbxrow2.Items.Clear() : cbxrow3.Items.Clear()
        cbxrow1.Text = "" : cbxrow2.Text = "" : cbxrow3.Text = ""
        cbxrow1.Enabled = False : lblrow1.Enabled = False
        cbxrow2.Enabled = False : lblrow2.Enabled = False
        cbxrow3.Enabled = False : lblrow3.Enabled = False

        Dim nx As Integer = allsubs.countListViewVars(lstxvar)
        Dim nxtype As Integer = getVarsType(lstxvar)
        Dim ny As Integer = allsubs.countListViewVars(lstyvar)
        Dim nmodels As Integer = countNmodels()

        If cbxbyvar.Text.Trim > "" And Not chkcolvar.Checked Then cbxrow1.Items.Add("G: Stratified groups")
        ' Example: two outcomes, three models and the M column give cbxrow1 the single item Y. It
        ' is selected but stays disabled, since there is nothing to choose.
        If Not chkycol.Checked And ny > 1 Then cbxrow1.Items.Add("Y: Outcomes")
        If Not chkmcol.Checked And nmodels > 1 Then cbxrow1.Items.Add("M: Models")
        If Not chkxcol.Checked And (nx > 1 Or nxtype >= 1) Then cbxrow1.Items.Add("X: Exposures")

        ' Selecting the first item fires cbxrow1_SelectedIndexChanged, which fills cbxrow2 with
        ' the remaining items.
        If cbxrow1.Items.Count() > 0 Then If cbxrow1.SelectedIndex < 0 Then cbxrow1.SelectedIndex = 0
        If cbxrow1.Items.Count() > 1 Then cbxrow1.Enabled = True : lblrow1.Enabled = True
    End Sub
    ''' <summary>
    ''' In multiple-exposure mode, choosing X here makes the selection jump back to the first item.
    ''' cbxrow2 then gets every cbxrow1 item except the selected one.
    ''' </summary>
    Private Sub cbxrow1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxrow1.SelectedIndexChanged
        If chkmltx.Checked And Mid(cbxrow1.Text.ToString, 1, 1) = "X" Then cbxrow1.SelectedIndex = 0
        cbxrow2.Items.Clear() : cbxrow2.Text = ""
        For i As Integer = 0 To cbxrow1.Items.Count - 1
            If cbxrow1.SelectedIndex <> i Then
                cbxrow2.Items.Add(cbxrow1.Items(i))
            End If
        Next
        ' As with cbxrow1, selecting the first item fires the next handler, and the combo is
        ' enabled only when it offers a real choice.
        If cbxrow2.Items.Count() > 0 Then If cbxrow2.SelectedIndex < 0 Then cbxrow2.SelectedIndex = 0
        If cbxrow2.Items.Count() > 1 Then cbxrow2.Enabled = True : lblrow2.Enabled = True

    End Sub

    Private Sub cbxrow1_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxrow1.GotFocus
        unboldlabel()
        lblrow1.Font = New System.Drawing.Font(lblrow1.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxrow1
    End Sub
    ''' <summary>
    ''' Same cascade one level down: cbxrow3 gets every cbxrow2 item except the selected one.
    ''' </summary>
    Private Sub cbxrow2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxrow2.SelectedIndexChanged
        If chkmltx.Checked And Mid(cbxrow2.Text.ToString, 1, 1) = "X" Then cbxrow2.SelectedIndex = 0
        cbxrow3.Items.Clear() : cbxrow3.Text = ""
        For i As Integer = 0 To cbxrow2.Items.Count - 1
            If cbxrow2.SelectedIndex <> i Then
                cbxrow3.Items.Add(cbxrow2.Items(i))
            End If
        Next

        If cbxrow3.Items.Count() > 0 Then If cbxrow3.SelectedIndex < 0 Then cbxrow3.SelectedIndex = 0
        If cbxrow3.Items.Count() > 1 Then cbxrow3.Enabled = True : lblrow3.Enabled = True

    End Sub
    Private Sub cbxrow2_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxrow2.GotFocus
        unboldlabel()
        lblrow2.Font = New System.Drawing.Font(lblrow2.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxrow2
    End Sub
    Private Sub cbxrow3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxrow3.SelectedIndexChanged
        If chkmltx.Checked And Mid(cbxrow3.Text.ToString, 1, 1) = "X" Then cbxrow3.SelectedIndex = 0
    End Sub
    Private Sub cbxrow3_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxrow3.GotFocus
        unboldlabel()
        lblrow3.Font = New System.Drawing.Font(lblrow3.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxrow3
    End Sub
    ''' <summary>
    ''' Fires on GotFocus and bolds the adjustment-list label that goes with this model name box.
    ''' </summary>
    Private Sub txtmdlname1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmdlname1.GotFocus
        unboldlabel()
        lbladj1.Font = New System.Drawing.Font(lbladj1.Font, FontStyle.Bold)
    End Sub
    Private Sub txtmdlname2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmdlname2.GotFocus
        unboldlabel()
        lbladj2.Font = New System.Drawing.Font(lbladj2.Font, FontStyle.Bold)
    End Sub
    Private Sub txtmdlname3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmdlname3.GotFocus
        unboldlabel()
        lbladj3.Font = New System.Drawing.Font(lbladj3.Font, FontStyle.Bold)
    End Sub
    Private Sub cbxcolprn_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxcolprn.GotFocus
        unboldlabel()
        lblcolprn.Font = New System.Drawing.Font(lblcolprn.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxcolprn
    End Sub
    Private Sub cbxdec_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxdec.GotFocus
        unboldlabel()
        lbldec.Font = New System.Drawing.Font(lbldec.Font, FontStyle.Bold)
        MainFrame.curLstObj = lbldec
    End Sub

    ''' <summary>
    ''' Validation comes first, so strtbparm and strtbvset are built only from entries that passed
    ''' the checks, before saveTable receives the trimmed title.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If chkVariablesEntry() = False Then Exit Sub
        getStrTbVset()
        allsubs.saveTable(txttitle.Text.Trim)
    End Sub
    Private Sub btnrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrefresh.Click
        allsubs.refreshForm(Me)
    End Sub
    ''' <summary>
    ''' Checks the entries before saving. A blank title becomes "Survival analysis", and at least
    ''' one outcome and one exposure are required. Names are wrapped in "*" so InStr matches whole
    ''' names only: "*age*sex*" contains "*age*" but not "*ag*". The first problem found shows a
    ''' message and returns False.
    ''' </summary>
    Function chkVariablesEntry() As Boolean
        Dim alladj, yvar, txvar, ac1, ac2, ac3, tvar, bvar, xvar As String
        If txttitle.Text = "" Then txttitle.Text = "Survival analysis"
        If lstyvar.Items.Count < 1 Then MsgBox("Missing Outcome Variable!", MsgBoxStyle.OkOnly) : Return False
        If lstxvar.Items.Count < 1 Then MsgBox("Missing Risk Factors(X)!", MsgBoxStyle.OkOnly) : Return False

        alladj = ""
        ' Each non-empty adjustment list adds "*" plus its names joined by "*". For example, adj1
        ' "age sex" and adj2 "age sex bmi" give "*age*sex*age*sex*bmi*" once the closing "*" is
        ' added.
        If lstadj1.Items.Count > 0 Then alladj = alladj & "*" & allsubs.joinListViewVarName(lstadj1, 1, "*")
        If lstadj2.Items.Count > 0 Then alladj = alladj & "*" & allsubs.joinListViewVarName(lstadj2, 1, "*")
        If lstadj3.Items.Count > 0 Then alladj = alladj & "*" & allsubs.joinListViewVarName(lstadj3, 1, "*")
        If alladj > "" Then alladj = alladj & "*"

        txvar = "*" & allsubs.joinListViewVarName(lstxvar, 1, "*") & "*"
        yvar = "*" & allsubs.joinListViewVarName(lstyvar, 1, "*") & "*"

        ' Compares the full combo texts, including any ": label", ignoring case. An empty
        ' by-variable never triggers this check.
        If StrComp(cbxcolvar.Text, cbxbyvar.Text, CompareMethod.Text) = 0 And cbxbyvar.Text.Trim > "" Then
            MsgBox(cbxcolvar.Text & " should not be both time and startafied variable!", MsgBoxStyle.OkOnly)
            Return False
        End If
        ac1 = ""
        If cbxcolvar.Text.Trim > "" Then
            ' The label after ":" is dropped before the time variable is matched against the
            ' adjustment, exposure and outcome lists.
            ac1 = "*" & Trim(Split(cbxcolvar.Text, ":")(0)) & "*"
            If alladj > "" Then
                If InStr(1, alladj, ac1, CompareMethod.Text) > 0 Then
                    MsgBox(ac1 & " could not be both Adjusting and Stratified variable!", MsgBoxStyle.OkOnly)
                    Return False
                End If
            End If
            If InStr(1, txvar, ac1, CompareMethod.Text) > 0 Then
                MsgBox(ac1 & " could not be both stratified and Risk Factors(X)!", MsgBoxStyle.OkOnly)
                Return False
            End If
            If InStr(1, yvar, ac1, CompareMethod.Text) > 0 Then
                MsgBox(ac1 & " could not be both stratified and outcome variable!", MsgBoxStyle.OkOnly)
                Return False
            End If
        End If

        ac2 = ""
        If cbxbyvar.Text.Trim > "" Then
            ' The stratifying variable goes through the same three checks as the time variable.
            ac2 = "*" & Trim(Split(cbxbyvar.Text, ":")(0)) & "*"
            If alladj > "" Then
                If InStr(1, alladj, ac2, CompareMethod.Text) > 0 Then
                    MsgBox(ac2 & " could not be both Adjusting and Stratified variable!", MsgBoxStyle.OkOnly)
                    Return False
                End If
            End If
            If InStr(1, txvar, ac2, CompareMethod.Text) > 0 Then
                MsgBox(ac2 & " could not be both stratified and Risk Factors(X)!", MsgBoxStyle.OkOnly)
                Return False
            End If
            If InStr(1, yvar, ac2, CompareMethod.Text) > 0 Then
                MsgBox(ac2 & " could not be both stratified and outcome variable!", MsgBoxStyle.OkOnly)
                Return False
            End If
        End If
        ac3 = ""
        For i As Integer = 0 To lstyvar.Items.Count() - 1
            ' Matching uses the name in subitem 1, and the message shows subitem 2.
            ac3 = "*" & lstyvar.Items(i).SubItems(1).Text.Trim() & "*"
            If InStr(1, txvar, ac3, CompareMethod.Text) > 0 Then
                MsgBox(lstyvar.Items(i).SubItems(2).Text & " could not be both Outcome and Risk Factors(X)!", MsgBoxStyle.OkOnly)
                Return False
            End If
            If alladj > "" Then
                If InStr(1, alladj, ac3, CompareMethod.Text) > 0 Then
                    MsgBox(lstyvar.Items(i).SubItems(2).Text & " could not be both Outcome and Adjusted variable!", MsgBoxStyle.OkOnly)
                    Return False
                End If
            End If
        Next
        Return True
    End Function
    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        If chkVariablesEntry() = False Then Exit Sub
        getStrTbVset()
        ' Code is written and run only when saveTable reports success.
        If allsubs.saveTable(txttitle.Text.Trim) Then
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
        ' The form's own name selects the help topic.
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub
    ''' <summary>
    ''' Only a right-click opens the population condition selector. Double-clicking its label opens
    ''' the same selector.
    ''' </summary>
    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button <> System.Windows.Forms.MouseButtons.Right Then Exit Sub
        allsubs.sltcondition(cbxpopslt)
    End Sub
    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        allsubs.sltcondition(cbxpopslt)
    End Sub

End Class
