''' <summary>
''' Collects the settings for a cross table with a chi-square test: a row, a column and an optional
''' by variable, a population selection and a title. loadform records the table index and name,
''' fills the selection list and, for a positive table number, restores stored settings through
''' importTable. Variables arrive either by dragging from MainFrame.varvw or by focusing a combo
''' box, which bolds its label and makes it MainFrame.curLstObj. btnrun_Click validates the choices,
''' packs them with getStrTbVset into Chr(0)-separated strings, saves them, and writes and runs the
''' code only when a0.runpcsas or a0.readServerSettingPassed is set.
''' </summary>
Public Class s3_xtable
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String

    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With Unix SAS and no passed server settings, btnrun_Click only saves, so the button
        ' caption says so.
        If a0.rununixsas And Not a0.readServerSettingPassed Then Me.btnrun.Text = "Save"
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub
    ''' <summary>
    ''' Builds two parallel Chr(0)-joined strings, parameter names in strtbparm and their values in
    ''' strtbvset, where field position carries meaning: importTable reads fields 0 to 3 back by
    ''' index. Array slots left unassigned join as empty fields.
    ''' </summary>
    Public Sub getStrTbVset()
        Dim strVname(7) As String
        Dim strVsetting(7) As String

        strVname(0) = "rowvar"
        ' Keeps only the variable name before the first colon and uppercases it, so "sex: Gender"
        ' becomes "SEX". The where text on the next lines is not uppercased.
        strVsetting(0) = Split(Me.cbxrowvar.Text.ToString, ":")(0).ToUpper

        strVname(1) = "colvar"
        strVsetting(1) = Split(Me.cbxcolvar.Text.ToString, ":")(0).ToUpper

        strVname(2) = "byvar"
        strVsetting(2) = Split(Me.cbxbyvar.Text.ToString, ":")(0).ToUpper

        strVname(3) = "where"
        strVsetting(3) = Split(Me.cbxpopslt.Text, ":")(0)

        strVname(4) = "title"
        strVsetting(4) = Me.txttitle.Text.Trim

        strVname(5) = "outfile"
        strVsetting(5) = ""

        Me.strtbparm = Join(strVname, Chr(0))
        Me.strtbvset = Join(strVsetting, Chr(0))
    End Sub
    ''' <summary>
    ''' A number of -1 only records the index and name and leaves the form unfilled. A number of 0
    ''' starts a new table with the default title, and a positive number restores stored settings.
    ''' </summary>
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        If importTableNumber = -1 Then Exit Sub
        addPopsltCbxItems(Me.cbxpopslt)
        unboldlabel()
        thisTableNumber = importTableNumber
        If importTableNumber > 0 Then importTable(importTableNumber)
        If Me.txttitle.Text.Trim = "" Then Me.txttitle.Text = "Cross table and chi-square test"
        ' Defaults the selection to the first list entry, which needs addPopsltCbxItems to have
        ' added at least one item.
        If Me.cbxpopslt.Text.Trim = "" Then Me.cbxpopslt.Text = Me.cbxpopslt.Items(0).ToString
    End Sub
    ''' <summary>
    ''' On Error Resume Next makes a stored value with fewer than four fields, or an unknown
    ''' variable, skip the affected combos silently instead of failing.
    ''' </summary>
    Public Sub importTable(ByVal n As Integer)
        Dim tbipts As String()

        On Error Resume Next

        refreshForm(Me)
        Me.txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)
        tbipts = Split(a0.strtbvset(n), Chr(0))

        varname2cbxtext(tbipts(0), Me.cbxrowvar)
        varname2cbxtext(tbipts(1), Me.cbxcolvar)
        varname2cbxtext(tbipts(2), Me.cbxbyvar)
        parmset2CbxPopslt(tbipts(3), Me.cbxpopslt)
    End Sub

    Public Sub unboldlabel()
        Me.lblrowvar.Font = New System.Drawing.Font(Me.lblrowvar.Font, FontStyle.Regular)
        Me.lblcolvar.Font = New System.Drawing.Font(Me.lblcolvar.Font, FontStyle.Regular)
        Me.lblbyvar.Font = New System.Drawing.Font(Me.lblbyvar.Font, FontStyle.Regular)
    End Sub

    Private Sub cbxrowvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxrowvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' A negative MainFrame.dragVarToTable means no variable list row is being dragged. Otherwise
    ''' SubItems 2, 3 and 4 of that row give the name, the set text and the type, and an empty or
    ''' "0" type is rejected.
    ''' </summary>
    Private Sub cbxrowvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxrowvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim dragVname, dragVset, dragVtype As String

        dragVname = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        dragVset = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        dragVtype = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        If dragVtype = "0" Or dragVtype = "" Then
            MsgBox("Variable should be categorical!")
            Exit Sub
        End If

        ' Appends the set text only when it is non-empty and differs from the name ignoring case.
        ' For example, "age" with "Age group" becomes "age: Age group", while "age" with "AGE"
        ' stays "age".
        If dragVset > "" And StrComp(dragVname, dragVset, CompareMethod.Text) <> 0 Then dragVname = dragVname & ": " & dragVset
        Me.cbxrowvar.Text = dragVname
        ' The label is re-bolded and MainFrame.curLstObj switched only when this box was not
        ' already the active one.
        If Not Me.lblrowvar.Font.Bold Then
            unboldlabel()
            Me.lblrowvar.Font = New System.Drawing.Font(Me.lblrowvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = Me.cbxrowvar
        End If
    End Sub
    Private Sub cbxrowvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxrowvar.GotFocus
        unboldlabel()
        Me.lblrowvar.Font = New System.Drawing.Font(Me.lblrowvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.cbxrowvar
        ' Focusing also makes this box the target of MainFrame.curLstObj, so list actions
        ' elsewhere fill it.
        addVar2Cbx(Me.cbxrowvar, 1, True)
    End Sub

    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim dragVname, dragVset, dragVtype As String

        dragVname = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        dragVset = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        dragVtype = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        If dragVtype = "0" Or dragVtype = "" Then
            MsgBox("Variable should be categorical!")
            Exit Sub
        End If

        If dragVset > "" And StrComp(dragVname, dragVset, CompareMethod.Text) <> 0 Then dragVname = dragVname & ": " & dragVset
        Me.cbxcolvar.Text = dragVname
        If Not Me.lblcolvar.Font.Bold Then
            unboldlabel()
            Me.lblcolvar.Font = New System.Drawing.Font(Me.lblcolvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = Me.cbxcolvar
        End If
    End Sub
    Private Sub cbxcolvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolvar.GotFocus
        unboldlabel()
        Me.lblcolvar.Font = New System.Drawing.Font(Me.lblcolvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.cbxcolvar
        addVar2Cbx(Me.cbxcolvar, 1, True)
    End Sub

    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim dragVname, dragVset, dragVtype As String

        dragVname = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        dragVset = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        dragVtype = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' Unlike the row and column boxes, a non-categorical by variable is ignored without a
        ' message.
        If dragVtype = "" Or dragVtype = "0" Then Exit Sub

        If dragVset > "" And StrComp(dragVname, dragVset, CompareMethod.Text) <> 0 Then dragVname = dragVname & ": " & dragVset
        ' The drop is refused when it equals the column variable's full text, compared without
        ' case.
        If StrComp(dragVname, Me.cbxcolvar.Text.Trim, CompareMethod.Text) <> 0 Then Me.cbxbyvar.Text = dragVname
        If Not Me.lblbyvar.Font.Bold Then
            unboldlabel()
            Me.lblbyvar.Font = New System.Drawing.Font(Me.lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = Me.cbxbyvar
        End If
    End Sub
    Private Sub cbxbyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        Me.lblbyvar.Font = New System.Drawing.Font(Me.lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.cbxbyvar
        addVar2Cbx(Me.cbxbyvar, 1, True)
    End Sub

    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        Dim xrowvar, xcolvar, xbyvar As String

        ' A by variable is optional, so only the row and column boxes must be filled.
        If Me.cbxrowvar.Text = "" Then
            MsgBox("Must select a row variable!")
            Exit Sub
        ElseIf Me.cbxcolvar.Text = "" Then
            MsgBox("Must select a column variable!")
            Exit Sub
        End If
        xrowvar = Split(Me.cbxrowvar.Text.ToString, ":")(0)
        xcolvar = Split(Me.cbxcolvar.Text.ToString, ":")(0)
        xbyvar = Split(Me.cbxbyvar.Text.ToString, ":")(0)
        ' Names before the colon are compared pairwise without case. An empty by variable never
        ' matches the non-empty row or column names, so it passes.
        If StrComp(xrowvar, xcolvar, CompareMethod.Text) = 0 Or StrComp(xrowvar, xbyvar, CompareMethod.Text) = 0 Or StrComp(xbyvar, xcolvar, CompareMethod.Text) = 0 Then
            MsgBox("Same variable selected!")
            Exit Sub
        End If

        getStrTbVset()

        ' Settings from getStrTbVset must be in place before saving, and a failed save stops the
        ' run.
        If Not saveTable(Me.txttitle.Text.Trim) Then Exit Sub

        If a0.runpcsas Or a0.readServerSettingPassed Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' MouseUp is used as a right-click, so any other button is ignored.
        If e.Button <> System.Windows.Forms.MouseButtons.Right Then Exit Sub
        sltcondition(Me.cbxpopslt)
    End Sub

    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(Me.cbxpopslt)
    End Sub
End Class
