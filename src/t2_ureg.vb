''' <summary>
''' Collects an outcome list, a risk-factor list, an adjusting list and several combo-box choices,
''' checks them against each other, and packs them into two parallel null-separated strings for
''' saving and running. loadform fills the form either from the defaults in a0 (table number 0) or
''' from a saved table's packed string (positive number), then fills any fields still blank with
''' defaults. Save and Run both call chkVariablesEntry first, and only if it passes does
''' getStrTbVset build strtbparm (keys) and strtbvset (values, same positions) and choose
''' sasmacLsbName from the colprn choice. The focus, mouse and drag handlers keep
''' MainFrame.curLstObj on the active control and use unboldlabel so that only that control's label
''' is bold.
''' </summary>
Public Class t2_ureg
    ''' <summary>
    ''' Set by loadform: 0 means a new table filled from a0 defaults, and a positive value is the
    ''' index into the saved a0.strtbvset and a0.strtbtitle arrays.
    ''' </summary>
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    ''' <summary>
    ''' Fifteen values joined by vbNullChar, one per key at the same index in strtbparm; import
    ''' reads the values back by these positions.
    ''' </summary>
    Public strtbvset As String
    Public strtbparm As String
    ''' <summary>
    ''' Starts as the name passed to loadform and is replaced by getStrTbVset with one of two
    ''' strings, chosen by the colprn position.
    ''' </summary>
    Public sasmacLsbName As String

    ''' <summary>
    ''' The Run button is disabled only when both a0 flags are false; when only runpcsas is false it
    ''' stays enabled but is relabelled.
    ''' </summary>
    Private Sub form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainFrame.curFormObj = Me
        If Not a0.runpcsas Then btnrun.Text = "Run"
        If Not a0.runpcsas And Not a0.readServerSettingPassed Then btnrun.Enabled = False

        MdiParent = MainFrame
        setGEEtype(cbxgeetype)
    End Sub

    ''' <summary>
    ''' With importTableNumber -1 the method stores the index and name and registers the form, then
    ''' returns before any list or combo box is filled.
    ''' </summary>
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname

        MainFrame.curFormObj = Me
        If importTableNumber = -1 Then Exit Sub

        ' These combo boxes are filled before import or InitialInput set their text, and before
        ' the defaults below read their Items.
        addPopsltCbxItems(cbxpopslt)
        addVar2Cbx(cbxcolvar, 1, True)
        addVar2Cbx(cbxgeesubj, 0, True)
        unboldlabel()

        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstyvar


        thisTableNumber = importTableNumber
        If importTableNumber = 0 Then InitialInput()
        If importTableNumber > 0 Then import(importTableNumber)
        ' The defaults apply only to fields left blank by import or InitialInput. cbxcolprn
        ' defaults to its second item, so it needs at least two items, and this method has no
        ' error trap.
        If txttitle.Text.Trim = "" Then txttitle.Text = "Univariate analysis"
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
        If cbxdec.Text.Trim = "" Then cbxdec.Text = cbxdec.Items(0).ToString
        If cbxcolprn.Text.Trim = "" Then cbxcolprn.Text = cbxcolprn.Items(1).ToString
    End Sub

    ''' <summary>
    ''' Rebuilds the form from saved table n. Under On Error Resume Next a failing statement is
    ''' skipped, so a short or malformed saved string leaves later fields as refreshForm left them
    ''' instead of raising.
    ''' </summary>
    Public Sub import(ByVal n As Integer)
        On Error Resume Next
        Dim tbvsetArr() As String
        Dim tbtitle As String
        ' Positions follow the order written by getStrTbVset: 0 yvar, 1 dist, 2 link, 3 rowvar, 4
        ' adjvar, 5 colvar, 6 byvar, 8 colprn, 9 subject, 10 type, 11 dec, 12 where.
        tbvsetArr = Split(a0.strtbvset(n), vbNullChar)

        refreshForm(Me)
        tbtitle = Split(a0.strtbtitle(n), vbNullChar)(0)
        txttitle.Text = tbtitle

        Dim YvarName As String
        Dim Ydist As String
        Dim Ylink As String
        YvarName = tbvsetArr(0)
        Ydist = tbvsetArr(1)
        Ylink = tbvsetArr(2)
        varname2ListviewYvar(YvarName, Ydist, Ylink, lstyvar)

        Dim XvarNameprx() As String
        Dim covfname() As String
        Dim colvarname As String
        Dim byvarname As String
        Dim subjvarname As String
        lstxvar.Items.Clear()
        lstcovf.Items.Clear()
        ' tbvsetArr(3) is already a piece of a vbNullChar split, so this second split yields a
        ' single element, and (0) is the whole space-separated name string.
        XvarNameprx = Split(tbvsetArr(3), vbNullChar)
        varname2ListviewItem(XvarNameprx(0), lstxvar)
        covfname = Split(tbvsetArr(4), vbNullChar)
        varname2ListviewItem(covfname(0), lstcovf)

        colvarname = tbvsetArr(5)
        byvarname = tbvsetArr(6)
        varname2cbxtext(colvarname, cbxcolvar)
        varname2cbxtext(byvarname, cbxbyvar)

        ' Position 8 holds colprn as a 1-based index. For example "7" selects Items(6). Position 7
        ' (class) is not read back, because it is derived again from the lists when saving.
        cbxcolprn.Text = cbxcolprn.Items(CInt(CDbl(tbvsetArr(8)) - 1)).ToString
        subjvarname = tbvsetArr(9)
        ' Setting the subject text raises cbxgeesubj TextChanged, which resets cbxgeetype. The
        ' type therefore has to be set after this line, or it would be overwritten.
        varname2cbxtext(subjvarname, cbxgeesubj)
        cbxgeetype.Text = tbvsetArr(10)

        cbxdec.Text = tbvsetArr(11)

        Dim gletb As String
        gletb = tbvsetArr(12)
        parmset2CbxPopslt(gletb, cbxpopslt)
    End Sub

    ''' <summary>
    ''' Each a0 default is copied only when it is non-empty, so an empty default keeps what
    ''' refreshForm left. As in import, the subject is set before the type so that the TextChanged
    ''' reset does not overwrite the type.
    ''' </summary>
    Public Sub InitialInput()
        On Error Resume Next
        refreshForm(Me)
        If a0.colvar > "" Then cbxcolvar.Text = a0.colvar
        If a0.byvar > "" Then cbxbyvar.Text = a0.byvar
        If a0.geesubj > "" Then cbxgeesubj.Text = a0.geesubj
        If a0.geetype > "" Then cbxgeetype.Text = a0.geetype
        If a0.dec > "" Then cbxdec.Text = a0.dec
        ' When a0 has neither an outcome nor a risk factor, all three lists stay empty.
        If Trim(a0.yvar) = "" And Trim(a0.xvar) = "" Then Exit Sub
        inputvarStr2Listview(a0.yvar, lstyvar, True, 2)
        ' a0.xvar and a0.covp are joined with vbNullChar and both go into the risk-factor list,
        ' not into the adjusting list.
        inputvarStr2Listview(a0.xvar & vbNullChar & a0.covp, lstxvar, False, 2)
        inputvarStr2Listview(a0.covf, lstcovf, False, 2)
    End Sub

    ''' <summary>
    ''' Builds two parallel 15-slot arrays, a key name and its value at each index. They are joined
    ''' with vbNullChar into strtbparm and strtbvset, which saveTable and import depend on
    ''' positionally.
    ''' </summary>
    Public Sub getStrTbVset()
        Dim tbvset(14) As String
        Dim tbvsetstr(14) As String
        tbvset(0) = "yvar"
        ' Sub-item 1 holds the variable name, 4 the distribution and 5 the link. Each is joined
        ' with spaces across all outcome rows.
        tbvsetstr(0) = joinListViewVarName(lstyvar, 1, " ")
        tbvset(1) = "dist"
        tbvsetstr(1) = joinListViewVarName(lstyvar, 4, " ")
        tbvset(2) = "link"
        tbvsetstr(2) = joinListViewVarName(lstyvar, 5, " ")
        tbvset(3) = "rowvar"
        tbvsetstr(3) = joinListViewVarName(lstxvar, 1, " ")
        tbvset(4) = "adjvar"
        tbvsetstr(4) = joinListViewVarName(lstcovf, 1, " ")
        tbvset(5) = "colvar"
        ' Combo text may be "name: label", as the drag-drop handlers build it, so only the trimmed
        ' part before the first colon is kept. For example "age: Age in years" gives "age".
        tbvsetstr(5) = Trim(Microsoft.VisualBasic.Split(cbxcolvar.Text, ":")(0))
        tbvset(6) = "byvar"
        tbvsetstr(6) = Trim(Microsoft.VisualBasic.Split(cbxbyvar.Text, ":")(0))
        tbvset(7) = "class"
        ' The class list takes sub-item 2 of every risk-factor row and, when adjusting rows exist,
        ' appends theirs after a space.
        tbvsetstr(7) = joinListViewVarClassName(lstxvar, 2)
        If lstcovf.Items.Count > 0 Then tbvsetstr(7) = tbvsetstr(7) & " " & joinListViewVarClassName(lstcovf, 2)
        ' With nothing selected, index 0 is forced so position 8 is at least "1". This assignment
        ' also raises cbxcolprn SelectedIndexChanged.
        If cbxcolprn.SelectedIndex < 0 Then cbxcolprn.SelectedIndex = 0
        tbvset(8) = "colprn"
        tbvsetstr(8) = CStr(cbxcolprn.SelectedIndex + 1)
        tbvset(9) = "subject"
        tbvsetstr(9) = Trim(Microsoft.VisualBasic.Split(cbxgeesubj.Text, ":")(0))
        tbvset(10) = "type"
        tbvsetstr(10) = Trim(Microsoft.VisualBasic.Split(cbxgeetype.Text, ":")(0))
        tbvset(11) = "dec"
        tbvsetstr(11) = cbxdec.Text.Trim
        tbvset(12) = "where"
        ' Unlike the other combo values, the where part is not trimmed.
        tbvsetstr(12) = Microsoft.VisualBasic.Split(cbxpopslt.Text, ":")(0)
        tbvset(13) = "title"
        tbvsetstr(13) = txttitle.Text.ToString
        tbvset(14) = "outfile"
        tbvsetstr(14) = ""

        strtbparm = Microsoft.VisualBasic.Join(tbvset, vbNullChar)
        strtbvset = Microsoft.VisualBasic.Join(tbvsetstr, vbNullChar)
        ' Index 5 is stored as "6" and picks t2_ureg0, while index 6 is stored as "7" and picks
        ' t2_umean. The threshold matches index 6 and above, the choices that
        ' cbxcolprn_selectIndexChanged restricts most.
        If CDbl(tbvsetstr(8)) > 6 Then
            sasmacLsbName = "t2_ureg t2_umean"
        Else
            sasmacLsbName = "t2_ureg t2_ureg0"
        End If
    End Sub

    ''' <summary>
    ''' Resets all eleven field labels to regular. Each focus, mouse-up and drop handler calls it
    ''' before bolding its own label, so at most one label is bold.
    ''' </summary>
    Public Sub unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Regular)
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Regular)
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblcovf.Font = New Font(lblcovf.Font, FontStyle.Regular)
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblcolprn.Font = New Font(lblcolprn.Font, FontStyle.Regular)
        lbldec.Font = New Font(lbldec.Font, FontStyle.Regular)
        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Regular)
        lblgeetype.Font = New Font(lblgeetype.Font, FontStyle.Regular)
    End Sub


    ''' <summary>
    ''' Every GotFocus handler follows the same pattern: clear all bold labels, bold this field's
    ''' label, and point MainFrame.curLstObj at the field.
    ''' </summary>
    Private Sub txttitle_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttitle.GotFocus
        unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Bold)
        MainFrame.curLstObj = txttitle
    End Sub

    Private Sub cbxpopslt_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxpopslt.GotFocus
        unboldlabel()
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxpopslt
    End Sub

    ''' <summary>
    ''' The label is re-bolded only when it is not already bold, which avoids creating a new Font on
    ''' every click. A right click opens the outcome context menu.
    ''' </summary>
    Private Sub lstyvar_mouseup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseUp
        MainFrame.curLstObj = lstyvar
        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            showlstYvarContextMenu(lstyvar, 1, 0)
        End If
    End Sub

    ''' <summary>
    ''' Setting dragVarToTable to -1 marks the drag as coming from this form's own list. The
    ''' combo-box DragDrop handlers exit on a negative value, so list items cannot be dropped into
    ''' them.
    ''' </summary>
    Private Sub lstyvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstyvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        Dim itemdrop As ListViewItem
        Dim pointcp As Point
        MainFrame.curLstObj = lstyvar
        ' The drop point arrives in screen coordinates and is converted to list coordinates.
        ' GetItemAt returns Nothing when the drop lands below the last row, and that Nothing is
        ' passed on as it is.
        pointcp = lstyvar.PointToClient(New Point(e.X, e.Y))
        itemdrop = lstyvar.GetItemAt(pointcp.X, pointcp.Y)

        dragDropTableListViewYvar(lstyvar, itemdrop, "")

        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstyvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstyvar.GotFocus
        unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstyvar
    End Sub

    Private Sub lstxvar_mouseup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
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
    ''' Double-clicking a risk-factor or adjusting row opens the variable-code view through the
    ''' shared helper.
    ''' </summary>
    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub


    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        Dim pointcp As Point
        Dim itemdrop As ListViewItem
        MainFrame.curLstObj = lstxvar
        pointcp = lstxvar.PointToClient(New Point(e.X, e.Y))
        itemdrop = lstxvar.GetItemAt(pointcp.X, pointcp.Y)
        dragDropTableListView(lstxvar, itemdrop)
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstxvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub

    Private Sub lstcovf_mouseup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseUp
        MainFrame.curLstObj = lstcovf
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
        DoDragDrop(lstcovf.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstcovf_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstcovf_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragDrop
        Dim pointcp As Point
        Dim itemdrop As ListViewItem
        MainFrame.curLstObj = lstcovf
        pointcp = lstcovf.PointToClient(New Point(e.X, e.Y))
        itemdrop = lstcovf.GetItemAt(pointcp.X, pointcp.Y)
        dragDropTableListView(lstcovf, itemdrop)
        If Not lblcovf.Font.Bold Then
            unboldlabel()
            lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstcovf_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstcovf.GotFocus
        unboldlabel()
        lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstcovf
    End Sub

    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Only drops from MainFrame.varvw are accepted, because dragVarToTable is then a row index of
    ''' 0 or more. In that row, sub-items 2, 3 and 4 are read as name, label and type, and a blank
    ''' or "0" type is rejected.
    ''' </summary>
    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        Dim varname As String
        Dim varlabel As String
        Dim vartype As String
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        varname = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        varlabel = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        vartype = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If vartype = "" Or vartype = "0" Then Exit Sub
        ' The label is appended only when present and different from the name, ignoring case. For
        ' example, name "age" with label "Age" stays "age", but label "Age in years" gives "age:
        ' Age in years".
        If varlabel > "" And StrComp(varname, varlabel, CompareMethod.Text) <> 0 Then varname = varname & ": " & varlabel
        ' A variable already shown as the row-stratifying byvar is refused here, and
        ' cbxbyvar_DragDrop refuses the reverse, keeping the two different.
        If StrComp(varname, cbxbyvar.Text.Trim, CompareMethod.Text) <> 0 Then cbxcolvar.Text = varname
        If Not lblcolvar.Font.Bold Then
            unboldlabel()
            lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxcolvar
        End If
    End Sub

    Private Sub cbxcolvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxcolvar.GotFocus
        unboldlabel()
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxcolvar
        ' The combo's item list is rebuilt each time it gains focus, so it reflects the current
        ' variable list.
        addVar2Cbx(cbxcolvar, 1, True)
    End Sub

    ''' <summary>
    ''' When a column variable is chosen, the risk-factor list's column title follows it. When it is
    ''' cleared, the title is derived from the outcome list instead.
    ''' </summary>
    Private Sub cbxcolvar_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolvar.SelectedIndexChanged
        If cbxcolvar.Text.Trim > "" Then
            showCbx2ColumnTitle(lstxvar, cbxcolvar.Text.Trim, "")
        Else
            showVarList2ColumnTitle(lstxvar, lstyvar, "")
        End If
    End Sub

    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        Dim varname As String
        Dim varlabel As String
        Dim vartype As String
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        varname = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        varlabel = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        vartype = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If vartype = "" Or vartype = "0" Then Exit Sub
        If varlabel > "" And StrComp(varname, varlabel, CompareMethod.Text) <> 0 Then varname = varname & ": " & varlabel
        If StrComp(varname, cbxcolvar.Text.Trim, CompareMethod.Text) <> 0 Then cbxbyvar.Text = varname
        If Not lblbyvar.Font.Bold Then
            unboldlabel()
            lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxbyvar
        End If
    End Sub

    Private Sub cbxbyvar_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar
        addVar2Cbx(cbxbyvar, 1, True)
    End Sub

    Private Sub cbxcolprn_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxcolprn.GotFocus
        unboldlabel()
        lblcolprn.Font = New Font(lblcolprn.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxcolprn
    End Sub

    Private Sub cbxdec_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxdec.GotFocus
        unboldlabel()
        lbldec.Font = New Font(lbldec.Font, FontStyle.Bold)
        MainFrame.curLstObj = lbldec
    End Sub

    Private Sub cbxgeesubj_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Unlike the column and row drops, this one does not check the variable type. Setting the text
    ''' raises TextChanged, which resets the type combo.
    ''' </summary>
    Private Sub cbxgeesubj_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragDrop
        Dim varname As String
        Dim varlabel As String
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        varname = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        varlabel = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        If varlabel > "" And StrComp(varname, varlabel, CompareMethod.Text) <> 0 Then varname = varname & ": " & varlabel
        cbxgeesubj.Text = varname
        If Not lblgeesubj.Font.Bold Then
            unboldlabel()
            lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxgeesubj
        End If
    End Sub

    Private Sub cbxgeesubj_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxgeesubj.GotFocus
        unboldlabel()
        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblgeesubj
    End Sub

    ''' <summary>
    ''' Any non-blank subject forces the type to its first item, and clearing the subject clears the
    ''' type, so a type never stays set without a subject.
    ''' </summary>
    Private Sub cbxgeesubj_textchanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeesubj.TextChanged
        If cbxgeesubj.Text.Trim > "" Then
            cbxgeetype.Text = cbxgeetype.Items(0).ToString
        Else
            cbxgeetype.Text = ""
        End If
    End Sub

    Private Sub cbxgeetype_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxgeetype.GotFocus
        unboldlabel()
        lblgeetype.Font = New Font(lblgeetype.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblgeetype
    End Sub

    ''' <summary>
    ''' Save validates, packs and saves the table. The result of saveTable is not used here, whereas
    ''' Run depends on it.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If chkVariablesEntry() = False Then Exit Sub
        getStrTbVset()
        saveTable(txttitle.Text.Trim)
    End Sub

    Private Sub btnrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrefresh.Click
        refreshForm(Me)
    End Sub

    ''' <summary>
    ''' Shows a message and returns False at the first conflict found. Names are wrapped in '*'
    ''' delimiters so that InStr matches whole names only: "*age*sex*" contains "*age*" but not
    ''' "*ag*". All comparisons ignore case.
    ''' </summary>
    Public Function chkVariablesEntry() As Boolean
        ' The title is defaulted here as well, so every save or run carries a title.
        If txttitle.Text = "" Then txttitle.Text = "Univariate analysis"
        If lstyvar.Items.Count < 1 Then
            MsgBox("Missing Outcome Variable!")
            Return False
        End If
        If lstxvar.Items.Count < 1 Then
            MsgBox("Missing risk factors(x)!")
            Return False
        End If

        Dim adjstr As String
        Dim strx As String
        Dim xstra As String
        Dim xstrb As String
        Dim xstrc As String
        Dim ystr As String

        adjstr = ""
        If lstcovf.Items.Count > 0 Then
            ' adjstr becomes "*a*b*" for adjusting variables a and b, or stays "" when there are
            ' none, so nothing can match it.
            adjstr = adjstr & "*" & joinListViewVarName(lstcovf, 1, "*")
        End If
        If adjstr <> "" Then adjstr = adjstr & "*"
        strx = "*" & joinListViewVarName(lstxvar, 1, "*") & "*"
        ' Identical column and row text is a conflict only when the row text is non-blank, so two
        ' blank combos pass.
        If StrComp(cbxcolvar.Text, cbxbyvar.Text, CompareMethod.Text) = 0 And cbxbyvar.Text.Trim > "" Then
            MsgBox(cbxcolvar.Text & " should not be both Column and Row startafied variable!")
            Return False
        End If
        xstra = "" : xstrb = ""
        If cbxcolvar.Text.Trim > "" Then
            xstra = "*" & Trim(Microsoft.VisualBasic.Split(cbxcolvar.Text, ":")(0)) & "*"
            If InStr(1, adjstr, xstra, CompareMethod.Text) > 0 Then
                MsgBox(xstra & " could not be both Adjusting and Stratified variable!")
                Return False
            End If
        End If
        If cbxbyvar.Text.Trim > "" Then
            xstrb = "*" & Trim(Microsoft.VisualBasic.Split(cbxbyvar.Text, ":")(0)) & "*"
            If InStr(1, adjstr, xstrb, CompareMethod.Text) > 0 Then
                MsgBox(xstrb & " could not be both Adjusting and Stratified variable!")
                Return False
            End If
        End If
        ' Joining "*a*" and "*b*" gives "*a**b*", which still contains each delimited name, so a
        ' single InStr tests both stratifying variables.
        xstrc = xstra & xstrb
        ystr = ""

        ' Each outcome name (sub-item 1) is checked against the risk factors, the adjusting
        ' variables and the stratifying variables. The message shows sub-item 2.
        For ii As Integer = 0 To lstyvar.Items.Count - 1
            ystr = "*" & lstyvar.Items(ii).SubItems(1).Text.Trim & "*"
            If InStr(1, strx, ystr, CompareMethod.Text) > 0 Then
                MsgBox(lstyvar.Items(ii).SubItems(2).Text & " could not be both Outcome and Risk factors(X)!")
                Return False
            End If
            If InStr(1, adjstr, ystr, CompareMethod.Text) > 0 Then
                MsgBox(lstyvar.Items(ii).SubItems(2).Text & " could not be both Outcome and Adjusting variable!")
                Return False
            End If
            If InStr(1, xstrc, ystr, CompareMethod.Text) > 0 Then
                MsgBox(lstyvar.Items(ii).SubItems(2).Text & " could not be both Outcome and Stratified variable!")
                Return False
            End If
        Next
        ' Risk factors are checked only against the adjusting and stratifying variables, because
        ' outcomes versus risk factors was already tested above.
        For ii As Integer = 0 To lstxvar.Items.Count - 1
            ystr = "*" & lstxvar.Items(ii).SubItems(1).Text.Trim & "*"
            If InStr(1, adjstr, ystr, CompareMethod.Text) > 0 Then
                MsgBox(lstxvar.Items(ii).SubItems(2).Text & " could not be both Risk Factors(x) and Adjusting variable!")
                Return False
            End If
            If InStr(1, xstrc, ystr, CompareMethod.Text) > 0 Then
                MsgBox(lstxvar.Items(ii).SubItems(2).Text & " could not be both Risk Factors(x) and Stratified variable!")
                Return False
            End If
        Next
        Return True
    End Function

    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        If chkVariablesEntry() = False Then Exit Sub
        getStrTbVset()
        ' Code is written and run only when saveTable reports success.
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

    Private Sub btnaboutme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        ' Help is looked up by the form's own Name.
        showHelp(Name.ToString.Trim)
    End Sub

    ''' <summary>
    ''' Indexes 0 to 4 need no checks. From index 5 up, every outcome's distribution (sub-item 4)
    ''' must be NORMAL, ignoring case, and the risk factors must all be of type 1. Setting
    ''' SelectedIndex here raises this handler again, which exits at once for 0 and reruns the
    ''' checks for 5 or 6.
    ''' </summary>
    Private Sub cbxcolprn_selectIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolprn.SelectedIndexChanged
        If cbxcolprn.SelectedIndex < 5 Then GoTo picformat
        Dim normal As Boolean = True
        For ii As Integer = 0 To lstyvar.Items.Count - 1
            If lstyvar.Items(ii).SubItems(4).Text.Trim.ToUpper <> "NORMAL" Then
                normal = False
                Exit For
            End If
        Next
        If Not normal Then
            ' Index 5 and the higher indexes fail the NORMAL check with different messages, but
            ' both fall back to index 0.
            If cbxcolprn.SelectedIndex = 5 Then
                MsgBox("For linear regression only!")
            Else
                MsgBox("For continuous outcome only!")
            End If
            cbxcolprn.SelectedIndex = 0
            Exit Sub
        End If

        Select Case getVarsType(lstxvar)
            Case 1 'allcategory
            Case Else
                MsgBox("For categorical risk factors only!")
                cbxcolprn.SelectedIndex = 0
                Exit Sub
        End Select

        ' Adjusting variables cap the choice at index 5. A column variable turns index 11 into 6.
        ' Because the adjusting check runs first, index 11 with both set ends at 5.
        If lstcovf.Items.Count > 0 And cbxcolprn.SelectedIndex > 5 Then
            MsgBox("None adjusting variables is allowed!")
            cbxcolprn.SelectedIndex = 5
        End If
        If cbxcolvar.Text.Trim > "" And cbxcolprn.SelectedIndex = 11 Then
            MsgBox("None column stratified variable is allowed!")
            cbxcolprn.SelectedIndex = 6
        End If
picformat:
    End Sub

    ''' <summary>
    ''' Only a right mouse-up opens the condition picker, and double-clicking the field's label
    ''' opens it as well.
    ''' </summary>
    Private Sub cbxpopslt_mouseRclick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        sltcondition(cbxpopslt)
    End Sub

    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        sltcondition(cbxpopslt)
    End Sub
End Class
