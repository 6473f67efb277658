' Drives a form that sets up a multivariate ANOVA table from a list of analysis variables, a
' categorical group variable, an optional categorical by-variable, a population selection and a
' title. loadform records the table index and name, then fills the form, either from defaults or
' through importTable, which splits null-separated strings stored in a0. btnrun_Click checks the
' inputs and calls getStrTbVset to pack them into strtbparm and strtbvset before saving. When PC
' SAS is used or the server settings were read, it also has MainFrame write and run the code. The
' handlers share MainFrame.curLstObj and MainFrame.dragVarToTable, and a bold label marks the
' active input.
Imports EvsaTra.allsubs

Public Class s9_manova
    Public thisTableNumber, thisTableIndex As Integer
    Public strtbvset, strtbparm As String
    Public sasmacLsbName As String


    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With Unix SAS and no server settings read, btnrun_Click only saves, so the caption says
        ' Save.
        If a0.rununixsas And Not a0.readServerSettingPassed Then btnrun.Text = "Save"
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame

    End Sub

    Public Sub getStrTbVset()
        ' s1 holds names and s2 holds values in 8 parallel slots. importTable reads the values
        ' back by position (0 xvar, 1 colvar, 2 byvar, 5 where), so slot order must not change.
        Dim s1(7), s2(7) As String

        s1(0) = "xvar" : s2(0) = allsubs.joinListViewVarName(Me.lstxvar, 1, " ")
        ' Combo text has the form "NAME: label", and the part before the first colon is kept, e.g.
        ' "sex: Gender" gives "SEX". Empty text gives "".
        s1(1) = "colvar" : s2(1) = Split(cbxcolvar.Text.ToString, ":")(0).ToUpper
        s1(2) = "byvar" : s2(2) = Split(cbxbyvar.Text.ToString, ":")(0).ToUpper
        s1(3) = "" : s2(3) = ""
        s1(4) = "h1" : s2(4) = ""
        s1(5) = "where" : s2(5) = Split(cbxpopslt.Text, ":")(0)
        s1(6) = "title" : s2(6) = txttitle.Text.Trim
        s1(7) = "outfile" : s2(7) = ""

        ' A null-char separator keeps the slot positions, unless a value itself contains a null
        ' char.
        strtbparm = Join(s1, vbNullChar)
        strtbvset = Join(s2, vbNullChar)
    End Sub

    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me

        ' A table number of -1 only records the index, name and current form. The controls are
        ' left untouched.
        If importTableNumber = -1 Then Return

        addPopsltCbxItems(cbxpopslt)
        unboldlabel()
        thisTableNumber = importTableNumber
        ' A table number of 0 imports nothing, so the defaults below fill the title and selection.
        If importTableNumber > 0 Then importTable(importTableNumber)
        If txttitle.Text.Trim = "" Then txttitle.Text = "Multivariate ANOVA"
        ' This expects addPopsltCbxItems to have added at least one item.
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
    End Sub

    Public Sub importTable(ByVal n As Integer)
        ' If a stored string has fewer fields than expected, failing lines are skipped and the
        ' later controls are still filled.
        On Error Resume Next
        Dim s() As String

        refreshForm(Me)

        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)

        s = Split(a0.strtbvset(n), vbNullChar)
        varname2ListviewItem(s(0), Me.lstxvar)
        varname2cbxtext(s(1), Me.cbxcolvar)
        varname2cbxtext(s(2), Me.cbxbyvar)
        parmset2CbxPopslt(s(5), Me.cbxpopslt)

    End Sub
    ''' <summary>
    ''' Every caller bolds one label after this, so at most one of the three labels shows as active.
    ''' </summary>
    Public Sub unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Regular)

    End Sub
    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar

        If lblxvar.Font.Bold = False Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            showListviewContextMenu(lstxvar)
        End If
    End Sub

    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub

    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        ' Setting -1 marks a drag that started in this list, so the combo drop handlers return
        ' without acting.
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        Dim p As Point, lsi As ListViewItem
        MainFrame.curLstObj = lstxvar
        p = lstxvar.PointToClient(New Point(e.X, e.Y))
        ' GetItemAt returns Nothing when the drop lands on empty space, and that value is passed
        ' on unchanged.
        lsi = lstxvar.GetItemAt(p.X, p.Y)
        dragDropTableListView(lstxvar, lsi)

        If lblxvar.Font.Bold = False Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub

    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop

        Dim varNm1, varNm, varTyp As String
        If MainFrame.dragVarToTable < 0 Then Return

        With MainFrame.varvw
            ' In the main variable view, column 2 holds the name, column 3 the label and column 4
            ' the type.
            varNm1 = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(2).Text.Trim     'name
            varNm = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(3).Text.Trim     'label
            varTyp = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(4).Text.Trim     'value should 0(continuous) or 1 (categorical)
        End With

        ' A group variable must be categorical. An empty or "0" type is rejected with a message.
        If varTyp = "0" Or varTyp = "" Then
            MsgBox("Variable should be categorical!")
            Return
        End If

        ' The label is appended only when it is non-empty and differs, ignoring case, from the
        ' name, e.g. "agegrp" and "Age group" give "agegrp: Age group". getStrTbVset later cuts
        ' the text back at the colon.
        If varNm > "" And StrComp(varNm1, varNm, CompareMethod.Text) <> 0 Then varNm1 = varNm1 + ": " + varNm

        cbxcolvar.Text = varNm1

        If lblcolvar.Font.Bold = False Then
            unboldlabel()
            lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxcolvar
        End If
    End Sub

    Private Sub cbxcolvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolvar.GotFocus
        unboldlabel()
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)


        MainFrame.curLstObj = cbxcolvar
        addVar2Cbx(cbxcolvar, 1, True)
    End Sub

    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop

        Dim varNm1, varNm, varTyp As String
        If MainFrame.dragVarToTable < 0 Then Return

        With MainFrame.varvw
            varNm1 = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(2).Text.Trim     'name
            varNm = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(3).Text.Trim     'label
            varTyp = MainFrame.varvw.Items.Item(MainFrame.dragVarToTable).SubItems(4).Text.Trim     'value should 0(continuous) or 1 (categorical)
        End With

        ' Unlike the group variable, a non-categorical by-variable is ignored without a message.
        If varTyp = "" Or varTyp = "0" Then
            Return
        End If

        If varNm > "" And StrComp(varNm1, varNm, CompareMethod.Text) <> 0 Then varNm1 = varNm1 + ": " + varNm
        ' The by-variable is not set when its full text equals the group variable's text, ignoring
        ' case.
        If StrComp(varNm1, cbxcolvar.Text.Trim, CompareMethod.Text) <> 0 Then cbxbyvar.Text = varNm1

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
        addVar2Cbx(cbxbyvar, 1, True)
    End Sub


    Private Sub btnrun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnrun.Click
        ' The list is checked again after removeListViewVarByType, since that call may have
        ' removed every item.
        If lstxvar.Items.Count < 1 Then Return
        removeListViewVarByType(lstxvar, "MANOVA", 1, 7)
        If lstxvar.Items.Count < 1 Then Return
        If cbxcolvar.Text = "" Then
            MsgBox("Must select a group variable!")
            Return
        End If

        getStrTbVset()
        ' A failed save stops before any code is written.
        If Not saveTable(txttitle.Text.Trim) Then Return

        ' Otherwise the table is only saved, which matches the Save caption set in my_Load.
        If a0.runpcsas Or a0.readServerSettingPassed Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub
    Private Sub btnaboutme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        ' Help is looked up by the form's Name.
        showHelp(Me.Name.ToString.Trim)

    End Sub


    ''' <summary>
    ''' A right-click here and a double-click on the label both open the selection-condition editor
    ''' for cbxpopslt.
    ''' </summary>
    Private Sub cbxpopslt_mouseRclick(sender As Object, e As MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Return
        sltcondition(cbxpopslt)

    End Sub
    Private Sub lblpopslt_dClick(sender As Object, e As EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)

    End Sub
End Class
