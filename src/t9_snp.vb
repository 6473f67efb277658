''' <summary>
''' A Windows form for setting up a SNP association table: the user picks outcome variables, either
''' a SNP list or a pedigree file path, adjusting variables, a stratifying variable, GEE subject and
''' type, an ID variable and a population condition. loadform fills it in one of three ways: it
''' leaves it empty, seeds it from the a0 defaults, or restores saved table n from the
''' Chr(0)-delimited a0.strtbvset record. On save or run, chkVariablesEntry validates and trims the
''' entries, and getStrTbvset packs them into the parallel strtbparm/strtbvset strings in the field
''' order that import reads back. allsubs.saveTable then stores them. Focus, mouse and drop handlers
''' bold the label of the active control and record a target in MainFrame.curLstObj for the shared
''' routines. Enable/disable handlers keep the SNP list and the pedigree path mutually exclusive.
''' </summary>
Public Class t9_snp
    ''' <summary>
    ''' Table number given to loadform: 0 for a new table, above 0 for a saved one; it is not
    ''' updated when loadform gets -1.
    ''' </summary>
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    ''' <summary>
    ''' Values built by getStrTbvset, joined with Chr(0) in the same 14-field order as the names in
    ''' strtbparm; import reads a saved record of this layout back by index.
    ''' </summary>
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String

    ''' <summary>
    ''' The Run button is disabled only when a0.runpcsas and a0.readServerSettingPassed are both
    ''' False.
    ''' </summary>
    Private Sub t9_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainFrame.curFormObj = Me

        If a0.runpcsas = False Then
            btnrun.Text = "Run"
        End If

        If a0.runpcsas = False And a0.readServerSettingPassed = False Then
            btnrun.Enabled = False
        End If
        Me.MdiParent = MainFrame
        allsubs.setGEEtype(cbxgeetype)
    End Sub

    ''' <summary>
    ''' Passing -1 stores only the index and name and returns, so the combos and lists are not
    ''' filled.
    ''' </summary>
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        If importTableNumber = -1 Then
            Exit Sub
        End If
        ' The combo item lists are filled on every other call, before defaults or saved values are
        ' put into them.
        allsubs.addPopsltCbxItems(cbxpopslt)
        allsubs.addVar2Cbx(cbxcolvar, 1, True)
        allsubs.addVar2Cbx(cbxgeesubj, 0, True)
        allsubs.addVar2Cbx(cbxid, 2, True)
        unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        ' The outcome list starts as the active target, matching its bolded label.
        MainFrame.curLstObj = lstyvar
        thisTableNumber = importTableNumber
        If importTableNumber = 0 Then
            InitialInput()
        End If
        If importTableNumber > 0 Then
            import(importTableNumber)
        End If
        ' These defaults run after loading, so a saved title or condition wins; cbxpopslt needs at
        ' least one item or Items(0) fails.
        If txttitle.Text.Trim = "" Then
            txttitle.Text = "SNPs Association Test"
        End If
        If cbxpopslt.Text.Trim = "" Then
            cbxpopslt.Text = cbxpopslt.Items(0).ToString
        End If
    End Sub
    ''' <summary>
    ''' Seeds a new table from the a0 defaults; each combo is set only when its default is
    ''' non-empty.
    ''' </summary>
    Sub InitialInput()
        allsubs.refreshForm((Me))
        If a0.colvar > "" Then
            cbxcolvar.Text = a0.colvar
        End If
        If a0.geesubj > "" Then
            cbxgeesubj.Text = a0.geesubj
        End If
        ' Subject is set before type because setting a non-blank subject fires
        ' cbxgeesubj_textchanged, which resets the type to its first item.
        If a0.geetype > "" Then
            cbxgeetype.Text = a0.geetype
        End If
        ' When both outcome and predictor defaults are blank, covariates are skipped too, even if
        ' a0.covf or a0.covp is set.
        If CStr(Trim(a0.yvar)) = "" And CStr(Trim(a0.xvar)) = "" Then Exit Sub
        allsubs.inputvarStr2Listview(a0.yvar, lstyvar, True, 2)
        allsubs.inputvarStr2Listview(a0.xvar, lstxvar, False, 2)
        ' The two covariate strings are joined with Chr(0) into one input, so both sets land in
        ' lstcovf.
        allsubs.inputvarStr2Listview(a0.covf & Chr(0) & a0.covp, lstcovf, False, 2)
    End Sub

    ''' <summary>
    ''' With On Error Resume Next, a record with fewer fields makes the later indexes fail, and each
    ''' failing statement is skipped, leaving that control as this method found it.
    ''' </summary>
    Public Sub import(ByVal n As Integer)
        On Error Resume Next
        allsubs.refreshForm((Me))
        txttitle.Text = Split(a0.strtbtitle(n), Chr(0))(0)
        ' Field positions match getStrTbvset: 0 outcome, 1 dist, 2 link, 3 SNPs, 4 adjusting, 5
        ' stratifier, 7 subject, 8 type, 9 ped, 10 id, 11 condition; index 6 is not read back
        ' here.
        Dim strvset() As String = Split(a0.strtbvset(n), Chr(0))
        Dim yyvar As String = strvset(0)
        Dim ydist As String = strvset(1)
        Dim ylink As String = strvset(2)

        allsubs.varname2ListviewYvar(yyvar, ydist, ylink, lstyvar)

        lstxvar.Items.Clear()
        Dim xxvar As String = strvset(3)
        allsubs.varname2ListviewItem(xxvar, lstxvar)

        lstcovf.Items.Clear()
        Dim covvar As String = strvset(4)
        allsubs.varname2ListviewItem(covvar, lstcovf)

        Dim colvar As String = strvset(5)
        allsubs.varname2cbxtext(colvar, cbxcolvar)

        Dim geesubj As String = strvset(7)
        allsubs.varname2cbxtext(geesubj, cbxgeesubj)


        cbxgeetype.Text = strvset(8)

        txtped.Text = strvset(9)
        Dim strid As String = strvset(10)
        allsubs.varname2cbxtext(strid, cbxid)


        Dim strpopslt As String = strvset(11)
        allsubs.parmset2CbxPopslt(strpopslt, cbxpopslt)
    End Sub
    ''' <summary>
    ''' Resets every field label to regular; the focus, click and drop handlers call this before
    ''' bolding their own label, so one label at a time stands out.
    ''' </summary>
    Sub unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Regular)
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Regular)
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lblcovf.Font = New Font(lblcovf.Font, FontStyle.Regular)
        lblcolvar.Font = New Font(lblcolvar.Font, FontStyle.Regular)
        lblped.Font = New Font(lblped.Font, FontStyle.Regular)
        lblid.Font = New Font(lblid.Font, FontStyle.Regular)
        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Regular)
        lblgeetype.Font = New Font(lblgeetype.Font, FontStyle.Regular)
    End Sub


    ''' <summary>
    ''' Dim a(13) gives 14 slots, indexes 0 to 13, so strtbparm and strtbvset always hold 14 fields.
    ''' </summary>
    Sub getStrTbvset()
        Dim a(13) As String
        Dim b(13) As String


        a(0) = "yvar"
        ' Columns 1, 4 and 5 of the outcome list give names, distribution and link, each joined
        ' with spaces.
        b(0) = allsubs.joinListViewVarName(lstyvar, 1, " ")

        a(1) = "dist"
        b(1) = allsubs.joinListViewVarName(lstyvar, 4, " ")

        a(2) = "link"
        b(2) = allsubs.joinListViewVarName(lstyvar, 5, " ")

        a(3) = "snp"
        b(3) = allsubs.joinListViewVarName(lstxvar, 1, " ")

        a(4) = "adjvar"
        b(4) = allsubs.joinListViewVarName(lstcovf, 1, " ")

        a(5) = "byvar"
        ' Combo text may read "name: label"; splitting at ':' and trimming keeps the name, e.g.
        ' "age: Age at visit" becomes "age".
        b(5) = Trim(Split(cbxcolvar.Text, ":")(0))

        a(6) = "class"
        b(6) = allsubs.joinListViewVarClassName(lstcovf, 3)

        a(7) = "subject"
        b(7) = Trim(Split(cbxgeesubj.Text, ":")(0))

        a(8) = "type"
        b(8) = Trim(Split(cbxgeetype.Text, ":")(0))

        a(9) = "ped"
        b(9) = CStr(txtped.Text).Trim

        a(10) = "id"
        b(10) = Trim(Split(cbxid.Text, ":")(0))

        a(11) = "where"
        ' Unlike the other combos, the condition text is cut at ':' but not trimmed.
        b(11) = Split(cbxpopslt.Text, ":")(0)

        a(12) = "title"
        ' Title and outfile are left blank here; the title is passed separately to saveTable.
        b(12) = ""

        a(13) = "outfile"
        b(13) = ""

        strtbparm = Join(a, Chr(0))
        strtbvset = Join(b, Chr(0))
    End Sub
    Private Sub txttitle_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttitle.GotFocus
        unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Bold)
        MainFrame.curLstObj = txttitle
    End Sub
    Private Sub cbxpopslt_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxpopslt.GotFocus
        unboldlabel()
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxpopslt
    End Sub

    ''' <summary>
    ''' The bold check skips rebuilding the font when the label is already bold; a right-click opens
    ''' the outcome list's own context menu.
    ''' </summary>
    Private Sub lstyvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseUp
        MainFrame.curLstObj = lstyvar
        If lblyvar.Font.Bold = False Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            allsubs.showlstYvarContextMenu(lstyvar, 1, 0)
        End If
    End Sub

    ''' <summary>
    ''' Setting dragVarToTable to -1 marks a drag from this form's lists, so the combo drop
    ''' handlers, which need a row index into MainFrame.varvw, ignore it.
    ''' </summary>
    Private Sub lstyvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstyvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        MainFrame.curLstObj = lstyvar
        ' Drop coordinates arrive in screen space and are converted to list coordinates; GetItemAt
        ' returns Nothing when the drop lands below the last row.
        Dim p As Point = lstyvar.PointToClient(New Point(e.X, e.Y))
        Dim x As ListViewItem = lstyvar.GetItemAt(p.X, p.Y)
        allsubs.dragDropTableListViewYvar(lstyvar, x, "")
        If lblyvar.Font.Bold = False Then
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
        If lblxvar.Font.Bold = False Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            allsubs.showListviewContextMenu(lstxvar)

        End If

    End Sub
    ''' <summary>
    ''' A double-click shows the code of the variable through a shared routine.
    ''' </summary>
    Private Sub lstxvar_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub
    Private Sub lstxvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstxvar.SelectedItems, DragDropEffects.Move)
    End Sub

    Private Sub lstxvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar
        Dim p As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim x As ListViewItem = lstxvar.GetItemAt(p.X, p.Y)
        allsubs.dragDropTableListView(lstxvar, x)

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
    ''' <summary>
    ''' The pedigree controls are re-enabled and then disabled again if any SNP is listed, so SNP
    ''' variables and a .ped file can't both be given; txtped_textchanged does the reverse.
    ''' </summary>
    Private Sub lstxvar_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.LostFocus
        txtped.Enabled = True
        btnbrowse.Enabled = True
        cbxid.Enabled = True
        lblid.Enabled = True
        lblped.Enabled = True

        If lstxvar.Items.Count > 0 Then
            txtped.Enabled = False
            btnbrowse.Enabled = False
            cbxid.Enabled = False
            lblid.Enabled = False
            lblped.Enabled = False
        End If
    End Sub
    Private Sub lstcovf_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseUp

        MainFrame.curLstObj = lstcovf
        If lblcovf.Font.Bold = False Then
            unboldlabel()
            lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then

            allsubs.showListviewContextMenu(lstcovf)

        End If
    End Sub
    Private Sub lstcovf_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstcovf.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub
    Private Sub lstcovf_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcovf.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstcovf.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub lstcovf_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Same drop handling as the SNP list, aimed at the adjusting-variable list.
    ''' </summary>
    Private Sub lstcovf_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstcovf.DragDrop
        MainFrame.curLstObj = lstcovf
        Dim p As Point = lstcovf.PointToClient(New Point(e.X, e.Y))
        Dim x As ListViewItem = lstcovf.GetItemAt(p.X, p.Y)
        allsubs.dragDropTableListView(lstcovf, x)
        If lblcovf.Font.Bold = False Then
            unboldlabel()
            lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstcovf_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstcovf.GotFocus
        unboldlabel()
        lblcovf.Font = New Font(lblcovf.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstcovf
    End Sub

    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        ' Only drags from the main variable view carry a non-negative row index; subitems 2, 3 and
        ' 4 of that row give name, label and type.
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim varname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim varlb As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim vartype As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim

        ' A blank or "0" type rejects the drop, leaving the stratifier unchanged.
        If vartype = "" Or vartype = "0" Then Exit Sub
        ' The label is appended only when it differs from the name ignoring case: name "sex" with
        ' label "SEX" stays "sex", with label "Gender" it becomes "sex: Gender", which
        ' getStrTbvset splits back at ':'.
        If varlb > "" And StrComp(varname, varlb, CompareMethod.Text) <> 0 Then
            varname = varname & ": " & varlb
        End If
        cbxcolvar.Text = varname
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
    End Sub
    Private Sub cbxgeesubj_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Same as the stratifier drop, but without the variable-type check.
    ''' </summary>
    Private Sub cbxgeesubj_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim varname As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim varlb As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim

        If varlb > "" And StrComp(varname, varlb, CompareMethod.Text) <> 0 Then
            varname = varname & ": " & varlb
        End If
        cbxgeesubj.Text = varname
        If lblgeesubj.Font.Bold = False Then
            unboldlabel()
            lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Bold)
            MainFrame.curLstObj = cbxgeesubj
        End If
    End Sub

    Private Sub cbxgeesubj_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeesubj.GotFocus
        unboldlabel()
        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblgeesubj
    End Sub
    ''' <summary>
    ''' Any non-blank subject, whether typed or set in code, resets the GEE type to its first item.
    ''' </summary>
    Private Sub cbxgeesubj_textchanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeesubj.TextChanged
        If cbxgeesubj.Text.Trim > "" Then
            cbxgeetype.Text = cbxgeetype.Items(0).ToString
        End If
    End Sub
    Private Sub cbxgeetype_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeetype.GotFocus
        unboldlabel()
        lblgeetype.Font = New Font(lblgeetype.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblgeetype
    End Sub
    Private Sub cbxid_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxid.GotFocus
        unboldlabel()
        lblid.Font = New Font(lblid.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxid
    End Sub

    Private Sub txtped_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtped.GotFocus
        unboldlabel()
        lblped.Font = New Font(lblped.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblped
    End Sub
    ''' <summary>
    ''' A non-blank pedigree path disables the SNP list; clearing the path enables it again.
    ''' </summary>
    Private Sub txtped_textchanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtped.TextChanged
        lblxvar.Enabled = True
        lstxvar.Enabled = True

        If txtped.Text.Trim > "" Then
            lblxvar.Enabled = False
            lstxvar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reapplies the same rule after browsing, because the path may have changed through the
    ''' dialog.
    ''' </summary>
    Private Sub btnbrowse_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnbrowse.LostFocus
        lblxvar.Enabled = True
        lstxvar.Enabled = True

        If txtped.Text.Trim > "" Then
            lblxvar.Enabled = False
            lstxvar.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Cancelling the dialog leaves FileName empty, so the box keeps its old text.
    ''' </summary>
    Private Sub btnbrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbrowse.Click
        OpenFileDialog1.InitialDirectory = a0.wkpath

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "pedgree (*.ped)|*.ped"
        OpenFileDialog1.ShowDialog()
        Dim Filename As String = OpenFileDialog1.FileName.ToString
        If Filename > "" Then
            txtped.Text = Trim(Filename)
        Else
            Exit Sub
        End If
        ' The caret moves to the end so the file-name end of a long path stays visible.
        txtped.Select(txtped.Text.Length, 0)
    End Sub

    ''' <summary>
    ''' Validation runs first because it may clear fields or drop SNPs; the strings are built from
    ''' what is left.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If chkVariablesEntry() = False Then Exit Sub
        getStrTbvset()
        allsubs.saveTable(txttitle.Text.Trim)
    End Sub


    Private Sub btnrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrefresh.Click
        allsubs.refreshForm((Me))
    End Sub

    ''' <summary>
    ''' Returns False after showing the first problem found; on success the form may have been
    ''' changed, with disabled fields cleared and badly coded SNPs removed.
    ''' </summary>
    Function chkVariablesEntry() As Boolean
        If txttitle.Text = "" Then
            txttitle.Text = "SNPs Association test"
        End If

        If lstyvar.Items.Count() < 1 Then
            MsgBox("Missing Outcome Variable!")
            Return False
        End If

        ' An ID variable is required whenever a pedigree path is given.
        If CStr(txtped.Text).Trim > "" Then
            If cbxid.Text.Trim = "" Then
                MsgBox("Missing ID variable!")
                Return False
            End If
        End If

        ' Disabled controls lose their contents: with SNPs listed, the path and ID are cleared;
        ' with a path set, the SNP list is emptied.
        If txtped.Enabled = False Then txtped.Text = ""
        If cbxid.Enabled = False Then cbxid.Text = ""
        If lstxvar.Enabled = False Then lstxvar.Items.Clear()

        ' All listed SNPs must have variable type 1 according to getVarsType.
        If lstxvar.Items.Count > 0 Then
            Dim vtp As Integer = allsubs.getVarsType(lstxvar)
            If vtp <> 1 Then
                MsgBox("SNP should be categorical variables only")
                Return False
            End If

            ' Walks backward so RemoveAt doesn't shift rows not yet visited; column 0 holds the
            ' index into a0.vtxt and column 2 the display name.
            For i As Integer = lstxvar.Items.Count - 1 To 0 Step -1
                Dim snp As String = lstxvar.Items(i).SubItems(2).Text
                Dim snpvar As String = lstxvar.Items(i).SubItems(0).Text
                Dim strp() As String = Split(a0.vtxt(CInt(snpvar)), Chr(0))
                ' Tabs are stripped from field 2, e.g. "0", tab, "1", tab, "2" becomes "012" and
                ' passes, while "1", tab, "2", tab, "3" gives "123" and the SNP is removed; field
                ' 1 must also not exceed 3.
                Dim snpvlev As String = Trim(strp(2).Replace(Chr(9), ""))
                If strp(1) > 3 Or (snpvlev <> "012" And snpvlev <> "01" And snpvlev <> "12" And snpvlev <> "02") Then

                    MsgBox(snp & " was not coded as 0=AA 1=AB 2=BB, excluded!")
                    lstxvar.Items.RemoveAt(i)
                End If
            Next

        End If
        ' If every SNP was removed above and no path is set, validation fails here.
        If lstxvar.Items.Count < 1 And CStr(txtped.Text).Trim = "" Then
            MsgBox("Missing SNP Variable!")
            Return False
        End If

        ' Names are wrapped as *a*b* so InStr matches whole names: "*sex*" is found in
        ' "*age*sex*", but "*se*" is not; an empty adjvar never matches.
        Dim adjvar As String = ""
        If lstcovf.Items.Count > 0 Then
            adjvar = "*" & allsubs.joinListViewVarName(lstcovf, 1, "*") & "*"
        End If
        Dim snpvar1 As String = "*" & allsubs.joinListViewVarName(lstxvar, 1, "*") & "*"
        Dim yvar1 As String = "*" & allsubs.joinListViewVarName(lstyvar, 1, "*") & "*"
        ' bybar1 stays empty without a stratifier, so it adds nothing to the reserved-name string
        ' below.
        Dim bybar1 As String = ""
        If CStr(cbxcolvar.Text).Trim > "" Then
            bybar1 = "*" & Trim(Split(cbxcolvar.Text, ":")(0)) & "*"
            If InStr(1, adjvar, bybar1, CompareMethod.Text) > 0 Then
                MsgBox(bybar1 & " could not be both Adjusting and Stratified variable!")
                Return False
            End If
            If InStr(1, snpvar1, bybar1, CompareMethod.Text) > 0 Then
                MsgBox(bybar1 & " could not be both SNP and Stratified variable!")
                Return False
            End If
            If InStr(1, yvar1, bybar1, CompareMethod.Text) > 0 Then
                MsgBox(bybar1 & " could not be both Outcome and Stratified variable!")
                Return False
            End If
        End If


        Dim strvar As String = ""
        Dim i1 As Integer
        ' Column 1 of each row is the name, the same column joined into the lists above.
        For i1 = 0 To lstyvar.Items.Count - 1
            strvar = "*" & lstyvar.Items(i1).SubItems(1).Text.Trim & "*"
            If InStr(1, snpvar1, strvar, CompareMethod.Text) > 0 Then
                MsgBox(lstyvar.Items(i1).SubItems(2).Text & " could not be both Outcome and SNP!")
                Return False
            End If
            If InStr(1, adjvar, strvar, CompareMethod.Text) > 0 Then
                MsgBox(lstyvar.Items(i1).SubItems(2).Text & " could not be both Outcome and Adjusting variable!")
                Return False
            End If
        Next

        For i1 = 0 To lstxvar.Items.Count - 1
            strvar = "*" & lstxvar.Items(i1).SubItems(1).Text.Trim & "*"
            If InStr(1, adjvar, strvar, CompareMethod.Text) > 0 Then
                MsgBox(lstxvar.Items(i1).SubItems(2).Text & " could not be both SNP and Adjusting variable!")
                Return False
            End If
        Next


        ' Outcome y, SNPs s1 and s2, covariate age and stratifier sex give "*y*s1*s2*age**sex**",
        ' checked case-insensitively against the four reserved names.
        strvar = "*" & allsubs.joinListViewVarName(lstyvar, 1, "*") & "*" & allsubs.joinListViewVarName(lstxvar, 1, "*")
        strvar = strvar & "*" & allsubs.joinListViewVarName(lstcovf, 1, "*") & "*"
        strvar = strvar & bybar1 & "*"
        If InStr(1, strvar, "*agtype*", CompareMethod.Text) > 0 Or InStr(1, strvar, "*dgtype*", CompareMethod.Text) > 0 Or _
            InStr(1, strvar, "*rgtype*", CompareMethod.Text) > 0 Or InStr(1, strvar, "*snp*", CompareMethod.Text) > 0 Then
            MsgBox("agtype, dgtype, rgtype, snp: are reserved name, please change your variables to other names")
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Code is written and run only when saveTable reports success.
    ''' </summary>
    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        If chkVariablesEntry() = False Then Exit Sub
        getStrTbvset()
        If allsubs.saveTable(txttitle.Text.Trim) Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub

    ''' <summary>
    ''' Only shows the expected .ped layout; nothing here checks the chosen file against it.
    ''' </summary>
    Private Sub lblpedformat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblpedformat.Click
        Dim msg As String = ".PED file requirement:" & vbNewLine
        msg &= "1. 1st line lists SNP markers name, data starts from 2nd line" & vbNewLine
        msg &= "2. dataline starts with: ped_id id dad_id mom_id gender proband, and then alleles for each SNP" & vbNewLine
        msg &= "3. all data should be numeric (eg. 1=A 2=C 3=G 4=T), and space delimited"
        MsgBox(msg)
    End Sub

    ''' <summary>
    ''' Help is looked up by the form's Name.
    ''' </summary>
    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub btnaboutme_mouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show("About this module", CType(btnaboutme, IWin32Window))
    End Sub

    Private Sub btnaboutme_mouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(CType(btnaboutme, IWin32Window))
    End Sub

    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        allsubs.sltcondition(cbxpopslt)

    End Sub
    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        allsubs.sltcondition(cbxpopslt)
    End Sub

End Class
