''' <summary>
''' Collects the settings for a multivariate profile analysis as an MDI child form: a list of
''' analysis variables, a two-category group variable, an optional by-variable, a population
''' selection and a title. loadform prepares the form and, for a positive table number, importTable
''' refills the controls from the a0 per-table strings, which are split on Chr(0). Drag-drop and
''' focus handlers fill the controls from MainFrame.varvw, bold the label of the active control and
''' point MainFrame.curLstObj at it. btnrun_Click validates the input, packs the settings with
''' getStrTbVset, saves the table, and then writes and runs code only when the a0 settings allow it.
''' </summary>
Public Class s9_mvpfl
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    Public strtbvset, strtbparm As String
    Public sasmacLsbName As String


    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The caption becomes "Save" for the same case in which btnrun_Click saves the table but
        ' skips writing and running code, because neither runpcsas nor readServerSettingPassed is
        ' set.
        If a0.rununixsas And Not a0.readServerSettingPassed Then btnrun.Text = "Save"
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub
    ''' <summary>
    ''' Fills two parallel eight-slot arrays, one of names and one of values, joined with the names
    ''' going to strtbparm and the values to strtbvset. Slots 3 and 4 stay empty so that positions
    ''' line up with the indexes importTable reads: 0 for xvar, 1 for colvar, 2 for byvar and 5 for
    ''' where.
    ''' </summary>
    Sub getStrTbVset()
        Dim vset(7), pset(7) As String

        vset(0) = "xvar"
        pset(0) = joinListViewVarName(lstxvar, 1, " ")

        vset(1) = "colvar"
        ' Keeps only the text before the first colon, so a drop entry such as "sex: Gender" is
        ' stored as "SEX". The where text is not uppercased.
        pset(1) = Split(cbxcolvar.Text.ToString(), ":")(0).ToUpper
        vset(2) = "byvar"
        pset(2) = Split(cbxbyvar.Text.ToString, ":")(0).ToUpper

        vset(3) = ""
        pset(3) = ""

        vset(4) = ""
        pset(4) = ""

        vset(5) = "where"
        pset(5) = Split(cbxpopslt.Text, ":")(0)

        vset(6) = "title"
        pset(6) = txttitle.Text.Trim

        vset(7) = "outfile"
        pset(7) = ""

        ' Chr(0) separates the fields, so the empty slots still count as positions, as in "xvar",
        ' "colvar", "byvar", "", "", "where", "title", "outfile".
        strtbparm = Join(vset, Chr(0))
        strtbvset = Join(pset, Chr(0))

        Exit Sub

    End Sub
    ''' <summary>
    ''' A table number of -1 records only the index and name and then returns without filling
    ''' controls. A number of 0 sets defaults only, and a positive number also imports that table's
    ''' saved settings.
    ''' </summary>
    Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        If importTableNumber = -1 Then Exit Sub


        Call addPopsltCbxItems(cbxpopslt)
        unboldlabel()
        thisTableNumber = importTableNumber

        If importTableNumber > 0 Then Call importTable(importTableNumber)
        If txttitle.Text.Trim = "" Then txttitle.Text = "Multivariate profile analysis"
        ' This line takes Items(0), so it expects addPopsltCbxItems to have added at least one
        ' entry.
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString

    End Sub
    Sub importTable(ByVal n As Integer)
        ' With errors resumed, a saved string with fewer than six fields simply leaves the
        ' remaining controls as refreshForm left them.
        On Error Resume Next
        Dim t() As String
        Call refreshForm(Me)
        txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)

        t = Split(a0.strtbvset(n), Chr(0))

        Call varname2ListviewItem(t(0), lstxvar)
        Call varname2cbxtext(t(1), cbxcolvar)
        Call varname2cbxtext(t(2), cbxbyvar)
        Call parmset2CbxPopslt(t(5), cbxpopslt)

    End Sub

    ''' <summary>
    ''' Resets the three variable labels; lblpopslt is never bolded here.
    ''' </summary>
    Sub unboldlabel()

        lblxvar.Font = New Font((lblxvar.Font), FontStyle.Regular)

        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Regular)
    End Sub




    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = Me.lstxvar

        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then Call showListviewContextMenu(lstxvar)
    End Sub
    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub
    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lstxvar.ItemDrag

        ' Setting -1 marks the drag as coming from this list, so the combo drop handlers exit at
        ' their dragVarToTable check.
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(Me.lstxvar.SelectedItems, DragDropEffects.Move)

    End Sub
    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar
        Dim p As System.Drawing.Point = lstxvar.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Dim tmpitem As ListViewItem = lstxvar.GetItemAt(p.X, p.Y)
        Call dragDropTableListView(lstxvar, tmpitem)

        If (Not lblxvar.Font.Bold) Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)

        End If
    End Sub
    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)

        MainFrame.curLstObj = Me.lstxvar
    End Sub
    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move

    End Sub
    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop

        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim vnm, vlb, vty As String
        ' Subitems 2, 3 and 4 of the dragged row are read as name, label and type. Only type "2"
        ' is accepted for the group variable.
        vnm = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        vlb = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        vty = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        If vty <> "2" Then
            MsgBox("Variable should have 2 categories only!")
            Exit Sub
        End If

        ' The label is appended only when it is non-empty and differs from the name ignoring case;
        ' a name of "age" with label "AGE" stays "age".
        If vlb > "" And StrComp(vnm, vlb, CompareMethod.Text) <> 0 Then '-1, 0, or 1
            vnm = vnm & ": " & vlb   ' if not current label 
        End If

        Me.cbxcolvar.Text = vnm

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
        Call add2CbxCatg2(cbxcolvar, True)
    End Sub
    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop

        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim vnm, vlb, vty As String
        vnm = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        vlb = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        vty = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' The by-variable accepts any type except empty or "0".
        If vty = "" Or vty = "0" Then Exit Sub

        If vlb > "" And StrComp(vnm, vlb, CompareMethod.Text) <> 0 Then '-1, 0, or 1
            vnm = vnm & ": " & vlb   ' if not current label 
        End If
        ' When the dropped entry matches the group variable, ignoring case, the by-variable keeps
        ' its previous text.
        If StrComp(vnm, cbxcolvar.Text.Trim, CompareMethod.Text) <> 0 Then Me.cbxbyvar.Text = vnm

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
        Call addVar2Cbx(cbxbyvar, 1, True)

    End Sub

    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        ' The first check avoids pruning an empty list. After removeListViewVarByType runs, at
        ' least two variables must remain, or the handler exits without any message.
        If lstxvar.Items.Count < 1 Then Exit Sub

        Call removeListViewVarByType(lstxvar, "Multivariate profile analysis", 1, 7)
        If lstxvar.Items.Count < 2 Then Exit Sub

        If cbxcolvar.Text = "" Then
            MsgBox("Must select a group variable!")
            Exit Sub

        End If

        ' The settings are packed into strtbparm and strtbvset before saveTable runs. A False
        ' return from saveTable stops the handler before any code is written.
        getStrTbVset()

        If Not saveTable(txttitle.Text.Trim) Then Exit Sub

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

    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        showHelp(Me.Name.ToString.Trim)
    End Sub

    ''' <summary>
    ''' Right-clicking the selection box and double-clicking its label both open the same condition
    ''' editor on cbxpopslt.
    ''' </summary>
    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call sltcondition(cbxpopslt)
        End If

    End Sub

    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        Call sltcondition(cbxpopslt)

    End Sub
End Class
