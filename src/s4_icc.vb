''' <summary>
''' Collects settings for an intraclass correlation table: measurement variables in a list view,
''' plus group, stratification and rater variables, a multiple-observation choice, a rater count, a
''' population selection and a title. loadform fills the combo boxes and, for a positive table
''' number, restores a stored setup through importTable, which reads the same positional,
''' vbNullChar-separated fields that getStrTbVset writes. btnrun_Click validates the choices, packs
''' them with getStrTbVset and saves them through allsubs.saveTable; it then writes and runs code
''' only when a0.runpcsas or a0.readServerSettingPassed is set. Focus and drag handlers bold the
''' label of the active input and record that control in MainFrame.curLstObj.
''' </summary>
Public Class s4_icc
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    ''' <summary>
    ''' Parallel vbNullChar-joined lists of values and parameter names, filled by getStrTbVset; slot
    ''' k of one matches slot k of the other.
    ''' </summary>
    Public strtbvset, strtbparm As String
    Public sasmacLsbName As String

    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In this case btnrun_Click saves without generating or running code, so the button is
        ' relabelled to match.
        If a0.rununixsas And Not a0.readServerSettingPassed Then
            btnrun.Text = "Save"
        End If
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub
    ''' <summary>
    ''' Slot order is a contract with importTable, which reads values back by position 0 to 6;
    ''' reordering slots breaks restoring saved tables.
    ''' </summary>
    Public Sub getStrTbVset()
        Dim parm(8) As String
        Dim strvar(8) As String

        parm(0) = "var"
        strvar(0) = allsubs.joinListViewVarName(lstxvar, 1, " ")

        parm(1) = "id"
        ' Combo text may be "name: label", so only the part before the first colon is kept,
        ' uppercased; "age: Age in years" gives "AGE".
        strvar(1) = Split(cbxcolvar.Text.ToString, ":")(0).ToUpper

        parm(2) = "byvar"
        strvar(2) = Split(Me.cbxbyvar.Text.ToString, ":")(0).ToUpper

        parm(3) = "rater"
        strvar(3) = Split(Me.cbxrater.Text.ToString, ":")(0).ToUpper

        parm(4) = "mltobs"
        ' Stored inverted: SelectedIndex 0 gives "1" and index 1 gives "0"; importTable applies
        ' the same 1 - x mapping to undo it.
        strvar(4) = 1 - cbxmltobs.SelectedIndex

        parm(5) = "nrater"
        strvar(5) = Trim(txtnrater.Text)

        parm(6) = "where"
        strvar(6) = Split(cbxpopslt.Text, ":")(0)

        parm(7) = "title"
        strvar(7) = txttitle.Text.Trim


        parm(8) = "outfile"
        ' The outfile slot is always written empty.
        strvar(8) = ""

        ' Values are joined with vbNullChar, so a value containing that character would shift
        ' every later slot when split.
        strtbvset = Join(strvar, vbNullChar)
        strtbparm = Join(parm, vbNullChar)
    End Sub
    ''' <summary>
    ''' Index and name are stored even for -1, which returns before any control is populated or
    ''' thisTableNumber is set.
    ''' </summary>
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        If importTableNumber = -1 Then
            Exit Sub
        End If

        allsubs.addPopsltCbxItems(cbxpopslt)
        allsubs.addVar2Cbx(cbxbyvar, 1, True)
        allsubs.addVar2Cbx(cbxcolvar, 2, True)
        unboldlabel()

        thisTableNumber = importTableNumber
        ' Zero leaves a fresh form; only positive numbers restore stored settings before the
        ' defaults below fill any blanks.
        If importTableNumber > 0 Then
            importTable(importTableNumber)
        End If
        If txttitle.Text.Trim = "" Then
            txttitle.Text = "Intraclass correlation"
        End If
        If cbxpopslt.Text.Trim = "" Then
            cbxpopslt.Text = cbxpopslt.Items(0).ToString
        End If
        If cbxmltobs.Text.Trim = "" Then
            cbxmltobs.Text = cbxmltobs.Items(0).ToString
        End If
    End Sub

    Public Sub importTable(ByVal n As Integer)
        ' Any failing step, such as a stored set with fewer slots than expected or a non-numeric
        ' mltobs value, is skipped silently and the remaining fields are still applied.
        On Error Resume Next
        allsubs.refreshForm(Me)

        ' Only the first vbNullChar-separated part of the stored title is used.
        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)
        Dim parmarray() As String = Split(a0.strtbvset(n), vbNullChar)

        allsubs.varname2ListviewItem(parmarray(0), lstxvar)
        allsubs.varname2cbxtext(parmarray(1), cbxcolvar)

        allsubs.varname2cbxtext(parmarray(2), cbxbyvar)

        allsubs.varname2cbxtext(parmarray(3), cbxrater)

        ' A stored 1 selects Items(0) and a stored 0 selects Items(1); any other value leaves the
        ' combo unchanged.
        If parmarray(4) = 0 Or parmarray(4) = 1 Then cbxmltobs.Text = cbxmltobs.Items(1 - parmarray(4)).ToString
        txtnrater.Text = parmarray(5)

        allsubs.parmset2CbxPopslt(parmarray(6), cbxpopslt)
        parmarray = Nothing
    End Sub
    ''' <summary>
    ''' Resets all five input labels; callers then bold one, so only the active input's label stays
    ''' bold. lblpopslt is not touched.
    ''' </summary>
    Public Sub unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Regular)
        lblrater.Font = New Font(lblrater.Font, FontStyle.Regular)
        lblnrater.Font = New Font(lblnrater.Font, FontStyle.Regular)

    End Sub
    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        ' Marks this list as the current target before the shared context menu acts on it.
        MainFrame.curLstObj = lstxvar
        If lblxvar.Font.Bold = False Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            allsubs.showListviewContextMenu(lstxvar)
        End If
    End Sub
    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub
    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        ' -1 marks a drag that started inside this form, so the combo DragDrop handlers, which
        ' exit on a negative index, ignore it.
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar
        Dim p As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim item As ListViewItem = lstxvar.GetItemAt(p.X, p.Y)
        allsubs.dragDropTableListView(lstxvar, item)
        If lblxvar.Font.Bold = False Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub

    Private Sub cbxrater_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxrater.GotFocus
        unboldlabel()
        lblrater.Font = New Font(lblrater.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxrater
        ' The rater list is refilled on every focus, using mode 2, as the group combo does; the
        ' by-variable combo uses mode 1.
        allsubs.addVar2Cbx(Me.cbxrater, 2, True)
    End Sub
    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        ' dragVarToTable is a row index into MainFrame.varvw; columns 2, 3 and 4 supply name,
        ' label and type.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim varname2 As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim varlabel As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim strVartype As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' A by-variable with an empty or "0" type is refused; the group-variable drop below has no
        ' such check.
        If strVartype = "" Or strVartype = "0" Then
            Exit Sub
        End If
        ' Label is appended as "name: label" unless it equals the name ignoring case; later code
        ' splits on ":" to recover the name.
        If varlabel > "" And StrComp(varname2, varlabel, CompareMethod.Text) <> 0 Then varname2 = varname2 & ": " & varlabel
        cbxbyvar.Text = varname2
        If lblbyvar.Font.Bold = False Then
            unboldlabel()
            lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxbyvar
        End If
    End Sub
    Private Sub cbxbyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar
        allsubs.addVar2Cbx(Me.cbxbyvar, 1, True)
    End Sub

    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim varname2 As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim varlabel As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        If varlabel > "" And StrComp(varname2, varlabel, CompareMethod.Text) <> 0 Then varname2 = varname2 & ": " & varlabel

        cbxcolvar.Text = varname2
        If lblcolvar.Font.Bold = False Then
            unboldlabel()
            lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxcolvar
        End If
    End Sub
    Private Sub cbxcolvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolvar.GotFocus
        unboldlabel()
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxcolvar
        allsubs.addVar2Cbx(Me.cbxcolvar, 2, True)
    End Sub

    Private Sub cbxmltobs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxmltobs.SelectedIndexChanged
        ' Index 1 clears and disables the group and rater inputs; btnrun_Click then requires at
        ' least two measurement variables instead of a group variable.
        If cbxmltobs.SelectedIndex = 1 Then
            cbxcolvar.Text = ""
            cbxcolvar.Enabled = False
            lblcolvar.Enabled = False
            cbxrater.Enabled = False
            lblrater.Enabled = False
        Else
            cbxcolvar.Enabled = True
            lblcolvar.Enabled = True
            cbxrater.Enabled = True
            lblrater.Enabled = True
        End If

    End Sub

    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        ' An empty measurement list exits silently with no message.
        If lstxvar.Items.Count < 1 Then Exit Sub
        If Me.cbxmltobs.SelectedIndex = 0 Then
            If cbxcolvar.Text.Trim = "" Then
                MsgBox("Missing group (class) variable!")
                Exit Sub
            End If
        Else
            If lstxvar.Items.Count < 2 Then
                MsgBox("Should have multiple variables representing multiple measurement!")
                Exit Sub
            End If
        End If

        ' Some variables may be removed here, so the count checks are repeated afterwards.
        allsubs.removeListViewVarByType(lstxvar, "the test", 1, 7)
        If lstxvar.Items.Count < 1 Then Exit Sub
        If Me.cbxmltobs.SelectedIndex <> 0 And lstxvar.Items.Count < 2 Then
            MsgBox("Should have multiple variables representing multiple measurement!")
            Exit Sub
        End If

        ' Wrapping names in "*" makes InStr match whole names only: group "AGE" becomes "*AGE*",
        ' which is absent from "*AGE2*WT*" but present in "*AGE*WT*".
        Dim strvarG As String = "*" & Trim(Split(cbxcolvar.Text, ":")(0)) & "*"
        Dim strvarN As String = "*" & allsubs.joinListViewVarName(lstxvar, 1, "*") & "*"
        If InStr(1, strvarN, strvarG, CompareMethod.Text) > 0 Then
            MsgBox(strvarG & " could not be both group and measurement variable!")
            Exit Sub
        End If

        Dim strvarD As String = ""
        If cbxbyvar.Text.Trim() > "" Then
            strvarD = "*" & Trim(Split(cbxbyvar.Text, ":")(0)) & "*"
            ' Both sides carry the "*" wrapping, so this compares the bare names ignoring case.
            If StrComp(strvarD, strvarG, CompareMethod.Text) = 0 Then
                MsgBox("Group variable should not be stratified variable!")
                Exit Sub
            End If
            If InStr(1, strvarN, strvarD, CompareMethod.Text) > 0 Then
                MsgBox(strvarD & " could not be both measurement and Stratified variable!")
                Exit Sub
            End If
        End If

        ' A blank or zero rater count is filled in: in multiple-measurement mode it becomes the
        ' variable count, e.g. three listed variables give "3"; otherwise it is "0".
        If Me.txtnrater.Text.Trim = "0" Or Me.txtnrater.Text.Trim = "" Then
            If Me.cbxmltobs.SelectedIndex = 1 Then
                Me.txtnrater.Text = lstxvar.Items.Count
            Else
                Me.txtnrater.Text = "0"
            End If
        End If

        ' Current settings are packed into strtbvset and strtbparm before saveTable is called.
        getStrTbVset()
        If Not allsubs.saveTable(txttitle.Text.Trim) Then Exit Sub
        ' Without either flag the table is only saved, matching the "Save" caption set in my_Load.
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

    Private Sub btnaboutme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        ' Help is looked up by the form's Name.
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' A right-click on the population box and a double-click on its label both open
            ' allsubs.sltcondition for cbxpopslt.
            allsubs.sltcondition(cbxpopslt)
        End If
    End Sub
    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        allsubs.sltcondition(cbxpopslt)
    End Sub


End Class
