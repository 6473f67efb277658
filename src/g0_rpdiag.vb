''' <summary>
''' Builds the settings for a residual vs fitted plot table: an outcome variable, risk factors (X),
''' adjusting variables, a population selection and a title. loadform fills the form either from the
''' global a0 inputs (table number 0) or from a stored table (positive number). The focus, mouse and
''' drag handlers keep MainFrame.curLstObj and the one bold label on whichever list or textbox the
''' user last used. Save and Run both call chkVariablesEntry first, then getStrTbVset, then
''' saveTable. Run then writes and runs code through MainFrame, but only when saveTable returns
''' True.
''' </summary>
Public Class g0_rpdiag
    ''' <summary>
    ''' Table number given to loadform: 0 means a new table built from a0 inputs, and a positive
    ''' value means it was imported from that stored table.
    ''' </summary>
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    ''' <summary>
    ''' getStrTbVset sets both: strtbparm gets the nine key names and strtbvset the nine matching
    ''' values, each joined with vbNullChar in the same order.
    ''' </summary>
    Public strtbvset, strtbparm As String 'for save at g0_rpdiag
    Public sasmacLsbName As String
    Private Sub form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Every modules when loading form will set curformObj of mainframe be itself.
        MainFrame.curFormObj = Me
        ' When runpcsas is False the run button is relabelled, and it is also disabled if the
        ' server settings were not read.
        If a0.runpcsas = False Then
            btnrun.Text = "Run"
        End If
        If a0.runpcsas = False And a0.readServerSettingPassed = False Then
            btnrun.Enabled = False
        End If

        Me.MdiParent = MainFrame
    End Sub
    ''' <summary>
    ''' Index, name and curFormObj are stored before the cancel check, so a cancelled table (-1)
    ''' still records them but leaves the lists and combo box unfilled.
    ''' </summary>
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        If importTableNumber = -1 Then Exit Sub 'cancelled table
        addPopsltCbxItems(cbxpopslt)
        unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstyvar
        thisTableNumber = importTableNumber
        ' Import is skipped for 0 and InitialInput is skipped for positive numbers, so only one of
        ' them runs.
        If importTableNumber = 0 Then InitialInput()  'initializ input
        If importTableNumber > 0 Then import(importTableNumber)

        If txttitle.Text.Trim = "" Then txttitle.Text = "Residual vs fitted plot"
        ' Needs addPopsltCbxItems to have added at least one item, because Items(0) is read
        ' whenever the combo text is blank.
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
    End Sub
    'import variables from one table (tbList(n)) 
    Public Sub import(ByVal n As Integer)
        ' With On Error Resume Next, a failing split or index (for example a stored value set with
        ' too few fields) skips that statement and carries on.
        On Error Resume Next
        Dim varitems(), varitem As String
        refreshForm(Me)
        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)
        ' Field order matches getStrTbVset: 0 yvar, 1 dist, 2 link, 3 xvar, 4 adjvar, 6 where.
        ' Field 5 (class) is not read back here, because getStrTbVset rebuilds it from the lists.
        varitems = Split(a0.strtbvset(n), vbNullChar)
        Dim yvarnm, ydisnm, ylinknm As String
        yvarnm = varitems(0)
        ydisnm = varitems(1)
        ylinknm = varitems(2)

        varname2ListviewYvar(yvarnm, ydisnm, ylinknm, lstyvar)
        'x variables
        varitem = varitems(3)
        varname2ListviewItem(varitem, lstxvar)
        '
        varitem = varitems(4)
        varname2ListviewItem(varitem, lstcovf)
        varitem = varitems(6)
        parmset2CbxPopslt(varitem, cbxpopslt)
    End Sub

    Public Sub InitialInput()
        On Error Resume Next
        'beforehand correct
        refreshForm(Me)
        ' Returns without loading anything when both yvar and xvar are blank, even if covf holds
        ' names.
        If Trim(a0.yvar) = "" And Trim(a0.xvar) = "" Then
            Exit Sub
        End If

        inputvarStr2Listview(a0.yvar, lstyvar, 1, 2)
        inputvarStr2Listview(a0.xvar, lstxvar, 0, 2)
        inputvarStr2Listview(a0.covf, lstcovf, 0, 2)
    End Sub

    ''' <summary>
    ''' Both arrays have nine slots (0 to 8), so strtbparm and strtbvset always hold nine
    ''' null-separated fields, including empty ones.
    ''' </summary>
    Public Sub getStrTbVset()
        Dim vset(8) As String
        Dim oneparm(8) As String
        vset(0) = "yvar"
        oneparm(0) = joinListViewVarName(lstyvar, 1)
        vset(1) = "dist"
        ' The dist and link values come from list columns 4 and 5 of the outcome list, while names
        ' come from column 1.
        oneparm(1) = joinListViewVarName(lstyvar, 4)
        vset(2) = "link"
        oneparm(2) = joinListViewVarName(lstyvar, 5)

        'X
        vset(3) = "xvar"
        oneparm(3) = joinListViewVarName(lstxvar, 1)
        vset(4) = "adjvar"
        oneparm(4) = joinListViewVarName(lstcovf, 1)


        vset(5) = "class"
        oneparm(5) = joinListViewVarClassName(lstxvar, 3)
        ' The string comparison is True for any non-empty adjvar value. Class names from the
        ' adjusting list are then added after a space, e.g. "sex" plus "race" gives "sex race".
        If oneparm(4) > "" Then
            oneparm(5) = Trim(oneparm(5)) & " " & joinListViewVarClassName(lstcovf, 3)
        End If

        vset(6) = "where"
        ' Only the text before the first colon is kept, e.g. "2:males" gives "2". Text with no
        ' colon is kept whole.
        oneparm(6) = Split(cbxpopslt.Text, ":")(0)
        vset(7) = "title"
        oneparm(7) = txttitle.Text.ToString
        vset(8) = "outfile"
        oneparm(8) = ""
        strtbparm = Join(vset, vbNullChar)
        strtbvset = Join(oneparm, vbNullChar)
    End Sub
    ''' <summary>
    ''' Resets all four list and title labels to regular. Each caller then bolds the one label that
    ''' goes with its control; lblpopslt is not touched.
    ''' </summary>
    Public Sub unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Regular)
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblcovf.Font = New Font(lblcovf.Font, FontStyle.Regular)
    End Sub

    Private Sub txttitle_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttitle.GotFocus
        unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Bold)
        MainFrame.curLstObj = txttitle
    End Sub

    Private Sub lstyvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseUp
        MainFrame.curLstObj = lstyvar
        ' The bold check avoids rebuilding the fonts on every click when this label is already the
        ' active one.
        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            showlstYvarContextMenu(lstyvar, 1, 0)
        End If
    End Sub

    Private Sub lstyvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.ItemDrag
        ' Sets dragVarToTable to -1 before the drag starts, so the drop handlers see that the
        ' items came from this form's lists.
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstyvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        MainFrame.curLstObj = lstyvar
        Dim dropGotItem As ListViewItem
        Dim ClientPoint As Point
        ' The drag event gives screen coordinates, so they are converted to client coordinates to
        ' find the item under the cursor. GetItemAt returns Nothing over an empty area, and that
        ' is passed on as it is.
        ClientPoint = lstyvar.PointToClient(New Point(e.X, e.Y))
        dropGotItem = lstyvar.GetItemAt(ClientPoint.X, ClientPoint.Y)
        dragDropTableListViewYvar(lstyvar, dropGotItem, "")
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
    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            showListviewContextMenu(lstxvar)
        End If
    End Sub
    ''' <summary>
    ''' The double-click handlers for the X and adjusting lists both call the same
    ''' showTableListViewTheVarCode.
    ''' </summary>
    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub


    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar
        Dim dropGotItem As ListViewItem
        Dim ClientPoint As Point
        ClientPoint = lstxvar.PointToClient(New Point(e.X, e.Y))
        dropGotItem = lstxvar.GetItemAt(ClientPoint.X, ClientPoint.Y)
        ' X and adjusting lists use dragDropTableListView, while the outcome list uses the Yvar
        ' variant with an extra string argument.
        dragDropTableListView(lstxvar, dropGotItem)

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

    Private Sub lstcovf_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseUp
        MainFrame.curLstObj = lstcovf
        'this is covariate
        If Not lblcovf.Font.Bold Then
            unboldlabel()
            lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            showListviewContextMenu(lstcovf)
        End If
    End Sub
    Private Sub lstcovf_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub

    Private Sub lstcovf_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcovf.ItemDrag
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstcovf.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstcovf_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstcovf_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragDrop
        Dim dropGotItem As ListViewItem
        Dim ClientPoint As Point
        ClientPoint = lstcovf.PointToClient(New Point(e.X, e.Y))
        dropGotItem = lstcovf.GetItemAt(ClientPoint.X, ClientPoint.Y)
        dragDropTableListView(lstcovf, dropGotItem)

        ' Here curLstObj is set only when the label was not already bold, whereas the X and
        ' outcome drop handlers set it on every drop.
        If Not lblcovf.Font.Bold Then
            unboldlabel()
            lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
            MainFrame.curLstObj = lstcovf
        End If
    End Sub
    Private Sub lstcovf_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcovf.GotFocus
        unboldlabel()
        lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstcovf
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If Not chkVariablesEntry() Then
            Exit Sub
        End If
        ' Packing runs after validation and before saveTable, so the strings reflect the form as
        ' it was just checked.
        getStrTbVset()
        saveTable(txttitle.Text.Trim)
    End Sub

    Private Sub btnrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrefresh.Click
        refreshForm(Me)
    End Sub

    ''' <summary>
    ''' Returns False at the first problem found, showing a single message. A blank title is filled
    ''' in with the default before any check runs.
    ''' </summary>
    Function chkVariablesEntry() As Boolean
        If txttitle.Text = "" Then
            txttitle.Text = "Residual vs fitted plot"
        End If

        If lstyvar.Items.Count < 1 Then
            MsgBox("Missing Outcome Variable!")
            Return False
        End If

        If lstxvar.Items.Count < 1 Then
            MsgBox("Missing Risk Factors(X)!")
            Return False
        End If

        Dim strXvars, strCovf, strYvars As String

        strCovf = ""
        If lstcovf.Items.Count > 0 Then
            ' Each name list is wrapped and separated with "*" so that InStr matches whole names
            ' only. For example, "*age*bmi*" does not match the probe "*ag*", but it does match
            ' "*age*".
            strCovf = "*" & joinListViewVarName(lstcovf, 1, "*") & "*"
        End If

        strXvars = "*" & joinListViewVarName(lstxvar, 1, "*") & "*"
        strYvars = ""
        For i As Integer = 0 To lstyvar.Items.Count - 1
            'every Yvar
            strYvars = "*" & lstyvar.Items(i).SubItems(1).Text.Trim & "*"
            If InStr(1, strXvars, strYvars, vbTextCompare) > 0 Then
                MsgBox(lstyvar.Items(i).SubItems(2).Text & " could not be both Outcome and Risk Factors(X)!")
                Return False
            End If
            If InStr(1, strCovf, strYvars, vbTextCompare) > 0 Then
                MsgBox(lstyvar.Items(i).SubItems(2).Text & " could not be both Outcome and Adjusting variable!")
                Return False
            End If
        Next
        ' Outcome names were already checked against both lists, so this loop only needs to check
        ' X names against the adjusting list.
        For i As Integer = 0 To lstxvar.Items.Count - 1
            'every Xvar
            strYvars = "*" & lstxvar.Items(i).SubItems(1).Text.Trim & "*"
            If InStr(1, strCovf, strYvars, vbTextCompare) > 0 Then
                MsgBox(lstxvar.Items(i).SubItems(2).Text & " could not be both Risk Factors(X) and Adjusting variable!")
                Return False
            End If
        Next

        Return True
    End Function

    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        'check x and y
        If Not chkVariablesEntry() Then
            Exit Sub
        End If
        getStrTbVset()
        ' Code is written and run only when the save succeeds. A failed save leaves MainFrame
        ' untouched.
        If saveTable(txttitle.Text.Trim) Then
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
        ' The form's own Name is used as the help key, so renaming the form changes which help
        ' entry is shown.
        showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-button release opens the selection dialog; other buttons are ignored.
        If e.Button <> Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        sltcondition(cbxpopslt)
    End Sub

    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        ' A double-click on the label opens the same sltcondition dialog as right-clicking the
        ' combo box.
        sltcondition(cbxpopslt)
    End Sub
End Class
