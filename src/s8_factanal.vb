' Collects the settings for one factor analysis table in an MDI child form: the variable list, the
' scores and rotation choices, the factor count, the output data name, the population selection
' and a title. loadform either leaves the controls alone, fills defaults, or first restores a
' saved table through importTable. importTable reads null-separated values by position, the same
' order getStrTbVset writes them in. btnrun_Click fills blank choices, packs the values with
' getStrTbVset and saves the table. It then asks MainFrame to write and run code when a0.runpcsas
' or a0.readServerSettingPassed is set.
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing
Public Class s8_factanal
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stays at its default on a -1 load; otherwise holds the table number passed to loadform.
    ''' </summary>
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    ''' <summary>
    ''' Null-separated values whose positions match the names in strtbparm.
    ''' </summary>
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String

    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With this flag combination the button reads Save, and btnrun_Click saves without running
        ' unless a0.runpcsas is also set.
        If (a0.rununixsas = True And a0.readServerSettingPassed = False) Then
            btnrun.Text = "Save"
        End If
        MainFrame.curFormObj = Me
        Me.MdiParent = MainFrame
    End Sub

    ''' <summary>
    ''' Builds eight name/value pairs and joins each array with vbNullChar. Slots 0 to 5 must keep
    ''' the order importTable reads back; slot 7 is always empty.
    ''' </summary>
    Sub getStrTbVset()
        Dim strparm(7), strvset(7) As String

        strparm(0) = "xvar"
        strvset(0) = joinListViewVarName(lstxvar, 1, " ")

        strparm(1) = "priors"
        ' Keeps only the text before the first colon, so an item "X:label" stores "X".
        strvset(1) = Split(cbxscores.Text.Trim, ":")(0)

        strparm(2) = "rotation"
        strvset(2) = Split(cbxrotation.Text.Trim, ":")(0)

        strparm(3) = "outdata"
        ' Keeps only the part before the first dot, so "work.out" stores "work".
        strvset(3) = Split(txtoutdata.Text.Trim, ".")(0)

        strparm(4) = "factors"
        strvset(4) = cbxfactors.Text.Trim

        strparm(5) = "where"
        ' Not trimmed, unlike the other fields.
        strvset(5) = Split(cbxpopslt.Text, ":")(0)

        strparm(6) = "title"
        strvset(6) = txttitle.Text.Trim

        strparm(7) = "outfile"
        strvset(7) = ""

        strtbparm = Join(strparm, vbNullChar)
        strtbvset = Join(strvset, vbNullChar)
    End Sub

    Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname

        MainFrame.curFormObj = Me

        ' A -1 records the index and name but skips population items, defaults and
        ' thisTableNumber.
        If importTableNumber = -1 Then
            Exit Sub
        End If

        ' Population items are added before the default below reads Items(0), which needs at least
        ' one item.
        addPopsltCbxItems(cbxpopslt)

        thisTableNumber = importTableNumber

        ' Zero means a new table; defaults only fill blanks, so imported values take precedence.
        If (importTableNumber > 0) Then
            importTable(importTableNumber)
        End If

        If (txttitle.Text.Trim = "") Then
            txttitle.Text = "Principal factor analysis"
        End If

        If (cbxpopslt.Text.Trim = "") Then
            cbxpopslt.Text = cbxpopslt.Items(0).ToString
        End If

        If (cbxscores.Text.Trim = "") Then
            ' Load defaults use item 1 while btnrun_Click falls back to item 0, so these combos
            ' need at least two items.
            cbxscores.Text = cbxscores.Items(1).ToString
        End If

        If (cbxrotation.Text.Trim = "") Then
            cbxrotation.Text = cbxrotation.Items(1).ToString
        End If

        If (cbxfactors.Text.Trim = "") Then
            cbxfactors.Text = "2"
        End If

        If (txtoutdata.Text.Trim = "") Then
            txtoutdata.Text = Trim(a0.projname + "_factor")
        End If
    End Sub

    Sub importTable(ByVal n As Integer)
        ' A stored string with fewer than six fields raises index errors here. Those errors are
        ' skipped, leaving the remaining controls unset by this routine.
        On Error Resume Next
        Dim strvset() As String

        refreshForm(Me)

        ' The title is the first null-separated field of the stored title string.
        txttitle.Text = Split(a0.strtbtitle(n), vbNullChar)(0)

        strvset = Split(a0.strtbvset(n), vbNullChar)

        varname2ListviewItem(strvset(0), lstxvar)
        cbxscores.Text = strvset(1)
        cbxrotation.Text = strvset(2)
        txtoutdata.Text = strvset(3)
        cbxfactors.Text = strvset(4)
        parmset2CbxPopslt(strvset(5), cbxpopslt)
    End Sub

    ''' <summary>
    ''' Resets all seven labels; each caller then bolds the one tied to the active input.
    ''' </summary>
    Sub unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Regular)
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Regular)
        lblfactors.Font = New Font(lblfactors.Font, FontStyle.Regular)
        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Regular)
        lblrotation.Font = New Font(lblrotation.Font, FontStyle.Regular)
        lblscores.Font = New Font(lblscores.Font, FontStyle.Regular)
    End Sub

    Private Sub lstxvar_mouseup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        ' Only rebuilds fonts when the label is not already bold.
        If (lblxvar.Font.Bold = False) Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If

        If e.Button = MouseButtons.Right Then
            showListviewContextMenu(lstxvar)
        End If
    End Sub

    Private Sub lstxvar_dClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub

    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lstxvar.ItemDrag
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstxvar_dragenter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        Dim p As Point
        Dim DropTarget As ListViewItem

        MainFrame.curLstObj = lstxvar

        ' Drop coordinates arrive in screen space. DropTarget is Nothing when the drop lands on
        ' empty list area.
        p = lstxvar.PointToClient(New Point(e.X, e.Y))
        DropTarget = lstxvar.GetItemAt(p.X, p.Y)

        dragDropTableListView(lstxvar, DropTarget)

        If (lblxvar.Font.Bold = False) Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub

    Private Sub lstxvar_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.LostFocus
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
    End Sub

    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        ' With fewer than two variables the click does nothing and shows no message.
        If (lstxvar.Items.Count < 2) Then
            Exit Sub
        End If

        If (cbxscores.Text.Trim = "") Then
            cbxscores.Text = cbxscores.Items(0).ToString
        End If

        If (cbxfactors.Text.Trim = "") Then
            cbxfactors.Text = "2"
        End If

        If (cbxrotation.Text.Trim = "") Then
            cbxrotation.Text = cbxrotation.Items(0).ToString
        End If
        ' Blanks are filled before packing, so the saved string never carries empty scores,
        ' factors or rotation.
        getStrTbVset()

        ' A failed save stops before any code is written or run.
        If Not saveTable(txttitle.Text.Trim) Then
            Exit Sub
        End If

        If (a0.runpcsas Or a0.readServerSettingPassed) Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub

    Private Sub cbxfactors_textChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxfactors.TextChanged
        Dim ncomp As Integer
        If Not IsNumeric(cbxfactors.Text.Trim) Then
            Exit Sub
        End If
        ' The numeric text is converted implicitly to Integer.
        ncomp = cbxfactors.Text.Trim

        ' Caps factors at the number of listed variables, e.g. 5 with 3 variables becomes 3; an
        ' empty list (a new table) keeps the default.
        ' Setting Text raises this handler again, and the second pass passes unchanged.
        If (ncomp > lstxvar.Items.Count) And lstxvar.Items.Count > 0 Then
            cbxfactors.Text = lstxvar.Items.Count
        End If
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        ' Help is looked up by the form's Name.
        showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-button release opens the condition editor; double-clicking the label at
        ' lblpopslt_dClick does the same.
        If (e.Button <> MouseButtons.Right) Then
            Exit Sub
        End If
        sltcondition(cbxpopslt)
    End Sub

    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub
End Class
