''' <summary>
''' Collects the settings for a one sample t test: the variables in lstxvar, a hypothesized mean, a
''' title and a population selection. loadform records the table index and name, fills the selection
''' combobox and, for a positive table number, refills the controls from a0's stored strings through
''' importTable. btnrun_Click prunes the variable list, packs the control values into strtbparm and
''' strtbvset with getStrTbVset, and saves the table. It writes and runs code only when a0.runpcsas
''' or a0.readServerSettingPassed is set. Focus, click and drop handlers bold the label of the
''' active control and point MainFrame.curLstObj at that control.
''' </summary>
Public Class s2_ttest1
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String

    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The button reads Save in this case because btnrun_Click writes and runs code only when
        ' runpcsas or readServerSettingPassed is set.
        If a0.rununixsas And Not a0.readServerSettingPassed Then
            btnrun.Text = "Save"
        End If
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub

    Sub getStrTbVset()
        ' The arrays hold indexes 0 through 7, but only 0 to 5 are filled.
        Dim allparms(7), allvalues(7) As String

        allparms(0) = "xvar"
        allvalues(0) = joinListViewVarName(lstxvar, 1, " ")
        allparms(1) = "mu"
        allvalues(1) = txtmean.Text.ToString
        allparms(2) = "h1"
        allvalues(2) = ""
        allparms(3) = "where"
        ' Only the part before the first colon is stored. For example, "a: adults" becomes "a".
        allvalues(3) = Split(cbxpopslt.Text, ":")(0)
        allparms(4) = "title"
        allvalues(4) = txttitle.Text.Trim
        allparms(5) = "outfile"
        allvalues(5) = ""

        ' Names and values are joined in the same order, so field i of strtbparm names field i of
        ' strtbvset; importTable reads values back by position (0 xvar, 1 mu, 3 where).
        strtbparm = Join(allparms, vbNullChar)
        strtbvset = Join(allvalues, vbNullChar)
    End Sub

    Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me

        ' With -1 only the index and name are recorded, and the combobox is left unfilled; 0 fills
        ' the combobox and defaults without importing anything.
        If importTableNumber = -1 Then Exit Sub
        ' Load combobox content.
        addPopsltCbxItems(cbxpopslt)
        Call unboldlabel()

        thisTableNumber = importTableNumber
        If importTableNumber > 0 Then
            Call importTable(importTableNumber)
        End If

        If txttitle.Text.Trim = "" Then txttitle.Text = "One sample t test"
        ' Relies on addPopsltCbxItems having added at least one item, or Items(0) fails.
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString

    End Sub

    Sub importTable(ByVal n As Integer)
        ' If a stored string has fewer fields than expected, the failing assignment is skipped and
        ' the remaining lines still run.
        On Error Resume Next
        Dim allvalues() As String
        Dim findstr As Integer

        Call refreshForm(Me)

        ' Fill tabletitle
        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)
        allvalues = Split(a0.strtbvset(n), vbNullChar)

        ' Fill IVvariables list view box
        varname2ListviewItem(allvalues(0), lstxvar)
        txtmean.Text = allvalues(1)

        findstr = InStr("tgl", allvalues(2), CompareMethod.Text) - 1
        ' Fill  combobox
        parmset2CbxPopslt(allvalues(3), cbxpopslt)
    End Sub

    Sub unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblmean.Font = New Font(lblmean.Font, FontStyle.Regular)
    End Sub
    Private Sub lstxvar_mouseup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar

        ' The check avoids rebuilding the fonts when the label is already bold.
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If

        If e.Button = MouseButtons.Right Then showListviewContextMenu(lstxvar)
    End Sub

    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        Call showTableListViewTheVarCode()
    End Sub

    '*********************************** For importing data from Variable Window
    Private Sub lstxvar_drag(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        MainFrame.dragVarToTable = -1

        Me.DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar

        Dim iListViewItem As ListViewItem
        ' Drop coordinates arrive in screen space and must be converted to client space before the
        ' hit test; a drop on empty space gives Nothing.
        Dim iPoint As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        iListViewItem = lstxvar.GetItemAt(iPoint.X, iPoint.Y)

        dragDropTableListView(lstxvar, iListViewItem)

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

    Private Sub txtmean_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmean.GotFocus
        unboldlabel()
        lblmean.Font = New Font(lblmean.Font, FontStyle.Bold)
        MainFrame.curLstObj = txtmean
    End Sub

    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        ' removeListViewVarByType may remove every item, so the count is checked again after it.
        If lstxvar.Items.Count < 1 Then Exit Sub
        removeListViewVarByType(lstxvar, "the t test", 1, 5)
        If lstxvar.Items.Count < 1 Then Exit Sub

        ' A blank mean becomes 0, so the mu field is never empty.
        If txtmean.Text.Trim = "" Then txtmean.Text = "0"

        ' Refreshes strtbparm and strtbvset from the controls before the table is saved, and code
        ' is produced only when the save succeeds.
        getStrTbVset()
        If Not saveTable(txttitle.Text.Trim) Then Exit Sub

        If a0.runpcsas Or a0.readServerSettingPassed Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If

    End Sub
    Private Sub txtmean_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmean.TextChanged
        If txtmean.Text.Trim = "" Then Exit Sub
        ' Each non-numeric edit drops the last character, and setting Text fires this handler
        ' again. Pasting "ab" gives "a" and then "", where the blank check stops it. Typing "1.5x"
        ' gives "1.5".
        If Not IsNumeric(txtmean.Text.ToString.Trim) Then
            txtmean.Text = Mid(txtmean.Text.ToString, 1, Len(txtmean.Text.ToString) - 1)
            ' Puts the caret back at the end, since replacing Text moves it.
            txtmean.Select(txtmean.Text.Length, 0)
        End If
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right click opens the condition selector; other buttons fall through.
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        sltcondition(cbxpopslt)
    End Sub

    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub
End Class
