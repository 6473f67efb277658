''' <summary>
''' Windows Forms MDI child that gathers the inputs for one Kaplan Meier table: a dependent
''' variable, a time variable, an optional stratifying variable, a population selection and a title.
''' loadform registers the form with MainFrame and, for an imported table, refills the controls
''' through importTable. The drag and focus handlers fill the combo boxes from rows of
''' MainFrame.varvw, bold the active label and point MainFrame.curLstObj at the active box.
''' btnrun_Click validates the choices, has getStrTbVset pack them into strtbparm and strtbvset,
''' saves through allsubs.saveTable, then may make MainFrame write and run the code.
''' </summary>
Public Class s6_km
    ''' <summary>
    ''' strtbparm and strtbvset are parallel Chr(0)-joined lists of parameter names and values,
    ''' built by getStrTbVset.
    ''' </summary>
    Public thisTableNumber, thisTableIndex As Integer, strtbvset, strtbparm, sasmacLsbName As String

    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' btnrun_Click still runs code only when runpcsas or readServerSettingPassed holds, so in
        ' this case the button only saves.
        If a0.rununixsas And Not a0.readServerSettingPassed Then btnrun.Text = "Save"
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub
    Sub getStrTbVset()
        ' The arrays hold indexes 0 to 9 but only 0 to 5 are set; Join turns the Nothing entries
        ' into empty fields, so each joined string has ten fields.
        Dim nvar As Integer = 9

        Dim sPname(nvar) As String, sPvalue(nvar) As String

        ' The text before the first colon is the variable name, since the drop handlers append ":
        ' description"; "age: Age at entry" gives "age". Only the time value is also trimmed.
        sPname(0) = "yvar" : sPvalue(0) = Split(cbxyvar.Text.ToString, ":")(0)
        sPname(1) = "time" : sPvalue(1) = Trim(Split(cbxcolvar.Text, ":")(0))
        sPname(2) = "byvar" : sPvalue(2) = Split(cbxbyvar.Text.ToString, ":")(0)
        sPname(3) = "where" : sPvalue(3) = Split(cbxpopslt.Text, ":")(0)
        sPname(4) = "title" : sPvalue(4) = txttitle.Text.Trim
        sPname(5) = "outfile" : sPvalue(5) = ""
        ' importTable reads values back by these positions (0 yvar, 1 time, 2 byvar, 3 where), so
        ' the order must stay in step with it.
        strtbparm = Join(sPname, Chr(0))
        strtbvset = Join(sPvalue, Chr(0))
    End Sub
    Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        ' -1 only records the index and name and registers the form, leaving the controls
        ' unfilled.
        If importTableNumber = -1 Then Exit Sub
        allsubs.addPopsltCbxItems(cbxpopslt)
        unboldlabel()
        thisTableNumber = importTableNumber
        ' Zero or less means no stored table, so the controls keep their defaults.
        If importTableNumber > 0 Then
            importTable(importTableNumber)
        End If
        If txttitle.Text.Trim = "" Then txttitle.Text = "Kaplan Meier survival curve"


        If cbxpopslt.Text.Trim = "" Then
            cbxpopslt.Text = cbxpopslt.Items(0).ToString
        End If
    End Sub
    Sub importTable(ByVal n As Integer)
        ' A stored value string with fewer than four fields makes later lines fail, and this skips
        ' those lines instead of stopping.
        On Error Resume Next
        Dim strtmp() As String
        allsubs.refreshForm(Me)

        ' Only the part of the stored title before the first Chr(0) is shown.
        txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)
        strtmp = Split(a0.strtbvset(n), Chr(0))

        allsubs.varname2cbxtext(strtmp(0), cbxyvar)
        allsubs.varname2cbxtext(strtmp(1), cbxcolvar)
        allsubs.varname2cbxtext(strtmp(2), cbxbyvar)
        allsubs.parmset2CbxPopslt(strtmp(3), cbxpopslt)
    End Sub
    Sub unboldlabel()
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Regular)
    End Sub
    Private Sub cbxyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxyvar_DragDrop(ByVal sender As Object, _
ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxyvar.DragDrop
        ' A negative index means no variable row is being dragged.
        If MainFrame.dragVarToTable < 0 Then Exit Sub

        ' Columns 2, 3 and 4 of the dragged row hold the label, description and type.
        Dim varlabel As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim vardesc As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim varType As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        ' The description is added only when it is non-empty and differs from the label ignoring
        ' case: label "age" with description "AGE" stays "age".
        If vardesc > "" And StrComp(varlabel, vardesc, CompareMethod.Text) <> 0 Then
            varlabel += ": " & vardesc
        End If
        cbxyvar.Text = varlabel
        ' Bolding and setting curLstObj happen only when this label is not already bold.
        If lblyvar.Font.Bold = False Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxyvar
        End If
    End Sub


    Private Sub cbxyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxyvar.GotFocus
        unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxyvar
        allsubs.addVar2Cbx(cbxyvar, 2, True)

    End Sub
    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub

        Dim varlabel As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim vardesc As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim varType As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' The stratifying variable needs a type that is neither empty nor "0". The time variable
        ' below only needs a non-empty type, and the dependent variable is not checked at all.
        If varType = "" Or varType = "0" Then Exit Sub
        If vardesc > "" And StrComp(varlabel, vardesc, CompareMethod.Text) <> 0 Then
            varlabel += ": " & vardesc
        End If
        ' The drop is ignored when it would make the stratifying variable the same text as the
        ' dependent variable.
        If StrComp(varlabel, cbxyvar.Text.Trim, CompareMethod.Text) <> 0 Then
            cbxbyvar.Text = varlabel
        End If

        If lblbyvar.Font.Bold = False Then
            unboldlabel()
            lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxbyvar
        End If

    End Sub


    Private Sub cbxbyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar
        allsubs.addVar2Cbx(cbxbyvar, 1, True)
    End Sub
    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub

        Dim varlabel As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim vardesc As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim varType As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        If varType = "" Then Exit Sub
        If vardesc > "" And StrComp(varlabel, vardesc, CompareMethod.Text) <> 0 Then
            varlabel += ": " & vardesc
        End If
        cbxcolvar.Text = varlabel
        MainFrame.curLstObj = cbxcolvar


    End Sub


    Private Sub cbxcolvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolvar.GotFocus
        unboldlabel()
        MainFrame.curLstObj = cbxcolvar
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
    End Sub

    Private Sub btnrun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnrun.Click

        If cbxyvar.Text.Trim = "" Then
            MsgBox("Missing dependent variables!")
            Exit Sub
        End If
        If cbxcolvar.Text.Trim = "" Then
            MsgBox("Missing time variables!")
            Exit Sub
        End If
        Dim s1, s2, s3 As String
        ' The asterisks make an empty stratifying choice "**", which cannot match the other two
        ' because they were checked non-empty. The comparisons ignore case, so "*Age*" matches
        ' "*age*".
        s1 = "*" & Split(cbxyvar.Text.Trim, ":")(0) & "*"
        s2 = "*" & Split(cbxcolvar.Text.Trim, ":")(0) & "*"
        s3 = "*" & Split(cbxbyvar.Text.Trim, ":")(0) & "*"
        If StrComp(s1, s2, CompareMethod.Text) = 0 Then
            MsgBox("Dependent variable should not be same as time variable!")
            Exit Sub
        ElseIf StrComp(s1, s3, CompareMethod.Text) = 0 Then
            MsgBox("Dependent variable should not be same as stratified variable!")
            Exit Sub
        ElseIf StrComp(s3, s2, CompareMethod.Text) = 0 Then
            MsgBox("Time variable should not be same as stratified variable!")
            Exit Sub
        End If
        ' strtbparm and strtbvset must be filled before saveTable is called.
        getStrTbVset()
        ' A failed save stops here, so no code is written or run.
        If Not allsubs.saveTable(txttitle.Text.Trim) Then Exit Sub

        ' Without PC SAS or passed server settings, the table is only saved.
        If a0.runpcsas Or a0.readServerSettingPassed Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub
    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-button release opens the condition editor. The double-click on the label
        ' below opens the same editor.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            allsubs.sltcondition(cbxpopslt)
        End If
    End Sub

    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        allsubs.sltcondition(cbxpopslt)
    End Sub

End Class
