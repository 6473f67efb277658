''' <summary>
''' A form collects a dependent variable, a list of independent variables, an optional
''' stratification variable, a matched-set variable, a population selection and a title, then checks
''' them and saves them. Variables arrive by typing, by combo refills on focus, or by dragging from
''' MainFrame.varvw; the row being dragged is shared through MainFrame.dragVarToTable. Bolding a
''' label marks the active control, and MainFrame.curLstObj records it. On run, btnrun_Click
''' validates the inputs, then getStrTbVset packs them into null-separated strings,
''' allsubs.saveTable stores the table, and MainFrame may then write and run code. importTable reads
''' those packed strings back by slot position.
''' </summary>
Public Class s5_clogit

    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String

    Private Sub my_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The button reads "Save" in this case because btnrun_Click writes and runs code only when
        ' a0.runpcsas or a0.readServerSettingPassed is true.
        If a0.rununixsas And Not a0.readServerSettingPassed Then Me.btnrun.Text = "Save"
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame

    End Sub

    ''' <summary>
    ''' Builds two parallel eight-slot strings, names in strtbparm and values in strtbvset, joined
    ''' by null characters. The slot order is a contract with importTable, which reads values back
    ''' by index (0, 1, 2, 3 and 5). Combo text is cut at the first colon and upper-cased, so "age:
    ''' Age in years" becomes "AGE". The where slot keeps its case.
    ''' </summary>
    Public Sub getStrTbVset()

        ' Bounds of 7 give eight elements, indexes 0 through 7.
        Dim s(7), v(7) As String

        s(0) = "yvar" : v(0) = Split(Me.cbxyvar.Text.ToString, ":")(0).ToUpper
        s(1) = "xvar" : v(1) = allsubs.joinListViewVarName(Me.lstxvar, 1, " ")
        s(2) = "byvar" : v(2) = Split(Me.cbxbyvar.Text.ToString, ":")(0).ToUpper
        s(3) = "matchset" : v(3) = Split(Me.cbxcolvar.Text.ToString, ":")(0).ToUpper
        s(4) = "method" : v(4) = ""
        s(5) = "where" : v(5) = Split(Me.cbxpopslt.Text, ":")(0)
        s(6) = "title" : v(6) = Me.txttitle.Text.Trim
        s(7) = "outfile" : v(7) = ""

        Me.strtbparm = Join(s, vbNullChar)
        Me.strtbvset = Join(v, vbNullChar)

    End Sub

    ''' <summary>
    ''' Passing -1 only records the index and name and exits, leaving the combos unfilled. Zero sets
    ''' up a blank form, and a positive number also restores that saved table.
    ''' </summary>
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)

        Me.thisTableIndex = tbidx
        Me.sasmacLsbName = tbname
        MainFrame.curFormObj = Me

        If importTableNumber = -1 Then Exit Sub
        allsubs.addPopsltCbxItems(Me.cbxpopslt)
        allsubs.addVar2Cbx(Me.cbxcolvar, 2, True)
        Me.unboldlabel()
        Me.thisTableNumber = importTableNumber 'from mainMDIFrame
        If importTableNumber > 0 Then Me.importTable(importTableNumber)
        If Me.txttitle.Text.Trim = "" Then Me.txttitle.Text = "Conditional logistic regression"
        ' This needs addPopsltCbxItems to have added at least one item, or Items(0) throws.
        If Me.cbxpopslt.Text.Trim = "" Then Me.cbxpopslt.Text = cbxpopslt.Items(0).ToString

    End Sub

    Public Sub importTable(ByVal n As Integer)
        ' Errors are swallowed, so a saved value string with fewer slots than expected leaves the
        ' later controls untouched instead of failing.
        On Error Resume Next
        Dim v() As String
        allsubs.refreshForm(Me)
        Me.txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)
        v = Split(a0.strtbvset(n), vbNullChar)

        allsubs.varname2cbxtext(v(0), cbxyvar)
        allsubs.varname2ListviewItem(v(1), Me.lstxvar)
        allsubs.varname2cbxtext(v(2), cbxbyvar)
        allsubs.varname2cbxtext(v(3), cbxcolvar)
        ' Slot 5 holds the where text; slot 4 (method) is not read back.
        allsubs.parmset2CbxPopslt(v(5), Me.cbxpopslt)

    End Sub

    ''' <summary>
    ''' Resets the four variable labels so that callers can bold exactly one afterwards. lblpopslt
    ''' is not touched.
    ''' </summary>
    Public Sub unboldlabel()

        Me.lblxvar.Font = New Font(Me.lblxvar.Font, FontStyle.Regular)
        Me.lblbyvar.Font = New Font(Me.lblbyvar.Font, FontStyle.Regular)
        Me.lblyvar.Font = New Font(Me.lblyvar.Font, FontStyle.Regular)
        Me.lblcolvar.Font = New Font(Me.lblcolvar.Font, FontStyle.Regular)

    End Sub

#Region "table listview procedures"

    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = Me.lstxvar
        ' The bold check avoids rebuilding fonts on every mouse-up once the label is already
        ' active.
        If Not Me.lblxvar.Font.Bold Then
            Me.unboldlabel()
            Me.lblxvar.Font = New Font(Me.lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(Me.lstxvar)
    End Sub

    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub

    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As ItemDragEventArgs) Handles lstxvar.ItemDrag
        ' Setting -1 marks this drag as coming from the list, so the combo drop handlers, which
        ' exit on a negative index, ignore it.
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstxvar_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop

        MainFrame.curLstObj = Me.lstxvar
        ' Drag coordinates are in screen space and must be converted before hit-testing. lview is
        ' Nothing when the drop lands below the last item.
        Dim p As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim lview As ListViewItem = lstxvar.GetItemAt(p.X, p.Y)

        allsubs.dragDropTableListView(Me.lstxvar, lview)
        If Not Me.lblxvar.Font.Bold Then
            Me.unboldlabel()
            Me.lblxvar.Font = New Font(Me.lblxvar.Font, FontStyle.Bold)
        End If

    End Sub

    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        Me.unboldlabel()
        Me.lblxvar.Font = New Font(Me.lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.lstxvar
    End Sub
#End Region

#Region "table yvar combo box procedures"

    Private Sub cbxyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxyvar_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxyvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub

        ' Columns 2, 3 and 4 of the dragged varvw row hold the name, label and a further field
        ' used as t.
        Dim v As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim l As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim t As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' The label is appended only when it is non-empty and differs from the name, ignoring
        ' case. For example, "AGE" with label "Age" stays "AGE", while label "Age at entry" gives
        ' "AGE: Age at entry".
        If l > "" And StrComp(v, l, vbTextCompare) <> 0 Then v = v & ": " & l
        Me.cbxyvar.Text = v
        If Not Me.lblyvar.Font.Bold Then
            Me.unboldlabel()
            Me.lblyvar.Font = New Font(Me.lblyvar.Font, FontStyle.Bold)
            ' curLstObj is updated only when the label was not already bold.
            MainFrame.curLstObj = Me.cbxyvar
        End If

    End Sub

    Private Sub cbxyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxyvar.GotFocus

        Me.unboldlabel()
        Me.lblyvar.Font = New Font(Me.lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.cbxyvar
        ' The combo is refilled each time it gains focus, with argument 1, where the matched-set
        ' combo is filled with 2 at load.
        allsubs.addVar2Cbx(Me.cbxyvar, 1, True)

    End Sub
#End Region

#Region "table byvar combo box procedures"

    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxbyvar_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub

        Dim v As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim l As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim t As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' Variables whose t column is empty or "0" are refused as stratification variables.
        If t = "" Or t = "0" Then Exit Sub
        If l > "" And StrComp(v, l, vbTextCompare) <> 0 Then v = v & ": " & l
        ' The full combo texts, labels included, are compared, so a dropped variable equal to the
        ' current dependent text is not placed here.
        If StrComp(v, Me.cbxyvar.Text.Trim, vbTextCompare) <> 0 Then Me.cbxbyvar.Text = v
        If Not Me.lblbyvar.Font.Bold Then
            Me.unboldlabel()
            Me.lblbyvar.Font = New Font(Me.lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = Me.cbxbyvar
        End If

    End Sub

    Private Sub cbxbyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        Me.unboldlabel()
        Me.lblbyvar.Font = New Font(Me.lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.cbxbyvar
        allsubs.addVar2Cbx(Me.cbxbyvar, 1, True)
    End Sub
#End Region

    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click

        If Me.lstxvar.Items.Count < 1 Then
            MsgBox("Missing independent variables!")
            Exit Sub
        End If
        If Me.cbxyvar.Text.Trim = "" Then
            MsgBox("Missing dependent variable!")
            Exit Sub
        End If

        ' Looks up the dependent variable's record in a0.vtxt. Field 1 is the type, and field 2 is
        ' the class with tabs removed.
        Dim m = Split(a0.vtxt(CInt(allsubs.varname2varid(Split(Me.cbxyvar.Text.ToString, ":")(0)))), vbNullChar)
        Dim ytype As String = m(1)
        Dim yclass As String = m(2).Replace(vbTab, "")

        ' The check passes when ytype is 2 or the class is "01" or "10". Only when all three tests
        ' fail is the variable rejected.
        If ytype <> 2 And yclass <> "01" And yclass <> "10" Then
            MsgBox("Dependent variable should be a (0,1) dichotomous variable!")
            Exit Sub
        End If

        If Me.cbxcolvar.Text.Trim = "" Then
            MsgBox("Missing matched set variable!")
            Exit Sub
        End If

        ' Wrapping every name in asterisks makes InStr match whole names only. For example,
        ' "*AGE*" is found in "*AGE*SEX*", but "*AG*" is not.
        Dim s As String = "*"
        Dim x, y, z, a As String
        x = s & allsubs.joinListViewVarName(Me.lstxvar, 1, "*") & s
        y = s & Split(Me.cbxyvar.Text.Trim, ":")(0) & s
        z = s & Split(Me.cbxbyvar.Text.Trim, ":")(0) & s
        a = s & Split(Me.cbxcolvar.Text.Trim, ":")(0) & s

        If InStr(1, x, y, vbTextCompare) > 0 Then
            MsgBox(y & " could not be both dependent and independent variable!")
            Exit Sub
        ElseIf InStr(1, x, a, vbTextCompare) > 0 Then
            MsgBox(a & " could not be both independent and matched set variable!")
            Exit Sub
        ElseIf StrComp(y, a, vbTextCompare) = 0 Then
            MsgBox("Matched set varialbe should not be same as dependent variable!")
            Exit Sub
        End If

        ' An empty stratification combo yields "**", so these checks run only when one was chosen.
        If z <> "**" Then
            If InStr(1, x, z, vbTextCompare) > 0 Then
                MsgBox(z & " could not be both stratified and independent variable!")
                Exit Sub
            ElseIf StrComp(y, z, vbTextCompare) = 0 Then
                MsgBox("Dependent variable should not be same as stratified variable!")
                Exit Sub
            ElseIf StrComp(z, a, vbTextCompare) = 0 Then
                MsgBox("Matched set varialbe should not be stratified variable!")
                Exit Sub
            End If
        End If

        ' The packed strings are refreshed from the current controls before the save call. A
        ' failed save stops before any code is written or run.
        Me.getStrTbVset()
        If Not allsubs.saveTable(Me.txttitle.Text.Trim) Then Exit Sub

        ' Without either flag, the table is saved only, which matches the "Save" caption set at
        ' load.
        If a0.runpcsas Or a0.readServerSettingPassed Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If

    End Sub

    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-click opens the condition dialog. Double-clicking the label does the same
        ' without a button check.
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        allsubs.sltcondition(Me.cbxpopslt)
    End Sub

    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        allsubs.sltcondition(Me.cbxpopslt)
    End Sub

End Class
