''' <summary>
''' A plot-setup form: the user fills Y and X variable lists, an optional stratifying variable, a
''' population filter and a title, then saves the table and, when a0.runpcsas is set, generates and
''' runs its code. loadform resets the form and, for a positive table number, calls importTable to
''' rebuild the controls from a0's stored NUL-separated settings. btnrun validates with chkentry,
''' then getStrTbVset flattens the controls back into the same NUL-separated layout before
''' saveTable. The list event handlers share one rule: chkyxpair may be on only when there is more
''' than one X variable and X and Y have the same count. They also keep each list's categorical
''' checkbox in line with the variable types and bold the label of the active list.
''' </summary>
Public Class p1_plot
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    ''' <summary>
    ''' NUL-joined values filled by getStrTbVset; position i matches name i in strtbparm, and
    ''' importTable reads back by the same positions.
    ''' </summary>
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String
    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' When SAS runs on a server whose settings were not read, the button saves the table
        ' without submitting it.
        If a0.rununixsas = True And a0.readServerSettingPassed = False Then btnrun.Text = "Save"


        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub
    Public Sub getStrTbVset()
        ' Nine slots (indices 0 to 8); the order is the contract with importTable, so adding or
        ' moving a field means changing both.
        Dim strtbvset_parm(8) As String
        Dim strtbvset_value(8) As String
        strtbvset_parm(0) = "yvar"
        strtbvset_value(0) = joinListViewVarName(lstyvar, 1, " ")
        strtbvset_parm(1) = "xvar"
        strtbvset_value(1) = joinListViewVarName(lstxvar, 1, " ")
        strtbvset_parm(2) = "byvar"
        ' Keeps only the name before the colon, upper-cased, so "age: Age group" becomes "AGE".
        strtbvset_value(2) = Split(cbxbyvar.Text.ToString, ":")(0).ToUpper
        strtbvset_parm(3) = "xcatg"
        strtbvset_value(3) = "F" : If chkxcatg.Checked = True Then strtbvset_value(3) = "T"
        strtbvset_parm(4) = "ycatg"
        strtbvset_value(4) = "F" : If chkycatg.Checked = True Then strtbvset_value(4) = "T"
        strtbvset_parm(5) = "where"
        strtbvset_value(5) = Split(cbxpopslt.Text, ":")(0)
        strtbvset_parm(6) = "title"
        strtbvset_value(6) = txttitle.Text.Trim
        strtbvset_parm(7) = "outfile"
        strtbvset_value(7) = ""
        strtbvset_parm(8) = "yxpair"
        ' The integer 0 is stored as the string "0"; it becomes "1" only when the checkbox is
        ' ticked and the list counts allow pairing, e.g. three X and three Y variables.
        strtbvset_value(8) = 0
        If lstxvar.Items.Count > 1 And lstxvar.Items.Count = lstyvar.Items.Count _
                And chkyxpair.Checked = True Then strtbvset_value(8) = 1
        strtbparm = Join(strtbvset_parm, vbNullChar)
        strtbvset = Join(strtbvset_value, vbNullChar)
    End Sub
    ''' <summary>
    ''' importTableNumber -1 records only the index and name and stops; 0 clears the form; a
    ''' positive number also imports that stored table.
    ''' </summary>
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)


        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me

        ' Returns before the filter items are loaded or any control is reset, so the form keeps
        ' whatever it showed.
        If importTableNumber = -1 Then Exit Sub 'do not import

        Call addPopsltCbxItems(cbxpopslt)

        Call unboldlabel()
        txttitle.Text = ""

        thisTableNumber = importTableNumber

        chkxcatg.Checked = False
        chkycatg.Checked = False
        cbxbyvar.Enabled = False
        lblbyvar.Enabled = False

        If importTableNumber > 0 Then
            'import existing table result
            Call importTable(importTableNumber)
        End If
        ' Falls back to the first filter item when neither the import nor the user chose one.
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
    End Sub

    Public Sub importTable(ByVal n As Integer)
        ' Stored strings with fewer fields make some indices fail; with Resume Next those steps
        ' are skipped and the controls keep their reset values.
        On Error Resume Next
        Dim tbvset() As String
        Call refreshForm(Me)

        ' The title comes from the separate title store, not from slot 6 of the settings.
        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)

        tbvset = Split(a0.strtbvset(n), vbNullChar)

        Call varname2ListviewItem(tbvset(0), lstyvar)
        Call varname2ListviewItem(tbvset(1), lstxvar)

        ' Slot 1 holds the X names; the stratifier is offered only when X variables exist,
        ' matching the enabling in the X list handlers.
        If Trim(tbvset(1)) > "" Then
            lblbyvar.Enabled = True : cbxbyvar.Enabled = True
            Call varname2cbxtext(tbvset(2), cbxbyvar)
        End If
        Call parmset2CbxPopslt(tbvset(5), cbxpopslt)

        If tbvset(3) = "T" Then chkxcatg.Checked = True Else chkxcatg.Checked = False
        If tbvset(4) = "T" Then chkycatg.Checked = True Else chkycatg.Checked = False
        ' Cleared first so a stored 0 or a missing slot 8 leaves pairing off.
        chkyxpair.Checked = False

        If lstxvar.Items.Count > 1 And lstxvar.Items.Count = lstyvar.Items.Count Then chkyxpair.Enabled = True


        ' Only strings with a ninth field carry the pairing flag; chkyxpair_CheckedChanged undoes
        ' the tick again unless both lists hold the same count of at least two.
        If UBound(tbvset) > 7 Then
            If Val(tbvset(8)) = 1 Then
                chkyxpair.Enabled = True
                chkyxpair.Checked = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Resets all three labels so that the handler calling it can bold just the active one.
    ''' </summary>
    Public Sub unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
    End Sub

    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        ' Checking Bold first avoids replacing fonts, and firing lblyvar_FontChanged, when the
        ' label is already active.
        If lblxvar.Font.Bold = False Then
            Call unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call showListviewContextMenu(lstxvar)
        End If
        If lstxvar.Items.Count > 1 And lstxvar.Items.Count = lstyvar.Items.Count Then
            chkyxpair.Enabled = True
        Else
            chkyxpair.Checked = False
            chkyxpair.Enabled = False
        End If
    End Sub

    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick

        Call showTableListViewTheVarCode()

    End Sub
    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag

        ' -1 marks the drag as coming from this form's lists, so cbxbyvar_DragDrop ignores it.
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop

        MainFrame.curLstObj = lstxvar
        Dim tmppoint As Point, itmx As ListViewItem
        tmppoint = lstxvar.PointToClient(New Point(e.X, e.Y))
        itmx = lstxvar.GetItemAt(tmppoint.X, tmppoint.Y)
        Call dragDropTableListView(lstxvar, itmx)
        If lblxvar.Font.Bold = False Then
            Call unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        ' After a drop the X list may hold mixed types; setvType trims it and sets chkxcatg from
        ' the remaining type.
        Call setvType(lstxvar, chkxcatg)

        ' A stratifier needs at least one X variable; clearing the text stops a stale stratifier
        ' from reaching chkentry or getStrTbVset.
        If lstxvar.Items.Count > 0 Then
            cbxbyvar.Enabled = True : lblbyvar.Enabled = True
        Else
            cbxbyvar.Enabled = False : lblbyvar.Enabled = False
            cbxbyvar.Text = ""
        End If
        If lstxvar.Items.Count > 1 And lstxvar.Items.Count = lstyvar.Items.Count Then
            chkyxpair.Enabled = True
        Else
            chkyxpair.Checked = False
            chkyxpair.Enabled = False
        End If
    End Sub
    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        Call unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)

        MainFrame.curLstObj = lstxvar

        Call setvType(lstxvar, chkxcatg)
        If lstxvar.Items.Count > 0 Then
            cbxbyvar.Enabled = True : lblbyvar.Enabled = True
        Else
            cbxbyvar.Enabled = False : lblbyvar.Enabled = False
            cbxbyvar.Text = ""
        End If
        If lstxvar.Items.Count > 1 And lstxvar.Items.Count = lstyvar.Items.Count Then
            chkyxpair.Enabled = True
        Else
            chkyxpair.Checked = False
            chkyxpair.Enabled = False
        End If
    End Sub
    Private Sub lstxvar_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.Leave
        Call setvType(lstxvar, chkxcatg)
        If lstxvar.Items.Count > 1 And lstxvar.Items.Count = lstyvar.Items.Count Then
            chkyxpair.Enabled = True
        Else
            chkyxpair.Checked = False
            chkyxpair.Enabled = False
        End If
    End Sub

    Private Sub lstyvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseUp
        MainFrame.curLstObj = lstyvar
        If lblyvar.Font.Bold = False Then
            Call unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call showListviewContextMenu(lstyvar)
        End If
        If lstxvar.Items.Count > 1 And lstxvar.Items.Count = lstyvar.Items.Count Then
            chkyxpair.Enabled = True
        Else
            chkyxpair.Checked = False
            chkyxpair.Enabled = False
        End If
    End Sub

    Private Sub lstyvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseDoubleClick

        Call showTableListViewTheVarCode()

    End Sub
    Private Sub lstyvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.ItemDrag

        MainFrame.dragVarToTable = -1

        Me.DoDragDrop(lstyvar.SelectedItems, DragDropEffects.Move)

    End Sub
    Private Sub lstyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        MainFrame.curLstObj = lstyvar
        Dim tmppoint As Point, itmx As ListViewItem
        tmppoint = lstyvar.PointToClient(New Point(e.X, e.Y))
        itmx = lstyvar.GetItemAt(tmppoint.X, tmppoint.Y)
        Call dragDropTableListView(lstyvar, itmx)
        If lblyvar.Font.Bold = False Then
            Call unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
        Call setvType(lstyvar, chkycatg)

        If lstxvar.Items.Count > 1 And lstxvar.Items.Count = lstyvar.Items.Count Then
            chkyxpair.Enabled = True
        Else
            chkyxpair.Checked = False
            chkyxpair.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' No type check here; the font change below raises lblyvar_FontChanged, which calls setvType
    ''' for this list.
    ''' </summary>
    Private Sub lstyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.GotFocus

        Call unboldlabel()

        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)

        MainFrame.curLstObj = lstyvar


    End Sub
    Private Sub lstyvar_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.Leave
        Call setvType(lstyvar, chkycatg)
    End Sub
    ''' <summary>
    ''' Type 0 means continuous (checkbox off) and 1 categorical (checkbox on). With confirm False
    ''' the checkbox is forced to match; with confirm True the user is asked and the checkbox
    ''' changes only on Yes. An empty list gives 0 and clears the checkbox.
    ''' </summary>
    Private Sub setvType(ByRef thelvwObj As Object, ByRef thechkObj As Object, Optional ByVal confirm As Boolean = False, Optional ByVal showtxt As String = "")
        Dim vtype As Integer
        vtype = unifylvwVartype(thelvwObj)
        If confirm = False Then
            If vtype = 0 Then thechkObj.Checked = False
            If vtype = 1 Then thechkObj.Checked = True
        Else
            If vtype = 0 And thechkObj.checked = True Then
                If MsgBox(showtxt & " should set to continuous.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then thechkObj.checked = False
            End If
            If vtype = 1 And thechkObj.checked = False Then
                If MsgBox(showtxt & " should set to categorical.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then thechkObj.checked = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' Returns 0 for an empty list, otherwise the type from t5_ia.getVarsType, where 2 means mixed.
    ''' For a mixed list, items are removed from the end until the rest agree. Example: continuous,
    ''' continuous, categorical removes index 2 and returns the continuous type. Item 0 is never
    ''' removed.
    ''' </summary>
    Private Function unifylvwVartype(ByRef lvwObj As Object) As Integer
        Dim mtype As Integer

        If lvwObj.items.count = 0 Then Return 0
        mtype = t5_ia.getVarsType(lvwObj)

        If mtype = 2 Then
            MsgBox("Variables should be not mixed type in the list!")
            For i = lvwObj.Items.count - 1 To 1 Step -1
                lvwObj.Items.RemoveAt(i)
                mtype = t5_ia.getVarsType(lvwObj)
                If mtype <> 2 Then Exit For
            Next
        End If
        Return mtype
    End Function
    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        ' Only drags from the variable explorer set a row index; drags from this form's lists set
        ' -1 and are ignored.
        If MainFrame.dragVarToTable < 0 Then Exit Sub 'drag to var explorer window
        Dim thisvarname As String
        Dim lbname As String
        Dim vtype As String
        thisvarname = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        lbname = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        vtype = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim  'if he is categorical
        ' Variables with an empty or "0" type are refused, so only typed variables can be dropped
        ' as stratifier.
        If vtype = "" Or vtype = "0" Then
            Exit Sub
        End If
        ' The label is added after a colon only when it differs from the name, ignoring case;
        ' getStrTbVset and chkentry later split off the name before the colon.
        If lbname > "" And StrComp(thisvarname, lbname, CompareMethod.Text) <> 0 Then thisvarname = thisvarname & ": " & lbname
        cbxbyvar.Text = thisvarname
        If lblbyvar.Font.Bold = False Then
            Call unboldlabel()
            lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxbyvar
        End If
    End Sub
    Private Sub cbxbyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        Call unboldlabel()
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar
        ' Refreshes the combo's choices each time it gains focus.
        Call addVar2Cbx(cbxbyvar, 1, True)
    End Sub

    Private Function chkentry() As Boolean

        'all lstvars could not be overlapped

        Dim strxvars As String
        Dim stryvars As String
        Dim strthisvar As String
        Dim i As Integer

        ' Filled before getStrTbVset runs, so the default title is what gets stored and passed to
        ' saveTable.
        If txttitle.Text.Trim = "" Then txttitle.Text = "Quick plots"
        ' Every plot is drawn for a Y variable; without one wrt191 fails on the empty list.
        If lstyvar.Items.Count < 1 Then MsgBox("Missing Y variables!") : Return False


        ' Wrapping with asterisks makes InStr match whole names only: "*AGE*" is not found in
        ' "*AGEGRP*WT*". CompareMethod.Text makes the match ignore case.
        strxvars = "*" & joinListViewVarName(lstxvar, 1, "*") & "*"
        stryvars = "*" & joinListViewVarName(lstyvar, 1, "*") & "*"


        strthisvar = ""

        For i = 0 To lstyvar.Items.Count - 1

            strthisvar = "*" & lstyvar.Items(i).SubItems(1).Text.Trim & "*"


            If InStr(1, strxvars, strthisvar, CompareMethod.Text) > 0 Then
                MsgBox(lstyvar.Items(i).SubItems(2).Text & " could not be both Y and X variable!")
                Return False
            End If
        Next

        ' A disabled combo means there are no X variables, so any text left in it is dropped and
        ' not validated.
        If Not cbxbyvar.Enabled Then cbxbyvar.Text = ""

        'all stratified var could not be one of varlist
        If cbxbyvar.Text.Trim > "" Then
            ' Uses the name before the colon, so "sex: Gender" is checked as "*sex*".
            strthisvar = "*" & Trim(Split(cbxbyvar.Text, ":")(0)) & "*"
            If InStr(1, strxvars, strthisvar, CompareMethod.Text) > 0 Then
                MsgBox(strthisvar & " could not be both stratified and X variable!")
                Return False
            End If
            If InStr(1, stryvars, strthisvar, CompareMethod.Text) > 0 Then
                MsgBox(strthisvar & " could not be both stratified and Y variable!")
                Return False
            End If
        End If
        Return True
    End Function
    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        ' Order matters: chkentry may set the default title and clear the stratifier before
        ' getStrTbVset reads the controls, and nothing is saved or run if checks fail.
        If chkentry() = False Then Exit Sub
        Call getStrTbVset()
        If Not saveTable(txttitle.Text.Trim) Then Exit Sub


        ' Code is generated and run only for local SAS; otherwise the table is just saved.
        If a0.runpcsas Then

            'submit the code
            Call MainFrame.wrtCode4theTable()
            Call MainFrame.runCode()
        End If
    End Sub
    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        Call showHelp(Me.Name.ToString.Trim)
    End Sub

    ''' <summary>
    ''' Only a right click opens the condition dialog; left clicks keep normal combo behaviour.
    ''' </summary>
    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        Call sltcondition(cbxpopslt)
    End Sub
    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        Call sltcondition(cbxpopslt)
    End Sub

    Private Sub chkyxpair_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkyxpair.CheckedChanged
        Dim nvar As Integer
        nvar = lstyvar.Items.Count
        ' Reverts any tick unless both lists have the same count of at least two; setting False
        ' raises this event again, but the value is already False then, so it stops there.
        If lstxvar.Items.Count <> nvar Or nvar < 2 Then chkyxpair.Checked = False
    End Sub

    ''' <summary>
    ''' unboldlabel and the bolding handlers replace this font whenever focus moves between lists,
    ''' so chkycatg is re-synced with the Y list types on nearly every list interaction.
    ''' </summary>
    Private Sub lblyvar_FontChanged(sender As Object, e As System.EventArgs) Handles lblyvar.FontChanged
        Call setvType(lstyvar, chkycatg)
    End Sub
End Class
