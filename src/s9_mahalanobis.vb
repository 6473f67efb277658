' Collects settings for a Mahalanobis distance table: analysis variables with optional means, a
' subject ID variable, a population selection and a title. loadform prepares the form, and for a
' positive table number importTable fills the controls from the Chr(0)-separated strings in
' a0.strtbtitle and a0.strtbvset. On run, getStrTbVset packs the controls into parallel
' Chr(0)-joined strings, strtbparm for names and strtbvset for values. allsubs.saveTable is then
' called, and MainFrame writes and runs the code if a0.runpcsas or a0.readServerSettingPassed
' holds. Mouse, drag and focus handlers keep MainFrame.curLstObj on the active control and bold
' its label.
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Web.HttpUtility

Public Class s9_mahalanobis
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    Public strtbvset, strtbparm, sasmacLsbName As String
    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' btnrun_Click runs code only when a0.runpcsas or a0.readServerSettingPassed is true, so
        ' in this UNIX case without server settings the button only saves.
        If a0.rununixsas And a0.readServerSettingPassed = False Then btnrun.Text = "Save"
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
        allsubs.addVar2Cbx(cbxgeesubj, 0, True)

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Sub getStrTbVset()
        ' The arrays have slots 0 to 7 but only 0 to 5 are filled, so each joined string ends with
        ' two empty fields.
        Dim a(7), b(7) As String

        ' Names and values share an index. importTable reads vset(0) to vset(3) by position, so
        ' the order of these fields must stay the same.
        a(0) = "xvar" : b(0) = allsubs.joinListViewVarName(lstxvar, 1, " ")
        ' Means come from subitem column 4, which setmeanvalue fills.
        a(1) = "mu" : b(1) = Trim(allsubs.joinListViewVarValue(lstxvar, 4, " ", ""))

        ' Only the part before the first colon is kept, uppercased. For example, "age: Age in
        ' years" from cbxgeesubj_DragDrop becomes "AGE".
        a(2) = "id" : b(2) = Split(Trim(cbxgeesubj.Text.ToString), ":")(0).ToUpper
        a(3) = "where" : b(3) = Split(cbxpopslt.Text, ":")(0)
        a(4) = "title" : b(4) = txttitle.Text.Trim
        a(5) = "outfile" : b(5) = ""

        ' Chr(0) is the field separator that importTable splits on.
        strtbparm = Join(a, Chr(0)) : strtbvset = Join(b, Chr(0))

    End Sub

    Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)

        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me

        ' A new table returns here, before the selection list, the defaults and thisTableNumber
        ' are set.
        If importTableNumber = -1 Then Exit Sub ' create new table

        allsubs.addPopsltCbxItems(cbxpopslt)
        unboldlabel()

        thisTableNumber = importTableNumber
        ' Zero still sets thisTableNumber and gets the defaults below, but imports nothing.
        If importTableNumber > 0 Then importTable(importTableNumber)

        If txttitle.Text.Trim = "" Then txttitle.Text = "Mahalanobis distance"
        ' This assumes addPopsltCbxItems put at least one item in the list.
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items.Item(0).ToString


    End Sub

    Sub importTable(ByVal n As Integer)
        ' With Resume Next, a stored string with fewer fields skips the failing step and the
        ' remaining controls are still filled.
        On Error Resume Next
        allsubs.refreshForm(Me)
        txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)
        Dim vset() As String = Split(a0.strtbvset(n), Chr(0))

        allsubs.varname2ListviewItem(vset(0), lstxvar)
        allsubs.varvalue2ListviewItem(vset(1), lstxvar, 4)
        allsubs.varname2cbxtext(vset(2), cbxgeesubj)
        allsubs.parmset2CbxPopslt(vset(3), cbxpopslt)

    End Sub


    Sub unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Regular)
    End Sub

    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp

        MainFrame.curLstObj = lstxvar

        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The menu appears only for exactly one selected item with a non-blank first column.
            If Not lstxvar.SelectedItems.Count = 1 Then Exit Sub
            If lstxvar.SelectedItems(0).SubItems(0).Text.Trim = "" Then Exit Sub

            ' This makes sure subitem 4 exists, so setmeanvalue can write the mean into it.
            If lstxvar.SelectedItems(0).SubItems.Count < 5 Then lstxvar.SelectedItems(0).SubItems.Add("")

            MainFrame.curLstObj = lstxvar

            Dim cms = New ContextMenuStrip()
            cms.Items.Add("Remove", Nothing, AddressOf allsubs.removeLstItem)
            cms.Items.Add("Set mean", Nothing, AddressOf setmeanvalue)
            cms.Show(Cursor.Position, ToolStripDropDownDirection.Default)

        End If

    End Sub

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

        Dim p As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim item As ListViewItem = lstxvar.GetItemAt(p.X, p.Y)

        allsubs.dragDropTableListView(lstxvar, item)

        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = lstxvar
        End If

    End Sub

    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub

    Private Sub setmeanvalue(sender As Object, e As EventArgs)
        ' The handler acts on curLstObj, which the mouse-up handler has just set to lstxvar.
        ' Column 2 supplies the prompt text.
        Dim v = MainFrame.curLstObj.selecteditems(0).subitems(2).text
        Dim mn As String = InputBox("Please enter mean value for " & v).Trim
        If mn = "" Then Exit Sub
        ' Empty or non-numeric input leaves the existing mean unchanged.
        If Not IsNumeric(mn) Then Exit Sub
        MainFrame.curLstObj.SelectedItems(0).SubItems(4).Text = mn

    End Sub

    Private Sub cbxgeesubj_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxgeesubj_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragDrop
        Dim varname, label As String
        ' lstxvar_drag sets this to -1, so only drags carrying a row index of MainFrame.varvw are
        ' accepted.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        varname = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        label = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        ' The label is appended only when it is non-empty and differs from the name ignoring case.
        If label > "" And StrComp(varname, label, CompareMethod.Text) <> 0 Then varname = varname & ": " & label
        cbxgeesubj.Text = varname
        MainFrame.curLstObj = cbxgeesubj
    End Sub

    Private Sub cbxgeesubj_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeesubj.GotFocus
        MainFrame.curLstObj = lblgeesubj
    End Sub

    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click

        If lstxvar.Items.Count < 1 Then Exit Sub
        ' The count is checked again because this removal can empty the list.
        allsubs.removeListViewVarByType(lstxvar, "Mahalanobis distance", 1, 7)
        If lstxvar.Items.Count < 1 Then Exit Sub


        getStrTbVset()
        ' strtbparm and strtbvset must be built before saving. A failed save stops the run.
        If Not allsubs.saveTable(txttitle.Text.Trim) Then Exit Sub

        If a0.runpcsas Or a0.readServerSettingPassed Then

            MainFrame.wrtCode4theTable()
            MainFrame.runCode()

        End If

    End Sub

    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-click opens the condition editor. Double-clicking lblpopslt opens it as
        ' well.
        If Not e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub

        allsubs.sltcondition(cbxpopslt)

    End Sub

    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        allsubs.sltcondition(cbxpopslt)
    End Sub
End Class
