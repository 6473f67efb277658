''' <summary>
''' Collects a list of analysis variables, a required group variable, an optional by variable, a
''' selection condition and a title, and turns them into two parallel strings of parameter names and
''' values separated by vbNullChar. loadform is the entry point: it records the table index and name
''' and, for a positive table number, refills the controls through importTable, which reads the same
''' positions that getStrTbVset writes. The drag, drop and focus handlers share MainFrame.curLstObj
''' and MainFrame.dragVarToTable with the main window, and they bold the label of the control in
''' use. On Run, the list is filtered and a group variable is required; then getStrTbVset builds
''' both strings and saveTable is called. Code is written and run only when a0.runpcsas or
''' a0.readServerSettingPassed is set.
''' </summary>
Public Class s7_np1

#Region " Declare public variables "
    ''' <summary>
    ''' Set by loadform only after the -1 check, so an early exit leaves the previous value.
    ''' </summary>
    Public thisTableNumber As Integer
    ''' <summary>
    ''' Set by loadform before the -1 check, so it is updated even when loadform exits early.
    ''' </summary>
    Public thisTableIndex As Integer

    ''' <summary>
    ''' Values joined by vbNullChar, rebuilt by getStrTbVset; field i pairs with field i of
    ''' strtbparm.
    ''' </summary>
    Public strtbvset As String
    ''' <summary>
    ''' Parameter names joined by vbNullChar, in the same order as strtbvset.
    ''' </summary>
    Public strtbparm As String
    ''' <summary>
    ''' Holds the tbname passed to loadform.
    ''' </summary>
    Public sasmacLsbName As String
#End Region

    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In this state the button reads Save; btnrun_Click still skips writing and running code
        ' unless a0.runpcsas or a0.readServerSettingPassed holds.
        If a0.rununixsas And Not a0.readServerSettingPassed Then
            btnrun.Text = "Save"
        End If

        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub

    '***************************************************************************
    ' construct the mysettingstring of the string
    '***************************************************************************
    Sub getStrTbVset()
        ' Dim with upper bound 7 gives eight slots; slots 3, 4 and 7 stay empty but keep every
        ' later field at a fixed position for importTable.
        Dim nparg(7) As String
        Dim nvpair(7) As String

        nparg(0) = "xvar"
        nvpair(0) = joinListViewVarName(lstxvar, 1, " ")

        nparg(1) = "colvar"
        ' Keeps the text before the first colon, uppercased: "sex: Gender" becomes "SEX"; empty
        ' text gives "".
        nvpair(1) = Split(cbxcolvar.Text.ToString, ":")(0).ToUpper

        nparg(2) = "byvar"
        nvpair(2) = Split(cbxbyvar.Text.ToString, ":")(0).ToUpper

        nparg(3) = "method"
        nvpair(3) = ""

        nparg(4) = "h1"
        nvpair(4) = ""

        nparg(5) = "where"
        ' Unlike the group and by slots, the condition is not uppercased.
        nvpair(5) = Split(cbxpopslt.Text, ":")(0)

        nparg(6) = "title"
        nvpair(6) = txttitle.Text.Trim

        nparg(7) = "outfile"
        nvpair(7) = ""

        ' If joinListViewVarName returns "X1 X2", with group "GRP", no by variable, condition
        ' "ALL" and title "T", strtbvset is "X1 X2", NUL, "GRP", four NULs, "ALL", NUL, "T", NUL:
        ' eight fields with seven separators.
        strtbparm = Join(nparg, vbNullChar)
        strtbvset = Join(nvpair, vbNullChar)

    End Sub
    '*********************************************************************
    ' Load the table according to the table number.
    '********************************************************************
    Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)

        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        ' -1 records only the index and name, leaving the controls untouched.
        If importTableNumber = -1 Then Exit Sub


        addPopsltCbxItems(cbxpopslt)

        unboldlabel()

        thisTableNumber = importTableNumber


        ' Zero skips the import and keeps the fresh controls, which then get the defaults below.
        If importTableNumber > 0 Then
            importTable(importTableNumber)
        End If


        ' Defaults are applied after the import, so they only fill values the stored table left
        ' empty.
        If txttitle.Text.Trim = "" Then
            txttitle.Text = "Non parametric two sample test"
        End If
        If cbxpopslt.Text.Trim = "" Then
            cbxpopslt.Text = cbxpopslt.Items(0).ToString
        End If

    End Sub
    '*********************************************************************
    ' Import a previous saved table
    '*********************************************************************
    Sub importTable(ByVal n As Integer)
        ' A failing statement, such as an index past the stored field count, is skipped, so the
        ' controls take whatever fields are present.
        On Error Resume Next

        refreshForm(Me)

        Dim tmpario() As String
        ' The title is the first vbNullChar-delimited field of a0.strtbtitle(n).
        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)

        ' Fields 0, 1, 2 and 5 match the slots getStrTbVset writes for the list, group, by
        ' variable and condition; the other fields are not read back.
        tmpario = Split(a0.strtbvset(n), vbNullChar)

        varname2ListviewItem(tmpario(0), lstxvar)

        varname2cbxtext(tmpario(1), cbxcolvar)
        varname2cbxtext(tmpario(2), cbxbyvar)

        parmset2CbxPopslt(tmpario(5), cbxpopslt)
    End Sub
    '*********************************************************************
    ' Unbold all label 
    '*********************************************************************
    Public Sub unboldlabel()

        ' Only these three labels are reset; lblpopslt is never bolded.
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Regular)

    End Sub
    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        ' The font is recreated only when the label is not already bold.
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = MouseButtons.Right Then
            showListviewContextMenu(lstxvar)
        End If
    End Sub
    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub

    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        ' -1 makes the cbxcolvar and cbxbyvar drop handlers ignore items dragged out of this list.
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar
        Dim curpnt As Point
        ' Drop coordinates come in screen space; GetItemAt gives Nothing over empty space, and
        ' curItem is passed on as is.
        curpnt = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim curItem As ListViewItem = lstxvar.GetItemAt(curpnt.X, curpnt.Y)

        dragDropTableListView(lstxvar, curItem)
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
    '*******************************************************************************
    ' Drag and drop the categorial variables to cbxcolvar
    '*******************************************************************************
    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        Dim tmpvarname As String
        Dim tmplabel As String
        Dim tmptype As String

        ' Only drags that set a non-negative row index into MainFrame.varvw are accepted.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        tmpvarname = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        tmplabel = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        tmptype = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' Type "0" is refused with a message; an empty type passes here, unlike in
        ' cbxbyvar_DragDrop.
        If tmptype = "0" Then
            MsgBox("Variable should be categorical!")
            Exit Sub
        End If

        ' A label is appended only if it is non-empty and differs from the name ignoring case:
        ' "sex" with label "Sex" stays "sex", and with label "Gender" it becomes "sex: Gender".
        If tmplabel > "" And StrComp(tmpvarname, tmplabel, CompareMethod.Text) <> 0 Then
            tmpvarname = tmpvarname & ": " & tmplabel
        End If

        cbxcolvar.Text = tmpvarname

        ' curLstObj is updated here only when the label was not already bold.
        If Not lblcolvar.Font.Bold Then
            unboldlabel()
            lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxcolvar
        End If

    End Sub
    Private Sub cbxcolvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolvar.GotFocus
        unboldlabel()
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxcolvar
        ' Runs on every focus, with the same arguments as for cbxbyvar.
        addVar2Cbx(cbxcolvar, 1, True)
    End Sub
    '**********************************************************************************
    ' Drag and drop the categorial variables to cbxbyvar
    '**********************************************************************************
    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        Dim tmpvarname As String
        Dim tmplabel As String
        Dim tmptype As String

        If MainFrame.dragVarToTable < 0 Then Exit Sub
        tmpvarname = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        tmplabel = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        tmptype = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' An empty or "0" type exits silently, with no message.
        If tmptype = "" Or tmptype = "0" Then
            Exit Sub
        End If
        If tmplabel > "" And StrComp(tmpvarname, tmplabel, CompareMethod.Text) <> 0 Then
            tmpvarname = tmpvarname & ": " & tmplabel
        End If

        ' A by variable equal to the group text, ignoring case, is not set, and cbxbyvar keeps its
        ' prior text.
        If StrComp(tmpvarname, cbxcolvar.Text.Trim, CompareMethod.Text) <> 0 Then
            cbxbyvar.Text = tmpvarname
        End If


        If Not lblbyvar.Font.Bold Then
            unboldlabel()
            lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxbyvar
        End If

    End Sub

    Private Sub cbxbyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar
        addVar2Cbx(cbxbyvar, 1, True)
    End Sub

    '**********************************************************************************
    ' Run code and save the table simultaneously
    '**********************************************************************************
    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click


        If lstxvar.Items.Count < 1 Then
            Exit Sub
        End If

        ' This call can empty the list, so the count is checked again below.
        removeListViewVarByType(lstxvar, "the test", 1, 5)

        If lstxvar.Items.Count < 1 Then
            Exit Sub
        End If


        ' Only the group variable is required; a blank by variable is allowed.
        If cbxcolvar.Text = "" Then
            MsgBox("Must select a group variable!")
            Exit Sub
        End If

        ' strtbparm and strtbvset are rebuilt from the current controls right before saveTable.
        getStrTbVset()

        ' A False result stops before any code is written or run.
        If Not saveTable(txttitle.Text.Trim) Then Exit Sub


        If a0.runpcsas Or a0.readServerSettingPassed Then
            ' Code is written first, then run.
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If

    End Sub
    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        ' The help topic key is the form's Name.
        showHelp(Me.Name.ToString.Trim)
    End Sub
    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button <> MouseButtons.Right Then Return
        sltcondition(cbxpopslt)
    End Sub
    ''' <summary>
    ''' A double-click opens the same condition editor as a right-click on cbxpopslt.
    ''' </summary>
    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub

End Class
