' The partial MainFrame form loads the project state held in a0 into its text boxes and tree view.
' It serializes that state into tmp.ini under the user's application data folder. iniChanged
' rebuilds tmp.ini through savetmpini and compares it with the saved project ini, and saveProject
' then moves tmp.ini over the project ini, so it needs tmp.ini to have been written first.
' wrtSAScode writes a table's .sas program into a folder named for the table under the work path;
' for type codes 500 and above it instead sends the request to a server page through wbr.
' openTableForm embeds a table form and the variable list in the split containers.
Imports System.IO
Imports System.Web

Partial Public Class MainFrame
    Inherits System.Windows.Forms.Form

    Public Sub mainframe_getdata()
        Me.project_grp.Visible = True
        Me.wb.Visible = True
        Me.trvw.Visible = True
        Me.txtview.Visible = True

        Dim i As Integer
        ' Removes top-level nodes down to index 2, keeping node 0 (the project name) and node 1
        ' (the parent of data entries). Going backwards keeps the remaining indices valid during
        ' removal.
        For i = Me.trvw.Nodes.Count - 1 To 2 Step -1
            Me.trvw.Nodes.Item(i).Remove()
        Next i
        ' Trims node 1 to its first two children before the entries from strtdtitle are added
        ' again further down.
        For i = Me.trvw.Nodes.Item(1).Nodes.Count - 1 To 2 Step -1
            Me.trvw.Nodes.Item(1).Nodes.Item(i).Remove()
        Next i

        Me.txtprojname.Text = a0.projname
        Me.txtwkpath.Text = a0.wkpath
        Me.txtssdpath.Text = a0.ssdpath
        Me.txtssdname.Text = a0.ssdname

        Me.txtdstname.Text = a0.wkpath & "\" & a0.dstname
        Me.txtprojdesp.Text = a0.projdesp
        Me.txtlastdate.Text = a0.lastdate
        Me.txtnobs.Text = CStr(a0.nobs)
        Me.txtnvar.Text = CStr(a0.nv)
        Me.trvw.Nodes.Item(0).Text = a0.projname

        ' From here on any runtime error is skipped, so a failure in a view or in building the
        ' tree does not stop the rest of the method.
        On Error Resume Next
        varvw = New viewVariables() ' for dock, but treeview1 will be re-written by focus
        varvw.getAllVariables()

        dstvw = New viewdatadist() ' for dock, but treeview1 will be re-written by focus
        dstvw.showAllVarDist()

        Dim f As String
        f = ""
        For i = 1 To a0.ntable
            Dim atbtitle() As String
            ' Each title is a record split on null characters: field 0 is the display title, field
            ' 1 the output base name, field 2 a type code. Table i becomes top-level node i+1
            ' because nodes 0 and 1 are fixed.
            atbtitle = Split(a0.strtbtitle(i), vbNullChar)
            trvw.Nodes.Add(atbtitle(0).Trim())

            f = a0.wkpath & "\" & atbtitle(1) & "\" & atbtitle(1) & ".sas"
            If File.Exists(f) Then
                trvw.Nodes.Item(i + 1).Nodes.Add(atbtitle(1) & ".sas")
            End If
            ' Type codes 8, 10 and 11 look for an image, gif before png. Any other code looks for
            ' .htm. Example: a record "Means", "t3", "8" checks wkpath\t3\t3.gif, then t3.png.
            If atbtitle(2) = 8 Or atbtitle(2) = 11 Or atbtitle(2) = 10 Then
                f = a0.wkpath & "\" & atbtitle(1) & "\" & atbtitle(1) & ".gif"
                If File.Exists(f) Then
                    trvw.Nodes.Item(i + 1).Nodes.Add(atbtitle(1) & ".gif")
                Else
                    f = a0.wkpath & "\" & atbtitle(1) & "\" & atbtitle(1) & ".png"
                    If File.Exists(f) Then
                        trvw.Nodes.Item(i + 1).Nodes.Add(atbtitle(1) & ".png")
                    End If
                End If
            Else
                f = a0.wkpath & "\" & atbtitle(1) & "\" & atbtitle(1) & ".htm"
                If File.Exists(f) Then
                    trvw.Nodes.Item(i + 1).Nodes.Add(atbtitle(1) & ".htm")
                End If
            End If
        Next

        Dim atgtitle() As String
        For i = 1 To a0.ndtmg
            atgtitle = Split(a0.strtdtitle(i), vbNullChar)
            Me.trvw.Nodes.Item(1).Nodes.Add(atgtitle(1).Trim())
        Next i

        Me.curNode = 1
        Me.project_grp.Visible = False
        Me.trvw.CollapseAll()
        Me.trvw.Nodes.Item(1).Expand()
        ' Selecting node 0 first means the next assignment is a real change of selection, even if
        ' node 1's second child was already selected.
        Me.trvw.SelectedNode = Me.trvw.Nodes.Item(0)
        Me.trvw.SelectedNode = Me.trvw.Nodes.Item(1).Nodes.Item(1)
    End Sub
    Sub saveProject(ByVal showMsgIndicator As Boolean)
        If a0.wkpath = "" Or a0.projname = "" Then
            Exit Sub
        End If
        Dim formerName, iniFname2 As String
        formerName = a0.wkpath & "\" & a0.projname & ".ini"
        iniFname2 = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\" & "EvsaTra\tmp.ini"
        If File.Exists(formerName) Then
            File.Delete(formerName)
        End If
        ' Moving tmp.ini consumes it, so a later save needs tmp.ini to be written again first.
        File.Move(iniFname2, formerName)
        a1_openproject.writemsd()
        If showMsgIndicator Then
            MsgBox(formerName + " Saved!")
        End If
        Me.trvw.Nodes.Item(0).Text = a0.projname
    End Sub

    Public Function iniChanged() As Boolean
        If a0.wkpath = "" Or a0.projname = "" Or openBlank Then
            Return False
        End If

        Dim iniFname1, iniFname2 As String
        iniFname2 = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\" & "EvsaTra\tmp.ini"

        ' A non-zero StrComp means the names differ, ignoring case. A valid new name is adopted
        ' into a0 and an invalid one is undone in the text box. Example: "Proj" against "proj "
        ' trims and compares equal, so nothing changes.
        If StrComp(a0.projname, txtprojname.Text.Trim(), vbTextCompare) Then
            If Not allsubs.IsValidPName(txtprojname.Text.ToString()) Then
                txtprojname.Text = a0.projname
            Else
                a0.projname = txtprojname.Text.Trim()
            End If
        End If
        ' Built from the possibly renamed project. When no file with the new name exists, the
        ' method falls through to True.
        iniFname1 = a0.wkpath & "\" & a0.projname & ".ini"
        ' If tmp.ini cannot be written, the project is reported as unchanged.
        If savetmpini(iniFname2) = False Then
            Return False
        End If

        Dim rdr1 As StreamReader
        rdr1 = New StreamReader(iniFname2)
        Dim fa, f2 As String
        fa = rdr1.ReadToEnd()
        rdr1.Close()

        If File.Exists(iniFname1) Then
            Dim txti1 As StreamReader
            txti1 = New StreamReader(iniFname1)
            f2 = txti1.ReadToEnd()
            txti1.Close()
            ' Compared as exact strings, so any difference in text counts as a change, and so does
            ' a missing saved ini.
            If fa = f2 Then
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Writes the project as fixed-order lines joined by CRLF, with fields inside a line separated
    ''' by null characters. Returns False on any runtime error.
    ''' </summary>
    Function savetmpini(ByVal iniFname2 As String) As Boolean
        On Error GoTo 100
        Dim fa, fb As String
        Dim i As Integer
        fa = txtprojname.Text & vbNullChar & txtprojdesp.Text 'write prjname   prjdesp

        fb = a0.ssdpath
        ' PC SAS paths are joined with a backslash and others with a forward slash. Example:
        ' ssdpath "C:\d" and ssdname "x" give "C:\d\x".
        If a0.runpcsas Then
            fb = fb & "\" & a0.ssdname
        Else
            fb = fb & "/" & a0.ssdname ' not pc sas
        End If
        fa = fa & vbCrLf & a0.wkpath & vbNullChar & fb & vbNullChar & a0.dstname 'wkpath ssdpath dstname
        fa = fa & vbCrLf & CStr(a0.nv)

        For i = 1 To a0.nv
            fa = fa & vbCrLf & a0.vtxt(i)
        Next 'variable 1
        ' This header line holds the selected-variable count and a literal FALSE, followed by one
        ' line per popslt entry.
        fa = fa & vbCrLf & CStr(a0.npopslt) & vbNullChar & "FALSE" '4th var

        For i = 1 To a0.npopslt
            fa = fa & vbCrLf & a0.popslt(i) 'selected variable
        Next '4th var
        ' vtxt holds two ranges in one array: 1 to nv written above, and nv+1 to nnv written below
        ' this header. If nnv is not above nv, the second loop writes nothing.
        fa = fa & vbCrLf & CStr(a0.nv) & vbNullChar & CStr(a0.nnv) & vbNullChar & "FALSE" '2nd var

        For i = a0.nv + 1 To a0.nnv
            fa = fa & vbCrLf & a0.vtxt(i)
        Next '2nd var

        Dim f As String
        f = ""
        ' Joins the column-1 names of rows flagged "Y" in column 0 into one space-separated line.
        ' Example: rows (Y, age), (N, sex), (Y, bmi) give "age bmi".
        For i = 0 To varvw.Items.Count - 1
            If varvw.Items(i).SubItems(0).Text.Trim = "Y" Then
                f = f & " " & varvw.Items(i).SubItems(1).Text
            End If
        Next
        fa = fa & vbCrLf & Trim(f) 'Variable 3

        fa = fa & vbCrLf & a0.yvar & vbCrLf & a0.xvar '5&6TH VAR
        fa = fa & vbCrLf & a0.covf & vbCrLf & a0.covp '7&8TH VAR
        fa = fa & vbCrLf & a0.colvar & vbCrLf & a0.byvar
        fa = fa & vbCrLf & a0.geesubj & vbCrLf & a0.geetype
        fa = fa & vbCrLf & a0.bindcov1 & vbCrLf & a0.bindcov2

        ' The two counts are tab-separated. Each table, then each graph, adds three lines: title,
        ' parameters, value set.
        fa = fa & vbCrLf & CStr(a0.ntable) & vbTab & CStr(a0.ndtmg) 'number of tables and graphs
        For i = 1 To a0.ntable
            fa = fa & vbCrLf & a0.strtbtitle(i)
            fa = fa & vbCrLf & a0.strtbparm(i)
            fa = fa & vbCrLf & a0.strtbvset(i)
        Next
        For i = 1 To a0.ndtmg
            fa = fa & vbCrLf & a0.strtdtitle(i)
            fa = fa & vbCrLf & a0.strtdparm(i)
            fa = fa & vbCrLf & a0.strtdvset(i)
        Next
        fa = fa & vbCrLf & CStr(a0.startdatetime)
        Dim su As StreamWriter
        ' Overwrites any earlier tmp.ini instead of appending.
        su = New StreamWriter(iniFname2, False) ' write tmp ini 
        su.WriteLine(fa)
        su.Close()
        Return True
        Exit Function
100:
        Return False
    End Function
    ''' <summary>
    ''' formObj is late-bound, so loadform and its properties are resolved only at run time.
    ''' </summary>
    Sub openTableForm(ByVal importTableNumber As Integer, ByVal tableidx As Integer, ByVal idx As Integer, ByRef formObj As Object) 'for importing and opening 

        Me.curNode = 2
        menuVariable.Enabled = False
        On Error Resume Next
        ' All three panels are emptied, then SplitContainer2 is put back to fill Panel2 of the
        ' outer container.
        SplitContainer1.Panel2.Controls.Clear()
        SplitContainer2.Panel1.Controls.Clear()
        SplitContainer2.Panel2.Controls.Clear()

        SplitContainer1.Panel2.Controls.Add(SplitContainer2)
        SplitContainer2.Dock = DockStyle.Fill

        formObj.visible = True
        ' Load sets MdiParent; Mono adds no MDI child to a Controls collection.
        formObj.MdiParent = Nothing
        ' A Form can be added to a Controls collection only when it is not top-level.
        formObj.TopLevel = False
        Dim fname As String
        fname = formObj.name.tostring().trim()
        SplitContainer2.Panel1.Controls.Add(formObj)
        formObj.dock = DockStyle.Left
        ' Indexes below 300 use the three-argument loadform. Larger ones also pass idx, the offset
        ' that openTableByIndex computes for the 400 and 500 ranges.
        If tableidx < 300 Then
            formObj.loadform(importTableNumber, tableidx, fname)
        Else
            formObj.loadform(importTableNumber, idx, tableidx, fname)
        End If
        ' The splitter goes at the larger of the form width plus 10 and half the container.
        ' Example: a 300-wide form in a 1000-wide container gives 500.
        SplitContainer2.SplitterDistance = Math.Max(formObj.Width + 10, SplitContainer2.Width / 2)
        curFormObj = formObj

        Me.project_grp.Visible = False
        SplitContainer2.Panel2.Controls.Add(Me.varvw)
        ' Zero widths hide the flag and name columns that savetmpini reads.
        Me.varvw.Columns.Item(0).Width = 0
        Me.varvw.Columns.Item(1).Width = 0

        If varvw.sltrows > 0 Then
            Me.varvw.showSltVars()
        End If
    End Sub
    Sub openTableByIndex(ByVal theTableIndex As Integer, ByRef formObj As Object)
        Me.trvw.SelectedNode = Me.trvw.Nodes(0)
        ' Example: index 437 becomes openTableForm(0, 400, 37), and 512 becomes (0, 500, 12).
        ' Indexes below 400 pass through with idx 0.
        If theTableIndex < 400 Then
            openTableForm(0, theTableIndex, 0, formObj) ' use default table
        ElseIf theTableIndex < 500 Then
            openTableForm(0, 400, theTableIndex - 400, formObj) 'use default table
        Else
            openTableForm(0, 500, theTableIndex - 500, formObj) 'use default table
        End If
    End Sub
    Sub viewdstvw()
        On Error Resume Next

        view_list.Controls.Add(dstvw)
        dstvw.Dock = DockStyle.Fill
        view_list.Show()
        view_list.Focus()
        view_list.Text = "Data distribution"

        ' Only a positive vidx selects a single variable's distribution.
        If a0.vidx > 0 Then
            dstvw.showSltVarDist(CStr(a0.vidx))
        End If
    End Sub

    Sub viewtxtfile(ByVal fname As String)
        view_text.Show()
        view_text.Focus()

        If File.Exists(fname) Then
            view_text.Text = fname
            Dim rdr As StreamReader
            rdr = New StreamReader(fname)
            ' Converting CRLF to LF first, then every LF to vbNewLine, gives one line ending for
            ' mixed files without doubling carriage returns.
            view_text.txt.Text = (rdr.ReadToEnd()).Replace(vbCrLf, vbLf).Replace(vbLf, vbNewLine)
            rdr.Close()
        Else
            view_text.Text = "File not found"
        End If

    End Sub
    Sub wrtCode4theTable0() ' write code from menu item

        a0.RwrtNrun = 0
        Me.wrtCode4theTable()
    End Sub
    Sub wrtCode4theTable()
        Dim i As Integer
        Dim atbtitle() As String
        ' Table i sits at tree node i+1, so the current node minus one gives the table index.
        i = curNode - 1
        atbtitle = Split(a0.strtbtitle(i), vbNullChar)
        Dim tlt, fna As String, tcd As String
        tlt = atbtitle(0)
        fna = atbtitle(1)
        tcd = atbtitle(2)
        fna = fna + ".sas" 'change to sas
        wrtSAScode(i)
        ' The table's children are replaced by just the new .sas entry, which is then selected.
        Me.trvw.Nodes(i + 1).Nodes.Clear()
        Me.trvw.Nodes(i + 1).Nodes.Add(fna)
        Me.trvw.Nodes(i + 1).Expand()
        Me.trvw.SelectedNode = Me.trvw.Nodes(i + 1).Nodes(0)
    End Sub

    Sub wrtSAScode(ByVal theTableNumber As Integer)
        Dim atbtitle() As String, title1 As String, fname1 As Object, tcode1 As String
        Dim outfname As Object, secParmStrs As String
        atbtitle = Split(a0.strtbtitle(theTableNumber), vbNullChar)
        title1 = atbtitle(0)
        fname1 = allsubs.fname2name(atbtitle(1))
        tcode1 = atbtitle(2)

        ' Files in an existing folder are deleted, subfolders excepted, so no earlier output
        ' survives. A missing folder is created.
        If Directory.Exists(a0.wkpath & "\" & fname1) Then
            Dim filespaths() As String
            filespaths = Directory.GetFiles(a0.wkpath & "\" & fname1, "*.*")
            For Each singlefn As String In filespaths
                File.Delete(singlefn)
            Next

        Else
            Directory.CreateDirectory(a0.wkpath & "\" & fname1)
        End If
        outfname = a0.wkpath & "\" & fname1 & "\" & fname1 & ".sas"
        ' Field 3 of the title record is the macro list. It must be set before wrtDataSteps and
        ' wrtMacros run.
        aa_macros.macros4Table = atbtitle(3)
        Dim tmppara$
        secParmStrs = aa_macros.wrtDataSteps(True, True)

        tmppara = aa_macros.wrtMacros(aa_macros.macros4Table)
        Dim sw1 As StreamWriter
        sw1 = New StreamWriter(outfname, False)
        sw1.WriteLine(tmppara)
        sw1.WriteLine("%macro wrtmslog(logfname,txt=, mod=);data _null_;file ""&logfname"" &mod; put ""&txt"";run;%mend wrtmslog;")
        If a0.runpcsas Then
            sw1.WriteLine("%let _workpath_ = " & a0.wkpath & "\" & fname1 & "\;")
        Else
            sw1.WriteLine("%let _workpath_ =;")
        End If
        sw1.WriteLine(secParmStrs)
        ' tcode1 is a string compared numerically. Below 100 the call is written here, 100 to 499
        ' are delegated to wrtStatisticsCall, and 500 and above go to the server.
        If tcode1 < 100 Then
            sw1.WriteLine("%let _covname1=" & a0.bindcov1 & ";")
            sw1.WriteLine("%let _covname2=" & a0.bindcov2 & ";")
            sw1.WriteLine(aa_macros.wrtTMPANN())
            If a0.runpcsas Then
                sw1.WriteLine("%wrtmslog(" & a0.wkpath & "\_tmplog.log,txt=creating output file " & fname1 & ", mod=mod);")
            End If
            Dim taplot$
            Dim atmppara() As String, tmppv() As String

            ' The first word of the macro list names the macro to call.
            taplot = Split(atbtitle(3), " ")(0) ''for plot and regression modeling only
            atmppara = Split(a0.strtbparm(theTableNumber), vbNullChar)
            tmppv = Split(a0.strtbvset(theTableNumber), vbNullChar)
            ' Example start: "%reg(EvsaTratats" when the macro list begins with "reg".
            tmppara = "%" + taplot + "(EvsaTratats"

            ' The last two parameter entries are not written. A non-blank "where" value is wrapped
            ' in parentheses.
            For i As Integer = 0 To UBound(atmppara) - 2 '''only for plots, but shouldn't add here. filter condition
                If StrComp(atmppara(i), "where", vbTextCompare) = 0 And Trim(tmppv(i)) > "" Then
                    tmppv(i) = "(" & tmppv(i) & ")"
                End If
                tmppara = tmppara & "," & atmppara(i) & "=" & tmppv(i)
            Next

            tmppara = tmppara + ",title=""" + title1 + """" + ",outfile=" & fname1 & ");"
            ' Every comma-separated piece goes on its own line, with a trailing comma except the
            ' last. Pieces over 80 characters are rewrapped at spaces, and each line is flushed
            ' once it passes 80.
            Dim tmpara() As String = Split(tmppara, ",")
            Dim tmptxt As String
            Dim tmppv1 As String
            Dim tmppn1 As Integer
            For i1 As Integer = 0 To UBound(tmpara)
                tmptxt = Trim(tmpara(i1))
                If Len(tmptxt) > 80 Then
                    tmppv = Split(tmptxt, " ")
                    tmppn1 = 0
                    tmppv1 = tmppv(tmppn1)
                    While tmppn1 < UBound(tmppv)
                        tmppn1 = tmppn1 + 1
                        tmppv1 = tmppv1 + " " + tmppv(tmppn1)
                        If Len(tmppv1) > 80 Then
                            sw1.WriteLine(tmppv1)
                            ' After a flush the next word is appended with a leading space.
                            tmppv1 = ""
                        End If
                    End While
                    If i1 < UBound(tmpara) Then
                        sw1.WriteLine(tmppv1 & ",")
                    Else
                        sw1.WriteLine(tmppv1)
                    End If
                Else
                    If i1 < UBound(tmpara) Then
                        sw1.WriteLine(tmpara(i1) & ",")
                    Else
                        sw1.WriteLine(tmpara(i1))
                    End If
                End If
            Next i1
            If a0.runpcsas Then
                sw1.WriteLine("%wrtmslog(" & a0.wkpath & "\_tmplog.log,txt=......Succeed, mod=mod);")
            End If
            sw1.Close()
        ElseIf tcode1 < 500 Then 'plots
            If a0.runpcsas Then
                sw1.WriteLine("%wrtmslog(" & a0.wkpath & "\_tmplog.log,txt=creating output file " & fname1 & ", mod=mod);")
            End If
            ' sw1 is closed before wrtStatisticsCall writes to the same file, and the success log
            ' line is then appended by reopening the file.
            sw1.Close()
            aa_macros.wrtStatisticsCall(outfname, theTableNumber, tcode1, True)

            If a0.runpcsas Then
                Dim sw2 As StreamWriter
                sw2 = New StreamWriter(outfname, True)
                sw2.WriteLine("%wrtmslog(" & a0.wkpath & "\_tmplog.log,txt=......Succeed, mod=mod);")
                sw2.Close()
            End If
        Else
            sw1.WriteLine("%let _covname1=" & a0.bindcov1 & ";")
            sw1.WriteLine("%let _covname2=" & a0.bindcov2 & ";")
            sw1.WriteLine(aa_macros.wrtTMPANN())
            sw1.Close()
            Dim stbtitle = a0.wkpath & "\" & fname1 & "\" & fname1

            ' Dollar signs are removed, then null separators become "$". Example: "a", null, "b$"
            ' becomes "a$b".
            Dim varvset$ = a0.strtbvset(theTableNumber).Replace("$", "")
            varvset = varvset.Replace(vbNullChar, "$")
            ' The query carries the type code, the table number, the URL-encoded base output path
            ' and the encoded value set.
            Dim urlpath$ = a0.serverPath & "/" & "evsaTraAS.php?p=wrtSAScode"
            urlpath = urlpath & "&idx=" & tcode1 & "&tbn=" & CStr(theTableNumber)

            urlpath = urlpath & "&fnm=" + HttpUtility.UrlEncode(stbtitle)
            urlpath = urlpath & "&pp=" + HttpUtility.UrlEncode(varvset)

            wbr.Navigate(urlpath)
        End If
    End Sub
End Class
