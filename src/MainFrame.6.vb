' Handles the main form's project actions: reordering tables in the tree view and the parallel a0
' arrays, opening output files with a viewer chosen by extension, cleaning and zipping the working
' directory, writing the variable list and HTML menu, and generating and running the SAS program
' for the data distribution report. Most methods build paths from state held on a0 (wkpath,
' projname, the table and variable arrays), so that state must be loaded before they are called.
' The new, open and exit actions share one prompt that saves, discards or cancels when the project
' has unsaved changes.
Imports System.IO

Partial Public Class MainFrame
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Swaps the selected table with the one above it, in both the a0 arrays and the tree. Tree
    ''' node index k matches array index k-1. For example, selecting node 4 gives idx 3, so array
    ''' entries 2 and 3 swap, nodes 3 and 4 swap, and node 3 (the moved table) becomes selected.
    ''' </summary>
    Public Sub moveUpSelectedTable()
        Dim idx As Integer = trvw.SelectedNode.Index - 1
        ' Node index 2 (array entry 1) is the first table, so it has nothing above it to swap
        ' with.
        If idx = 1 Then Exit Sub
        Dim strtmp = ""
        strtmp = a0.strtbtitle(idx - 1)

        a0.strtbtitle(idx - 1) = a0.strtbtitle(idx)
        a0.strtbtitle(idx) = strtmp
        strtmp = a0.strtbparm(idx - 1)
        a0.strtbparm(idx - 1) = a0.strtbparm(idx)
        a0.strtbparm(idx) = strtmp
        strtmp = a0.strtbvset(idx - 1)
        a0.strtbvset(idx - 1) = a0.strtbvset(idx)
        a0.strtbvset(idx) = strtmp

        ' Only the node text is swapped here; the children are exchanged separately below.
        strtmp = trvw.Nodes(idx).Text
        trvw.Nodes(idx).Text = trvw.Nodes(idx + 1).Text
        trvw.Nodes(idx + 1).Text = strtmp

        strtmp = ""
        Dim inode As Integer


        ' Each child text gets a leading tab, so Split yields an empty element 0, and the rebuild
        ' loop starts at 1. With no children, strtmp stays "", Split returns one element and the
        ' loop does not run.
        For inode = 0 To trvw.Nodes(idx).Nodes.Count - 1
            strtmp = strtmp & vbTab & trvw.Nodes(idx).Nodes(inode).Text
        Next

        Dim tabPoss() As String

        ' Node idx is emptied and refilled from node idx+1 before idx+1 is cleared, so the upper
        ' node's children must be saved in strtmp first. Only child Text is carried over.
        trvw.Nodes(idx).Nodes.Clear()
        For inode = 0 To trvw.Nodes(idx + 1).Nodes.Count - 1
            trvw.Nodes(idx).Nodes.Add(trvw.Nodes(idx + 1).Nodes(inode).Text)
        Next

        tabPoss = Split(strtmp, vbTab)
        trvw.Nodes(idx + 1).Nodes.Clear()
        Dim itmp As Integer = UBound(tabPoss)
        For inode = 1 To itmp
            trvw.Nodes(idx + 1).Nodes.Add(tabPoss(inode))
        Next
        trvw.SelectedNode = trvw.Nodes(idx)
    End Sub
    Public Sub viewdatastepOutputFile(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim clickedItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The menu item's text is taken as a file name inside the shared datastep folder.
        Dim fName As String = a0.wkpath & "\datastep\" & clickedItem.Text.Trim()
        ShowOutputFile(fName)
    End Sub
    Public Sub viewOutputFile(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim clickedItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The folder comes from the text of the second child of the current node, passed through
        ' fname2name, and the file name comes from the clicked menu item.
        Dim nodeText As String = trvw.Nodes(curNode).Nodes(1).Text.ToString
        Dim dname = fname2name(nodeText)
        Dim fName As String = a0.wkpath & "\" & dname & "\" & clickedItem.Text.Trim()
        ShowOutputFile(fName)
    End Sub

    Public Sub ShowOutputFile(ByVal fName As String)
        ' A missing file, or an extension in none of the lists, is ignored without any message.
        If File.Exists(fName) Then
            Dim dtype As String
            ' The extension is upper-cased and padded with spaces, so InStr only matches a whole
            ' token. For example " R " matches only the final entry and not the R inside SASERR.
            dtype = " " & fname2extension(fName).ToString.ToUpper() & " "
            If InStr(1, " SAS LST LOG TXT SASLOG SASERR R ", dtype, CompareMethod.Text) > 0 Then
                viewtxtfile(fName)
            Else
                If InStr(1, " PNG GIF JPG ", dtype, CompareMethod.Text) > 0 Then
                    view_webshow.Show()
                    view_webshow.showPng(fName)
                    view_webshow.Focus()
                Else
                    If InStr(1, " HTM HTML PDF ", dtype, CompareMethod.Text) > 0 Then
                        view_webshow.Show()
                        view_webshow.showhtmfile(fName)
                        view_webshow.Focus()
                    Else
                        If InStr(1, " XLS EPD ", dtype, CompareMethod.Text) > 0 Then 'show in a dataview window
                            ' Files that pass chkxlsformat are opened with the program Windows
                            ' associates with them; all other XLS and EPD files go to the dataview
                            ' form.
                            If a1_newproject.chkxlsformat(fName) Then
                                Process.Start(fName)
                            Else
                                dataview.Show()
                                dataview.Focus()
                                dataview.formload(fName, False)
                            End If
                        Else
                            'if it is a sas data set
                            If StrComp(Trim(dtype), "sas7bdat", CompareMethod.Text) = 0 And a0.runpcsas Then
                                viewssdfile(fName)
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txtwkpath_dClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwkpath.DoubleClick
        ' Passing a folder path to Process.Start opens it in the Windows shell.
        Process.Start(txtwkpath.Text.ToString)

    End Sub

    Private Sub lblwkpath_dClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start(txtwkpath.Text.ToString)
    End Sub

    Private Sub cleanProject()
        'get project setting (data table info)
        Dim strkeep As String = "|datastep"
        Dim ntb As Integer = a0.ntable
        Dim tbcnt As Integer
        Dim vals() As String
        For tbcnt = 1 To ntb
            ' Field 1 of each Chr(0)-separated table title is the table's folder name.
            vals = Split(a0.strtbtitle(tbcnt), Chr(0))
            strkeep = strkeep & "|" & vals(1)
        Next
        strkeep = strkeep & "|"

        'remove subdirectries under wkpath that are not listed in a0.strtbtitle
        Dim subdirs() As String
        subdirs = Directory.GetDirectories(a0.wkpath)
        Dim subdir As String
        Dim dname
        For Each subdir In subdirs
            dname = fname2fname(subdir)
            ' The lookup is case-insensitive. Each unlisted folder is deleted with all its
            ' contents, and only after the user confirms.
            If InStr(strkeep, "|" & dname & "|", CompareMethod.Text) <= 0 Then
                If MsgBox("Delete directory " & dname & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Directory.Delete(subdir, True)
                End If
            End If
        Next

        'remove files under wkpath those are not listed in a0.strtbtitle & cannot be found in a0.strtbparm
        Dim fnames() As String
        Dim fname As String
        fnames = Directory.GetFiles(a0.wkpath)
        For Each fname In fnames
            Dim strtmpname = fname2name(fname)
            ' A file is kept if its name equals dstname or ssdname (ignoring case) or starts with
            ' projname. For example, with projname "abc", a name such as "abc_datadst" is kept.
            ' Every other file is offered for deletion.
            If StrComp(strtmpname, a0.dstname, CompareMethod.Text) <> 0 And StrComp(strtmpname, a0.ssdname, CompareMethod.Text) <> 0 And InStr(1, strtmpname, a0.projname, CompareMethod.Text) <> 1 Then
                If MsgBox("Delete " & fname & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    File.Delete(fname)
                End If
            End If
        Next
        MsgBox("Cleaning project directory, done!")
    End Sub

    Private Sub btnSaveChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveChange.Click
        ' An invalid name is reverted to the stored one. Setting the text fires TextChanged, which
        ' hides lblsaved again.
        If Not IsValidPName(txtprojname.Text.ToString) Then
            MsgBox("Invalid project name!")
            txtprojname.Text = a0.projname
        Else
            a0.projname = txtprojname.Text.Trim()
            trvw.Nodes(0).Text = a0.projname
            a0.projdesp = txtprojdesp.Text.Trim()
            ' lblsaved marks the project as saved; each TextChanged handler below hides it when an
            ' edit is made.
            lblsaved.Visible = True
            a1_openproject.writemsd()
        End If
    End Sub

    Private Sub txtssdpath_dClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtssdpath.DoubleClick
        ' Browsing is only offered when not running UNIX SAS.
        If a0.rununixsas Then Exit Sub
        a0.OpenFileDialog1.FileName = ""
        a0.OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        a0.OpenFileDialog1.ShowDialog()
        Dim strtmp = a0.OpenFileDialog1.FileName.ToString
        ' A cancelled dialog leaves FileName empty, so nothing changes.
        If strtmp > "" Then
            ' Only a file named ssdname.sas7bdat is accepted (ignoring case), and only its folder
            ' is stored.
            If InStr(strtmp, "\" & a0.ssdname & ".sas7bdat", CompareMethod.Text) > 0 Then
                txtssdpath.Text = fname2path(strtmp)
            End If
        End If
    End Sub

    Private Sub txtssdpath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtssdpath.TextChanged
        lblsaved.Visible = False
    End Sub

    Private Sub txtprojdesp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprojdesp.TextChanged
        lblsaved.Visible = False
    End Sub

    Private Sub txtprojname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprojname.TextChanged
        lblsaved.Visible = False
    End Sub
    Private Sub btnviewprojhtml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        viewProjectHTM()
    End Sub

    Private Sub btncleanproject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncleanproject.Click
        cleanProject()
    End Sub
    Public Sub writeMenuHTML1()
        Dim ff As String
        ' With On Error Resume Next, any failing line, such as a variable record with too few
        ' fields, is skipped silently and writing goes on.
        On Error Resume Next

        ff = a0.projname & "_variables.xls"
        ' A tab-delimited text file is written under an .xls name. Each variable gets one row with
        ' an empty Code column, then one indented row for each code.
        Dim fout As New StreamWriter(a0.wkpath & "\" & ff)
        fout.WriteLine("Variable Name" & vbTab & "Code" & vbTab & "Label")
        Dim vals() As String
        Dim ii As Integer
        For ii = 1 To a0.nnv
            If a0.vtxt(ii).Trim() > "" Then
                ' Variable records are Chr(0)-separated. Field 0 is the name, 4 the label, 1 the
                ' code count, 2 the tab-separated codes and 5 the tab-separated code labels.
                vals = Split(a0.vtxt(ii), Chr(0))
                fout.WriteLine(vals(0) & vbTab & vbTab & vals(4))
                If vals(1) > 0 Then
                    Dim codes() As String = Split(vals(2), vbTab)
                    Dim labels() As String = Split(vals(5), vbTab)
                    Dim i As Integer
                    ' Codes and labels are paired by position, so both lists must hold the same
                    ' number of entries.
                    For i = 0 To UBound(codes)
                        fout.WriteLine(vbTab & codes(i) & vbTab & labels(i))
                    Next
                End If
            End If
        Next
        fout.Close()
        Dim fhtm As String = a0.wkpath & "\" & a0.projname & "_menuhtm.htm"
        Dim fout2 As New StreamWriter(fhtm, False)
        fout2.WriteLine("<HTML><BODY><UL>")
        ff = a0.projname & "_variables.xls"
        If File.Exists(a0.wkpath & "\" & ff) Then
            ' Every menu link targets the frame named main0.
            ff = "<li><A HREF=""" & ff & """ TARGET=main0>Variables</A></li>"
            fout2.WriteLine(ff)
        End If
        ff = a0.projname & "_datadst.htm"
        If File.Exists(a0.wkpath & "\" & ff) Then
            ff = "<li><A HREF=""" & ff & """ TARGET=main0>Data distribution</A></li>"
            fout2.WriteLine(ff)
        End If
        ' The data step section is only written when ndtmg is above zero. A data step gets a link
        ' only for its .htm and .xls files that exist in the datastep folder.
        If a0.ndtmg > 0 Then
            fout2.WriteLine("<li>Output from data steps")
            fout2.WriteLine("<ul>")
            If File.Exists(a0.wkpath & "\" & a0.projname & "_newvar.htm") Then
                fout2.WriteLine("<li><A HREF=""" & a0.projname & "_newvar.htm"" TARGET=main0>" & a0.projname & "_newvar.htm</A></li>")
            End If
            Dim itmp As Integer
            Dim ftmp As String
            For itmp = 1 To a0.ndtmg
                ftmp = Split(a0.strtdtitle(itmp), Chr(0))(1)
                ftmp = ftmp.Trim
                If File.Exists(a0.wkpath & "\datastep\" & ftmp & ".htm") Then
                    fout2.WriteLine("<li><A HREF=""" & ftmp & ".htm"" TARGET=main0>" & ftmp & ".htm</A></li>")
                End If
                If File.Exists(a0.wkpath & "\datastep\" & ftmp & ".xls") Then
                    fout2.WriteLine("<li><A HREF=""" & ftmp & ".xls"" TARGET=main0>" & ftmp & ".xls</A></li>")
                End If
            Next
            fout2.WriteLine("</ul></li>")
        End If
        Dim ntb As Integer = a0.ntable
        Dim ic As Integer
        Dim s() As String
        Dim tbname As String
        For ic = 1 To ntb
            s = Split(a0.strtbtitle(ic), Chr(0))
            tbname = s(1).Trim
            fout2.WriteLine("<li>" & s(0).Trim)
            fout2.WriteLine("<ul>")
            If Directory.Exists(a0.wkpath & "\" & tbname) Then
                ' Only files whose names start with the table name are listed.
                Dim fnames As String() = Directory.GetFiles(a0.wkpath & "\" & tbname, tbname & "*.*")
                Dim fstr As String = ""
                For Each fname As String In fnames
                    fname = fname2fname(fname)
                    ' The table's own .htm, .gif and .png are put at the front of the list, and
                    ' any other file with a listed extension is appended. For files tb.htm, tb.png
                    ' and tb_1.lst met in that order, the result is "tb.png,tb.htm,tb_1.lst".
                    If StrComp(fname, tbname & ".htm", CompareMethod.Text) = 0 Then
                        If fstr = "" Then
                            fstr = fname
                        Else
                            fstr = fname & "," & fstr
                        End If
                    Else
                        If StrComp(fname, tbname & ".gif", CompareMethod.Text) = 0 Then
                            If fstr = "" Then
                                fstr = fname
                            Else
                                fstr = fname & "," & fstr
                            End If
                        Else
                            If StrComp(fname, tbname & ".png", CompareMethod.Text) = 0 Then
                                If fstr = "" Then
                                    fstr = fname
                                Else
                                    fstr = fname & "," & fstr
                                End If
                            Else
                                ' The extension is wrapped in dots so it matches a whole entry. A
                                ' file with no extension gives ".." and is skipped.
                                Dim dotext = "." & fname2extension(fname) & "."
                                If InStr(1, ".htm.txt.SAS.xls.lst.png.gif.", dotext, CompareMethod.Text) > 0 Then
                                    If fstr = "" Then
                                        fstr = fname
                                    Else
                                        fstr = fstr & "," & fname
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
                If fstr > "" Then
                    Dim lnks() As String = Split(fstr, ",")
                    Dim i As Integer
                    Dim itmp As Integer = UBound(lnks)
                    For i = 0 To itmp
                        fout2.WriteLine("<li><A HREF=""" & lnks(i) & """ TARGET=main0>" & lnks(i) & "</A></li>")
                    Next
                End If
            End If
            ' Each table's sub-list is closed even when its folder is missing, so the HTML stays
            ' balanced.
            fout2.WriteLine("</ul></li>")
        Next
        fout2.WriteLine("</UL>")
        fout2.WriteLine("<font size=-1>Created on " & Format(Now, "yyyy-MM-dd") & " by Empower(S) <a href=http://www.analysis-suite.example target=""_blank"">www.analysis-suite.example</a> utilizing SAS</font></body></HTML>")

        fout2.Close()
    End Sub
    Private Sub createSltDatadstHTM()
        createDatadstHTM0(True)
    End Sub
    Private Sub createDatadstHTM()
        createDatadstHTM0(False)
    End Sub
    ''' <summary>
    ''' Writes and runs a SAS program that builds the data contents and distribution page.
    ''' sltvaronly selects the sltdatadst or datadst name and adds "(selected variables)" to the
    ''' title.
    ''' </summary>
    Private Sub createDatadstHTM0(ByVal sltvaronly As Boolean)
        'set macro var
        Dim outpath As String = ""
        ' outpath stays empty unless running PC SAS, and is substituted into the template
        ' placeholder.
        If a0.runpcsas Then outpath = a0.wkpath & "\"

        Dim dname As String
        dname = a0.projname & "_"
        If sltvaronly Then
            dname = dname & "sltdatadst"
        Else
            dname = dname & "datadst"
        End If

        Dim fnhtm As String = a0.wkpath & "\" & dname & ".htm"
        Dim sasfname As String = a0.wkpath & "\" & dname & ".sas"
        ' The old page is deleted first, so the File.Exists test after the run only finds output
        ' from this run.
        If File.Exists(fnhtm) Then
            File.Delete(fnhtm)
        End If

        ' macros4Table is cleared before wrtDataSteps runs, and read by wrtMacros after it, so the
        ' call order matters.
        aa_macros.macros4Table = ""
        Dim datasteps As String = aa_macros.wrtDataSteps(True, True)
        Dim macrocode = aa_macros.wrtMacros(aa_macros.macros4Table)

        Dim tmpstr1 As String = aa_macros.datadsthtm.Text.Replace("[[&outpath.]]", outpath)
        Dim sasdate As Long
        ' SAS dates count days from 1960-01-01. This value is that day count for today plus 90;
        ' for example, 10 days after the origin gives 100. It replaces the [[18628]] placeholder
        ' in the template.
        sasdate = DateDiff(DateInterval.Day, DateSerial(1960, 1, 1), Today) + 90
        tmpstr1 = tmpstr1.Replace("[[18628]]", sasdate)
        Dim tit As String = "<H1>Data Contents and Distribution</H1>"
        tmpstr1 = tmpstr1.Replace("<H1>Data contents and distribtution: &dataname..sas7bdat</H1>", tit)
        Dim sw0 As StreamWriter = New StreamWriter(sasfname, False)
        sw0.WriteLine(macrocode) 'other macros
        ' Defines the wrtmslog macro, which writes txt to logfname using the file options passed
        ' in mod.
        sw0.WriteLine("%macro wrtmslog(logfname,txt=, mod=);data _null_;file """ & "&" & "logfname"" &" & "mod; put """ & "&" & "txt"";run;%mend wrtmslog;")

        sw0.WriteLine(tmpstr1)
        If a0.runpcsas Then
            sw0.WriteLine("%let _workpath_ = " & a0.wkpath & "\;")
        Else
            sw0.WriteLine("%let _workpath_ =;")
        End If
        sw0.WriteLine(datasteps)
        'rename variable lables
        sw0.WriteLine("DATA " & dname & "; SET EvsaTratats; RUN;")
        sw0.WriteLine(aa_macros.wrtLblFormatKeep(dname, sltvaronly))
        Dim title As String = "Data for project " & a0.projname
        If sltvaronly Then title = title & " (selected variables)"
        sw0.WriteLine("%datadsthtm(" & dname & ",f=20, desp=" & title & ",doclnk=,docapp=,chkdoc=F,dataloc=" & a0.ssdpath & ");")
        sw0.Close()

        ' From here, any error is skipped and the method simply ends.
        On Error Resume Next
        wb.Navigate("")
        ' On UNIX the program is uploaded and started remotely. The result is not waited for, so
        ' the user is told to download the page by hand.
        If a0.rununixsas And a0.readServerSettingPassed Then
            sftpupload_N_run(dname & ".sas", a0.wkpath, "")
            MsgBox("Wait for SAS finishing the execution!  After that right click ""All variables"" and download " & a0.projname & "_datadst.htm")
            Exit Sub
        End If
        ' runsasfile's return code is not checked; success is judged only by whether the HTML page
        ' exists.
        Dim rc As Integer = runsasfile(sasfname, True, "")
        If File.Exists(fnhtm) Then
            webshow.Show()
            webshow.WebBrowser1.Navigate(fnhtm)
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Opens only the full-data page, not the selected-variable one.
    ''' </summary>
    Private Sub viewDataDstHTM()

        webshow.Show()
        webshow.WebBrowser1.Navigate(a0.wkpath & "\" & a0.projname & "_datadst.htm")
    End Sub

    Public Sub newproject()
        ' The prompt is skipped when openBlank is set or nothing has changed. Yes saves, No
        ' carries on without saving, and Cancel aborts.
        If Not openBlank Then
            If iniChanged() Then
                Dim lgoff As MsgBoxResult = MsgBox("Do you want to save current project?", MsgBoxStyle.YesNoCancel, "New project")
                If lgoff = MsgBoxResult.Yes Then
                    saveProject(False)
                End If
                If lgoff = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        a1_newproject.Show()
        a1_newproject.Focus()
    End Sub

    Public Sub openproject()
        If Not openBlank Then
            If iniChanged() Then
                Dim lgoff As MsgBoxResult = MsgBox("Do you want to save current project?", MsgBoxStyle.YesNoCancel, "Open new project")
                If lgoff = MsgBoxResult.Yes Then
                    saveProject(False)
                End If
                If lgoff = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        a1_openproject.Show()
        a1_openproject.Focus()
        a1_openproject.formload(0)

    End Sub

    Public Sub importini()
        varvw.openderivedvars()
    End Sub
    ''' <summary>
    ''' Writes the project HTML on every call. It then does a full save through saveProject(True) if
    ''' settings changed, or else only rewrites the project file through writemsd.
    ''' </summary>
    Public Sub saveProject()
        Dim fname As String = a0.wkpath & "\" & a0.projname & ".html"
        writeProjectHTML()
        If iniChanged() Then
            saveProject(True)
        Else
            a1_openproject.writemsd()
        End If
    End Sub
    Public Sub exitproject()
        If Not openBlank Then
            If iniChanged() Then
                Dim lgoff As MsgBoxResult = MsgBox("Do you want to save current project?", MsgBoxStyle.YesNoCancel, "Logout Empower(R)")
                If lgoff = MsgBoxResult.Yes Then
                    saveProject(False)
                End If
                If lgoff = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        ' Exit ends the program, as closing the main window does.
        a0.Close()
    End Sub
    Private Sub menuVariable_dropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuVariable.DropDownOpening
        Dim icnt As Integer
        ' Every item is enabled first, and the checks below then disable the ones that don't
        ' apply.
        For icnt = 0 To menuVariable.DropDownItems.Count - 1
            menuVariable.DropDownItems(icnt).Enabled = True
        Next
        ' With exactly one variable selected, getVtypeShown decides which items apply: 0 disables
        ' items 0–3, a positive value disables 5–7, and a negative value leaves all enabled. Any
        ' other selection count disables items 0–12.
        If varvw.SelectedItems.Count = 1 Then
            varvw.setVidx()
            Dim vtype As Integer = varvw.getVtypeShown
            If vtype = 0 Then
                For icnt = 0 To 3
                    menuVariable.DropDownItems(icnt).Enabled = False
                Next
            Else
                If vtype > 0 Then
                    For icnt = 5 To 7
                        menuVariable.DropDownItems(icnt).Enabled = False
                    Next
                End If
            End If
        Else
            For icnt = 0 To 12
                menuVariable.DropDownItems(icnt).Enabled = False
            Next
        End If
        ' Item 14 is only enabled when some rows are hidden. Indexes up to 14 are used, so the
        ' menu needs at least 15 items.
        If varvw.nhideRows > 0 Then
            menuVariable.DropDownItems(14).Enabled = True
        Else
            menuVariable.DropDownItems(14).Enabled = False
        End If
    End Sub
    Public Sub zipProject()
        ' The old archive is removed so that the new one holds only the current contents.
        If File.Exists(a0.wkpath & "\" & a0.projname & ".zip") Then
            File.Delete(a0.wkpath & "\" & a0.projname & ".zip")
        End If
        Dim CommandPath As String
        CommandPath = a0.myPath0 & "\zip.exe"
        Dim si As New ProcessStartInfo()
        si.FileName = CommandPath
        si.WorkingDirectory = a0.wkpath
        ' zip.exe runs from the work folder and recurses over it. The call blocks until it exits,
        ' and exit code 0 is treated as success.
        si.Arguments = " -r " & a0.projname & ".zip ."
        Dim aProcess As Process = Process.Start(si)
        aProcess.WaitForExit()
        Dim prderr As Integer = aProcess.ExitCode
        aProcess.Close()
        ' A non-zero exit code, or a UNIX setup whose server settings failed to load, ends the
        ' method without any message.
        If a0.runpcsas And prderr = 0 Then
            MsgBox(a0.wkpath & "\" & a0.projname & ".zip created!")
        ElseIf a0.rununixsas And a0.readServerSettingPassed And prderr = 0 Then
            If MsgBox(a0.projname & ".zip created! Do you want to upload to server?", MsgBoxStyle.YesNo, "Empower(S)") = MsgBoxResult.Yes Then
                Dim ssdpath = a0.ssdpath
                Dim Fnames As String = """" & a0.wkpath & "\" & a0.projname & ".zip" & """"
                Dim prdows4 = a2_serverSetting.getsftpcommand
                ' The batch file is only run when writing it reports success. Shell waits up to
                ' 30000 ms for it, and "Done!" is shown either way.
                If CBool(a2_serverSetting.wrtsftpuploadbatfile(Fnames, ssdpath)) Then
                    Shell(prdows4, AppWinStyle.NormalFocus, True, 30000)
                End If
                MsgBox("Done!")
            End If
        End If
    End Sub
End Class
