''' <summary>
''' Form that collects the settings for a Kaplan Meier survival plot table: outcome variables in
''' lstyvar, a time variable in cbxcolvar, risk factors in lstxvar, a population selection, a y-axis
''' label and a title. loadform fills the controls in one of two ways: fresh from a0.yvar and
''' a0.xvar, or from saved table n through import. The drag, focus and mouse handlers bring
''' variables in while keeping one label bold and MainFrame.curLstObj on the active control. Save
''' and Run both need chkVariablesEntry to pass, and getStrTbVset then packs the controls into two
''' null-delimited strings before saveTable is called. Run also has MainFrame write and run the
''' code.
''' </summary>
Public Class g2_km
    ''' <summary>
    ''' loadform always sets thisTableIndex, but it sets thisTableNumber only when importTableNumber
    ''' is not -1: 0 for a new table, n for an imported one.
    ''' </summary>
    Public thisTableNumber, thisTableIndex As Integer
    ''' <summary>
    ''' getStrTbVset fills strtbparm and strtbvset as parallel lists, where the parameter name and
    ''' its value share a position. sasmacLsbName is the tbname given to loadform.
    ''' </summary>
    Public strtbvset, strtbparm, sasmacLsbName As String

    Private Sub form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Registers this form as MainFrame's current form as soon as it loads.
        MainFrame.curFormObj = Me
        ' When runpcsas is False, the button reads Run. If readServerSettingPassed is also False,
        ' running is disabled.
        If a0.runpcsas = False Then btnrun.Text = "Run"
        If a0.runpcsas = False And a0.readServerSettingPassed = False Then btnrun.Enabled = False
        Me.MdiParent = MainFrame
    End Sub

    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        ' With -1, only the index and name are recorded, and the controls are left unfilled.
        If importTableNumber = -1 Then Exit Sub

        ' The combo boxes are filled before InitialInput or import runs, so the later steps can
        ' set their text.
        addPopsltCbxItems(cbxpopslt)
        addVar2Cbx(cbxcolvar, 2, True)
        unboldlabel()
        ' Of the five labels, only the outcome label is left bold, matching curLstObj set to
        ' lstyvar just below.
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)

        MainFrame.curLstObj = lstyvar
        thisTableNumber = importTableNumber
        ' 0 starts a new table from a0.yvar and a0.xvar. A positive number imports saved table n.
        If importTableNumber = 0 Then InitialInput()
        If importTableNumber > 0 Then import(importTableNumber)
        If txttitle.Text.Trim = "" Then txttitle.Text = "Kaplan Meier survival plot"
        ' Items(0) throws if addPopsltCbxItems added nothing.
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString

    End Sub

    Public Sub import(ByVal n As Integer)
        ' With a short or malformed saved set, each failing step is skipped, so controls keep what
        ' refreshForm left.
        On Error Resume Next
        Dim varset() As String
        ' refreshForm runs first, and the saved values below are applied over whatever it leaves.
        refreshForm(Me)
        ' The title comes from strtbtitle, not from field 7 of the variable set.
        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)
        varset = Split(a0.strtbvset(n), vbNullChar)

        ' Each list is cleared before its saved names are added, so calling import again does not
        ' stack duplicate rows.
        lstyvar.Items.Clear()
        varname2ListviewItem(varset(0), lstyvar)

        varname2cbxtext(varset(1), cbxcolvar)

        lstxvar.Items.Clear()
        varname2ListviewItem(varset(2), lstxvar)

        ' "0" means checked, the reverse of the mapping getStrTbVset writes.
        If varset(3) = "0" Then
            chkmltx.Checked = True
        Else
            chkmltx.Checked = False
        End If

        ' Field 5 is the population selection, the text before the first colon of cbxpopslt.
        parmset2CbxPopslt(varset(5), cbxpopslt)

        ' Strips the quotes getStrTbVset added. For the stored text "Survival" in quotes, which is
        ' 10 characters long, Mid from 2 for 8 gives Survival. An empty field gives a negative
        ' length, the error is skipped, and txtylbl keeps its prior text.
        txtylbl.Text = Mid(varset(6), 2, Len(varset(6)) - 2)

    End Sub

    Public Sub InitialInput()
        On Error Resume Next
        refreshForm(Me)
        ' With both names blank, the form is left as refreshForm left it.
        If Trim(a0.yvar) = "" And Trim(a0.xvar) = "" Then Exit Sub

        inputvarStr2Listview(a0.yvar, lstyvar, False, 2)
        inputvarStr2Listview(a0.xvar, lstxvar, False, 1)
    End Sub

    Public Sub getStrTbVset()
        ' Dim (8) gives nine slots, 0 to 8, one for each parameter.
        Dim tbparmStr(8) As String
        Dim tbvarStr(8) As String

        tbparmStr(0) = "outcome"
        tbvarStr(0) = joinListViewVarName(lstyvar, 1, " ")
        tbparmStr(1) = "time"
        ' Keeps only the name before the colon. The dropped text "futime: num" becomes "futime".
        tbvarStr(1) = Trim(Split(cbxcolvar.Text, ":")(0))
        tbparmStr(2) = "strata"
        tbvarStr(2) = joinListViewVarName(lstxvar, 1, " ")
        tbparmStr(3) = "xmdl"
        If chkmltx.Checked = True Then
            tbvarStr(3) = "0"
        Else
            tbvarStr(3) = "1"
        End If
        tbparmStr(4) = "dev"
        ' The output device is always gif and outfile is always empty.
        tbvarStr(4) = "gif"

        tbparmStr(5) = "where"
        ' Only the text before the first colon is stored, so a label after it is not saved.
        tbvarStr(5) = Split(cbxpopslt.Text, ":")(0)

        tbparmStr(6) = "ylbl"
        ' The label is wrapped in double quotes here, and import removes the first and last
        ' characters to undo this.
        tbvarStr(6) = Chr(34) + txtylbl.Text.Trim + Chr(34)

        tbparmStr(7) = "title"
        tbvarStr(7) = txttitle.Text.ToString
        tbparmStr(8) = "outfile"
        tbvarStr(8) = ""

        ' The field order here fixes the indices import reads: 0 outcome, 1 time, 2 strata, 3
        ' xmdl, 5 where, 6 ylbl. Reordering needs both changed, and no value may contain
        ' vbNullChar.
        strtbparm = Join(tbparmStr, vbNullChar)
        strtbvset = Join(tbvarStr, vbNullChar)
    End Sub

    ''' <summary>
    ''' Font style cannot be changed in place, so each label gets a new Font built from its old one.
    ''' Every focus handler calls this and then bolds one label, so at most one label stays bold.
    ''' </summary>
    Public Sub unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Regular)
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Regular)
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Regular)
    End Sub

    Private Sub txttitle_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttitle.GotFocus
        unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Bold)
        ' Each focus handler records its control in MainFrame.curLstObj.
        MainFrame.curLstObj = txttitle
    End Sub

    Private Sub cbxpopslt_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxpopslt.GotFocus
        unboldlabel()
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxpopslt
    End Sub

    Private Sub lstyvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseUp
        MainFrame.curLstObj = lstyvar
        ' The label fonts are rebuilt only when this label is not already bold.
        If lblyvar.Font.Bold = False Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
        ' Only a right button release opens the context menu. A left release just selects and
        ' bolds.
        If e.Button = Windows.Forms.MouseButtons.Right Then showListviewContextMenu(lstyvar)
    End Sub

    ''' <summary>
    ''' Takes the trimmed text of the clicked menu item as the new value, so sender must be a
    ''' ToolStripMenuItem.
    ''' </summary>
    Private Sub changeTiesMethod(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menuItem As ToolStripMenuItem
        menuItem = sender
        ' Writes to column 4 of the first selected row, so a row must be selected.
        lstyvar.SelectedItems(0).SubItems(4).Text = Trim(menuItem.Text)
    End Sub

    Private Sub lstyvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.ItemDrag
        ' -1 marks a drag that starts in this form's list rather than in the main variable list.
        MainFrame.dragVarToTable = -1
        ' The selected items collection itself is the drag data, and dragDropTableListView
        ' receives the drop.
        DoDragDrop(lstyvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        MainFrame.curLstObj = lstyvar
        ' Drag coordinates are in screen space and must be converted before GetItemAt. A drop on
        ' empty space gives Nothing, which is passed on as it is.
        Dim point As Point = lstyvar.PointToClient(New Point(e.X, e.Y))
        Dim itemAtDropPoint As ListViewItem = lstyvar.GetItemAt(point.X, point.Y)
        dragDropTableListView(lstyvar, itemAtDropPoint)
    End Sub
    Private Sub lstyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.GotFocus
        unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstyvar
    End Sub

    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        If lblxvar.Font.Bold = False Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then showListviewContextMenu(lstxvar)
    End Sub

    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        ' A double-click hands off to showTableListViewTheVarCode, which gets no argument naming
        ' this list.
        showTableListViewTheVarCode()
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
        Dim point As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim itemAtDropPoint As ListViewItem = lstxvar.GetItemAt(point.X, point.Y)
        dragDropTableListView(lstxvar, itemAtDropPoint)
        ' The bold label follows the drop, as it does on mouse up.
        If lblxvar.Font.Bold = False Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        ' Putting all Xs in one model needs at least two risk factors, so the box is disabled
        ' otherwise.
        Select Case countListViewVars(lstxvar)
            Case Is > 1
                chkmltx.Enabled = True
            Case Else
                chkmltx.Enabled = False
        End Select
    End Sub

    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
        ' Repeats the count check on focus, so the check box state matches the list even when no
        ' drop has happened since loading.
        Select Case countListViewVars(lstxvar)
            Case Is > 1
                chkmltx.Enabled = True
            Case Else
                chkmltx.Enabled = False
        End Select
    End Sub

    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        MainFrame.curLstObj = cbxcolvar
        Dim varname As String, vartype As String
        ' A drag from this form's own lists sets -1 and is ignored here, so only a row dragged
        ' from MainFrame.varvw can become the time variable.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        ' dragVarToTable is used as the row index in MainFrame.varvw.
        varname = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        vartype = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        ' With name "futime" and type "num", the text becomes "futime: num". When the type is
        ' empty, or equals the name ignoring case, the bare name is kept. getStrTbVset and
        ' chkVariablesEntry both split off the part after the colon.
        If vartype > "" And StrComp(varname, vartype, CompareMethod.Text) <> 0 Then varname = varname & ": " & vartype
        cbxcolvar.Text = varname
        If lblcolvar.Font.Bold = False Then
            unboldlabel()
            lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handles focus on cbxcolvar, the time variable box.
    ''' </summary>
    Private Sub cbxbyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolvar.GotFocus
        unboldlabel()
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxcolvar
    End Sub

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' Nothing is saved unless every check in chkVariablesEntry passes.
        If chkVariablesEntry() = False Then Exit Sub
        ' strtbparm and strtbvset are rebuilt from the current controls right before saveTable is
        ' called.
        getStrTbVset()
        saveTable(txttitle.Text.Trim)
    End Sub

    Private Sub btnrefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnrefresh.Click
        refreshForm(Me)
    End Sub

    Function chkVariablesEntry() As Boolean
        Dim outcomeStr As String, tscVarstr As String, strataStr As String, otherStrataStr As String
        ' The default title is filled in before any check, so it stays even when a later check
        ' fails.
        If txttitle.Text = "" Then txttitle.Text = "Kaplan Meier survival plot"
        If lstyvar.Items.Count < 1 Then
            MsgBox("Missing Outcome Variable!")
            Return False
        End If
        ' The categorical check runs only with two or more risk factors. A single one is not
        ' checked.
        If lstxvar.Items.Count > 1 Then
            ' The whole list must make getVarsType return 1, or nothing is saved or run.
            If getVarsType(lstxvar) <> 1 Then
                MsgBox("Risk Factors should be categorical variables only")
                Return False
            End If
        End If

        ' Star delimiters make InStr match whole names only: with strata "age*sex", "*age*"
        ' matches "*age*sex*" but not "*agegrp*".
        strataStr = "*" & joinListViewVarName(lstxvar, 1, "*") & "*"
        outcomeStr = "*" & joinListViewVarName(lstyvar, 1, "*") & "*"
        tscVarstr = ""
        ' A blank time variable skips both overlap checks.
        If cbxcolvar.Text.Trim > "" Then
            tscVarstr = "*" & Trim(Split(cbxcolvar.Text, ":")(0)) & "*"
            If InStr(1, strataStr, tscVarstr, CompareMethod.Text) > 0 Then
                MsgBox(tscVarstr & " could not be both time and Stratified variable!")
                Return False
            End If
            If InStr(1, outcomeStr, tscVarstr, CompareMethod.Text) > 0 Then
                MsgBox(tscVarstr & " could not be both Outcome and Stratified variable!")
                Return False
            End If
        End If
        otherStrataStr = ""
        ' Column 1 holds the variable name, the same column joined into strataStr.
        For i = 0 To lstyvar.Items.Count - 1
            otherStrataStr = "*" & lstyvar.Items(i).SubItems(1).Text.Trim & "*"
            If InStr(1, strataStr, otherStrataStr, CompareMethod.Text) > 0 Then
                MsgBox(lstyvar.Items(i).SubItems(2).Text & " could not be both Outcome and Risk Factors!")
                Return False
            End If
        Next i

        Return True
    End Function

    Private Sub btnrun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnrun.Click
        ' Run uses the same validation and serialization as Save.
        If chkVariablesEntry() = False Then Exit Sub
        getStrTbVset()
        ' Code is written and run only when the table save succeeds.
        If saveTable(txttitle.Text.Trim) Then
            ' The code is written first and then run, so runCode works on what wrtCode4theTable
            ' just produced.
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub

    Private Sub btnaboutme_mouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseEnter
        ' The tooltip is shown on enter and hidden on leave, so it lasts only while the pointer is
        ' over the button.
        ToolTip1.Show("About this module", btnaboutme)
    End Sub
    Private Sub btnaboutme_mouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(btnaboutme)
    End Sub
    Private Sub btnaboutme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        ' Help is looked up by the form's trimmed Name, not by its caption.
        showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right button release opens sltcondition. The label's double-click below opens the
        ' same dialog.
        If e.Button = Windows.Forms.MouseButtons.Right Then sltcondition(cbxpopslt)
    End Sub

    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub

End Class
