''' <summary>
''' Form that gathers a variable list, output name, population and title, packs them into
''' Chr(0)-joined strings, and saves or runs them through allsubs and MainFrame.
''' </summary>
Public Class s8_pca
    ''' <summary>
    ''' thisTableNumber stays unchanged when loadform gets -1; it is 0 for a new table and the saved
    ''' table's number otherwise.
    ''' </summary>
    Public thisTableNumber, thisTableIndex As Integer
    Public strtbvset, strtbparm As String
    Public sasmacLsbName As String
    Private Sub my_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' When rununixsas is set but readServerSettingPassed is not, btnrun_Click only saves and
        ' does not run, so the button is relabeled to match.
        If a0.rununixsas And (Not a0.readServerSettingPassed) Then btnrun.Text = "Save"
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
        ' Load fires on first Show, before loadform, so the default names the number saveTable
        ' gives a new table, as in "proj_3_pca"; a saved table's own name is imported after this.
        txtoutdata.Text = Trim(a0.projname & "_" & (a0.ntable + 1) & "_pca")
    End Sub
    ''' <summary>
    ''' Fills the parallel name and value arrays by position. importTable reads the values back by
    ''' index, so slots 0 to 2 must keep this order: xvar, outdata, where.
    ''' </summary>
    Public Sub getStrTbVset()
        Dim xparm(7), xset(7) As String
        xparm(0) = "xvar"
        xset(0) = allsubs.joinListViewVarName(lstxvar, 1, " ")
        xparm(1) = "outdata"
        ' Only the text before the first period is kept, so "abc.def" is stored as "abc".
        xset(1) = Split(txtoutdata.Text.Trim, ".")(0)
        xparm(2) = "where"
        ' The population is stored as the text before the first colon.
        xset(2) = Split(cbxpopslt.Text, ":")(0)
        xparm(3) = "title"
        xset(3) = txttitle.Text.Trim
        xparm(4) = "outfile"
        ' outfile is always stored as empty from this form.
        xset(4) = ""
        ' Chr(0) is the field separator, so no field may contain Chr(0) itself.
        strtbparm = Join(xparm, Chr(0))
        strtbvset = Join(xset, Chr(0))
    End Sub

    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        ' -1 records only the index and name, then returns before the population list and defaults
        ' are set up.
        If importTableNumber = -1 Then Exit Sub
        allsubs.addPopsltCbxItems(cbxpopslt)
        thisTableNumber = importTableNumber
        ' 0 keeps Load's default output name; a positive number overwrites the controls from saved
        ' table n.
        If importTableNumber > 0 Then
            importTable(importTableNumber)
        End If
        If txttitle.Text.Trim = "" Then txttitle.Text = "Principal components analysis"
        If cbxpopslt.Text.Trim = "" Then
            ' Items(0) needs addPopsltCbxItems to have added at least one entry, or this raises.
            cbxpopslt.Text = cbxpopslt.Items(0).ToString
        End If
    End Sub

    Public Sub importTable(ByVal n As Integer)
        ' If the saved string has fewer fields than expected, the failing assignment is skipped
        ' instead of raising.
        On Error Resume Next
        Dim vset() As String
        allsubs.refreshForm(Me)
        ' The title is the first Chr(0) field of the saved title string.
        txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)
        vset = Split(a0.strtbvset(n), Chr(0))
        allsubs.varname2ListviewItem(vset(0), lstxvar)
        txtoutdata.Text = vset(1)
        allsubs.parmset2CbxPopslt(vset(2), cbxpopslt)
    End Sub
    ''' <summary>
    ''' Resets all four labels, so only the one bolded afterwards stands out.
    ''' </summary>
    Public Sub unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Regular)
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Regular)
        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Regular)
    End Sub
    Private Sub lstxvar_mouseup(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        ' Skips rebuilding fonts when the label is already bold.
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(lstxvar)
    End Sub
    Private Sub lstxvar_dClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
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
        Dim tempPoint As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        ' GetItemAt returns Nothing when the drop lands off any item, and that value is passed on
        ' unchanged.
        Dim tempDropTarget As ListViewItem = lstxvar.GetItemAt(tempPoint.X, tempPoint.Y)
        allsubs.dragDropTableListView(lstxvar, tempDropTarget)
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
    End Sub
    Private Sub lstxvar_gotfocus(sender As Object, e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub
    Private Sub lstxvar_lostfocus(sender As Object, e As System.EventArgs) Handles lstxvar.LostFocus
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
    End Sub
  
    Private Sub btnrun_Click(sender As System.Object, e As System.EventArgs) Handles btnrun.Click
        ' With fewer than two variables, nothing is saved or run.
        If lstxvar.Items.Count < 2 Then Exit Sub
        ' Rebuilds strtbparm and strtbvset from the current controls before saving. A False result
        ' from saveTable stops before any code is written.
        getStrTbVset()
        If Not allsubs.saveTable(txttitle.Text.Trim) Then Exit Sub
        ' Otherwise the table is only saved, which matches the "Save" label set in Load.
        If a0.runpcsas Or a0.readServerSettingPassed Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub

    Private Sub btnaboutme_Click(sender As System.Object, e As System.EventArgs) Handles btnaboutme.Click
        ' Help is looked up by this form's Name.
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub
    Private Sub cbxpopslt_mouseRclick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-click opens the condition picker, the same one that double-clicking
        ' lblpopslt opens.
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        allsubs.sltcondition(cbxpopslt)
    End Sub
    Private Sub lblpopslt_dClick(sender As Object, e As System.EventArgs) Handles lblpopslt.DoubleClick
        allsubs.sltcondition(cbxpopslt)
    End Sub
End Class
