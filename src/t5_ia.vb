''' <summary>
''' A form for choosing the variables for an interactions-test table: outcome (Y) variables,
''' exposures (X), up to three adjustment sets, a column effect-modifier, a row stratifier, GEE
''' subject and type, and display options. loadform fills it either from defaults (InitialInput) or
''' from a stored record (import). Changes to the lists cascade through getVarsType, setFormOnXtype,
''' countNmodels, initialModelObsOptions and initialRowOptions, which rebuild the dependent combo
''' boxes; selecting in cbxrow1 and cbxrow2 refills the next row combo. Save and Run call
''' chkVariablesEntry, then getStrTbVset, which writes 24 null-char-joined keys and values into
''' strtbparm and strtbvset, then saveTable. Run goes on to generate and run code only when
''' saveTable succeeds.
''' </summary>
Public Class t5_ia
    ''' <summary>
    ''' Table number passed to loadform: 0 means a new table filled from defaults, and a positive
    ''' number means a stored record to import. It is not updated when loadform exits early on -1.
    ''' </summary>
    Public thisTableNumber As Integer
    Public thisTableIndex As Integer
    ''' <summary>
    ''' Null-char-joined values built by getStrTbVset, in the same 24-slot order that import reads
    ''' back from a0.strtbvset.
    ''' </summary>
    Public strtbvset As String
    ''' <summary>
    ''' Null-char-joined key names matching strtbvset slot by slot, such as "yvar", "dist" and
    ''' "link".
    ''' </summary>
    Public strtbparm As String
    ''' <summary>
    ''' Set by getStrTbVset to "t5_iacx2" when the exposures are all numeric (type 1), and to
    ''' "t5_iacxx" otherwise.
    ''' </summary>
    Public sasCall As String
    ''' <summary>
    ''' Starts as the table name given to loadform. getStrTbVset then overwrites it with "t5_ia "
    ''' followed by sasCall.
    ''' </summary>
    Public sasmacLsbName As String


    Private Sub form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainFrame.curFormObj = Me
        ' When a0.runpcsas is False the button is labelled "Run". It is disabled only if
        ' a0.readServerSettingPassed is also False.
        If Not a0.runpcsas Then btnrun.Text = "Run"
        If Not a0.runpcsas And Not a0.readServerSettingPassed Then btnrun.Enabled = False
        Me.MdiParent = MainFrame

        ' Fills the GEE type list here, so cbxgeesubj_textchanged can later pick its first item.
        allsubs.setGEEtype(cbxgeetype)
    End Sub
    Public Sub loadform(ByVal importTableNumber As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        ' -1 records only the index and name and skips all population of the form, including the
        ' combo item lists that the defaults below read from.
        If importTableNumber = -1 Then Exit Sub

        allsubs.addPopsltCbxItems(cbxpopslt)
        allsubs.addVar2Cbx(cbxcolvar, 1, True)
        allsubs.addVar2Cbx(cbxbyvar, 1, True)
        ' The middle argument is 1 for the column and by-variable combos and 0 for the GEE subject
        ' combo.
        allsubs.addVar2Cbx(cbxgeesubj, 0, True)

        unboldlabel()
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        ' The Y list starts as the active control, matching the label that was just bolded.
        MainFrame.curLstObj = lstyvar

        thisTableNumber = importTableNumber
        ' 0 loads defaults from a0; a positive number imports the stored table n. Any other value
        ' leaves the controls empty for the defaults below.
        If importTableNumber = 0 Then
            InitialInput()
        End If

        If importTableNumber > 0 Then
            import(importTableNumber)
        End If

        If txttitle.Text.Trim = "" Then txttitle.Text = "Interactions test"
        ' These defaults run after import or InitialInput, so they fill only what those left
        ' blank. The column-print default is the second item, not the first.
        If cbxpopslt.Text.Trim = "" Then cbxpopslt.Text = cbxpopslt.Items(0).ToString
        If cbxdec.Text.Trim = "" Then cbxdec.Text = cbxdec.Items(0).ToString
        If cbxcolprn.Text.Trim = "" Then cbxcolprn.Text = cbxcolprn.Items(1).ToString
    End Sub

    Public Sub import(ByVal n As Integer)
        ' Any failing step, such as an index past the end of a short record, is skipped, so the
        ' controls for the missing fields keep their current values.
        On Error Resume Next
        allsubs.refreshForm(Me)
        Dim s() As String = Split(a0.strtbtitle(n), vbNullChar)
        txttitle.Text = s(0)

        ' Fields are read by position, and the positions match getStrTbVset. Slots 9 (class), 11
        ' (nmdl), 22 (title) and 23 (outfile) are not read back; the title comes from strtbtitle
        ' instead.
        s = Split(a0.strtbvset(n), vbNullChar)
        Dim yvar As String = s(0)
        Dim ydist As String = s(1)
        Dim ylink As String = s(2)
        allsubs.varname2ListviewYvar(yvar, ydist, ylink, lstyvar)

        Dim strxvar As String = s(3)
        allsubs.varname2ListviewItem(strxvar, lstxvar)

        Dim adj1 As String = s(4)
        allsubs.varname2ListviewItem(adj1, lstadj1)

        Dim adj2 As String = s(5)
        allsubs.varname2ListviewItem(adj2, lstadj2)

        Dim adj3 As String = s(6)
        allsubs.varname2ListviewItem(adj3, lstadj3)

        Dim strcolvar As String = s(7)
        allsubs.varname2cbxtext(strcolvar, cbxcolvar)

        Dim strbyvar As String = s(8)
        allsubs.varname2cbxtext(strbyvar, cbxbyvar)

        txtmdlname1.Text = s(13)
        txtmdlname2.Text = s(14)
        txtmdlname3.Text = s(15)

        ' Stored as SelectedIndex + 1, so "2" selects Items(1).
        cbxcolprn.Text = cbxcolprn.Items(CInt(s(16) - 1)).ToString

        Dim strvar As String = s(17)
        allsubs.varname2cbxtext(strvar, cbxgeesubj)
        cbxgeetype.Text = s(18)
        cbxdec.Text = s(19)

        strvar = s(21)
        allsubs.parmset2CbxPopslt(strvar, cbxpopslt)

        ' The model-observation and row lists must be rebuilt before their stored choices are
        ' applied, because these calls clear the items that the index on the next line needs.
        initialModelObsOptions()
        initialRowOptions()
        cbxmdlobs.Text = cbxmdlobs.Items(CInt(s(12) - 1)).ToString
        ' rorder holds codes separated by spaces, for example "Y X M", which maps to row1 "Y:
        ' Outcomes", row2 "X: Exposures" and row3 "M: Models". Only the first three codes are
        ' placed into combos.
        Dim rorder() As String = Split(s(10), " ")
        Dim rostr As String
        Dim i As Integer
        rostr = ""
        For i = 0 To UBound(rorder)
            If rorder(i) = "G" Then rostr = "G: Stratified groups"
            If rorder(i) = "Y" Then rostr = "Y: Outcomes"
            If rorder(i) = "X" Then rostr = "X: Exposures"
            If rorder(i) = "M" Then rostr = "M: Models"
            If i = 0 Then cbxrow1.Text = rostr
            If i = 1 Then cbxrow2.Text = rostr
            If i = 2 Then cbxrow3.Text = rostr
        Next

        ' The exposure type is applied last; it may clear adj2 and adj3 and rebuild the row
        ' options.
        If s(20) > "" Then
            setFormOnXtype(CInt(s(20)))
        End If

    End Sub

    Public Sub InitialInput()
        ' Clears the form first, then applies any non-blank defaults held in a0.
        allsubs.refreshForm(Me)

        If a0.colvar > "" Then cbxcolvar.Text = a0.colvar
        If a0.byvar > "" Then cbxbyvar.Text = a0.byvar
        If a0.geesubj > "" Then cbxgeesubj.Text = a0.geesubj
        If a0.geetype > "" Then cbxgeetype.Text = a0.geetype
        If a0.dec > "" Then cbxdec.Text = a0.dec

        ' With neither Y nor X defaults, the list views stay empty and the model and row options
        ' are not rebuilt here.
        If Trim(a0.yvar) = "" And Trim(a0.xvar) = "" Then Exit Sub

        Dim s As String = a0.yvar
        allsubs.inputvarStr2Listview(s, lstyvar, True, 2)

        s = a0.xvar
        allsubs.inputvarStr2Listview(s, lstxvar, False, 2)

        s = a0.covf
        allsubs.inputvarStr2Listview(s, lstadj1, False, 2)

        ' The second adjustment set is the first set's variables plus a0.covp, joined with the
        ' same null-char separator.
        s = a0.covf & vbNullChar & a0.covp
        allsubs.inputvarStr2Listview(s, lstadj2, False, 2)

        initialModelObsOptions()
        initialRowOptions()
    End Sub


    ''' <summary>
    ''' Builds the parallel key and value arrays from the current controls. Every slot is always
    ''' written, so both strings always have 24 fields, with blanks where nothing applies. It must
    ''' run before saveTable, because it also sets sasCall and sasmacLsbName.
    ''' </summary>
    Public Sub getStrTbVset()
        sasCall = ""
        Dim key(23), bfv(23) As String
        key(0) = "yvar"
        ' Column 1 of each list view supplies the variable names; for Y, columns 4 and 5 supply
        ' the dist and link values, each joined with spaces.
        bfv(0) = allsubs.joinListViewVarName(lstyvar, 1, " ")

        key(1) = "dist"
        bfv(1) = allsubs.joinListViewVarName(lstyvar, 4, " ")

        key(2) = "link"
        bfv(2) = allsubs.joinListViewVarName(lstyvar, 5, " ")

        key(3) = "xvar"
        bfv(3) = allsubs.joinListViewVarName(lstxvar, 1, " ")

        key(4) = "adj1"
        bfv(4) = allsubs.joinListViewVarName(lstadj1, 1, " ")

        key(5) = "adj2"
        bfv(5) = allsubs.joinListViewVarName(lstadj2, 1, " ")

        key(6) = "adj3"
        bfv(6) = allsubs.joinListViewVarName(lstadj3, 1, " ")

        key(7) = "colvar"
        ' Only the part of the combo text before ":" is kept, so "age: Age in years" stores "age".
        bfv(7) = Trim(Split(cbxcolvar.Text, ":")(0))

        key(8) = "byvar"
        bfv(8) = Trim(Split(cbxbyvar.Text, ":")(0))

        key(9) = "class"
        ' Class variables come from the X list (column 2) plus each non-empty adjustment list
        ' (column 3), joined by single spaces and trimmed.
        bfv(9) = allsubs.joinListViewVarClassName(lstxvar, 2)

        If bfv(4) > "" Then
            bfv(9) = Trim(bfv(9)) & " " & allsubs.joinListViewVarClassName(lstadj1, 3)
        End If

        If bfv(5) > "" Then
            bfv(9) = Trim(bfv(9)) & " " & allsubs.joinListViewVarClassName(lstadj2, 3)
        End If

        If bfv(6) > "" Then
            bfv(9) = Trim(bfv(9)) & " " & allsubs.joinListViewVarClassName(lstadj3, 3)
        End If
        bfv(9) = Trim(bfv(9))

        key(10) = "rorder"
        ' Codes are collected in row order; rows 2 and 3 are added only when the combo above was
        ' enabled. When cbxrow3 is enabled, its unselected items are appended. Example: with G, Y,
        ' M, X offered, row1 G, row2 Y and row3 M give "G Y M X".
        bfv(10) = Split(cbxrow1.Text.ToString, ":")(0)
        If cbxrow2.Text.Trim > "" And cbxrow1.Enabled = True Then bfv(10) = bfv(10) & " " & Split(cbxrow2.Text.ToString, ":")(0)
        If cbxrow3.Text.Trim > "" And cbxrow2.Enabled = True Then bfv(10) = bfv(10) & " " & Split(cbxrow3.Text.ToString, ":")(0)
        If cbxrow3.Enabled = True Then
            Dim i As Integer
            For i = 0 To cbxrow3.Items.Count - 1
                If cbxrow3.SelectedIndex <> i Then bfv(10) = bfv(10) & " " & Split(cbxrow3.Items(i).ToString, ":")(0)
            Next
        End If

        key(11) = "nmdl"
        ' countNmodels returns 1, 2 or 3; the integer is stored in a string slot and compared
        ' numerically below.
        bfv(11) = countNmodels()

        key(12) = "mdlobs"
        bfv(12) = Split(cbxmdlobs.Text.ToString, ":")(0)
        ' Defaults to option 1 when the model-observation combo is empty, which happens when only
        ' one model exists.
        If bfv(12) = "" Then bfv(12) = "1"

        key(13) = "mdlname1"
        bfv(13) = txtmdlname1.Text.Trim
        ' Default model names depend on whether adj1 is empty. With no adj1 and three models the
        ' names are "Crude", "Adjusted I" and "Adjusted II"; with adj1 present and two models they
        ' are "Model I" and "Model II".
        If bfv(13) = "" Then
            If Trim(bfv(4)) = "" Then
                bfv(13) = "Crude"
            Else
                bfv(13) = "Model I"
            End If
        End If

        key(14) = "mdlname2"
        bfv(14) = txtmdlname2.Text.Trim
        If bfv(14) = "" And bfv(11) > 1 Then
            bfv(14) = "Model II"
            If Trim(bfv(4)) = "" And bfv(11) = 2 Then bfv(14) = "Adjusted"
            If Trim(bfv(4)) = "" And bfv(11) = 3 Then bfv(14) = "Adjusted I"
        End If

        key(15) = "mdlname3"
        bfv(15) = txtmdlname3.Text.Trim
        If bfv(15) = "" And bfv(11) > 2 Then
            bfv(15) = "Model III"
            If Trim(bfv(4)) = "" And bfv(11) = 3 Then bfv(15) = "Adjusted II"
        End If

        ' A model name is kept only if its adjustment list has variables. nmdl can be 3 while adj2
        ' is empty, and that blanks mdlname2.
        If Trim(bfv(5)) = "" Then bfv(14) = ""
        If Trim(bfv(6)) = "" Then bfv(15) = ""


        ' Forces a selection so that the stored value is at least 1, which import converts back by
        ' subtracting 1.
        If cbxcolprn.SelectedIndex < 0 Then cbxcolprn.SelectedIndex = 0
        key(16) = "colprn"
        bfv(16) = cbxcolprn.SelectedIndex + 1

        key(17) = "subject"
        bfv(17) = Trim(Split(cbxgeesubj.Text, ":")(0))

        key(18) = "type"
        bfv(18) = Trim(Split(cbxgeetype.Text, ":")(0))

        key(19) = "dec"
        bfv(19) = cbxdec.Text.Trim

        key(20) = "xtype"
        ' getVarsType returns -1 (no types), 0 (all categorical), 1 (all numeric) or 2 (mixed).
        ' Only 1 selects the t5_iacx2 call.
        bfv(20) = getVarsType(lstxvar)

        If bfv(20) = 1 Then
            sasCall = "t5_iacx2"
        Else
            sasCall = "t5_iacxx"
        End If

        key(21) = "where"
        bfv(21) = Split(cbxpopslt.Text, ":")(0)

        key(22) = "title"
        bfv(22) = txttitle.Text.ToString

        key(23) = "outfile"
        bfv(23) = ""

        strtbparm = Join(key, vbNullChar)
        strtbvset = Join(bfv, vbNullChar)
        sasmacLsbName = "t5_ia " & sasCall
    End Sub

    ''' <summary>
    ''' Resets every field label to regular weight. Each focus or click handler calls this first and
    ''' then bolds its own label, so only one label is bold at a time.
    ''' </summary>
    Public Sub unboldlabel()
        lbltitle.Font = New Font(lbltitle.Font, FontStyle.Regular)
        lblpopslt.Font = New Font(lblpopslt.Font, FontStyle.Regular)
        lblyvar.Font = New Font(lblyvar.Font, FontStyle.Regular)
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Regular)
        lbladj1.Font = New Font(lbladj1.Font, FontStyle.Regular)
        lbladj2.Font = New Font(lbladj2.Font, FontStyle.Regular)
        lbladj3.Font = New Font(lbladj3.Font, FontStyle.Regular)
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Regular)
        lblrow1.Font = New Font(lblrow1.Font, FontStyle.Regular)
        lblrow2.Font = New Font(lblrow2.Font, FontStyle.Regular)
        lblrow3.Font = New Font(lblrow3.Font, FontStyle.Regular)
        lblcolprn.Font = New Font(lblcolprn.Font, FontStyle.Regular)
        lblmdlobs.Font = New Font(lblmdlobs.Font, FontStyle.Regular)
        lbldec.Font = New Font(lbldec.Font, FontStyle.Regular)
        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Regular)
        lblgeetype.Font = New Font(lblgeetype.Font, FontStyle.Regular)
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
    ''' A mouse-up sets this list as the current control and bolds its label only if it is not
    ''' already bold. A right click opens the Y-specific context menu.
    ''' </summary>
    Private Sub lstyvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstyvar.MouseUp
        MainFrame.curLstObj = lstyvar
        If Not lblyvar.Font.Bold Then
            unboldlabel()
            lblyvar.Font = New Font(lblyvar.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then allsubs.showlstYvarContextMenu(lstyvar, 1, 0)

    End Sub
    Private Sub lstyvar_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.ItemDrag
        ' Setting -1 marks this drag as coming from a list on this form; the combo drop handlers
        ' exit on it and accept only drags where MainFrame has set an index.
        MainFrame.dragVarToTable = -1
        Me.DoDragDrop(lstyvar.SelectedItems, DragDropEffects.Move)
    End Sub


    Private Sub lstyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstyvar.DragDrop
        MainFrame.curLstObj = lstyvar

        ' Drop coordinates arrive in screen space, so they are converted to client space to find
        ' the item under the cursor. lvi is Nothing when dropped below the last item.
        Dim p As Point = lstyvar.PointToClient(New Point(e.X, e.Y))
        Dim lvi As ListViewItem = lstyvar.GetItemAt(p.X, p.Y)
        allsubs.dragDropTableListViewYvar(lstyvar, lvi, "")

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

    ''' <summary>
    ''' The row options depend on the variable lists, so they are rebuilt on each selection change.
    ''' </summary>
    Private Sub lstyvar_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstyvar.SelectedIndexChanged
        initialRowOptions()
    End Sub

    Private Sub lstxvar_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstxvar.MouseUp
        MainFrame.curLstObj = lstxvar
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(lstxvar)
    End Sub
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

    ''' <summary>
    ''' After the drop, the exposure list is reclassified. A mixed result shows a message, removes
    ''' the last item in the list and classifies again before the form is adjusted.
    ''' </summary>
    Private Sub lstxvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstxvar.DragDrop
        MainFrame.curLstObj = lstxvar

        Dim p As Point = lstxvar.PointToClient(New Point(e.X, e.Y))
        Dim lvi As ListViewItem = lstxvar.GetItemAt(p.X, p.Y)
        allsubs.dragDropTableListView(lstxvar, lvi)
        If Not lblxvar.Font.Bold Then
            unboldlabel()
            lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        End If

        Dim xtype As Integer = getVarsType(lstxvar)
        Select Case xtype
            Case 2
                MsgBox("Risk factors(X) could be either continuous or categorical, but could not be both, please re-select!")
                lstxvar.Items(lstxvar.Items.Count - 1).Remove()
                xtype = getVarsType(lstxvar)
        End Select
        setFormOnXtype(xtype)
    End Sub
    Private Sub lstxvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstxvar.GotFocus
        unboldlabel()
        lblxvar.Font = New Font(lblxvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstxvar
    End Sub

    ''' <summary>
    ''' Everything is enabled first, so switching from one type to another restores controls that
    ''' the earlier type disabled. Type 2 disables the column variable and Save; type 1 disables and
    ''' empties adj2 and adj3 and disables model-observation and row options. The final row rebuild
    ''' sets the row combos' enabled state again.
    ''' </summary>
    Sub setFormOnXtype(ByVal xtype As Integer)
        lblcolprn.Enabled = True
        cbxcolvar.Enabled = True
        btnsave.Enabled = True
        lbladj2.Enabled = True
        lstadj2.Enabled = True
        txtmdlname2.Enabled = True
        lbladj3.Enabled = True
        lstadj3.Enabled = True
        txtmdlname3.Enabled = True
        lblmdlobs.Enabled = True
        cbxmdlobs.Enabled = True
        lblrow1.Enabled = True
        cbxrow1.Enabled = True
        lblrow2.Enabled = True
        cbxrow2.Enabled = True
        lblrow3.Enabled = True
        cbxrow3.Enabled = True

        If xtype = 2 Then
            lblcolprn.Enabled = False
            cbxcolvar.Enabled = False
            btnsave.Enabled = False
        ElseIf xtype = 1 Then
            lbladj2.Enabled = False
            lstadj2.Enabled = False
            txtmdlname2.Enabled = False
            lbladj3.Enabled = False
            lstadj3.Enabled = False
            txtmdlname3.Enabled = False
            lblmdlobs.Enabled = False
            cbxmdlobs.Enabled = False
            lblrow1.Enabled = False
            cbxrow1.Enabled = False
            lblrow2.Enabled = False
            cbxrow2.Enabled = False
            lblrow3.Enabled = False
            cbxrow3.Enabled = False
            lstadj2.Items.Clear()
            lstadj3.Items.Clear()
        End If
        initialRowOptions()
    End Sub

    ''' <summary>
    ''' Counts items by column 3 of the list: "0" counts as one kind, any other non-blank text as
    ''' the other, and blank is ignored. Example: "0", "0", "1" gives 2. An empty list, or one with
    ''' only blank column 3, gives -1.
    ''' </summary>
    Function getVarsType(ByRef theListview As Object) As Integer
        Dim n, nn, nc As Integer
        n = 0
        nn = 0
        nc = 0
        getVarsType = -1
        Dim t As String = ""
        For j = 0 To theListview.items.count - 1
            t = theListview.items(j).subitems(3).text.trim
            If t > "" Then
                n = n + 1
                If t = "0" Then
                    nc = nc + 1
                Else
                    nn = nn + 1
                End If
            End If
        Next
        If nc > 0 And nn > 0 Then
            getVarsType = 2 'mixed
        ElseIf nc > 0 Then
            getVarsType = 0 'categorical
        ElseIf nn > 0 Then
            getVarsType = 1 'numeric
        End If
    End Function

    Private Sub lstadj1_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj1.MouseUp
        MainFrame.curLstObj = lstadj1
        If Not lbladj1.Font.Bold Then
            unboldlabel()
            lbladj1.Font = New Font(lbladj1.Font, FontStyle.Bold)
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(lstadj1)
    End Sub
    Private Sub lstadj1_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj1.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub
    Private Sub lstadj1_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj1.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstadj1.SelectedItems, DragDropEffects.Move)
    End Sub


    Private Sub lstadj1_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj1.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstadj1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj1.DragDrop
        MainFrame.curLstObj = lstadj1

        Dim p As Point = lstadj1.PointToClient(New Point(e.X, e.Y))
        Dim lvi As ListViewItem = lstadj1.GetItemAt(p.X, p.Y)
        allsubs.dragDropTableListView(lstadj1, lvi)
        If Not lbladj1.Font.Bold Then
            unboldlabel()
            lbladj1.Font = New Font(lbladj1.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstadj1_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj1.GotFocus
        unboldlabel()
        lbladj1.Font = New Font(lbladj1.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstadj1
    End Sub

    Private Sub lstadj2_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj2.MouseUp
        MainFrame.curLstObj = lstadj2
        If Not lbladj2.Font.Bold Then
            unboldlabel()
            lbladj2.Font = New Font(lbladj2.Font, FontStyle.Bold)
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(lstadj2)
    End Sub
    Private Sub lstadj2_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj2.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub

    Private Sub lstadj2_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj2.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstadj2.SelectedItems, DragDropEffects.Move)
    End Sub


    Private Sub lstadj2_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj2.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstadj2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj2.DragDrop
        MainFrame.curLstObj = lstadj2

        Dim p As Point = lstadj2.PointToClient(New Point(e.X, e.Y))
        Dim lvi As ListViewItem = lstadj2.GetItemAt(p.X, p.Y)
        allsubs.dragDropTableListView(lstadj2, lvi)
        If Not lbladj2.Font.Bold Then
            unboldlabel()
            lbladj2.Font = New Font(lbladj2.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstadj2_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj2.GotFocus
        unboldlabel()
        lbladj2.Font = New Font(lbladj2.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstadj2

    End Sub
    ''' <summary>
    ''' Adding or removing adj2 or adj3 variables changes the model count, so the model-observation
    ''' options and rows are rebuilt.
    ''' </summary>
    Private Sub lstadj2_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj2.SelectedIndexChanged
        initialModelObsOptions()
    End Sub

    Private Sub lstadj3_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj3.MouseUp
        MainFrame.curLstObj = lstadj3
        If Not lbladj3.Font.Bold Then
            unboldlabel()
            lbladj3.Font = New Font(lbladj3.Font, FontStyle.Bold)
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then allsubs.showListviewContextMenu(lstadj3)
    End Sub
    Private Sub lstadj3_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstadj3.MouseDoubleClick
        allsubs.showTableListViewTheVarCode()
    End Sub
    Private Sub lstadj3_drag(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj3.ItemDrag
        MainFrame.dragVarToTable = -1
        DoDragDrop(lstadj3.SelectedItems, DragDropEffects.Move)
    End Sub


    Private Sub lstadj3_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj3.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub lstadj3_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstadj3.DragDrop
        MainFrame.curLstObj = lstadj3

        Dim p As Point = lstadj3.PointToClient(New Point(e.X, e.Y))
        Dim lvi As ListViewItem = lstadj3.GetItemAt(p.X, p.Y)
        allsubs.dragDropTableListView(lstadj3, lvi)
        If Not lbladj3.Font.Bold Then
            unboldlabel()
            lbladj3.Font = New Font(lbladj3.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub lstadj3_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj3.GotFocus
        unboldlabel()
        lbladj3.Font = New Font(lbladj3.Font, FontStyle.Bold)
        MainFrame.curLstObj = lstadj3
    End Sub
    Private Sub lstadj3_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstadj3.SelectedIndexChanged
        initialModelObsOptions()
    End Sub

    ''' <summary>
    ''' Counts models from the adjustment lists: adj3 non-empty gives 3 even when adj2 is empty,
    ''' adj2 alone gives 2, and otherwise 1. adj1 never changes the count.
    ''' </summary>
    Function countNmodels() As Integer
        countNmodels = 1
        If lstadj3.Items.Count > 0 Then
            countNmodels = 3
        ElseIf lstadj2.Items.Count > 0 Then
            countNmodels = 2
        End If
    End Function
    ''' <summary>
    ''' Refills the model-observation choices for the current model count: none for 1 model, four
    ''' for 2 models, and five for 3 models. The first item is selected when the text is blank, and
    ''' the row options are rebuilt because "M: Models" depends on the same count.
    ''' </summary>
    Sub initialModelObsOptions()
        Dim nmdl As Integer = countNmodels()
        cbxmdlobs.Items.Clear()
        If nmdl = 1 Then
            cbxmdlobs.Enabled = False
            lblmdlobs.Enabled = False
        End If
        If nmdl > 1 Then
            cbxmdlobs.Items.Add("1: Each model use it's available obs.")
            cbxmdlobs.Items.Add("2: All model use obs. with completed data")
            cbxmdlobs.Items.Add("3: Model I use obs. with completed data")
            cbxmdlobs.Items.Add("4: Model II use obs with completed data")
        End If
        If nmdl > 2 Then
            cbxmdlobs.Items.Add("5: Model III use obs. with completed data")
        End If
        If nmdl > 1 Then
            cbxmdlobs.Enabled = True
            lblmdlobs.Enabled = True
        Else
            cbxmdlobs.Enabled = False
            lblmdlobs.Enabled = False
        End If
        If cbxmdlobs.Text.Trim = "" And cbxmdlobs.Items.Count > 0 Then cbxmdlobs.Text = cbxmdlobs.Items(0).ToString
        initialRowOptions()
    End Sub


    Private Sub cbxmdlobs_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxmdlobs.GotFocus
        lblmdlobs.Font = New Font(lblmdlobs.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxmdlobs
    End Sub

    Private Sub cbxcolvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Accepts only drags from MainFrame.varvw, where dragVarToTable holds the source row; drags
    ''' from this form's lists set it to -1 and are ignored. Rows whose column 4 is blank or "0" are
    ''' rejected.
    ''' </summary>
    Private Sub cbxcolvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxcolvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim strvar As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim strvarName As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim strtype As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If strtype = "" Or strtype = "0" Then
            Exit Sub
        End If
        ' The text becomes the column 2 value, followed by ": " and the column 3 value when that
        ' is non-blank and differs ignoring case. getStrTbVset later keeps only the part before
        ' ":".
        If strvarName > "" And StrComp(strvar, strvarName, CompareMethod.Text) <> 0 Then strvar = strvar & ": " & strvarName
        cbxcolvar.Text = strvar
        'cbxcolvar is a drop-down menu, we do not actually need to set curListObj as cbxcolvar,
        'Just as a mark for the other dropdown menu selection when key down event was fired  
        MainFrame.curLstObj = cbxcolvar

    End Sub
    Private Sub cbxcolvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolvar.GotFocus
        unboldlabel()
        MainFrame.curLstObj = cbxcolvar
        ' The item list is refilled on each focus so it reflects the current variable list.
        allsubs.addVar2Cbx(cbxcolvar, 1, True)
    End Sub

    Private Sub cbxbyvar_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub cbxbyvar_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxbyvar.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim strvar As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim strvarName As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        Dim strtype As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(4).Text.Trim
        If strtype = "" Or strtype = "0" Then
            Exit Sub
        End If
        If strvarName > "" And StrComp(strvar, strvarName, CompareMethod.Text) <> 0 Then strvar = strvar & ": " & strvarName
        ' The by-variable is left unchanged when it would equal the column variable, compared
        ' ignoring case.
        If StrComp(strvar, cbxcolvar.Text.Trim, CompareMethod.Text) <> 0 Then cbxbyvar.Text = strvar
        If Not lblbyvar.Font.Bold Then
            unboldlabel()
            lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)

            'cbxbyvar is a drop-down menu, we do not actually need to set curListObj as cbxbyvar,
            'Just as a mark for the other dropdown menu selection when key down event was fired
            MainFrame.curLstObj = cbxbyvar
        End If

    End Sub
    Private Sub cbxbyvar_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxbyvar.GotFocus
        unboldlabel()
        lblbyvar.Font = New Font(lblbyvar.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxbyvar
        allsubs.addVar2Cbx(cbxbyvar, 1, True)
    End Sub
    ''' <summary>
    ''' The "G: Stratified groups" row option exists only while a by-variable is set, so rows are
    ''' rebuilt on each text change.
    ''' </summary>
    Private Sub cbxbyvar_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxbyvar.TextChanged
        initialRowOptions()
    End Sub

    ''' <summary>
    ''' Rebuilds cbxrow1 from scratch and disables all three row combos. It offers G if a
    ''' by-variable is set, always Y, M if there are 2 or more models, and X if there are 2 or more
    ''' exposures or the exposure type is 1 or 2. Selecting index 0 raises
    ''' cbxrow1_SelectedIndexChanged, which fills cbxrow2. Example: a by-variable, one model and one
    ''' categorical X give [G, Y], which is enabled.
    ''' </summary>
    Sub initialRowOptions()
        cbxrow1.Items.Clear()
        cbxrow2.Items.Clear()
        cbxrow3.Items.Clear()
        cbxrow1.Enabled = False
        lblrow1.Enabled = False
        cbxrow2.Enabled = False
        lblrow2.Enabled = False
        cbxrow3.Enabled = False
        lblrow3.Enabled = False

        If cbxbyvar.Text.Trim > "" Then cbxrow1.Items.Add("G: Stratified groups")

        Dim naxis As Integer = countNmodels()
        Dim ny As Integer = allsubs.countListViewVars(lstxvar)
        Dim ntype As Integer = getVarsType(lstxvar)

        cbxrow1.Items.Add("Y: Outcomes")
        If naxis > 1 Then cbxrow1.Items.Add("M: Models")
        If ny > 1 Or ntype >= 1 Then cbxrow1.Items.Add("X: Exposures")
        ' Clearing the items resets the selection to -1, so this always selects the first option
        ' after a rebuild.
        If cbxrow1.Items.Count > 0 Then
            If cbxrow1.SelectedIndex < 0 Then cbxrow1.SelectedIndex = 0
        End If
        If cbxrow1.Items.Count > 1 Then
            cbxrow1.Enabled = True
            lblrow1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Row 2 offers every row-1 option except the one selected. Example: [G, Y, M, X] with Y
    ''' selected gives [G, M, X] and selects G, which in turn fills row 3 with [M, X].
    ''' </summary>
    Private Sub cbxrow1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxrow1.SelectedIndexChanged
        cbxrow2.Items.Clear()
        cbxrow2.Text = ""
        Dim i As Integer
        For i = 0 To cbxrow1.Items.Count - 1
            ' Items are copied by position, so row 2 keeps the same relative order as row 1.
            If i <> cbxrow1.SelectedIndex Then cbxrow2.Items.Add(cbxrow1.Items(i))
        Next
        If cbxrow2.Items.Count > 0 Then
            If cbxrow2.SelectedIndex < 0 Then cbxrow2.SelectedIndex = 0
        End If
        If cbxrow2.Items.Count > 1 Then
            cbxrow2.Enabled = True
            lblrow2.Enabled = True
        End If
    End Sub
    Private Sub cbxrow1_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxrow1.GotFocus
        unboldlabel()
        lblrow1.Font = New Font(lblrow1.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxrow1
    End Sub
    ''' <summary>
    ''' Row 3 is built from row 2 the same way, leaving out row 2's selection. It is enabled only
    ''' when two or more options remain.
    ''' </summary>
    Private Sub cbxrow2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxrow2.SelectedIndexChanged
        cbxrow3.Items.Clear()
        cbxrow3.Text = ""
        Dim i As Integer
        For i = 0 To cbxrow2.Items.Count - 1
            If i <> cbxrow2.SelectedIndex Then cbxrow3.Items.Add(cbxrow2.Items(i))
        Next

        If cbxrow3.Items.Count > 0 Then
            If cbxrow3.SelectedIndex < 0 Then cbxrow3.SelectedIndex = 0
        End If
        If cbxrow3.Items.Count > 1 Then
            cbxrow3.Enabled = True
            lblrow3.Enabled = True
        End If
    End Sub
    Private Sub cbxrow2_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxrow2.GotFocus
        unboldlabel()
        lblrow2.Font = New Font(lblrow2.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxrow2
    End Sub
    Private Sub cbxrow3_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxrow3.GotFocus
        unboldlabel()
        lblrow3.Font = New Font(lblrow3.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxrow3
    End Sub
    ''' <summary>
    ''' Runs on focus, not on text change; it bolds the adjustment label that pairs with this model
    ''' name.
    ''' </summary>
    Private Sub txtmdlname1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmdlname1.GotFocus
        unboldlabel()
        lbladj1.Font = New Font(lbladj1.Font, FontStyle.Bold)
    End Sub

    Private Sub txtmdlname2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmdlname2.GotFocus
        unboldlabel()
        lbladj2.Font = New Font(lbladj2.Font, FontStyle.Bold)

    End Sub

    Private Sub txtmdlname3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmdlname3.GotFocus
        unboldlabel()
        lbladj3.Font = New Font(lbladj3.Font, FontStyle.Bold)
    End Sub


    Private Sub cbxcolprn_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxcolprn.GotFocus
        unboldlabel()
        lblcolprn.Font = New Font(lblcolprn.Font, FontStyle.Bold)
        MainFrame.curLstObj = cbxcolprn
    End Sub

    Private Sub cbxdec_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxdec.GotFocus
        unboldlabel()
        lbldec.Font = New Font(lbldec.Font, FontStyle.Bold)
        MainFrame.curLstObj = lbldec
    End Sub

    Private Sub cbxgeesubj_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Accepts the same MainFrame.varvw drags as the column combo, but performs no type check, so
    ''' any variable can become the GEE subject.
    ''' </summary>
    Private Sub cbxgeesubj_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cbxgeesubj.DragDrop
        If MainFrame.dragVarToTable < 0 Then Exit Sub
        Dim strvar As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(2).Text.Trim
        Dim strvarName As String = MainFrame.varvw.Items(MainFrame.dragVarToTable).SubItems(3).Text.Trim
        If strvarName > "" And StrComp(strvar, strvarName, CompareMethod.Text) <> 0 Then strvar = strvar & ": " & strvarName

        cbxgeesubj.Text = strvar
        If Not lblgeesubj.Font.Bold Then
            unboldlabel()
            lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Bold)

            'cbxgeesubj is a drop-down menu, we do not actually need to set curListObj as cbxgeesubj,
            'Just as a mark for the other dropdown menu selection when key down event was fired
            MainFrame.curLstObj = cbxgeesubj
        End If
    End Sub
    Private Sub cbxgeesubj_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeesubj.GotFocus
        unboldlabel()
        lblgeesubj.Font = New Font(lblgeesubj.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblgeesubj
    End Sub
    ''' <summary>
    ''' A non-blank subject selects the first GEE type; clearing the subject also clears the type.
    ''' </summary>
    Private Sub cbxgeesubj_textchanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeesubj.TextChanged
        If cbxgeesubj.Text.Trim > "" Then
            cbxgeetype.Text = cbxgeetype.Items(0).ToString
        Else
            cbxgeetype.Text = ""
        End If
    End Sub

    Private Sub cbxgeetype_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxgeetype.GotFocus
        unboldlabel()
        lblgeetype.Font = New Font(lblgeetype.Font, FontStyle.Bold)
        MainFrame.curLstObj = lblgeetype
    End Sub

    ''' <summary>
    ''' Validation runs before the values are built, so an invalid form never reaches saveTable.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If chkVariablesEntry() = False Then Exit Sub
        getStrTbVset()
        saveTable(txttitle.Text.Trim)
    End Sub


    Private Sub btnrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrefresh.Click
        allsubs.refreshForm(Me)
        ' Clearing the by-variable raises its TextChanged handler, which rebuilds the row options
        ' without "G".
        cbxbyvar.Text = ""
    End Sub

    ''' <summary>
    ''' Checks for overlaps among Y, X, adjustment, column and by-variables. Names are wrapped in
    ''' "*" so that InStr matches whole names only: "*age*" does not match inside "*agegrp*". A
    ''' blank title is filled in here as a side effect. Returns False after the first message shown.
    ''' </summary>
    Function chkVariablesEntry() As Boolean
        If txttitle.Text = "" Then txttitle.Text = "Interactions test"
        If lstyvar.Items.Count < 1 Then
            MsgBox("Missing Outcome Variable!")
            Return False
        End If
        If lstxvar.Items.Count < 1 Then
            MsgBox("Missing Risk Factors(X)!")
            Return False
        End If
        Dim strAdjVars As String = ""
        If lstadj1.Items.Count > 0 Then strAdjVars = strAdjVars & "*" & allsubs.joinListViewVarName(lstadj1, 1, "*")
        If lstadj2.Items.Count > 0 Then strAdjVars = strAdjVars & "*" & allsubs.joinListViewVarName(lstadj2, 1, "*")
        If lstadj3.Items.Count > 0 Then strAdjVars = strAdjVars & "*" & allsubs.joinListViewVarName(lstadj3, 1, "*")

        ' The adjustment string starts and ends with "*", for example "*a*b*c*", so every name is
        ' bounded on both sides.
        If strAdjVars > "" Then strAdjVars = strAdjVars & "*"

        Dim strXvar As String = "*" & allsubs.joinListViewVarName(lstxvar, 1, "*") & "*"
        Dim strYvar As String = "*" & allsubs.joinListViewVarName(lstyvar, 1, "*") & "*"

        ' The column and by-variable are compared as full combo text, ignoring case; a blank
        ' by-variable never triggers this.
        If StrComp(cbxcolvar.Text, cbxbyvar.Text, CompareMethod.Text) = 0 And cbxbyvar.Text.Trim > "" Then
            MsgBox(cbxcolvar.Text & " should not be both Effect modifier and Row startafied variable!")
            Return False
        End If

        Dim stradjVar As String = ""
        If cbxcolvar.Text.Trim > "" Then
            ' Only the name before ":" is tested against the Y, X and adjustment lists.
            stradjVar = "*" & Trim(Split(cbxcolvar.Text, ":")(0)) & "*"
            If strAdjVars > "" Then
                If InStr(1, strAdjVars, stradjVar, CompareMethod.Text) > 0 Then
                    MsgBox(stradjVar & " could not be both Adjusting and Stratified variable!")
                    Return False
                End If
            End If

            If InStr(1, strXvar, stradjVar, CompareMethod.Text) > 0 Then
                MsgBox(stradjVar & " could not be both stratified and Risk Factors(X)!")
                Return False
            End If
            If InStr(1, strYvar, stradjVar, CompareMethod.Text) > 0 Then
                MsgBox(stradjVar & " could not be both stratified and outcome variable!")
                Return False
            End If
        End If


        Dim strbyVar As String = ""
        If cbxbyvar.Text.Trim > "" Then
            strbyVar = "*" & Trim(Split(cbxbyvar.Text, ":")(0)) & "*"
            If strAdjVars > "" Then
                If InStr(1, strAdjVars, strbyVar, CompareMethod.Text) > 0 Then
                    MsgBox(strbyVar & " could not be both Adjusting and Stratified variable!")
                    Return False
                End If
            End If

            If InStr(1, strXvar, strbyVar, CompareMethod.Text) > 0 Then
                MsgBox(strbyVar & " could not be both stratified and Risk Factors(X)!")
                Return False
            End If
            If InStr(1, strYvar, strbyVar, CompareMethod.Text) > 0 Then
                MsgBox(strbyVar & " could not be both stratified and outcome variable!")
                Return False
            End If
        End If


        Dim svarname As String = ""
        Dim ndx As Integer
        ' Each outcome name is checked against both exposures and adjustments; the message uses
        ' column 2 of the Y item.
        For ndx = 0 To lstyvar.Items.Count - 1
            svarname = "*" & lstyvar.Items(ndx).SubItems(1).Text.Trim & "*"
            If InStr(1, strXvar, svarname, CompareMethod.Text) > 0 Then
                MsgBox(lstyvar.Items(ndx).SubItems(2).Text & " could not be both Outcome and Risk Factors(X)!")
                Return False
            End If
            If strAdjVars > "" Then
                If InStr(1, strAdjVars, svarname, CompareMethod.Text) > 0 Then
                    MsgBox(lstyvar.Items(ndx).SubItems(2).Text & " could not be both Outcome and Adjusted variable!")
                    Return False
                End If
            End If
        Next

        Return True
    End Function

    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        If chkVariablesEntry() = False Then Exit Sub

        getStrTbVset()
        ' saveTable's Boolean result controls whether code is written and run, so a failed save
        ' runs nothing.
        If saveTable(txttitle.Text.Trim) Then
            MainFrame.wrtCode4theTable()
            MainFrame.runCode()
        End If
    End Sub

    Private Sub btnaboutme_mouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show("About this module", btnaboutme)
    End Sub


    Private Sub btnaboutme_mouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(btnaboutme)
    End Sub


    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        ' The form's own Name selects which help entry to show.
        showHelp(Me.Name.ToString.Trim)
    End Sub


    ''' <summary>
    ''' Right-clicking the population combo, or double-clicking its label, opens the same
    ''' selection-condition editor.
    ''' </summary>
    Private Sub cbxpopslt_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cbxpopslt.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            allsubs.sltcondition(cbxpopslt)
        End If
    End Sub

    Private Sub lblpopslt_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblpopslt.DoubleClick
        allsubs.sltcondition(cbxpopslt)
    End Sub


End Class
