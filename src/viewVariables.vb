''' <summary>
''' Shows the project's variables as rows of a details list and carries out the edits made on them.
''' Each variable row is built from a Chr(0)-separated record in a0.vtxt and keeps its number in
''' column 1. A coded variable can have code rows inserted under it that show its values and value
''' labels. Code rows have a blank number column, so many methods walk upward from a blank row to
''' find the variable that owns it. A Y in column 0 marks a variable as selected, sltrows counts
''' those marks, and hidden variable numbers are stacked in hideVars for unHideAllVars to bring
''' back. Mouse, column-header and drag events open menus, pass variables to a list on another form,
''' reorder rows and open other forms.
''' </summary>
Public Class viewVariables
    Inherits ListView

    ''' <summary>
    ''' Count of entries in hideVars, used as a 1-based stack top: hiding raises it before storing a
    ''' number, and unHideAllVars pops entries until it reaches zero.
    ''' </summary>
    Public nhideRows As Integer
    ''' <summary>
    ''' True only after showAllCCode has inserted code rows under every coded variable; every path
    ''' that drops code rows, and showSltVars, sets it back to False.
    ''' </summary>
    Public AllCodeShown As Boolean
    ''' <summary>
    ''' Number of coded variables whose code rows count as shown; showHideAllCCode drops all code
    ''' rows when this is above zero and shows them all otherwise.
    ''' </summary>
    Public nVarCodeShow As Integer
    ''' <summary>
    ''' Stack of hidden variable numbers held as text, used from index 1 up to nhideRows; its size
    ''' is taken from a0.nnv when the control is built, plus 200 spare slots.
    ''' </summary>
    Private hideVars(a0.nnv + 200) As String
    ''' <summary>
    ''' Index of the column whose header was last clicked, read later by the sort and hide-column
    ''' menu handlers.
    ''' </summary>
    Private sltcolumn As Integer

    Public Sub New()
        MyBase.New()
        ' Details view with full-row selection and multi-select; AllowDrop is required for the
        ' drag-to-reorder handlers near the end of the class.
        Me.View = View.Details
        Me.FullRowSelect = True
        Me.AllowColumnReorder = True
        Me.GridLines = True
        Me.Dock = DockStyle.Fill
        Me.MultiSelect = True
        Me.AllowDrop = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.Scrollable = True
        Dim w As Integer
        ' The label column is as wide as the second split panel, so it fills what is left of the
        ' view; unhidecolumn restores the same widths.
        w = MainFrame.SplitContainer1.Panel2.Width
        With Me.Columns
            .Add("Slt", 40, HorizontalAlignment.Left)
            .Add("# ", 40, HorizontalAlignment.Right)
            .Add("Name", 100, HorizontalAlignment.Left)
            .Add("Label", w, HorizontalAlignment.Left)
            ' The Type column is added with zero width, so it stays hidden while still holding
            ' field 1 of each record for getVtypeShown and the double-click handler to read.
            .Add("Type", 0, HorizontalAlignment.Left)
        End With
        Me.Columns(1).Tag = "Numeric"

        Me.nhideRows = 0
        Me.sltrows = 0
        Me.AllCodeShown = False
        Me.nVarCodeShow = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch: each non-empty record from 1 to a0.nnv becomes one variable
    ''' row with no code rows under it, and the hidden stack is emptied.
    ''' </summary>
    Public Sub getAllVariables()
        Dim j As Integer, L As String
        Dim vx() As String
        Me.Items.Clear()
        Me.sltrows = 0

        ' Padding with spaces lets the InStr test below match whole numbers only; e.g. with
        ' a0.sltvars "3 12", the padded " 3 12 " contains " 12 " but not " 1 ".
        Dim sltvars As String = " " & a0.sltvars & " "

        Dim x As ListViewItem

        For j = 1 To a0.nnv
            ' The mark is counted before the empty-record test, so a listed number whose record is
            ' blank still raises sltrows without adding a row.
            If InStr(1, sltvars, " " & CStr(j) & " ", CompareMethod.Text) > 0 Then
                L = "Y"
                sltrows += 1
            Else
                L = " "
            End If
            If a0.vtxt(j) > "" Then
                x = New ListViewItem(L)
                x.SubItems.Add(CStr(j))
                ' Record fields used here: 0 is the name, 1 the type value and 4 the label; a
                ' blank label falls back to the name.
                vx = Split(a0.vtxt(j), Chr(0))
                x.SubItems.Add(vx(0))
                If vx(4).Trim() = "" Then vx(4) = vx(0)
                x.SubItems.Add(vx(4))
                x.SubItems.Add(vx(1).ToString())
                Me.Items.Add(x)
            End If
        Next
        Me.nhideRows = 0
    End Sub

    ''' <summary>
    ''' Appends one variable row for record vnumber, then selects it and scrolls to it. Records that
    ''' are blank, or that do not split into exactly six Chr(0) fields, are ignored. With adddst
    ''' set, the distribution view is told about the variable, and the new row is marked Y if some
    ''' rows are already marked, so the marked set grows with it. With adddst False, as in
    ''' unHideAllVars, the row comes back unmarked.
    ''' </summary>
    Public Sub addNewVariable(ByVal vnumber As Integer, ByVal adddst As Boolean)
        Dim vxx() As String, x As ListViewItem
        If Trim(a0.vtxt(vnumber)) = "" Then Exit Sub
        vxx = Split(a0.vtxt(vnumber), Chr(0))
        If UBound(vxx) <> 5 Then Exit Sub
        x = New ListViewItem(" ")
        x.SubItems.Add(CStr(vnumber))
        x.SubItems.Add(vxx(0))
        If vxx(4).Trim() = "" Then vxx(4) = vxx(0)
        x.SubItems.Add(vxx(4))
        x.SubItems.Add(vxx(1).ToString())
        If adddst Then
            MainFrame.dstvw.addNewVarDist(vnumber)
            If Me.sltrows > 0 Then
                x.SubItems(0).Text = "Y"
                Me.sltrows += 1
            End If
        End If
        Me.Items.Add(x)
        ' Selecting the new row adds it to the existing selection rather than replacing it, since
        ' the list allows multiple selection.
        Me.Items(Me.Items.Count - 1).Selected = True
        Me.Items(Me.Items.Count - 1).EnsureVisible()
    End Sub

    ''' <summary>
    ''' Re-adds hidden variables in reverse order of hiding; each is appended at the end of the list
    ''' rather than at its old place, and none comes back with a Y mark.
    ''' </summary>
    Public Sub unHideAllVars()
        Do While Me.nhideRows > 0
            addNewVariable(hideVars(Me.nhideRows), False)
            Me.nhideRows -= 1
        Loop
        Me.nhideRows = 0
    End Sub

    ''' <summary>
    ''' Each of these one-line handlers only shows and focuses a separate form; the right-click menu
    ''' that calls them has already set a0.vidx from the selected row.
    ''' </summary>
    Public Sub recode()
        var_recode.Show()
        var_recode.Focus()
    End Sub

    Public Sub categorize()
        var_categorize.Show()
        var_categorize.Focus()
    End Sub
    ''' <summary>
    ''' Once the user confirms, makes a continuous copy of variable a0.vidx. Type and codes are set
    ''' to 0 and field 3 becomes a definition such as AGE_CONT=AGE-0; before the name gets the _CONT
    ''' suffix. The copy is stored in the next record slot and added as a row.
    ''' </summary>
    Public Sub set2cont()
        Dim vx() As String, vn As String, L As String
        vx = Split(a0.vtxt(a0.vidx), Chr(0))
        ' Field 2 holds the codes separated by tabs; the tabs become spaces so the codes read as a
        ' list in the prompt.
        vn = Replace(vx(2), vbTab, " ")
        L = vx(0) & " has following coding: " & vn & vbCrLf & "Do you want to treat it as continuous variable?"
        If MsgBox(L, vbYesNo) <> MsgBoxResult.Yes Then Exit Sub
        vx(1) = 0
        vx(2) = 0
        vx(3) = vx(0) & "_CONT=" & vx(0) & "-0;"
        vx(0) = vx(0) & "_CONT"
        ' The count is raised before the write, so the new record goes into the next free slot and
        ' the row is then built from that slot.
        a0.nnv += 1
        a0.vtxt(a0.nnv) = Join(vx, Chr(0))
        ' Goes through MainFrame.varvw rather than Me, so the row is added to the list instance
        ' that the main frame holds.
        MainFrame.varvw.addNewVariable(a0.nnv, True)
    End Sub

    ''' <summary>
    ''' Works like set2cont in the other direction: type 21, code list "-", a definition such as
    ''' AGE_CATG=AGE; and the _CATG suffix, stored in the next slot after the user confirms.
    ''' </summary>
    Public Sub set2catg()
        Dim vx() As String, vn As String, L As String
        vx = Split(a0.vtxt(a0.vidx), Chr(0))
        vn = Replace(vx(2), vbTab, " ")
        L = vx(0) & " has >=20 discretionary values, do you want to treat it as categorical variable?"
        If MsgBox(L, vbYesNo) <> MsgBoxResult.Yes Then Exit Sub
        vx(1) = 21
        vx(2) = "-"
        vx(3) = vx(0) & "_CATG=" & vx(0) & ";"
        vx(0) = vx(0) & "_CATG"
        a0.nnv += 1
        a0.vtxt(a0.nnv) = Join(vx, Chr(0))
        MainFrame.varvw.addNewVariable(a0.nnv, True)
    End Sub
    Public Sub valedit()
        var_edit.Show()
        var_edit.Focus()
    End Sub
    Public Sub ftransform()
        var_ftransform.Show()
        var_ftransform.Focus()
    End Sub
    Public Sub standardize()
        var_standardized.Show()
        var_standardized.Focus()
    End Sub
    Public Sub adjusting()
        var_adjusting.Show()
        var_adjusting.Focus()
    End Sub
    Public Sub derivenew()
        var_derive.Show()
        var_derive.Focus()
    End Sub
    Public Sub bindcovariates()
        var_bindcovar.Show()
        var_bindcovar.Focus()
    End Sub
    ''' <summary>
    ''' Number of rows with Y in column 0; the load, add, click and select-all/none paths keep it in
    ''' step with the marks.
    ''' </summary>
    Public sltrows As Integer
    ''' <summary>
    ''' Opens the label form and passes it either the selected variable row's index or, for a code
    ''' row, the owning variable's row index and the code's offset below it. For example, a code row
    ''' at index 7 under a variable at index 4 gives labelSltVcode(4, 3). It expects a selected row.
    ''' </summary>
    Public Sub labelvar()
        view_inputlabel.Show()
        view_inputlabel.Focus()
        Dim i As Integer, k As Integer, L As String
        i = Me.SelectedIndices(0)
        k = i
        L = Me.Items(i).SubItems(1).Text.Trim()
        If Me.Items(i).SubItems(1).Text.Trim() = "" Then
            Do While L = ""
                i = i - 1
                If i < 0 Then Exit Sub
                L = Me.Items(i).SubItems(1).Text.Trim()
            Loop
            view_inputlabel.labelSltVcode(i, k - i)
        Else
            view_inputlabel.labelSltVidx(k)
        End If
    End Sub

    ''' <summary>
    ''' Removes the row at list index vidx, then every code row after it, stopping at the next
    ''' variable row or the end of the list, so no code rows are left without their variable.
    ''' </summary>
    Public Sub removeVarAndCode(ByVal vidx As Integer)
        Dim strv As String
        Me.Items.RemoveAt(vidx)
        If vidx = Me.Items.Count Then Exit Sub
        strv = Me.Items(vidx).SubItems(1).Text.Trim()
        Do While strv = ""
            Me.Items.RemoveAt(vidx)
            If vidx = Me.Items.Count Then Exit Sub
            strv = Me.Items(vidx).SubItems(1).Text.Trim()
        Loop
    End Sub

    ''' <summary>
    ''' Returns True when vstr appears in fml as a whole token, ignoring case. A match must have an
    ''' operator, bracket, space, comma, comparison sign, bar or quote on both sides, and wrapping
    ''' fml in * gives matches at either end a delimiter. For example, X in "Y=X+1" becomes *Y=X+1*,
    ''' with = before it and + after it, so True; in "Y=XB+1" it is followed by B, the search moves
    ''' on and the result is False.
    ''' </summary>
    Public Function chkvarinformula(ByVal fml As String, ByVal vstr As String) As Boolean
        Dim fq0 As String, poss As Integer, fq11 As String, fq12 As String, i As Integer, j As Integer, ll As Integer
        fq0 = "*" & fml & "*"
        fq0 = fq0.ToUpper()
        vstr = Trim(vstr.ToUpper())
        poss = 1
        ll = Len(vstr)
        fq11 = ""
        fq12 = ""
        ' An empty name never matches; without this check InStr would report a hit at position 1.
        If ll = 0 Then Return False
        poss = InStr(fq0, vstr)
        ' Presetting the return value to True makes the Exit Function on a delimited match return
        ' True; leaving the loop sets it to False.
        chkvarinformula = True
        Do While poss > 0
            fq11 = Mid(fq0, poss - 1, 1)
            fq12 = Mid(fq0, poss + ll, 1)
            i = InStr(1, "/*+-( =,<>||'""", fq11)
            j = InStr(1, "+-/*) =,<>||'""", fq12)
            If i > 0 And j > 0 Then Exit Function
            ' The search resumes just past the current match and stops once that position would
            ' run past the end.
            If poss + ll > Len(fq0) Then Exit Do
            poss = InStr(poss + ll, fq0, vstr)
        Loop
        chkvarinformula = False
    End Function

    ''' <summary>
    ''' Hides the selected variable row and its code rows, pushing its number onto the hidden stack.
    ''' Variables numbered above a0.nv are first offered for deletion. Deletion is refused when a
    ''' later record's definition uses the name. A definition starting with * that has more than
    ''' five ;-separated parts goes to delvarstat, and any other record is blanked. If the user
    ''' declines deletion, the variable is still hidden.
    ''' </summary>
    Public Sub hideTheVar()
        Dim vdx As Integer, Vid As Integer, vstr As String, ss() As String
        ' A code row has a blank number and cannot be hidden by itself.
        If Me.SelectedItems(0).SubItems(1).Text.Trim() = "" Then Exit Sub
        vdx = Me.SelectedIndices(0)
        Vid = CInt(Me.SelectedItems(0).SubItems(1).Text.Trim())
        vstr = Me.SelectedItems(0).SubItems(2).Text.Trim()
        If Vid > a0.nv Then
            If MsgBox("Do you want to delete this new variable?", vbYesNo) = MsgBoxResult.Yes Then
                Dim i As Integer
                ' Only records numbered after Vid are checked for definitions that use the name.
                For i = Vid + 1 To a0.nnv
                    If a0.vtxt(i) > "" Then
                        Dim fml As String, vnew As String
                        fml = Split(a0.vtxt(i), Chr(0))(3)
                        vnew = Split(a0.vtxt(i), Chr(0))(0)
                        If chkvarinformula(fml, vstr) Then
                            MsgBox("You can not delete " & vstr & " since it was used for creating " & vnew)
                            Exit Sub
                        End If
                    End If
                Next
                ss = Split(Split(a0.vtxt(Vid), Chr(0))(3), ";")
                If Mid(Trim(ss(0)), 1, 1) = "*" And UBound(ss) > 4 Then
                    If MsgBox("This deletion will delete more new variables too, do you want to continue?", vbYesNo) = vbNo Then Exit Sub
                    Me.delvarstat(Vid)
                    Exit Sub
                Else
                    ' Blanking keeps the slot, so a0.nnv and the numbers of later variables stay
                    ' the same; getAllVariables skips blank records.
                    a0.vtxt(Vid) = ""
                End If
            End If
        End If

        ' Deleted variables are pushed onto the stack too; if they are unhidden later,
        ' addNewVariable ignores their blank records.
        Me.nhideRows += 1
        Me.hideVars(Me.nhideRows) = Vid
        Me.removeVarAndCode(vdx)
    End Sub
    ''' <summary>
    ''' Deletes vid and every later derived variable whose definition shares the same first three
    ''' ;-separated parts. Their records are blanked, their rows and code rows are removed and their
    ''' numbers are pushed onto the hidden stack. Then a .sas7bdat file in a0.wkpath, named after
    ''' the third part, is deleted if it exists. Definitions with fewer than three parts are left
    ''' alone.
    ''' </summary>
    Public Sub delvarstat(ByVal vid As Integer)
        Dim ss() As String, varstr As String, fname As String, vstr As String
        Dim i As Integer, ss1() As String, j As Integer
        ss = Split(Split(a0.vtxt(vid), Chr(0))(3), ";")
        If UBound(ss) < 2 Then Exit Sub
        varstr = ss(0) & ss(1) & ss(2)
        fname = a0.wkpath & "\" & ss(2) & ".sas7bdat"
        ' vstr collects the group's numbers in space-padded form, e.g. " 12 15 16 ", so each row's
        ' number can be matched as a whole.
        vstr = " " & vid & " "
        For i = vid + 1 To a0.nnv
            If a0.vtxt(i).Trim() > "" Then
                ss1 = Split(Split(a0.vtxt(i), Chr(0))(3), ";")
                If UBound(ss1) >= 2 Then
                    If ss1(0) & ss1(1) & ss1(2) = varstr Then vstr &= i & " "
                End If
            End If
        Next
        ' Walking backward keeps the remaining indexes valid while removeVarAndCode deletes a row
        ' and the code rows after it.
        For i = Me.Items.Count - 1 To 0 Step -1
            Dim vx0 As String
            vx0 = " " & Me.Items(i).SubItems(1).Text.Trim() & " "
            If InStr(vstr, vx0) > 0 Then
                a0.vtxt(Trim(vx0)) = ""
                Me.nhideRows += 1
                Me.hideVars(Me.nhideRows) = Trim(vx0)
                Me.removeVarAndCode(i)
                ' Each matched number is removed from vstr, and the scan ends once no numbers are
                ' left.
                vstr = vstr.Replace(vx0, " ")
                If Trim(vstr) = "" Then Exit For
            End If
        Next

        If System.IO.File.Exists(fname) Then System.IO.File.Delete(fname)
    End Sub
    ''' <summary>
    ''' Lets the user pick a project .ini file, starting in a0.wkpath, and imports its variables;
    ''' FileName is cleared first so a cancelled dialog leaves it empty and nothing is read.
    ''' </summary>
    Public Sub openderivedvars()
        MainFrame.OpenFileDialog1.FileName = ""
        MainFrame.OpenFileDialog1.InitialDirectory = a0.wkpath
        MainFrame.OpenFileDialog1.Filter = "Project .ini file |*.ini"
        MainFrame.OpenFileDialog1.ShowDialog()
        Dim fn As String
        fn = MainFrame.OpenFileDialog1.FileName.ToString()
        If fn > "" Then
            Me.importNewVariables(fn)
        End If
    End Sub
    ''' <summary>
    ''' Reads another project's .ini file in a fixed line order. The third line gives the number of
    ''' base records that follow, and each one replaces the local record with the same name. The
    ''' next line's first field is a count of lines to skip. A range line then gives the number of
    ''' new-variable records. Eleven more lines are skipped before the table and datastep entries.
    ''' The stream is closed in Finally, and the main frame reloads its data once reading completes.
    ''' </summary>
    Public Sub importNewVariables(ByVal iniFname As String)
        If System.IO.File.Exists(iniFname) = False Then Exit Sub
        Dim fnum As System.IO.StreamReader
        fnum = New System.IO.StreamReader(iniFname)
        Try
        Dim L As String, pfld() As String, nv As Integer
        L = fnum.ReadLine
        L = fnum.ReadLine
        L = fnum.ReadLine
        nv = CInt(L)
        For i As Integer = 1 To nv
            Dim vstr As String, sfld() As String, idx As Object
            vstr = fnum.ReadLine
            sfld = Split(vstr, Chr(0))
            ' Base records are matched by name through allsubs.varname2varid; a result of 0 or
            ' less leaves the record unused.
            idx = allsubs.varname2varid(sfld(0))
            If idx > 0 Then a0.vtxt(idx) = vstr
        Next

        L = fnum.ReadLine
        ' When this line is blank, nv keeps the base-record count, and that many lines are skipped
        ' next.
        If Trim(L) > "" Then
            pfld = Split(L, Chr(0))
            nv = CInt(pfld(0))
        End If

        For i As Integer = 1 To nv
            fnum.ReadLine()
        Next

        L = fnum.ReadLine
        pfld = Split(L, Chr(0))
        ' The number of new-variable records is the second field minus the first; e.g. fields 120
        ' and 127 give 7 records to read.
        nv = CInt(CDbl(pfld(1)) - CDbl(pfld(0)))
        Dim nnv As Integer = 0
        Dim sexist As String = ""

        Dim flagHasNewStat As Boolean
        ' An optional third field is a flag; when it is set, the loop below is skipped and no new
        ' variables are added from this file.
        If UBound(pfld) > 1 Then
            flagHasNewStat = pfld(2)
        Else
            flagHasNewStat = False
        End If
        If flagHasNewStat = False Then
            For i As Integer = 1 To nv
                L = fnum.ReadLine
                pfld = Split(L, Chr(0))
                ' Names already in the project are skipped and listed in the summary; other
                ' records are appended as new records and rows, with the distribution view updated
                ' for each.
                If allsubs.IsVNameExist(pfld(0)) = False Then
                    a0.nnv += 1
                    a0.vtxt(a0.nnv) = L
                    Me.addNewVariable(a0.nnv, True)
                    nnv += 1
                Else
                    sexist &= " " & pfld(0)
                End If
            Next
        End If

        Dim sout = "None new variables/analysis imported"
        If nnv > 0 Then sout = nnv & " variables imported!"
        sexist = Trim(sexist)
        If sexist > "" Then sout &= vbCrLf & "Following variables exist, not imported: " & sexist
        ' The summary message is not shown while a1_newproject.updatedata is set.
        If Not a1_newproject.updatedata Then MsgBox(sout)

        For i As Integer = 1 To 11
            fnum.ReadLine()
        Next

        ' After eleven skipped lines, a tab-separated line holds the other project's table and
        ' datastep counts. Each of those entries is then read as three lines: title, parameters
        ' and variable set, and added after this project's own.
        pfld = Split(fnum.ReadLine, vbTab)
        ' The old counts are kept so incoming entries fill the slots just past the existing ones;
        ' e.g. with 4 local tables and 3 incoming, slots 5 to 7 are filled.
        Dim nt0 As Integer = a0.ntable, nd0 As Integer = a0.ndtmg
        a0.ntable += pfld(0)
        a0.ndtmg += pfld(1)

        For i As Integer = nt0 + 1 To a0.ntable
            a0.strtbtitle(i) = fnum.ReadLine
            a0.strtbparm(i) = fnum.ReadLine
            a0.strtbvset(i) = fnum.ReadLine
        Next
        For i As Integer = nd0 + 1 To a0.ndtmg
            a0.strtdtitle(i) = fnum.ReadLine
            a0.strtdparm(i) = fnum.ReadLine
            a0.strtdvset(i) = fnum.ReadLine
        Next
        Finally
            fnum.Close()
        End Try

        MainFrame.mainframe_getdata()
    End Sub

    ''' <summary>
    ''' Narrows the list to the Y-marked variables. Each other variable row is removed and pushed
    ''' onto the hidden stack, and code rows, which never carry Y, are dropped, which is why the
    ''' code counters are reset. When nothing is marked, a fixed node of the main frame's tree view
    ''' is selected and the list stays as it is.
    ''' </summary>
    Public Sub showSltVars()
        If sltrows = 0 Then
            MainFrame.trvw.SelectedNode = MainFrame.trvw.Nodes(1).Nodes(1)
            Exit Sub
        End If
        For i As Integer = Items.Count - 1 To 0 Step -1
            If Items(i).SubItems(0).Text.Trim() <> "Y" Then
                If Items(i).SubItems(1).Text.Trim() > "" Then
                    nhideRows += 1
                    hideVars(nhideRows) = Items(i).SubItems(1).Text.Trim()
                End If
                Me.Items.RemoveAt(i)
            End If
        Next

        Me.nVarCodeShow = 0
        Me.AllCodeShown = False
    End Sub

    ''' <summary>
    ''' Removes every code row, scanning from the bottom so that removals do not shift rows still
    ''' waiting to be checked.
    ''' </summary>
    Public Sub dropAllCCode()
        For i As Integer = Me.Items.Count - 1 To 0 Step -1
            If Me.Items(i).SubItems(1).Text.Trim() = "" Then
                Me.Items.RemoveAt(i)
            End If
        Next
        Me.AllCodeShown = False
        Me.nVarCodeShow = 0
        If Me.SelectedItems.Count > 0 Then Me.SelectedItems(0).EnsureVisible()
    End Sub

    ''' <summary>
    ''' Removes the code rows of the variable that owns the single selected row. From a code row it
    ''' first walks up to the variable, then deletes the blank-numbered rows right after it.
    ''' nVarCodeShow is lowered by one whenever the method runs to its end.
    ''' </summary>
    Public Sub dropVarCCode()
        If Me.SelectedItems.Count <> 1 Then Exit Sub
        Dim k As Integer, Vid As String, j As Integer
        k = Me.SelectedIndices(0)
        Vid = Me.SelectedItems(0).SubItems(1).Text.Trim()
        Do While Vid = ""
            k = k - 1
            If k < 0 Then Exit Sub
            Vid = Me.Items(k).SubItems(1).Text.Trim()
        Loop

        j = k + 1
        If j < Me.Items.Count Then
            Vid = Me.Items(j).SubItems(1).Text.Trim()
            Do While Vid = ""
                Me.Items.RemoveAt(j)
                If j < Me.Items.Count Then
                    Vid = Me.Items(j).SubItems(1).Text.Trim()
                Else
                    Exit Do
                End If
            Loop
        End If
        Me.AllCodeShown = False
        Me.nVarCodeShow -= 1
        If Me.SelectedItems.Count > 0 Then Me.SelectedItems(0).EnsureVisible()
    End Sub

    ''' <summary>
    ''' Toggles the code rows of the selected variable row. If its type value is above 0 and no code
    ''' row follows it, one row per code is inserted, pairing the tab-separated codes in field 2
    ''' with the labels in field 5. If code rows already follow, dropVarCCode removes them.
    ''' Selecting a code row does nothing.
    ''' </summary>
    Public Sub showVarCCode()
        If Me.SelectedItems.Count <> 1 Then Exit Sub
        Dim k As Integer, Vid As String, x() As String, j As Integer
        Dim vcf() As String, vcv() As String, xa As ListViewItem
        Dim p0 As Boolean = False
        k = Me.SelectedIndices(0)
        If k < Me.Items.Count - 1 Then
            If Me.Items(k + 1).SubItems(1).Text.Trim() = "" Then p0 = True
        End If
        Vid = Me.Items(k).SubItems(1).Text.Trim()
        If Vid = "" Then Exit Sub
        x = Split(a0.vtxt(CInt(Vid)), Chr(0))
        If CDbl(x(1)) > 0 And p0 = False Then
            vcf = Split(x(2), Chr(9))
            vcv = Split(x(5), Chr(9))
            ' Inserting each row at k + 1 in reverse order leaves the codes in their original
            ' order; e.g. codes 1, 2, 3 are inserted as 3, then 2, then 1.
            For j = UBound(vcf) To 0 Step -1
                xa = New ListViewItem(" ")
                xa.SubItems.Add(" ")
                ' The indent sets code rows apart visually, while the blank number column is what
                ' the other methods use to tell them from variable rows.
                xa.SubItems.Add("    " & vcf(j))
                xa.SubItems.Add("    " & vcv(j))
                xa.SubItems.Add("")
                Me.Items.Insert(k + 1, xa)
            Next
            Me.nVarCodeShow += 1
        ElseIf CDbl(x(1)) > 0 And p0 = True Then
            Me.dropVarCCode()
        End If

        If Me.SelectedItems.Count > 0 Then Me.SelectedItems(0).EnsureVisible()
    End Sub

    Public Sub showHideAllCCode()
        If Me.nVarCodeShow > 0 Then
            Me.dropAllCCode()
        Else
            showAllCCode()
        End If
    End Sub

    ''' <summary>
    ''' Inserts code rows under each coded variable that does not already have them, scanning upward
    ''' so insertions land below rows already handled. p0 records whether the row below the current
    ''' one is a code row, and the bottom row starts with False. nVarCodeShow counts every coded
    ''' variable, including those already showing codes.
    ''' </summary>
    Public Sub showAllCCode()
        Me.nVarCodeShow = 0
        Dim i As Integer, Vid As String, x() As String, vcf() As String
        Dim vcv() As String, xa As ListViewItem
        Dim p0 As Boolean = False
        For i = Me.Items.Count - 1 To 0 Step -1
            Vid = Me.Items(i).SubItems(1).Text.Trim()
            If Vid > "" Then
                x = Split(a0.vtxt(CInt(Vid)), Chr(0))
                If CDbl(x(1)) > 0 Then Me.nVarCodeShow += 1
                If CDbl(x(1)) > 0 And p0 = False Then
                    vcf = Split(x(2), Chr(9))
                    vcv = Split(x(5), Chr(9))
                    For j As Integer = UBound(vcf) To 0 Step -1
                        xa = New ListViewItem(" ")
                        xa.SubItems.Add(" ")
                        xa.SubItems.Add("    " & vcf(j))
                        xa.SubItems.Add("    " & vcv(j))
                        xa.SubItems.Add("")
                        Me.Items.Insert(i + 1, xa)
                    Next
                End If
            End If
            ' Row i is still the variable after the insertions, since the new rows go below it; p0
            ' therefore describes the row just under the next one visited.
            If Me.Items(i).SubItems(1).Text.Trim() = "" Then p0 = True Else p0 = False
        Next
        Me.AllCodeShown = True
        If Me.SelectedItems.Count > 0 Then Me.SelectedItems(0).EnsureVisible()
    End Sub

    ''' <summary>
    ''' Builds a derived-variable record for varname according to catg: 0 for continuous, and 2 to 5
    ''' through var_categorize with the suffixes _D2, _T3, _Q4 and _Q5. It then looks for a derived
    ''' record with the same definition in field 3, ignoring case. If none exists, a new record and
    ''' row are added; if one does and its row is unmarked, the row gets Y and showSltVars narrows
    ''' the list. Either way the variable number is returned.
    ''' </summary>
    Public Function chkaddnewvariable(ByVal varname As String, ByVal catg As Integer, ByVal varlbl As String)
        Dim varc As String = ""
        Dim varx0 As String = ""
        Dim vnew As String = ""

        If catg = 0 Then
            varx0 = varname & "_cont"
            ' For example, catg 0 with BMI gives the fields BMI_cont, 0, 0, BMI_cont=BMI;, the
            ' label plus " continuous", and a space as field 5.
            vnew = varx0 & Chr(0) & "0" & Chr(0) & "0" & Chr(0) & varx0 & "=" & varname & ";" & Chr(0) & varlbl & " continuous" & Chr(0) & " "
        ElseIf catg = 2 Then
            varx0 = varname & "_D2"
            vnew = var_categorize.d2var(varname, varc, varx0, varlbl)
        ElseIf catg = 3 Then
            varx0 = varname & "_T3"
            vnew = var_categorize.t3var(varname, varc, varx0, varlbl)
        ElseIf catg = 4 Then
            varx0 = varname & "_Q4"
            vnew = var_categorize.q4var(varname, varc, varx0, varlbl)
        ElseIf catg = 5 Then
            varx0 = varname & "_Q5"
            vnew = var_categorize.q5var(varname, varc, varx0, varlbl)
        End If

        Dim vx() As String, vxj() As String, i As Integer
        vx = Split(vnew, Chr(0))
        i = 0
        For j As Integer = a0.nv + 1 To a0.nnv
            vxj = Split(a0.vtxt(j), Chr(0))
            If UBound(vxj) >= 3 AndAlso StrComp(vx(3), vxj(3), CompareMethod.Text) = 0 Then
                i = j
                Exit For
            End If
        Next
        If i = 0 Then
            a0.nnv += 1
            a0.vtxt(a0.nnv) = vnew
            i = a0.nnv
            Me.addNewVariable(i, True)
        Else
            For Each it As ListViewItem In Me.Items
                If it.SubItems(1).Text.Trim() = CStr(i) Then
                    If it.SubItems(0).Text <> "Y" Then
                        it.SubItems(0).Text = "Y"
                        Me.showSltVars()
                    End If
                    Exit For
                End If
            Next
        End If
        Return i
    End Function
    ''' <summary>
    ''' While a list on another form is current, double-clicking a variable row copies its number,
    ''' name, label and type into that list. This only happens if the list's name is one of the
    ''' accepted ones and the number is not already present. For lists whose names end in yvar,
    ''' model settings chosen by form are added. With no current list, double-clicking right of the
    ''' mark column toggles the row's code rows. On Error Resume Next passes over runtime errors.
    ''' </summary>
    Private Sub lstvar_mouseDclick(ByVal sender As Object, _
     ByVal e As MouseEventArgs) Handles Me.MouseDoubleClick
        On Error Resume Next
        Dim item As ListViewItem
        item = Me.GetItemAt(e.X, e.Y)
        If item.SubItems(1).Text.Trim() = "" Then Exit Sub

        If Not MainFrame.curLstObj Is Nothing Then
            If item.SubItems(3).Text.Trim() = "" Then item.SubItems(3).Text = item.SubItems(2).Text
            Dim varlbl As String = item.SubItems(3).Text.Trim()
            Dim varty As String = item.SubItems(4).Text.Trim()
            Dim s1x As String, s2x As String
            s1x = MainFrame.curLstObj.name()
            s2x = "-lstyvar-lstxvar-lstcovf-lstcovp-lstadj1-lstadj2-lstadj3-"
            ' Delimiting with hyphens means only whole list names match; e.g. lstxvar matches
            ' -lstxvar-, but a shorter name such as lstx would not.
            If InStr(1, s2x, "-" & s1x & "-", CompareMethod.Text) <= 0 Then Exit Sub

            Dim vnameexist As String, t4 As String
            ' The target list's column 0 entries are joined with * on both ends, so the number
            ' test matches whole entries; e.g. *3*12* contains *12* but not *1*.
            vnameexist = "*" & allsubs.joinListViewVarName(MainFrame.curLstObj, 0, "*") & "*"
            If InStr(vnameexist, "*" & item.SubItems(1).Text.Trim & "*") > 0 Then
                Exit Sub
            End If
            t4 = ""
            ' t4 is the last four characters in upper case; e.g. lstyvar gives YVAR.
            If Len(s1x) > 3 Then t4 = Mid(s1x, Len(s1x) - 3).ToUpper()

            Dim vcheck As String
            ' A definition starting with $ marks a string variable; only base variables are
            ' checked, since vcheck is cleared for numbers above a0.nv.
            vcheck = Mid(Trim(Split(a0.vtxt(CInt(item.SubItems(1).Text.Trim())), Chr(0))(3)), 1, 1)
            If CDbl(item.SubItems(1).Text.Trim()) > a0.nv Then vcheck = ""
            If vcheck = "$" Then
                MsgBox(item.SubItems(2).Text & " is a string variable, please code it to numeric first!")
            Else
                Dim lvw As ListViewItem
                lvw = New ListViewItem(item.SubItems(1).Text)
                lvw.SubItems.Add(item.SubItems(2).Text)
                lvw.SubItems.Add(varlbl)
                lvw.SubItems.Add(varty)

                If t4 = "YVAR" Then
                    Dim formns As String = MainFrame.curFormObj.name().ToString().ToUpper()
                    If formns = "T7_PHREG" Then
                        lvw.SubItems.Add("Breslow")
                    ElseIf formns = "G1_GAM" Then
                        ' Type value 2 chooses Binomial with Logit; any other type gets Gaussian
                        ' or Normal, depending on the form, with Identity.
                        If varty <> "2" Then
                            lvw.SubItems.Add("Gaussian")
                            lvw.SubItems.Add("Identity")
                        Else
                            lvw.SubItems.Add("Binomial")
                            lvw.SubItems.Add("Logit")
                        End If
                    Else
                        If varty <> "2" Then
                            lvw.SubItems.Add("Normal")
                            lvw.SubItems.Add("Identity")
                        Else
                            lvw.SubItems.Add("Binomial")
                            lvw.SubItems.Add("Logit")
                        End If
                    End If
                End If

                MainFrame.curLstObj.items.add(lvw)
                MainFrame.curLstObj.items(MainFrame.curLstObj.items.count - 1).EnsureVisible()
            End If
        Else
            If e.X > Me.Columns(0).Width Then showVarCCode()
        End If
    End Sub
    ''' <summary>
    ''' Sets a0.vidx to the number of the variable that owns the single selected row, walking up
    ''' from a code row when needed.
    ''' </summary>
    Public Sub setVidx()
        Dim Vid As String, i As Integer
        If Me.SelectedItems.Count <> 1 Then Exit Sub
        Vid = Me.SelectedItems(0).SubItems(1).Text.ToString().Trim()
        i = Me.SelectedIndices(0)
        Do While Vid = ""
            i = i - 1
            If i < 0 Then Exit Do
            Vid = Me.Items(i).SubItems(1).Text.ToString().Trim()
        Loop
        a0.vidx = CDbl(Vid) - 0
    End Sub

    ''' <summary>
    ''' Classifies the variable that owns the selected row. It returns -1 unless exactly one row is
    ''' selected, 0 when the Type column is 0, 1 when code rows are shown below the variable and 2
    ''' when they are not. The right-click menu uses 1 and 2 to offer hiding or showing codes, and
    ''' any value above 0 to offer recoding.
    ''' </summary>
    Public Function getVtypeShown() As Integer
        Dim Vid As String, i As Integer, Vtype As Integer
        If Me.SelectedItems.Count <> 1 Then Return -1
        Vid = Me.SelectedItems(0).SubItems(1).Text.ToString().Trim()
        i = Me.SelectedIndices(0)
        Do While Vid = ""
            i = i - 1
            If i < 0 Then Exit Do
            Vid = Me.Items(i).SubItems(1).Text.ToString().Trim()
        Loop

        If Me.Items(i).SubItems(4).Text.Trim() = "0" Then
            Vtype = 0
            Return Vtype
        End If
        If i = Me.Items.Count - 1 Then
            Vtype = 2
        ElseIf Me.Items(i + 1).SubItems(1).Text.Trim() > "" Then
            Vtype = 2
        Else
            Vtype = 1
        End If

        Return Vtype
    End Function

    ''' <summary>
    ''' Builds a new menu each time the right button is released. Row actions appear only when one
    ''' row is selected, after setVidx and getVtypeShown have set the current variable and its shown
    ''' state. Variables above a0.nv get Delete/Hide instead of Hide, and the actions for the whole
    ''' list are always added.
    ''' </summary>
    Private Sub lstvar_mouseRclick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        Dim conMenu = New ContextMenuStrip, vt As Integer
        If Me.SelectedIndices.Count = 1 Then Me.setVidx() : vt = getVtypeShown()
        If Me.SelectedIndices.Count = 1 Then
            If a0.vidx > a0.nv Then
                conMenu.Items.Add("Delete/Hide", Nothing, AddressOf hideTheVar)
            Else
                conMenu.Items.Add("Hide", Nothing, AddressOf hideTheVar)
            End If
            conMenu.Items.Add("Code && label", Nothing, AddressOf labelvar)
            If vt = 2 Then
                conMenu.Items.Add("Show coding", Nothing, AddressOf showVarCCode)
            ElseIf vt = 1 Then
                conMenu.Items.Add("Hide coding", Nothing, AddressOf dropVarCCode)
            End If
            If vt > 0 Then
                conMenu.Items.Add("Recode", Nothing, AddressOf recode)
                conMenu.Items.Add("Treat as continuous", Nothing, AddressOf set2cont)
                conMenu.Items.Add("Function transform", Nothing, AddressOf ftransform)
            Else
                conMenu.Items.Add("Categorize", Nothing, AddressOf categorize)
                conMenu.Items.Add("Treat as categorical", Nothing, AddressOf set2catg)
                conMenu.Items.Add("Function transform", Nothing, AddressOf ftransform)
            End If
            conMenu.Items.Add("Errors correction", Nothing, AddressOf valedit)
        End If

        conMenu.Items.Add(New ToolStripSeparator)
        If Me.nhideRows > 0 Then conMenu.Items.Add("Show all variables", Nothing, AddressOf unHideAllVars)
        conMenu.Items.Add("Show/hide all coding", Nothing, AddressOf showHideAllCCode)
        conMenu.Items.Add(New ToolStripSeparator)
        conMenu.Items.Add("Create new variable", Nothing, AddressOf derivenew)
        conMenu.Items.Add("Calculate Z-score", Nothing, AddressOf standardize)
        conMenu.Items.Add("Residual && predicted", Nothing, AddressOf adjusting)
        conMenu.Items.Add("Statistics within each record", Nothing, AddressOf varstat)
        conMenu.Items.Add("Bind covariates", Nothing, AddressOf bindcovariates)
        conMenu.Items.Add("Import new variables", Nothing, AddressOf openderivedvars)
        ' The data-distribution item is left out while the main frame's current node is 1.
        If MainFrame.curNode <> 1 Then
            conMenu.Items.Add("View data distribution", Nothing, AddressOf viewdatadistribution)
        End If

        conMenu.Show(Cursor.Position, ToolStripDropDownDirection.Right)
    End Sub
    Public Sub viewdatadistribution()
        MainFrame.viewdstvw()
    End Sub
    ''' <summary>
    ''' Clicking a single variable row makes it current in a0.vidx. A click inside the mark column
    ''' toggles the Y mark and keeps sltrows in step; a click elsewhere asks the distribution view
    ''' to show that variable. Clicking a code row only selects it.
    ''' </summary>
    Private Sub lstvar_mouseclick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseClick
        If Me.SelectedIndices.Count <> 1 Then Exit Sub
        Dim lvw As ListViewItem, i As Integer
        lvw = Me.GetItemAt(e.X, e.Y)
        lvw.Selected = True
        i = Me.Items.IndexOf(lvw)
        Dim Vid As String
        Vid = lvw.SubItems(1).Text.ToString().Trim()
        If Vid = "" Then Exit Sub
        a0.vidx = CDbl(Vid) - 0
        If e.X <= Me.Columns(0).Width Then
            i = Me.Items.IndexOf(lvw)
            If Me.Items(i).SubItems(0).Text = "Y" Then
                Me.Items(i).SubItems(0).Text = " "
                Me.sltrows -= 1
            Else
                Me.Items(i).SubItems(0).Text = "Y"
                Me.sltrows += 1
            End If
            Exit Sub
        End If

        MainFrame.dstvw.showSltVarDist(Vid)
    End Sub

    ''' <summary>
    ''' A header click opens a menu for that column, and the mark column adds select-all or
    ''' deselect-all depending on sltrows. hiddens counts how many of the first four columns have
    ''' nonzero width. Hiding is offered only while more than one of them is visible, and showing
    ''' all only while one is hidden.
    ''' </summary>
    Private Sub lvw_ColumnClick(ByVal sender As Object, _
       ByVal e As ColumnClickEventArgs) Handles MyBase.ColumnClick
        Me.sltcolumn = e.Column
        Dim conMenu = New ContextMenuStrip
        If Me.sltcolumn = 0 Then
            If Me.sltrows < Me.Items.Count Then conMenu.Items.Add("Select all variables", Nothing, AddressOf selectall)
            If Me.sltrows > 0 Then conMenu.Items.Add("Deselect all variables", Nothing, AddressOf selectnone)
        End If
        conMenu.Items.Add("Sort", Nothing, AddressOf sortcolumn)

        Dim hiddens As Integer = 0, i As Integer
        For i = 0 To 3
            If Me.Columns(i).Width > 0 Then hiddens += 1
        Next
        If hiddens > 1 Then conMenu.Items.Add("Hide this column", Nothing, AddressOf hidecolumn)
        If hiddens < 4 Then conMenu.Items.Add("Show all columns", Nothing, AddressOf unhidecolumn)

        conMenu.Show(Cursor.Position, ToolStripDropDownDirection.Default)
    End Sub
    ''' <summary>
    ''' Code rows are dropped before sorting so that none are separated from their variables, and
    ''' the distribution view is then refreshed to follow the new order.
    ''' </summary>
    Private Sub sortcolumn()
        If Me.nVarCodeShow > 0 Then Me.dropAllCCode()
        allsubs.SortMyListView(Me, sltcolumn, False, True, "")
        MainFrame.dstvw.showAllVarDist()
    End Sub
    Private Sub hidecolumn()
        Me.Columns(sltcolumn).Width = 0
    End Sub
    ''' <summary>
    ''' Restores the constructor's widths; the Type column stays at zero.
    ''' </summary>
    Private Sub unhidecolumn()
        Dim w As Integer
        w = MainFrame.SplitContainer1.Panel2.Width
        Me.Columns(0).Width = 40
        Me.Columns(1).Width = 40
        Me.Columns(2).Width = 100
        Me.Columns(3).Width = w
    End Sub
    Private Sub selectall()
        Dim i As Integer
        For i = 0 To Me.Items.Count - 1
            Me.Items(i).SubItems(0).Text = "Y"
        Next
        ' Every row gets Y and is counted, including any code rows currently shown.
        Me.sltrows = Me.Items.Count
    End Sub
    Private Sub selectnone()
        Dim i As Integer
        For i = 0 To Me.Items.Count - 1
            Me.Items(i).SubItems(0).Text = " "
        Next
        Me.sltrows = 0
    End Sub
    ''' <summary>
    ''' Starts a move drag of the selected rows and stores the first selected index in
    ''' MainFrame.dragVarToTable for drop targets elsewhere.
    ''' </summary>
    Private Sub listView1_drag(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Me.ItemDrag
        If Me.SelectedItems.Count = 0 Then Exit Sub
        MainFrame.dragVarToTable = Me.SelectedIndices(0)
        Me.DoDragDrop(Me.SelectedItems, DragDropEffects.Move)
    End Sub
    Private Sub listView1_dragenter(ByVal sender As Object, _
     ByVal e As System.Windows.Forms.DragEventArgs) _
     Handles Me.DragEnter
        Dim i As Integer
        For i = 0 To e.Data.GetFormats.Length - 1
            ' Only data carrying a ListView selected-items collection is accepted, and it is
            ' accepted as a move.
            If e.Data.GetFormats(i).Equals(("System.Windows.Forms.ListView+SelectedListViewItemCollection")) Then
                e.Effect = DragDropEffects.Move
            End If
        Next
    End Sub

    ''' <summary>
    ''' Moves the selected rows to just below the row under the drop point, or to the end when
    ''' dropped on empty space. A drop on a code row is refused. Code rows under the target variable
    ''' are removed first so the moved rows land next to the variable itself.
    ''' </summary>
    Private Sub listView1_DragDrop(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DragEventArgs) _
    Handles Me.DragDrop
        ' Convert the screen coordinates into ListView coordinates.
        Dim p As Point, target As ListViewItem, indexX As Integer, index As Integer
        Dim movingItems() As ListViewItem, i As Integer, j As Long
        If Me.SelectedItems.Count = 0 Then Exit Sub
        Dim Vid As String
        p = Me.PointToClient(New Point(e.X, e.Y))
        ' Retrieve the target item below this control
        target = Me.GetItemAt(p.X, p.Y)
        If target Is Nothing Then
            index = Me.Items.Count
        Else
            index = target.Index
            Vid = target.SubItems(1).Text.Trim()
            If Vid = "" Then Exit Sub
            indexX = index + 1
            If indexX < Me.Items.Count Then
                Vid = Me.Items(indexX).SubItems(1).Text.Trim()
                Do While Vid = ""
                    Me.Items.RemoveAt(indexX)
                    If indexX >= Me.Items.Count Then Exit Do
                    Vid = Me.Items(indexX).SubItems(1).Text.Trim()
                Loop
            End If
        End If
        ' Selected items will be moved to a position below the 
        ' target item.
        ReDim movingItems(Me.SelectedItems.Count)
        ' Copy all selected items to an array.
        For i = 0 To Me.SelectedItems.Count - 1
            movingItems(i) = Me.SelectedItems(i)
        Next i
        ' Insert a copy of each selected item at the target position,
        ' keep it selected and remove the original.
        For j = 0 To Me.SelectedItems.Count - 1
            ' A row from above the target is inserted at index + 1 so it lands below the target
            ' once the original is removed. Rows from below go to index + j so they keep their
            ' order. For example, a row at 2 dropped on 5 is inserted at 6 and ends at 5, below
            ' the target now at 4. Dropping a row onto itself ends the move.
            Dim dragitem As ListViewItem = movingItems(j), endindex As Integer
            endindex = index
            If endindex = dragitem.Index Then Exit Sub
            If dragitem.Index < endindex Then
                endindex = endindex + 1
            Else
                endindex = index + j
            End If
            ' The insert position is clamped to the list length so Insert stays in range.
            If endindex > Me.Items.Count Then endindex = Me.Items.Count

            Dim insertitem As ListViewItem
            ' A clone is inserted and the original removed, because the same ListViewItem cannot
            ' be in the list twice.
            insertitem = dragitem.Clone()
            Me.Items.Insert(endindex, insertitem)
            insertitem.Selected = True
            Me.Items.Remove(dragitem)
        Next
    End Sub

    Public Sub varstat()
        d8_varstat.Show()
        d8_varstat.Focus()
    End Sub

End Class
