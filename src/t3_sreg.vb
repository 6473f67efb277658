''' <summary>
''' Collects the settings for a stratified analysis table (outcome Y, risk-factor X,
''' row-stratification and adjusting variable lists, plus column, GEE, decimal, population and title
''' options) and packs them into two parallel Chr(0)-joined strings: strtbparm holds the field names
''' and strtbvset the values. loadform fills the form either from a stored table through import,
''' which reads the value fields back by the same positions getStrTbVset writes, or from fields of
''' a0 through InitialInput. Save and Run each call chkVariablesEntry, then getStrTbVset, then
''' saveTable, and Run goes on to MainFrame.wrtCode4theTable and MainFrame.runCode only when saving
''' succeeds. Focus, click and drop handlers bold the label of the field in use and point
''' MainFrame.curLstObj at that field. MainFrame.dragVarToTable tells the combo boxes which
''' MainFrame.varvw row is being dropped.
''' </summary>
Public Class t3_sreg
    Inherits System.Windows.Forms.Form
    '
    Public thisTableNumber As Integer
    ''' <summary>
    ''' Set by loadform from tbidx; thisTableNumber beside it keeps the importTableNumber passed in
    ''' (0 for initial input, above 0 for a stored table), and is left unset when loadform is called
    ''' with -1.
    ''' </summary>
    Public thisTableIndex As Integer
    '
    Public strtbvset, strtbparm, sasmacLsbName As String
    '
    Private Sub form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        MainFrame.curFormObj = Me
        '
        If Not a0.runpcsas Then Me.btnrun.Text = "Run"
        '
        If Not a0.runpcsas And Not a0.readServerSettingPassed Then Me.btnrun.Enabled = False
        MdiParent = MainFrame

        ' cbxgeesubj_textchange copies Items(0) of cbxgeetype whenever a subject is entered, so
        ' the type list is filled here at load.
        setGEEtype(Me.cbxgeetype) ' add gee analysis
        '
    End Sub
    ''' <summary>
    ''' Readies the form: it records the table index and name and registers the form as current,
    ''' then returns at once for importTableNumber -1 without filling any list. For 0 it loads input
    ''' from a0, for a positive number it imports that stored table, and afterwards any field still
    ''' blank gets a default.
    ''' </summary>
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)

        thisTableIndex = tbidx
        sasmacLsbName = tbname
        '
        MainFrame.curFormObj = Me
        '
        If importTableNumber = -1 Then Exit Sub
        '
        addPopsltCbxItems(Me.cbxpopslt)
        addVar2Cbx(Me.cbxcolvar, 1, True) ' columns variable
        addVar2Cbx(Me.cbxgeesubj, 0, True) ' add gee subject
        '
        Me.cbxcolumn.SelectedIndex = 1
        '
        unboldlabel()
        ' The Y list starts as the active target, so MainFrame.curLstObj points at lstyvar until
        ' another field takes focus or is clicked.
        Me.lblyvar.Font = New System.Drawing.Font(Me.lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.lstyvar
        '
        thisTableNumber = importTableNumber
        If importTableNumber = 0 Then InitialInput()
        ' After either path, a non-blank column variable forces column option 0, the only option
        ' formValidate and cbxcolumn_SelectedIndexChanged keep while a column variable is set.
        If importTableNumber > 0 Then import(importTableNumber)
        '
        If Me.cbxcolvar.Text.Trim > "" Then Me.cbxcolumn.SelectedIndex = 0
        ' Only blank fields are touched, so values set by import or InitialInput survive;
        ' cbxcolprn and cbxcolumn default to their item 1, the other combos to item 0, and the
        ' title to the same text chkVariablesEntry uses.
        If Me.txttitle.Text.Trim = "" Then Me.txttitle.Text = "Stratified analysis"
        If Me.cbxpopslt.Text.Trim = "" Then Me.cbxpopslt.Text = Me.cbxpopslt.Items(0).ToString
        If Me.cbxdec.Text.Trim = "" Then Me.cbxdec.Text = Me.cbxdec.Items(0).ToString 'dec
        If Me.cbxcolprn.Text.Trim = "" Then Me.cbxcolprn.Text = Me.cbxcolprn.Items(1).ToString
        If Me.cbxcolumn.Text.Trim = "" Then Me.cbxcolumn.Text = Me.cbxcolumn.Items(1).ToString 'columns option
        '
    End Sub
    ''' <summary>
    ''' Fills the form from stored table n. The value string is split on Chr(0) into the positions
    ''' getStrTbVset writes: 0 to 2 Y names, distributions and links, 3 X, 4 rows, 5 adjusting, 6
    ''' column variable, 7 cols code, 9 colprn, 10 subject, 11 type, 12 dec, 13 where. Positions 8,
    ''' 14 and 15 are not read; the title comes from the first Chr(0) field of the stored title
    ''' instead. The stored colprn is 1-based, so "2" selects cbxcolprn item 1.
    ''' </summary>
    Public Sub import(ByVal n As Integer)
        ' With Resume Next, a step that throws, such as a short field list or a non-numeric
        ' colprn, is skipped and the remaining assignments still run.
        On Error Resume Next
        Call refreshForm(Me)
        '
        Me.txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)
        '
        Dim strtmp() As String = Split(a0.strtbvset(n), Chr(0))
        '
        varname2ListviewYvar(strtmp(0), strtmp(1), strtmp(2), Me.lstyvar)
        '
        Me.lstxvar.Items.Clear()
        Me.lstcovp.Items.Clear()
        Me.lstcovf.Items.Clear()
        '
        varname2ListviewItem(strtmp(3), Me.lstxvar)
        varname2ListviewItem(strtmp(4), Me.lstcovp)
        varname2ListviewItem(strtmp(5), Me.lstcovf)
        varname2cbxtext(strtmp(6), Me.cbxcolvar)
        '
        If strtmp(7) = "G" Then Me.cbxcolumn.Text = Me.cbxcolumn.Items(0).ToString
        ' Cols code G gives option 0, Y option 1, X option 2, and C option 3 only when exactly one
        ' X variable is listed; any other code, or C with several X variables, keeps the option
        ' already selected.
        If strtmp(7) = "Y" Then Me.cbxcolumn.Text = Me.cbxcolumn.Items(1).ToString
        Dim nofxvar As String = joinListViewVarClassName(Me.lstxvar, 3)
        Dim nofx As Integer = countListViewVars(Me.lstxvar)
        If strtmp(7) = "X" Then Me.cbxcolumn.Text = Me.cbxcolumn.Items(2).ToString
        If strtmp(7) = "C" And nofx = 1 Then Me.cbxcolumn.Text = Me.cbxcolumn.Items(3).ToString
        '
        Me.cbxcolprn.Text = Me.cbxcolprn.Items(CInt(CDbl(strtmp(9)) - 1)).ToString
        varname2cbxtext(strtmp(10), Me.cbxgeesubj)
        ' The type must be set after the subject: changing cbxgeesubj text triggers
        ' cbxgeesubj_textchange, which overwrites cbxgeetype with its first item or blanks it.
        Me.cbxgeetype.Text = strtmp(11)
        Me.cbxdec.Text = strtmp(12)
        parmset2CbxPopslt(strtmp(13), Me.cbxpopslt)
        '
    End Sub
    ''' <summary>
    ''' Loads values from a0 into a refreshed form. GEE subject, type and decimals are copied when
    ''' non-blank; if both the yvar and xvar strings are blank the method stops there, so
    ''' covariates, byvar and colvar are then ignored.
    ''' </summary>
    Public Sub InitialInput()
        Call refreshForm(Me)
        '
        If a0.geesubj > "" Then Me.cbxgeesubj.Text = a0.geesubj
        If a0.geetype > "" Then Me.cbxgeetype.Text = a0.geetype
        If a0.dec > "" Then Me.cbxdec.Text = a0.dec
        '

        If Trim(a0.yvar) = "" And Trim(a0.xvar) = "" Then Exit Sub
        '
        inputvarStr2Listview(a0.yvar, Me.lstyvar, True, 2)
        inputvarStr2Listview(a0.xvar, Me.lstxvar, False, 2)
        inputvarStr2Listview(a0.covf, Me.lstcovf, False, 2)
        inputvarStr2Listview(a0.covp, Me.lstcovp, False, 1)
        ' varname2ListviewItem clears the list first, so the names already listed are passed again.
        If a0.byvar > "" Then
            ' Only the name before the first ':' is added, e.g. a byvar of "sex: Gender" appends
            ' sex to the stratification rows.
            varname2ListviewItem(joinListViewVarName(Me.lstcovp, 1, " ") & " " & Split(a0.byvar, ":")(0), Me.lstcovp)
        End If
        If a0.colvar > "" Then
            ' The colvar value is also added to lstcovp as a row stratification variable;
            ' cbxcolvar itself is not set here.
            varname2ListviewItem(joinListViewVarName(Me.lstcovp, 1, " ") & " " & Split(a0.colvar, ":")(0), Me.lstcovp)
        End If
    End Sub
    '
    Public Sub formValidate()
        '
        Dim cols As String = Split(Me.cbxcolumn.Text.ToString, ":")(0)
        ' Brings the column option in line with the variable lists before the strings are built.
        ' Counts come from countListViewVars, and strx is non-blank when joinListViewVarClassName
        ' finds class entries in the X list, which the form's own comments call categorical x. A
        ' column variable always wins with option 0; otherwise an option that does not fit the
        ' counts is moved to one that does.
        Dim nofX, nofY As Integer
        Dim strx As String = joinListViewVarClassName(Me.lstxvar, 3)
        nofX = countListViewVars(Me.lstxvar)
        nofY = countListViewVars(Me.lstyvar)
        '
        If Me.cbxcolvar.Text.Trim > "" Then
            Me.cbxcolumn.SelectedIndex = 0
        Else
            If Me.cbxcolumn.SelectedIndex = 0 Then
                ' Option 0 without a column variable: one classed X gives option 3, else several Y
                ' give 1, several X give 2, and anything else falls back to 1. E.g. one Y and two
                ' unclassed X: nofY = 1, nofX = 2, so option 2.
                If strx > "" And nofX = 1 Then
                    Me.cbxcolumn.SelectedIndex = 3
                Else
                    If nofY > 1 Then
                        Me.cbxcolumn.SelectedIndex = 1
                    ElseIf nofX > 1 Then
                        Me.cbxcolumn.SelectedIndex = 2
                    Else
                        Me.cbxcolumn.SelectedIndex = 1
                    End If
                End If

            ElseIf Me.cbxcolumn.SelectedIndex = 1 And nofY = 1 Then
                '
                If nofX > 1 Then Me.cbxcolumn.SelectedIndex = 2
                ' Option 1 with a single Y: several X move it to 2, a single classed X to 3;
                ' otherwise it stays 1.
                If nofX = 1 And strx > "" Then Me.cbxcolumn.SelectedIndex = 3
                '
            ElseIf Me.cbxcolumn.SelectedIndex = 2 And nofX = 1 Then
                '
                If strx > "" Then
                    ' Option 2 with a single X: a classed X moves it to 3, else several Y move it
                    ' to 1; otherwise it stays 2.
                    Me.cbxcolumn.SelectedIndex = 3 ' categorical x
                ElseIf nofY > 1 Then
                    Me.cbxcolumn.SelectedIndex = 1
                End If
            ElseIf Me.cbxcolumn.SelectedIndex = 3 Then
                ' Option 3 is kept only for one classed X: several X give 2, an unclassed X gives
                ' 1. Each SelectedIndex assignment in this method also fires
                ' cbxcolumn_SelectedIndexChanged, which acts only on option 3 when no column
                ' variable is set.
                If nofX > 1 Then
                    Me.cbxcolumn.SelectedIndex = 2
                ElseIf strx = "" Then
                    Me.cbxcolumn.SelectedIndex = 1
                End If
            End If
        End If
    End Sub
    '
    Public Sub getStrTbVset()
        ' Validation runs first so the cols value written at position 7 matches the lists.
        Call formValidate()
        '
        Dim strParm(15), strVset(15) As String
        ' Sixteen names and values sit at the same index in two arrays (Dim strParm(15) gives
        ' indexes 0 to 15); import reads the values back by these positions, so both methods have
        ' to change together when a field moves.
        strParm(0) = "yvar" : strVset(0) = joinListViewVarName(Me.lstyvar, 1, " ")
        ' Distribution and link come from list-view columns 4 and 5 of each Y row, in the same
        ' order as the names from column 1, joined by spaces.
        strParm(1) = "dist" : strVset(1) = joinListViewVarName(Me.lstyvar, 4, " ")
        strParm(2) = "link" : strVset(2) = joinListViewVarName(Me.lstyvar, 5, " ")
        strParm(3) = "xvar" : strVset(3) = joinListViewVarName(Me.lstxvar, 1, " ")
        strParm(4) = "rowvar" : strVset(4) = joinListViewVarName(Me.lstcovp, 1, " ")
        strParm(5) = "adjvar" : strVset(5) = joinListViewVarName(Me.lstcovf, 1, " ")
        ' Combo text may read "name: label" after a drop, so only the trimmed part before ':' is
        ' stored, e.g. "sex: Gender" gives sex.
        strParm(6) = "colvar" : strVset(6) = Trim(Split(Me.cbxcolvar.Text, ":")(0))
        ' The part of the option text before ':' is the cols code that import compares with G, Y,
        ' X and C.
        strParm(7) = "cols" : strVset(7) = Split(Me.cbxcolumn.Text.ToString, ":")(0)
        strParm(8) = "class" : strVset(8) = joinListViewVarClassName(Me.lstcovf, 3)
        ' With option 3 the X names join the class list: class "race" and X "smoke" give "race
        ' smoke"; Trim drops the leading space when the class list is empty.
        If Me.cbxcolumn.SelectedIndex = 3 Then strVset(8) = Trim(strVset(8) + " " + strVset(3))
        '
        If Me.cbxcolprn.SelectedIndex < 0 Then Me.cbxcolprn.SelectedIndex = 0
        ' colprn is stored 1-based: item 1 is written as "2", and with nothing selected item 0 is
        ' chosen first, giving "1".
        strParm(9) = "colprn" : strVset(9) = CStr(Me.cbxcolprn.SelectedIndex + 1)
        strParm(10) = "subject" : strVset(10) = Trim(Split(Me.cbxgeesubj.Text, ":")(0))
        strParm(11) = "type" : strVset(11) = Trim(Split(Me.cbxgeetype.Text, ":")(0))
        strParm(12) = "dec" : strVset(12) = Me.cbxdec.Text.Trim
        strParm(13) = "where" : strVset(13) = Split(Me.cbxpopslt.Text, ":")(0)
        strParm(14) = "title" : strVset(14) = Me.txttitle.Text.ToString
        strParm(15) = "outfile" : strVset(15) = ""
        '
        Me.strtbparm = Join(strParm, Chr(0))
        Me.strtbvset = Join(strVset, Chr(0))
        '
        '
    End Sub

    '
#Region "Bold label"
    ''' <summary>
    ''' Resets each of the twelve labels to regular style; the focus, click and drop handlers call
    ''' this before bolding their own label, so only the label of the field last used stays bold.
    ''' </summary>
    Public Sub unboldlabel()
        '
        Me.lbltitle.Font = New System.Drawing.Font(Me.lbltitle.Font, FontStyle.Regular)
        Me.lblpopslt.Font = New System.Drawing.Font(Me.lblpopslt.Font, FontStyle.Regular)
        Me.lblyvar.Font = New System.Drawing.Font(Me.lblyvar.Font, FontStyle.Regular)
        Me.lblxvar.Font = New System.Drawing.Font(Me.lblxvar.Font, FontStyle.Regular)
        '
        Me.lblcovf.Font = New System.Drawing.Font(Me.lblcovf.Font, FontStyle.Regular)
        Me.lblcovp.Font = New System.Drawing.Font(Me.lblcovp.Font, FontStyle.Regular)
        '
        Me.lblcolvar.Font = New System.Drawing.Font(Me.lblcolvar.Font, FontStyle.Regular)
        Me.lblcolumn.Font = New System.Drawing.Font(Me.lblcolumn.Font, FontStyle.Regular)
        Me.lblcolprn.Font = New System.Drawing.Font(Me.lblcolprn.Font, FontStyle.Regular)
        Me.lbldec.Font = New System.Drawing.Font(Me.lbldec.Font, FontStyle.Regular)
        '
        Me.lblgeesubj.Font = New System.Drawing.Font(Me.lblgeesubj.Font, FontStyle.Regular)
        Me.lblgeetype.Font = New System.Drawing.Font(Me.lblgeetype.Font, FontStyle.Regular)
        '
    End Sub
    '
    Private Sub txttitle_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttitle.GotFocus
        '
        unboldlabel()
        Me.lbltitle.Font = New System.Drawing.Font(Me.lbltitle.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.txttitle
    End Sub

    Private Sub cbxpopslt_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxpopslt.GotFocus
        unboldlabel()
        Me.lblpopslt.Font = New System.Drawing.Font(Me.lblpopslt.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.cbxpopslt
    End Sub

    ''' <summary>
    ''' The label is restyled only when it is not already bold, so repeated clicks do not rebuild
    ''' fonts; a right click opens the Y-variable menu for this list.
    ''' </summary>
    Private Sub lstyvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseUp
        MainFrame.curLstObj = Me.lstyvar
        '
        If Not Me.lblyvar.Font.Bold Then
            unboldlabel()
            Me.lblyvar.Font = New System.Drawing.Font(Me.lblyvar.Font, FontStyle.Bold)
        End If
        '
        If e.Button = Windows.Forms.MouseButtons.Right Then
            showlstYvarContextMenu(Me.lstyvar, 1, 0)
        End If
    End Sub

    Private Sub lstyvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.ItemDrag
        ' This is reset to -1 before dragging out of this list. The combo box drop handlers read
        ' the value as a row index into MainFrame.varvw and ignore a drop while it is -1.
        MainFrame.dragVarToTable = -1
        ' The selected items are the drag data, offered as a move.
        Me.DoDragDrop(Me.lstyvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        ' Any dragged data is accepted as a move; the drop handler decides what to do with it.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        MainFrame.curLstObj = Me.lstyvar
        ' Drop coordinates arrive in screen space, so they are converted to list coordinates to
        ' find the row under the pointer; GetItemAt gives Nothing when the drop lands below the
        ' last row, and that is passed on as the target.
        Dim p As Point = Me.lstyvar.PointToClient(New Point(e.X, e.Y))
        Dim item As ListViewItem = Me.lstyvar.GetItemAt(p.X, p.Y)
        dragDropTableListViewYvar(Me.lstyvar, item, "")
        '
        If Not Me.lblyvar.Font.Bold Then
            unboldlabel()
            Me.lblyvar.Font = New System.Drawing.Font(Me.lblyvar.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.GotFocus
        '
        unboldlabel()
        Me.lblyvar.Font = New System.Drawing.Font(Me.lblyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.lstyvar
        '
    End Sub

    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = Me.lstxvar
        If Not Me.lblxvar.Font.Bold Then
            unboldlabel()
            Me.lblxvar.Font = New System.Drawing.Font(Me.lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then showListviewContextMenu(Me.lstxvar)
    End Sub

    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        ' The X, adjusting and stratification lists all share this double-click action.
        showTableListViewTheVarCode()
        '
    End Sub

    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(Me.lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = Me.lstxvar
        Dim p As Point = Me.lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim item As ListViewItem = Me.lstxvar.GetItemAt(p.X, p.Y)
        Call dragDropTableListView(Me.lstxvar, item)
        '
        If Not Me.lblxvar.Font.Bold Then
            unboldlabel()
            Me.lblxvar.Font = New System.Drawing.Font(Me.lblxvar.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        '
        unboldlabel()
        Me.lblxvar.Font = New System.Drawing.Font(Me.lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.lstxvar
    End Sub

    Private Sub lstcovf_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseUp
        MainFrame.curLstObj = Me.lstcovf
        If Not Me.lblcovf.Font.Bold Then
            unboldlabel()
            Me.lblcovf.Font = New System.Drawing.Font(Me.lblcovf.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then showListviewContextMenu(Me.lstcovf)
    End Sub

    Private Sub lstcovf_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub

    Private Sub lstcovf_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcovf.ItemDrag
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(Me.lstcovf.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstcovf_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstcovf_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragDrop
        MainFrame.curLstObj = Me.lstcovf
        Dim p As Point = Me.lstcovf.PointToClient(New Point(e.X, e.Y))
        Dim item As ListViewItem = Me.lstcovf.GetItemAt(p.X, p.Y)
        Call dragDropTableListView(Me.lstcovf, item)
        '
        If Not Me.lblcovf.Font.Bold Then
            unboldlabel()
            Me.lblcovf.Font = New System.Drawing.Font(Me.lblcovf.Font, FontStyle.Bold)
        End If
    End Sub


    Private Sub lstcovf_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcovf.GotFocus
        '
        unboldlabel()
        Me.lblcovf.Font = New System.Drawing.Font(Me.lblcovf.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.lstcovf
    End Sub

    Private Sub lstcovp_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovp.MouseUp
        MainFrame.curLstObj = Me.lstcovp
        If Not Me.lblcovp.Font.Bold Then
            unboldlabel()
            Me.lblcovp.Font = New System.Drawing.Font(Me.lblcovp.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then showListviewContextMenu(Me.lstcovp)
    End Sub

    Private Sub lstcovp_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovp.MouseDoubleClick
        showTableListViewTheVarCode()
    End Sub

    Private Sub lstcovp_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcovp.ItemDrag
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(Me.lstcovp.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstcovp_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovp.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstcovp_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovp.DragDrop
        MainFrame.curLstObj = Me.lstcovp
        Dim p As Point = Me.lstcovp.PointToClient(New Point(e.X, e.Y))
        Dim item As ListViewItem = Me.lstcovp.GetItemAt(p.X, p.Y)
        Call dragDropTableListView(Me.lstcovp, item)
        '
        If Not Me.lblcovp.Font.Bold Then
            unboldlabel()
            Me.lblcovp.Font = New System.Drawing.Font(Me.lblcovp.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstcovp_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcovp.GotFocus
        '
        unboldlabel()
        Me.lblcovp.Font = New System.Drawing.Font(Me.lblcovp.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.lstcovp
    End Sub

    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        ' A drag that started in one of this form's lists leaves dragVarToTable at -1, so it is
        ' ignored here.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        ' Columns 2, 3 and 4 of the varvw row give name, label and a value that refuses the drop
        ' when blank or "0". The label is appended unless it equals the name ignoring case: "age"
        ' with "Age" gives age, "sex" with "Gender" gives "sex: Gender".
        Dim vname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim vlabel As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim vlabeln As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If vlabeln = "" Or vlabeln = "0" Then Exit Sub
        '
        If vlabel > "" And StrComp(vname, vlabel, CompareMethod.Text) <> 0 Then
            vname = vname + ": " + vlabel
        End If
        ' Setting the text fires cbxcolvar_textChanged, which switches the column option to item
        ' 0.
        Me.cbxcolvar.Text = vname
        '
        If Not Me.lblcolvar.Font.Bold Then
            unboldlabel()
            Me.lblcolvar.Font = New System.Drawing.Font(Me.lblcolvar.Font, FontStyle.Bold)
            ' MainFrame.curLstObj moves to this combo only when its label was not yet bold.
            MainFrame.curLstObj = Me.cbxcolvar
        End If
    End Sub

    Private Sub cbxcolvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolvar.GotFocus
        unboldlabel()
        Me.lblcolvar.Font = New System.Drawing.Font(Me.lblcolvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.cbxcolvar
        ' The variable items are rebuilt on each focus, with the same arguments loadform uses.
        addVar2Cbx(Me.cbxcolvar, 1, True)
    End Sub

    Private Sub cbxcolvar_textChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolvar.TextChanged
        If Me.cbxcolvar.Text.Trim > "" Then
            ' With a column variable, column titles come from it and option 0 is forced.
            showCbx2ColumnTitle(Me.lstcovp, Me.cbxcolvar.Text.Trim, "")
            Me.cbxcolumn.Text = Me.cbxcolumn.Items(0).ToString
        Else
            ' Without one, titles come from the Y list, a leftover option 0 is cleared, and a
            ' blank option is refilled in the order chkVariablesEntry uses: a single classed X
            ' gives 3, several Y give 1, several X give 2; otherwise it stays blank. Counts here
            ' are raw item counts, not countListViewVars.
            showVarList2ColumnTitle(Me.lstcovp, Me.lstyvar, "")
            '
            If Me.cbxcolumn.Text = Me.cbxcolumn.Items(0).ToString Then Me.cbxcolumn.Text = "" 'no colvar
            If Me.cbxcolumn.Text.Trim = "" Then
                Dim x_kn As Boolean = (Me.lstxvar.Items.Count = 1)
                Dim nofxvar As String = joinListViewVarClassName(Me.lstxvar, 3)
                If x_kn And nofxvar > "" Then
                    Me.cbxcolumn.Text = Me.cbxcolumn.Items(3).ToString ' categorial x
                ElseIf Me.lstyvar.Items.Count > 1 Then
                    Me.cbxcolumn.Text = Me.cbxcolumn.Items(1).ToString ' Y vars
                ElseIf Me.lstxvar.Items.Count > 1 Then
                    Me.cbxcolumn.Text = Me.cbxcolumn.Items(2).ToString ' X vars
                End If
            End If
        End If
    End Sub

    Private Sub cbxcolumn_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolumn.GotFocus
        unboldlabel()
        Me.lblcolumn.Font = New System.Drawing.Font(Me.lblcolumn.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.cbxcolumn
    End Sub

    Private Sub cbxcolumn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolumn.SelectedIndexChanged
        ' Setting the text to item 0 re-raises this event when the index changes; the nested call
        ' sets the same text and ends.
        If Me.cbxcolvar.Text.Trim > "" Then
            Me.cbxcolumn.Text = Me.cbxcolumn.Items(0).ToString
        Else
            ' Without a column variable, option 3 becomes 2 when more than one X item is listed or
            ' the X list has no class entries, e.g. two X rows and a pick of 3 end at 2. The
            ' assignment re-raises this event, which then leaves option 2 alone.
            If Me.lstxvar.Items.Count > 1 And Me.cbxcolumn.SelectedIndex = 3 Then
                Me.cbxcolumn.SelectedIndex = 2
            End If

            Dim x_kn As Boolean = (Me.cbxcolumn.SelectedIndex = 3)
            Dim nofxvar As String = joinListViewVarClassName(Me.lstxvar, 3)
            If x_kn And nofxvar = "" Then Me.cbxcolumn.SelectedIndex = 2
        End If
    End Sub

    Private Sub cbxcolprn_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolprn.GotFocus
        unboldlabel()
        Me.lblcolprn.Font = New System.Drawing.Font(Me.lblcolprn.Font, FontStyle.Bold)
        '
        MainFrame.curLstObj = Me.cbxcolprn
    End Sub

    Private Sub cbxdec_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxdec.GotFocus
        unboldlabel()
        Me.lbldec.Font = New System.Drawing.Font(Me.lbldec.Font, FontStyle.Bold)
        '
        MainFrame.curLstObj = Me.lbldec
    End Sub

    Private Sub cbxgeesubj_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxgeesubj_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragDrop
        ' Same drop handling as cbxcolvar_DragDrop, except that column 4 is not checked; the text
        ' change then sets or clears the GEE type.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim vname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim vlabel As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        If vlabel > "" And StrComp(vname, vlabel, CompareMethod.Text) <> 0 Then vname = vname + ": " + vlabel
        Me.cbxgeesubj.Text = vname
        '
        If Not Me.lblgeesubj.Font.Bold Then
            unboldlabel()
            Me.lblgeesubj.Font = New System.Drawing.Font(Me.lblgeesubj.Font, FontStyle.Bold)
            MainFrame.curLstObj = Me.cbxgeesubj
        End If
    End Sub

    Private Sub cbxgeesubj_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeesubj.GotFocus
        unboldlabel()
        Me.lblgeesubj.Font = New System.Drawing.Font(Me.lblgeesubj.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.lblgeesubj
    End Sub

    Private Sub cbxgeesubj_textchange(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeesubj.TextChanged
        If Me.cbxgeesubj.Text.Trim > "" Then 'has subject
            ' Entering a subject selects the first GEE type; clearing it blanks the type.
            Me.cbxgeetype.Text = Me.cbxgeetype.Items(0).ToString
        Else ' no subject
            Me.cbxgeetype.Text = ""
        End If
    End Sub

    Private Sub cbxgeetype_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeetype.GotFocus
        unboldlabel()
        Me.lblgeetype.Font = New System.Drawing.Font(Me.lblgeetype.Font, FontStyle.Bold)
        MainFrame.curLstObj = Me.lblgeetype
    End Sub
#End Region

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If Not chkVariablesEntry() Then Exit Sub
        Call getStrTbVset()
        Call saveTable(Me.txttitle.Text.Trim)
    End Sub

    Private Sub btnrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrefresh.Click
        Call refreshForm(Me)
    End Sub

    ''' <summary>
    ''' Shows a message and returns False at the first failed rule, or returns True. Y, X and
    ''' stratification lists must be non-empty, and getVarsType must give 1 for the stratification
    ''' list; a blank title becomes the default. The column option is then filled when blank, and
    ''' finally no variable may sit in two roles.
    ''' </summary>
    Public Function chkVariablesEntry() As Boolean
        Dim i As Integer
        Dim strx As String
        '
        If Me.txttitle.Text = "" Then Me.txttitle.Text = "Stratified analysis"
        '
        If Me.lstyvar.Items.Count < 1 Then
            MsgBox("Missing Outcome Variable!")
            Return False
        ElseIf Me.lstxvar.Items.Count < 1 Then
            MsgBox("Missing Risk Factors(x)!")
            Return False
        ElseIf Me.lstcovp.Items.Count < 1 Then
            MsgBox("Missing Stratified Variable!")
            Return False
        ElseIf getVarsType(Me.lstcovp) <> 1 Then
            MsgBox("Stratified variables should be categorical variables only")
            Return False
        End If
        '
        If Me.cbxcolvar.Text.Trim > "" Then Me.cbxcolumn.Text = Me.cbxcolumn.Items(0).ToString
        '
        If Me.cbxcolumn.Text.Trim = "" Then
            ' A blank option is filled in order: a single classed X gives 3, several Y give 1,
            ' several X give 2, else 1.
            Dim x_kn As Boolean = (Me.lstxvar.Items.Count = 1)
            Dim nofxvar As String = joinListViewVarClassName(Me.lstxvar, 3)
            If x_kn And nofxvar > "" Then
                Me.cbxcolumn.Text = Me.cbxcolumn.Items(3).ToString 'Categorical X
            ElseIf Me.lstyvar.Items.Count > 1 Then
                Me.cbxcolumn.Text = Me.cbxcolumn.Items(1).ToString 'Y vars
            ElseIf Me.lstxvar.Items.Count > 1 Then
                Me.cbxcolumn.Text = Me.cbxcolumn.Items(2).ToString 'X vars
            Else
                Me.cbxcolumn.Text = Me.cbxcolumn.Items(1).ToString 'Y vars
            End If
        End If
        '
        If Me.cbxcolumn.Text.Trim = "" Then
            MsgBox("Please select column options!") : Return False
        End If
        '
        Dim adjvar As String = ""
        If Me.lstcovf.Items.Count > 0 Then
            ' Names are joined with '*' and wrapped in '*', e.g. age and sex give "*age*sex*", so
            ' a search for "*age*" cannot match inside "*agegrp*".
            adjvar = "*" + joinListViewVarName(Me.lstcovf, 1, "*") + "*"
        End If
        '
        Dim rowvar As String = ""
        If Me.lstcovp.Items.Count > 0 Then
            rowvar = "*" + joinListViewVarName(Me.lstcovp, 1, "*") + "*"
        End If
        '
        Dim xvars As String = "*" + joinListViewVarName(Me.lstxvar, 1, "*") + "*"
        Dim yvars As String = "*" + joinListViewVarName(Me.lstyvar, 1, "*") + "*"
        Dim colvar As String = ""
        If Me.cbxcolvar.Text.Trim > "" Then
            ' The column variable is compared, ignoring case, with the adjusting, X, Y and row
            ' strings in that order; the first hit stops with a message.
            colvar = "*" + Trim(Split(Me.cbxcolvar.Text, ":")(0)) + "*"
            '
            If InStr(1, adjvar, colvar, CompareMethod.Text) > 0 Then
                MsgBox(colvar + " could not be both Adjusting and Stratified variable!")
                Return False
            End If
            If InStr(1, xvars, colvar, CompareMethod.Text) > 0 Then
                MsgBox(colvar + " could not be both Risk Factors(x) and Stratified variable!")
                Return False
            End If
            If InStr(1, yvars, colvar, CompareMethod.Text) > 0 Then
                MsgBox(colvar + " could not be both Outcome and Stratified variable!")
                Return False
            End If
            If InStr(1, rowvar, colvar, CompareMethod.Text) > 0 Then
                MsgBox(colvar + " could not be both Column and Row Stratified variable!")
                Return False
            End If
        End If
        '
        strx = ""
        For i = 0 To Me.lstyvar.Items.Count - 1
            ' Each Y name from column 1 is wrapped the same way and looked up in the X, adjusting
            ' and row strings; the message shows column 2 of that row. E.g. Y "sex" against xvars
            ' "*age*sex*" finds "*sex*" and fails.
            strx = "*" + Me.lstyvar.Items.Item(i).SubItems(1).Text.Trim + "*"
            If InStr(1, xvars, strx, CompareMethod.Text) > 0 Then
                MsgBox(Me.lstyvar.Items.Item(i).SubItems(2).Text + " could not be both Outcome and Risk Factors(X)!")
                Return False
            End If
            If InStr(1, adjvar, strx, CompareMethod.Text) > 0 Then
                MsgBox(Me.lstyvar.Items.Item(i).SubItems(2).Text + " could not be both Outcome and Adjusting variable!")
                Return False
            End If
            If InStr(1, rowvar, strx, CompareMethod.Text) > 0 Then
                MsgBox(Me.lstyvar.Items.Item(i).SubItems(2).Text + " could not be both Outcome and Stratified variable!")
                Return False
            End If

        Next
        '
        For i = 0 To Me.lstxvar.Items.Count - 1
            ' Each X name is checked against the adjusting and row strings, and each adjusting
            ' name against the row string below, so with the Y loop every pair of the four lists
            ' is tested.
            strx = "*" + Me.lstxvar.Items.Item(i).SubItems(1).Text.Trim + "*"
            If InStr(1, adjvar, strx, CompareMethod.Text) > 0 Then
                MsgBox(Me.lstxvar.Items.Item(i).SubItems(2).Text + " could not be both Risk Factors(X) and Adjusting variable!")
                Return False
            End If
            If InStr(1, rowvar, strx, CompareMethod.Text) > 0 Then
                MsgBox(Me.lstxvar.Items.Item(i).SubItems(2).Text + " could not be both Risk Factors(X) and Stratified variable!")
                Return False
            End If
        Next
        '
        For i = 0 To Me.lstcovf.Items.Count - 1
            strx = "*" + Me.lstcovf.Items.Item(i).SubItems(1).Text.Trim + "*"
            If InStr(1, rowvar, strx, CompareMethod.Text) > 0 Then
                MsgBox(Me.lstcovf.Items.Item(i).SubItems(2).Text + " could not be both Adjusting and Stratified variable!")
                Return False
            End If
        Next
        '
        If Me.cbxcolumn.Text.Trim = "" Then
            If Me.cbxcolvar.Text.Trim > "" Then
                Me.cbxcolumn.SelectedIndex = 0
            ElseIf Me.lstyvar.Items.Count > 1 Then
                Me.cbxcolumn.SelectedIndex = 1
            ElseIf Me.lstxvar.Items.Count > 1 Then
                Me.cbxcolumn.SelectedIndex = 2
            Else
                Dim nofxvar As String = joinListViewVarClassName(Me.lstxvar, 3)
                If nofxvar > "" And Me.lstxvar.Items.Count = 1 Then
                    Me.cbxcolumn.SelectedIndex = 3
                Else
                    MsgBox("Please select table columns!")
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        If Not chkVariablesEntry() Then Exit Sub
        '
        Call getStrTbVset()
        ' Code is written and run only when saveTable returns True.
        If saveTable(Me.txttitle.Text.Trim) Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub

    Private Sub btnaboutme_mouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show("About this module", Me.btnaboutme)
    End Sub

    Private Sub btnaboutme_mouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(Me.btnaboutme)
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        ' Help is looked up by the form's Name.
        Call showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        ' Only a right-button release opens the population condition editor; the label
        ' double-click below does the same.
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        '
        Call sltcondition(Me.cbxpopslt)
        '
    End Sub

    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        Call sltcondition(Me.cbxpopslt)
    End Sub
End Class
