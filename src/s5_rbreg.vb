''' <summary>
''' A form that collects the settings for a robust regression table: a dependent variable, a list of
''' independent variables, an optional stratifying variable, a subject id, a population filter and a
''' title. loadform fills the combo boxes, and for a positive table number importTable restores a
''' saved table from null-separated strings in a0. Dragging rows from MainFrame.varvw onto the
''' controls picks variables, and focusing or dropping bolds the matching label and records the
''' active control in MainFrame.curLstObj. The run button checks the picks, packs them through
''' getStrTbVset into strtbparm and strtbvset, saves the table and, when the settings allow, writes
''' and runs code through MainFrame.
''' </summary>
Public Class s5_rbreg
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String

    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The button says Save when a0.rununixsas is set without a0.readServerSettingPassed,
        ' because btnrun_Click only writes and runs code when a0.runpcsas or
        ' readServerSettingPassed is set.
        If a0.rununixsas And Not a0.readServerSettingPassed Then btnrun.Text = "Save"
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub

    Public Sub getStrTbVset()
        ' parm holds the key names and set1 holds the values at the same index, and slots 5 and 6
        ' stay empty. The order must not change, because importTable reads values back by
        ' position: 0 y, 1 x list, 2 by, 4 id, 7 where.
        Dim parm(9) As String, set1(9) As String
        ' Splitting on ":" keeps only the text before the colon, so "AGE: Age at visit" gives
        ' "AGE". The drop handlers build that "name: label" form, and an empty box gives "".
        parm(0) = "yvar" : set1(0) = Split(cbxyvar.Text.ToString, ":")(0).ToUpper
        parm(1) = "xvar" : set1(1) = joinListViewVarName(lstxvar, 1, " ")
        parm(2) = "byvar" : set1(2) = Split(cbxbyvar.Text.ToString, ":")(0).ToUpper
        parm(3) = "class" : set1(3) = joinListViewVarClassName(lstxvar, 2)
        parm(4) = "id" : set1(4) = Split(cbxgeesubj.Text.ToString, ":")(0).ToUpper
        parm(5) = "" : set1(5) = ""
        parm(6) = "" : set1(6) = ""
        parm(7) = "where" : set1(7) = Split(cbxpopslt.Text, ":")(0)
        parm(8) = "title" : set1(8) = txttitle.Text.Trim
        parm(9) = "outfile" : set1(9) = ""
        ' importTable splits stored strings on the same vbNullChar, so no value may contain that
        ' character or later fields would shift.
        strtbparm = Join(parm, vbNullChar)
        strtbvset = Join(set1, vbNullChar)
    End Sub

    ''' <summary>
    ''' An importTableNumber of -1 only records the index and name and leaves the controls unfilled.
    ''' A value of 0 fills a blank form with defaults, and a positive value also restores saved
    ''' table n.
    ''' </summary>
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname

        MainFrame.curFormObj = Me

        If importTableNumber = -1 Then Exit Sub
        addPopsltCbxItems(cbxpopslt)
        addVar2Cbx(cbxgeesubj, 0, True)
        unboldlabel()
        thisTableNumber = importTableNumber

        If importTableNumber > 0 Then importTable(importTableNumber)
        ' The defaults come after the import so a restored title or filter is kept. Items(0)
        ' throws if addPopsltCbxItems added no items.
        If Me.txttitle.Text.Trim = "" Then Me.txttitle.Text = "Robust regression"
        If Me.cbxpopslt.Text.Trim = "" Then Me.cbxpopslt.Text = Me.cbxpopslt.Items(0).ToString
    End Sub

    Public Sub importTable(ByVal n As Integer)
        ' With On Error Resume Next, a stored string with too few fields makes only that line fail
        ' silently, and that control keeps what refreshForm left.
        On Error Resume Next

        refreshForm(Me)
        Me.txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)
        ' Slot 3, the class list, is not read back, so class flags are not restored from it.
        Dim tbvset() As String = Split(a0.strtbvset(n), vbNullChar)

        varname2cbxtext(tbvset(0), Me.cbxyvar)
        varname2ListviewItem(tbvset(1), Me.lstxvar)
        varname2cbxtext(tbvset(2), Me.cbxbyvar)
        varname2cbxtext(tbvset(4), Me.cbxgeesubj)

        parmset2CbxPopslt(tbvset(7), Me.cbxpopslt)
    End Sub

    ''' <summary>
    ''' All four variable labels go back to regular, and the caller then bolds one, so only the
    ''' label of the control just used stays bold.
    ''' </summary>
    Public Sub unboldlabel()
        Me.lblxvar.Font = New System.Drawing.Font(Me.lblxvar.Font, System.Drawing.FontStyle.Regular)
        Me.lblbyvar.Font = New System.Drawing.Font(Me.lblbyvar.Font, System.Drawing.FontStyle.Regular)
        Me.lblyvar.Font = New System.Drawing.Font(Me.lblyvar.Font, System.Drawing.FontStyle.Regular)
        Me.lblgeesubj.Font = New System.Drawing.Font(Me.lblgeesubj.Font, System.Drawing.FontStyle.Regular)
    End Sub

    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = Me.lstxvar
        If Not Me.lblxvar.Font.Bold Then
            unboldlabel()
            Me.lblxvar.Font = New System.Drawing.Font(Me.lblxvar.Font, System.Drawing.FontStyle.Bold)
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then showListviewContextMenu(Me.lstxvar)
    End Sub

    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub

    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        ' A value of -1 marks a drag that starts in this list, not in MainFrame.varvw, so the
        ' combo box drop handlers exit on it.
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)

    End Sub

    Private Sub lstxvar_dragenter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar
        ' The drop point comes in screen coordinates, so it is converted to find the target item.
        ' GetItemAt gives Nothing when the drop falls past the last item.
        Dim p As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim dragToItem As ListViewItem = lstxvar.GetItemAt(p.X, p.Y)
        dragDropTableListView(lstxvar, dragToItem)
        If Not Me.lblxvar.Font.Bold Then
            unboldlabel()
            Me.lblxvar.Font = New System.Drawing.Font(Me.lblxvar.Font, System.Drawing.FontStyle.Bold)
        End If
    End Sub

    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        Me.lblxvar.Font = New System.Drawing.Font(Me.lblxvar.Font, System.Drawing.FontStyle.Bold)
        MainFrame.curLstObj = Me.lstxvar
    End Sub

    Private Sub cbxyvar_dragenter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxyvar.DragDrop
        ' dragVarToTable is the varvw row being dragged, and a negative value means the drag came
        ' from lstxvar. Sub-item 2 gives the variable, 3 an optional second name and 4 a type
        ' code.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim dependvar As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim varnamehere As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim typehere As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' Only type code "0" is accepted, and anything else, including an empty code, is refused
        ' with a message.
        If typehere <> "0" Then
            MsgBox("Dependent variable should be continuous!")
            Exit Sub
        End If

        ' The second name is appended only when it is non-empty and differs ignoring case, so
        ' "age" with "AGE" stays "age", while "age" with "Age in years" becomes "age: Age in
        ' years".
        If varnamehere > "" And StrComp(dependvar, varnamehere, CompareMethod.Text) <> 0 Then dependvar = dependvar & ": " & varnamehere
        Me.cbxyvar.Text = dependvar

        If Not Me.lblyvar.Font.Bold Then
            unboldlabel()
            Me.lblyvar.Font = New System.Drawing.Font(Me.lblyvar.Font, System.Drawing.FontStyle.Bold)
            MainFrame.curLstObj = Me.cbxyvar
        End If
    End Sub

    Private Sub cbxyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxyvar.GotFocus
        unboldlabel()
        Me.lblyvar.Font = New System.Drawing.Font(Me.lblyvar.Font, System.Drawing.FontStyle.Bold)
        MainFrame.curLstObj = Me.cbxyvar
        ' The list is refilled each time the box gains focus. The second argument differs per box:
        ' 2 here, 1 for the by box and 0 for the subject box.
        addVar2Cbx(cbxyvar, 2, True)
    End Sub

    Private Sub cbxbyvar_dragenter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim byvar As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim varnamehere As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim typehere As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' This check is the reverse of the dependent check: an empty or "0" type is dropped
        ' silently, so only non-zero type codes are taken.
        If typehere = "" Or typehere = "0" Then Exit Sub
        If varnamehere > "" And StrComp(byvar, varnamehere, CompareMethod.Text) <> 0 Then byvar = byvar & ": " & varnamehere
        ' The comparison is against the full dependent text, so "x" is blocked only when the
        ' dependent box holds exactly "x", not "x: label".
        If StrComp(byvar, cbxyvar.Text.Trim, CompareMethod.Text) <> 0 Then cbxbyvar.Text = byvar

        If Not Me.lblbyvar.Font.Bold Then
            unboldlabel()
            Me.lblbyvar.Font = New System.Drawing.Font(Me.lblbyvar.Font, System.Drawing.FontStyle.Bold)
            MainFrame.curLstObj = Me.cbxbyvar
        End If
    End Sub

    Private Sub cbxbyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        Me.lblbyvar.Font = New System.Drawing.Font(Me.lblbyvar.Font, System.Drawing.FontStyle.Bold)
        MainFrame.curLstObj = Me.cbxbyvar
        addVar2Cbx(cbxbyvar, 1, True)
    End Sub

    Private Sub cbxgeesubj_dragenter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxgeesubj_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        ' Unlike the other drops, no type code is checked here.
        Dim repvar As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim varnamehere As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        If varnamehere > "" And StrComp(repvar, varnamehere, CompareMethod.Text) <> 0 Then repvar = repvar & ": " & varnamehere
        cbxgeesubj.Text = repvar

        If Not Me.lblgeesubj.Font.Bold Then
            unboldlabel()
            Me.lblgeesubj.Font = New System.Drawing.Font(Me.lblgeesubj.Font, System.Drawing.FontStyle.Bold)
            MainFrame.curLstObj = Me.cbxgeesubj
        End If
    End Sub

    Private Sub cbxgeesubj_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeesubj.GotFocus
        unboldlabel()
        Me.lblgeesubj.Font = New System.Drawing.Font(Me.lblgeesubj.Font, System.Drawing.FontStyle.Bold)
        MainFrame.curLstObj = Me.lblgeesubj
    End Sub

    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        Dim yvar, xvar, byvar As String

        If Me.lstxvar.Items.Count < 1 Then
            MsgBox("Missing independent variables!")
            Exit Sub
        ElseIf Me.cbxyvar.Text.Trim = "" Then
            MsgBox("Missing dependent variables!")
            Exit Sub
        End If
        ' Wrapping with "*" makes whole-name tokens. An x list of A and B becomes "*A*B*", so y
        ' "B" gives "*B*" and matches, but "*A*" is not found in "*AB*". An empty by box gives
        ' "**", which skips the by checks.
        xvar = "*" & joinListViewVarName(lstxvar, 1, "*") & "*"
        yvar = "*" & Split(Me.cbxyvar.Text.Trim, ":")(0) & "*"
        byvar = "*" & Split(Me.cbxbyvar.Text.Trim, ":")(0) & "*"
        If InStr(1, xvar, yvar, CompareMethod.Text) > 0 Then
            MsgBox(yvar & " could not be both dependent and independent variable!")
            Exit Sub
        End If
        If byvar <> "**" Then
            If InStr(1, xvar, byvar, CompareMethod.Text) > 0 Then
                MsgBox(byvar & " could not be both stratified and independent variable!")
                Exit Sub
            ElseIf StrComp(yvar, byvar, CompareMethod.Text) = 0 Then
                MsgBox("Dependent variable should not be same as stratified variable!")
                Exit Sub
            End If
        End If

        ' strtbparm and strtbvset are refreshed from the controls before saving.
        getStrTbVset()

        ' The run stops if saveTable returns False, and code is written and run only when
        ' a0.runpcsas or a0.readServerSettingPassed is set.
        If Not saveTable(Me.txttitle.Text.Trim) Then Exit Sub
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
        ' The form's Name is used as the help key.
        showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only the right button opens the filter editor, which a double-click on lblpopslt also
        ' opens.
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        sltcondition(Me.cbxpopslt)
    End Sub
    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(Me.cbxpopslt)
    End Sub
End Class
