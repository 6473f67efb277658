' Builds a framed HTML report for the current project and runs the SAS programs behind the tree
' view's tables. writeProjectHTML writes the frameset page and its header frame. writeMenuHTML
' writes the side menu, which links to a variable list, data-step pages and each table's output
' files. viewProjectHTM calls both and then shows the frameset. runCode4theTable clears a table's
' old outputs, runs its .sas file through runsasfile (or an upload routine), then adds an output
' node or shows the log. The delete methods shift later entries down in the a0 title, parameter
' and variable-set arrays, then remove the matching files and tree nodes.
Imports System.IO
Partial Public Class MainFrame
    Inherits System.Windows.Forms.Form

    Public Sub writeMenuHTML()
        ' Any statement that raises an error is skipped and the next one runs, so one malformed
        ' vtxt entry does not stop the rest of the listing or the menu.
        On Error Resume Next
        ' The variable listing is tab-separated text given an .xls name; writeMenuHTML later links
        ' to it from the menu.
        Dim variablefname As String = a0.projname & "_variables.xls"
        Dim wr As New StreamWriter(a0.wkpath & "\" & variablefname)
        Dim ss As String
        ss = "Variable Name" & vbTab & "Code" & vbTab & "Label"
        wr.WriteLine(ss)
        Dim w As String, ws() As String
        ' Each vtxt entry is split on NUL into fields: 0 is the name, 4 the label, and 1 is
        ' compared with zero to decide whether the tab-separated lists in fields 2 and 5 are
        ' written, paired by index. For example, fields "sex", "2", "1<tab>2", …, "Sex",
        ' "Male<tab>Female" give three rows: "sex<tab><tab>Sex", "<tab>1<tab>Male" and
        ' "<tab>2<tab>Female".
        For i = 1 To a0.nnv
            ' A string compared as greater than "" is any non-empty string, so blank slots are
            ' skipped.
            If a0.vtxt(i).Trim > "" Then
                ws = Split(a0.vtxt(i), vbNullChar)
                ss = ws(0) & vbTab & vbTab & ws(4)
                wr.WriteLine(ss)
                If ws(1) > 0 Then
                    Dim xlvnm() As String, xlvlb() As String
                    xlvnm = Split(ws(2), vbTab)
                    xlvlb = Split(ws(5), vbTab)
                    For ii As Integer = 0 To UBound(xlvnm)
                        ss = vbTab & xlvnm(ii) & vbTab & xlvlb(ii)
                        wr.WriteLine(ss)
                    Next
                End If
            End If
        Next
        ' Closing flushes the listing, so its link below points at complete content.
        wr.Close()

        w = a0.wkpath & "\" & a0.projname & "_menuhtm.htm"
        Dim wrt As New StreamWriter(w, False)
        ' Every link uses TARGET=main0, the frame named in writeProjectHTML, so a clicked page
        ' opens in the right-hand frame.
        wrt.WriteLine("<HTML><BODY><UL>")
        variablefname = a0.projname & "_variables.xls"

        If System.IO.File.Exists(a0.wkpath & "\" & variablefname) Then
            variablefname = "<li><A HREF=""" & variablefname & """ TARGET=main0>Variables</A></li>"
            wrt.WriteLine(variablefname)
        End If

        ' This page is linked only when the file is already on disk.
        variablefname = a0.projname & "_datadst.htm"
        If System.IO.File.Exists(a0.wkpath & "\" & variablefname) Then
            variablefname = "<li><A HREF=""" & variablefname & """ TARGET=main0>Data distribution</A></li>"
            wrt.WriteLine(variablefname)
        End If
        Dim xi_newvarf As Boolean = False
        ' Entries nv+1 through nnv are scanned. The search stops at the first whose field 3
        ' contains %ranks( or %varspctl(, compared case-insensitively.
        For ii = a0.nv + 1 To a0.nnv
            ss = Split(a0.vtxt(ii), vbNullChar)(3)
            If InStr(ss, "%ranks(", vbTextCompare) > 0 Or InStr(ss, "%varspctl(", vbTextCompare) > 0 Then
                xi_newvarf = True
                Exit For
            End If
        Next
        variablefname = a0.projname & "_newvar.htm"
        ' The data-step group appears when such an entry was found and the _newvar page exists, or
        ' when there is at least one data step. Inside the group, the _newvar page is listed
        ' whenever it exists.
        If (xi_newvarf And System.IO.File.Exists(a0.wkpath & "\" & variablefname)) Or a0.ndtmg > 0 Then
            wrt.WriteLine("<li>Output from data steps")
            wrt.WriteLine("<ul>")
            If System.IO.File.Exists(a0.wkpath & "\" & variablefname) Then
                wrt.WriteLine("<li><A HREF=""" & variablefname & """ TARGET=main0>" & variablefname & "</A></li>")
            End If
            For ii As Integer = 1 To a0.ndtmg
                Dim fxi As String
                ' Field 1 of each data-step title is the base name of its page in the datastep
                ' subfolder; missing pages are left out.
                fxi = Split(a0.strtdtitle(ii), vbNullChar)(1).Trim & ".htm"
                If System.IO.File.Exists(a0.wkpath & "\datastep\" & fxi) Then
                    wrt.WriteLine("<li><A HREF=""datastep\" & fxi & """ TARGET=main0>" & fxi & "</A></li>")
                End If
            Next
            wrt.WriteLine("</ul></li>")
        End If

        ' Each table becomes a list item titled by field 0 of its strtbtitle entry. Field 1 names
        ' both its subfolder and the prefix of its files.
        For ii As Integer = 1 To a0.ntable
            Dim xti() As String
            xti = Split(a0.strtbtitle(ii), vbNullChar)
            wrt.WriteLine("<li>" & xti(0).Trim)
            wrt.WriteLine("<ul>")
            Dim cssi As String = ""
            If System.IO.Directory.Exists(a0.wkpath & "\" & xti(1).Trim) Then

                For Each f As String In System.IO.Directory.GetFiles(a0.wkpath & "\" & xti(1).Trim, xti(1).Trim & "*.*")

                    Dim xti0 As String = f
                    xti0 = fname2fname(xti0)
                    ' Files named exactly <name>.htm or <name>.gif are put at the front of the
                    ' list and all others at the end. For example, T1.log, T1.htm, T1.sas in that
                    ' order give "T1.htm,T1.log,T1.sas".
                    If StrComp(xti0, xti(1).Trim & ".htm", vbTextCompare) = 0 Then
                        If cssi = "" Then
                            cssi = xti0
                        Else
                            cssi = xti0 & "," & cssi
                        End If
                    ElseIf StrComp(xti0, xti(1).Trim & ".gif", vbTextCompare) = 0 Then
                        If cssi = "" Then
                            cssi = xti0
                        Else
                            cssi = xti0 & "," & cssi
                        End If
                    Else
                        If cssi = "" Then
                            cssi = xti0
                        Else
                            cssi = cssi & "," & xti0
                        End If
                    End If
                Next
                Dim xxti() As String
                xxti = Split(cssi, ",")
                Dim xtifnum As Integer = UBound(xxti)
                For tt As Integer = 0 To xtifnum
                    wrt.WriteLine("<li><A HREF=""" & xti(1).Trim & "\" & xxti(tt) & """ TARGET=main0>" & xxti(tt) & "</A></li>")
                Next
            End If
            wrt.WriteLine("</ul></li>")
        Next
        wrt.WriteLine("</UL>")
        ' A small footer stamped with today's date in yyyy-MM-dd form closes the menu.
        wrt.WriteLine("<font size=-1>Created on " & Format(Now, "yyyy-MM-dd") & " by EvsaTra <A href=http://www.analysis-suite.example target=""_blank"">www.analysis-suite.example</A> utilizing SAS</font>")
        wrt.WriteLine("</body></HTML>")
        wrt.Close()

    End Sub
    Public Sub writeProjectHTML()
        On Error Resume Next
        Dim wk As String

        wk = a0.wkpath & "\" & a0.projname & ".htm"

        Dim wr As New StreamWriter(wk, False)
        wr.WriteLine("<HTML><title>" & a0.projname & "</title>")
        ' The top row holds the header page. The row below is split into the menu frame (30%) and
        ' main0, where menu links open.
        wr.WriteLine("<frameset rows=""62px,*"">")
        wr.WriteLine("  <frame src=""" & a0.projname & "_head.htm"" scrolling=""no"" noresize>")
        wr.WriteLine("  <frameset cols=""30%, *"">")
        wr.WriteLine("    <frame src=""" & a0.projname & "_menuhtm.htm"" NAME=side>")
        wr.WriteLine("    <frame NAME=main0 scrolling=auto>")
        wr.WriteLine("  </frameset>")
        wr.WriteLine("</frameset></html>")
        wr.Close()

        Dim strProjDesp As String = a0.projdesp

        ' A blank project description falls back to the project name for the header title.
        If strProjDesp.Trim = "" Then
            strProjDesp = a0.projname
        End If
        Dim strdataFName As String = a0.ssdpath
        ' The separator follows the path's style: "/data/study" gets "/" before ssdname, while
        ' "C:\data" gets "\".
        If InStr(strdataFName, "/", vbTextCompare) > 0 Then
            strdataFName = strdataFName & "/"
        Else
            strdataFName = strdataFName & "\"
        End If

        strdataFName = strdataFName & a0.ssdname & ".sas7bdat"


        ' The header shows a0.startdatetime rather than the time the page is written.
        Dim strCreationDate As String = "By EvsaTra (<A HREF=""http://www.analysis-suite.example"" target=""_blank"">www.analysis-suite.example</A> on " & a0.startdatetime
        Dim fname As String = a0.wkpath & "\" & a0.projname & "_head.htm"
        Dim ww As New StreamWriter(fname, False)
        ww.WriteLine("<HTML><body bgcolor=#FF9900>")
        ww.WriteLine("<center><font size=+1 face=""arial black"" color=""white"">" & strProjDesp & "</font></center>")
        ww.WriteLine("<table width=99%><tr>")
        ww.WriteLine("<td align=""left""><font size=-1 color=""white"">Data: " & strdataFName & "</font></td>")
        ww.WriteLine("<td align=""right""><font size=-1 color=""white"">" & strCreationDate & "</font></td>")
        ww.WriteLine("</tr></table></body></html>")
        ww.Close()
    End Sub

    Public Sub viewProjectHTM()


        ' Both pages are regenerated on every call, so the menu reflects the files present now.
        writeProjectHTML()
        writeMenuHTML()

        Dim tt As String = a0.wkpath & "\" & a0.projname & ".htm"

        If System.IO.File.Exists(tt) Then
            ' The window is sized to 90% of the primary screen's working area; for example,
            ' 1920×1040 becomes 1728×936.
            webshow.Width = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width * 0.9
            webshow.Height = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height * 0.9
            webshow.Text = a0.projname
            webshow.Show()
            webshow.WindowState = FormWindowState.Normal
            webshow.Focus()
            webshow.WebBrowser1.Navigate(tt)
        End If

    End Sub

    ''' <summary>
    ''' Runs SAS on sasfname and blocks until it ends. The result is 0 on every path, so callers
    ''' judge success from the output text, not from this value.
    ''' </summary>
    Function runsasfile(ByVal sasfname As String, ByVal refreshme As Boolean, Optional ByVal wkpath As String = "") As Integer



        If wkpath = "" Then

            wkpath = a0.wkpath
        End If

        ' saspgmfname is shared with the rest of the form. The log and print arguments below use
        ' it as the base name inside wkpath.
        saspgmfname = fname2name(sasfname)


        ' With refreshme True, Panel2 is replaced by txtview and its text reset; otherwise the
        ' message is appended to what txtview already holds.
        If refreshme = True Then
            Me.SplitContainer1.Panel2.Controls.Clear()
            Me.SplitContainer1.Panel2.Controls.Add(txtview)
            txtview.Dock = DockStyle.Fill
            txtview.Text = "SAS is executing " & saspgmfname & ".sas,  please wait......"

        Else
            txtview.Text = txtview.Text & vbCrLf & "SAS is executing " & saspgmfname & ".sas,  please wait......"

        End If

        ' Repainting before the blocking wait lets the message appear while SAS runs.
        Me.Refresh()

        Dim process_info_obj As New System.Diagnostics.ProcessStartInfo


        process_info_obj.FileName = a0.sasexename

        Dim cmdStrTemp As String = " -NOSPLASH -cleanup -icon -log """ & wkpath & "\" & saspgmfname & """"
        cmdStrTemp = cmdStrTemp & " -print """ & wkpath & "\" & saspgmfname & """"
        cmdStrTemp = cmdStrTemp & " -sysin """ & sasfname & """"
        process_info_obj.Arguments = cmdStrTemp


        Dim sas_started As Boolean = False

        ' If Process.Start throws, control jumps to L0 with sas_started still False, so the Shell
        ' fallback runs.
        On Error GoTo L0
        Dim theprocess As Process = Process.Start(process_info_obj)
        ' An error after Process.Start succeeds, for example in WaitForExit, also jumps to L0 but
        ' leaves sas_started True, so SAS is not started a second time.
        sas_started = True
        theprocess.WaitForExit()
        theprocess.Close()
        ' runCode4theTable reads 0 here to mean the run went through Process, so on failure it
        ' reads the log file.
        a0.runsasShell = 0
L0:


100:    If Not sas_started Then
            ' Value 1 makes runCode4theTable show a wait message instead of reading the log.
            a0.runsasShell = 1
            ' With Wait set to True, Shell blocks until SAS ends; SAS gets the same arguments.
            Shell(a0.sasexename & " " & cmdStrTemp, vbNormalFocus, True)
        End If


        Return 0

    End Function

    Public Sub runCode()

        Dim indNode As Integer


        ' runCode4theTable adds one back, so it works on trvw.Nodes(curNode). A curNode below 2
        ' does nothing.
        indNode = curNode - 1
        If indNode > 0 Then
            runCode4theTable(indNode)
        End If


    End Sub
    Public Sub runDtmgCode()

        Dim indNode As Integer


        ' A curNodeChild below 2 does nothing; otherwise the child index minus one goes to
        ' rundtmgsas.
        indNode = curNodeChild - 1
        If indNode > 0 Then
            d0_sltobsvar.rundtmgsas(indNode)
        End If


    End Sub

    Public Sub runCode4theTable(ByVal theTableNumber As Integer)

        On Error Resume Next
        Dim tt As String
        ' Field 2 of the table title is looked up as "-id-" in excludeIndex. For example, with
        ' excludeIndex "-3-7-" and id 7, the table is not run.
        tt = Split(a0.strtbtitle(theTableNumber), vbNullChar)(2)
        If InStr(1, excludeIndex, "-" & tt & "-", vbTextCompare) > 0 Then
            Exit Sub
        End If


        ' The table node's first child names the .sas file. A second child from an earlier run is
        ' removed and the browser cleared before rerunning.
        If trvw.Nodes(theTableNumber + 1).Nodes(0).NextNode IsNot Nothing Then
            trvw.Nodes(theTableNumber + 1).Nodes(0).NextNode.Remove()
        End If
        wb.Navigate("")

        Dim fnamei = fname2name(trvw.Nodes(theTableNumber + 1).Nodes(0).Text.ToString.Trim)

        ' Every file in the table folder starting with the base name is deleted unless its
        ' extension is SAS or R, so only fresh outputs remain after the run.
        For Each f As String In System.IO.Directory.GetFiles(a0.wkpath & "\" & fnamei, fnamei & "*.*")

            Dim xti0 As String = f
            Dim va As String = fname2extension(xti0).ToString.ToUpper.Trim
            If va <> "SAS" And va <> "R" Then
                System.IO.File.Delete(xti0)
            End If

        Next

        trvw.SelectedNode = trvw.Nodes(theTableNumber + 1).Nodes(0)


        ' With a remote server configured and its settings read, the program is uploaded and run
        ' there. The user then fetches outputs by hand.
        If a0.rununixsas And a0.readServerSettingPassed Then
            sftpupload_N_run(fnamei & ".sas", a0.wkpath & "\" & fnamei, "")
            MsgBox("Wait for SAS finishing the execution!  After that right click the .sas file and download SAS outputs")

        Else

            Dim sasfname = a0.wkpath & "\" & fnamei & "\" & fnamei & ".sas"
            Dim logfname As String = a0.wkpath & "\" & fnamei & "\" & fnamei & ".log"

            ' refreshme True leaves txtview holding only the "executing" message; _tmplog.log,
            ' when present, is appended to it.
            Dim tti As Integer = runsasfile(sasfname, True)
            Dim strview = txtview.Text
            If System.IO.File.Exists(a0.wkpath & "\_tmplog.log") Then
                Dim Reader1 As StreamReader = New StreamReader(a0.wkpath & "\_tmplog.log")
                strview = strview + vbCrLf + Reader1.ReadToEnd
                Reader1.Close()
            End If


            ' Success is decided only by the text "......Succeed" in that combined text.
            If InStr(1, strview, "......Succeed", vbTextCompare) > 0 Then
                Dim xp As Boolean = True
                ' The output node is the first of <name>.htm, .gif or .png that exists. It becomes
                ' child 1 and is selected.
                If System.IO.File.Exists(a0.wkpath & "\" & fnamei & "\" & fnamei & ".htm") Then
                    trvw.Nodes(theTableNumber + 1).Nodes.Add(fnamei & ".htm")
                    trvw.SelectedNode = trvw.Nodes(theTableNumber + 1).Nodes(1)
                ElseIf System.IO.File.Exists(a0.wkpath & "\" & fnamei & "\" & fnamei & ".gif") Then
                    trvw.Nodes(theTableNumber + 1).Nodes.Add(fnamei & ".gif")
                    trvw.SelectedNode = trvw.Nodes(theTableNumber + 1).Nodes(1)
                ElseIf System.IO.File.Exists(a0.wkpath & "\" & fnamei & "\" & fnamei & ".png") Then
                    trvw.Nodes(theTableNumber + 1).Nodes.Add(fnamei & ".png")
                    trvw.SelectedNode = trvw.Nodes(theTableNumber + 1).Nodes(1)
                Else
                    xp = False
                End If
                view_webshow.Show()
                view_webshow.showOutputs(fnamei, "")
                ' When none existed but tmp.htm does, it is copied over <name>.htm (overwriting)
                ' and that node is added instead.
                If Not xp And System.IO.File.Exists(a0.wkpath & "\" & fnamei & "\tmp.htm") Then
                    System.IO.File.Copy(a0.wkpath & "\" & fnamei & "\tmp.htm", a0.wkpath & "\" & fnamei & "\" & fnamei & ".htm", True)
                    trvw.Nodes(theTableNumber + 1).Nodes.Add(fnamei & ".htm")
                    trvw.SelectedNode = trvw.Nodes(theTableNumber + 1).Nodes(1)
                End If
            Else

                ' After a Process run the table's own log is shown below an error line. After a
                ' Shell run only a wait message is shown.
                If a0.runsasShell = 0 Then
                    trvw.SelectedNode = Nothing
                    strview = strview + vbCrLf + "... Error, please check if your input is correct!"
                    Dim Reader1 As StreamReader = New StreamReader(logfname)
                    strview = strview & vbCrLf & "========= SAS log file =========" & vbCrLf & Reader1.ReadToEnd
                    Reader1.Close()
                    txtview.Text = strview
                    Me.Refresh()
                Else
                    trvw.SelectedNode = Nothing
                    strview = strview + vbCrLf + "... Please wait for process and check output (Right Click the table .SAS)!"
                    txtview.Text = strview
                    Me.Refresh()
                End If

            End If
        End If

    End Sub
    Public Sub viewCodeLog()
        ' curNode is the table node itself, the same node runCode4theTable works on.
        Dim fnamei = fname2name(trvw.Nodes(curNode).Nodes(0).Text.ToString().Trim())


        Dim logfname As String = a0.wkpath & "\" & fnamei & "\" & fnamei & ".log"
        Me.SplitContainer1.Panel2.Controls.Clear()
        Me.SplitContainer1.Panel2.Controls.Add(txtview)
        txtview.Dock = DockStyle.Fill
        Me.Refresh()
        Dim Reader1 As StreamReader = New StreamReader(logfname)
        txtview.Text = Reader1.ReadToEnd
        Reader1.Close()

    End Sub
    Public Sub deleteCode()


        If MsgBox("Do you want to delete it?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim nodei As TreeNode = trvw.SelectedNode
        ' Every file in the folder whose name starts with the selected node's base name is
        ' deleted, including the .sas file. Then all children of that node's parent are cleared.
        Dim fnamei As String = fname2name(nodei.Text.ToString())
        For Each f As String In System.IO.Directory.GetFiles(a0.wkpath & "\" & fnamei, fnamei & "*.*")
            Dim xti0 As String = f
            System.IO.File.Delete(xti0)
        Next
        nodei.Parent.Nodes.Clear()

    End Sub

    Public Sub deleteSelectedDtmg()

        ' The selected node's index minus one is the position in the data-step arrays; the name is
        ' read before the entries shift.
        Dim tnumber As Integer = trvw.SelectedNode.Index - 1
        Dim cssit() As String
        cssit = Split(a0.strtdtitle(tnumber), vbNullChar)
        Dim fname_selecteddtmg As String = cssit(1) + ".*"

        If MsgBox("Do you want to delete this data output?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' Later entries move down one slot, the last slot is cleared and the count drops. For
            ' example, with 3 data steps, deleting 2 copies slot 3 into slot 2, blanks slot 3 and
            ' leaves 2.
            For ii As Integer = tnumber To a0.ndtmg - 1
                a0.strtdtitle(ii) = a0.strtdtitle(ii + 1)
                a0.strtdparm(ii) = a0.strtdparm(ii + 1)
                a0.strtdvset(ii) = a0.strtdvset(ii + 1)
            Next
            a0.strtdtitle(a0.ndtmg) = ""
            a0.strtdparm(a0.ndtmg) = ""
            a0.strtdvset(a0.ndtmg) = ""
            a0.ndtmg = a0.ndtmg - 1
            ' Files in the datastep folder matching <name>.* are removed, whatever their
            ' extension.
            For Each f As String In System.IO.Directory.GetFiles(a0.wkpath & "\datastep", fname_selecteddtmg)
                Dim xti0 As String = f
                System.IO.File.Delete(xti0)
            Next
            trvw.Nodes(1).Nodes(tnumber + 1).Remove()

        End If

    End Sub
    Public Sub deleteSelectedTable()


        ' The selected top-level node's index minus one is the table's array position. Its folder
        ' name is taken before the arrays shift.
        Dim tnumber = trvw.SelectedNode.Index - 1
        Dim fnamei = Split(a0.strtbtitle(tnumber), vbNullChar)(1).Trim
        If MsgBox("Do you want to delete this table?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            For ii As Integer = tnumber To a0.ntable - 1
                a0.strtbtitle(ii) = a0.strtbtitle(ii + 1)
                a0.strtbparm(ii) = a0.strtbparm(ii + 1)
                a0.strtbvset(ii) = a0.strtbvset(ii + 1)
            Next
            a0.strtbtitle(a0.ntable) = ""
            a0.strtbparm(a0.ntable) = ""
            a0.strtbvset(a0.ntable) = ""
            a0.ntable = a0.ntable - 1
            If System.IO.Directory.Exists(a0.wkpath & "\" & fnamei) = True Then

                ' The table's whole folder is deleted recursively, along with the top-level tree
                ' node at the same position.
                System.IO.Directory.Delete(a0.wkpath & "\" & fnamei, True)
            End If
            trvw.Nodes(tnumber + 1).Remove()

        End If

    End Sub

End Class
