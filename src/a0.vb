''' <summary>
''' A startup form that sets up the session, logs in through a web page and then hands off to the
''' main window. On load it builds server page addresses from a setting, checks the Windows user
''' name and network address, and sends a hidden browser to a login page. loginPost splits the reply
''' to fill macro texts, menu and form lists and the server build date, then finds SAS.exe and
''' enables Start. The public fields hold project state that other forms read. readdst fills the
''' variable arrays from a .dst description file, and getNewVarDist with ReadNewVarDst appends the
''' blocks for added variables nv+1..nnv after line nvt of vt.
''' </summary>
Public Class a0

    Inherits System.Windows.Forms.Form
    Public runpcsas, createNewVarbyR, geemyvar, rununixsas As Boolean
    Public rememberme, readServerSettingPassed, verifyLogin As Boolean
    Public wkpath, ssdname, ssdpath, dstname, projname, projdesp, myPath, myPath0 As String
    Public userid, webaddress, bindcov1, bindcov2 As String
    Public lastdate As String
    ''' <summary>
    ''' For variable i, bgn(i) and edn(i) are the first and last indexes in vt of that variable's
    ''' block of description lines. Index 0 takes lines that match no variable.
    ''' </summary>
    Public bgn(3000), edn(3000) As Integer
    ''' <summary>
    ''' nv counts the variables read from the project's .dst file. nnv also counts added variables,
    ''' which use indexes nv+1..nnv, and nvt is the number of lines stored in vt by readdst.
    ''' </summary>
    Public nv, nnv, nobs, vidx, nvt, sasexechange, runsasShell As Integer
    ''' <summary>
    ''' Each vtxt entry joins these fields with NUL characters: name, count of listed values,
    ''' tab-separated values or codes, type with any appended macro call, label, and the original
    ''' values.
    ''' </summary>
    Public vt(30000), vtxt(3000), sltvars As String
    Public vname(3000), vtype(3000), vlabel(3000) As String
    Public popslt(15) As String
    Public npopslt As Integer
    Public strvname As String
    ''' <summary>
    ''' Table definitions use slots 1..ntable, and the three arrays on the next line use slots
    ''' 1..ndtmg. Slot 0 is unused.
    ''' </summary>
    Public strtbtitle(200), strtbparm(200), strtbvset(200) As String
    Public strtdtitle(200), strtdparm(200), strtdvset(200) As String
    Public ntable, ndtmg As Integer
    Public xvar, yvar, covf, covp, colvar, byvar, geesubj, geetype As String
    Public dec, empowerDate, exampleProjDate, myVerDate As String
    Public tdate, msdFName, sasexename, computerName, msdpath As String
    Public expireDate As String
    Public startdatetime As DateTime
    Public noldproject, RwrtNrun As Integer
    Public oldproject(50) As String
    Public serverPath, manualPath, tutorialPath, page0, headline, website As String
    Public addMenu, addForm, markch, dtmg, pwrf, sasm, tbrec, exModules As String
    Public aa0(), aa1() As String
    Public rencode As Int32, lstfunction As String

    ''' <summary>
    ''' Depth-first search under sDir. Any SAS.exe in an immediate subdirectory sets sasexename, and
    ''' a later match in the same folder overwrites an earlier one.
    ''' </summary>
    Sub getSASEXE(ByVal sDir As String)
        Dim d As String, f As String, found As Boolean = False
        If Not System.IO.Directory.Exists(sDir) Then Return
        For Each d In System.IO.Directory.GetDirectories(sDir)
            For Each f In System.IO.Directory.GetFiles(d, "SAS.exe")
                found = True : sasexename = f
            Next f
            ' found is never reset inside this loop, so after the first hit the remaining sibling
            ' folders at this level are not searched.
            If Not found Then getSASEXE(d)
        Next d
    End Sub

    Sub getSASRexename()
        ' Errors such as unreadable folders are ignored, so the search just ends with whatever
        ' path was found.
        On Error Resume Next
        ' The search runs only when no path is known. a0_Load clears sasexename before login, so
        ' the call from startEmpower searches once.
        If sasexename = "" Then getSASEXE(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles).ToString() & "\SAS")
        ' The comparison with "" is true for any non-empty path.
        If sasexename > "" Then txtsasfname.Text = sasexename
    End Sub

    ''' <summary>
    ''' With newproj True, the path, name and description fields are kept because the caller has
    ''' just set them for the new project.
    ''' </summary>
    Sub a0_refresh(ByVal newproj As Boolean)
        Dim ii As Integer
        nv = 0 : nnv = 0 : nobs = 0 : vidx = 1 : strvname = ""
        ' In a single-line If, every colon-separated statement belongs to the condition, so all
        ' six fields are cleared only when newproj is False.
        If Not newproj Then wkpath = "" : dstname = "" : ssdname = "" : ssdpath = "" : projdesp = "" : lastdate = ""
        bindcov1 = "" : bindcov2 = "" : sltvars = ""
        startdatetime = Now()
        yvar = "" : xvar = "" : covf = "" : covp = "" : colvar = "" : byvar = "" : geesubj = "" : geetype = ""
        ' Only the used slots 1..ntable are blanked before the count is reset.
        If ntable > 0 Then For ii = 1 To ntable : strtbtitle(ii) = "" : strtbparm(ii) = "" : strtbvset(ii) = "" : Next ii
        ntable = 0
        If ndtmg > 0 Then For ii = 1 To ndtmg : strtdtitle(ii) = "" : strtdparm(ii) = "" : strtdvset(ii) = "" : Next ii
        ndtmg = 0
        Clipboard.Clear()
    End Sub

    Function getverdate()
        Dim x As String() = Split(My.Application.Info.Version.ToString(), ".")
        x(0) = "20"
        If Len(x(1)) = 1 Then x(1) = "0" & x(1)
        If Len(x(2)) = 1 Then x(2) = "0" & x(2)
        If Len(x(3)) = 1 Then x(3) = "0" & x(3)
        Return x(0) & x(1) & "-" & x(2) & "-" & x(3)
    End Function

    Private Sub a0_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        headline = "EvsaTra: Simple & Powerful Statistical Data Analyzer"
        ' The server's address is a setting: EVSATRA_SERVER, else the web server on this machine (README).
        Dim server As String = Environment.GetEnvironmentVariable("EVSATRA_SERVER")
        ' GetEnvironmentVariable returns Nothing when the variable is unset, and VB's "=" treats
        ' Nothing as equal to "", so both cases fall back to the local default.
        If server = "" Then server = "http://127.0.0.1:8765"
        page0 = server & "/evsaTratats/page0/REN"
        manualPath = server & "/en/manuals/evsaTra"
        tutorialPath = server & "/en/tutorials/evsaTra"
        serverPath = server & "/evsaTratats"
        website = server & "/en"
        RwrtNrun = 1
        Dim usern As String = Environment.UserName.ToString()
        If Not allsubs.chkDataFileName(usern) Then
            Dim errortext = "Invalid Windows Username: " & usern & vbCrLf & "Windows username should be in A-Z 0-9, no Chinese or other language characters. Please install Empower(S) under another Windows user!"
            MsgBox(errortext)
            Close()
        End If
        ' myPath and myPath0 name the same folder. myPath doubles every backslash and myPath0
        ' keeps the plain form.
        myPath = Replace(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra", "\", "\\")
        myPath0 = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra"
        wbterm.Navigate(serverPath & "/info/termofuseEN.htm")
        sasexechange = 0
        startdatetime = Now()
        rememberme = True
        verifyLogin = False
        tdate = Format(Now(), "yyyy-MM-dd")
        ' userid is taken from the network adapter address. A value shorter than 12 characters is
        ' treated as a failure.
        userid = allsubs.getmacaddress()
        If Len(userid) < 12 Then MsgBox("Undetermined error!") : Close()
        msdpath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra"
        msdFName = msdpath + "\EvsaTra.msd"
        allsubs.initialEvsaTratats()
        myVerDate = getverdate()
        ' Any ">" characters are removed before the name goes into the login query.
        computerName = (Environment.MachineName + "-" + Environment.UserName).Replace(">", "")
        sasexename = ""
        Clipboard.Clear()
        allsubs.chkMsdfile()
        ' The query sends the id, the version date and the computer name.
        ' wblogin_DocumentCompleted handles the reply.
        Dim pathpage0 As String = serverPath & "/evsaTraAS.php?p=login&id=" & userid & "&vr=" & myVerDate & "&cn=" & computerName
        wblogin.Navigate(pathpage0)
    End Sub

    Function chkSAS() As Boolean
        sasexename = txtsasfname.Text.ToString().Trim()
        If sasexename = "" Then chkrunpcsas.Checked = False
        rununixsas = chkunixsas.Checked
        runpcsas = chkrunpcsas.Checked
        ' This overwrites the value read from chkunixsas two lines above, so the local checkbox
        ' alone decides the mode.
        If runpcsas Then rununixsas = False Else rununixsas = True
        If rununixsas Then a2_serverSetting.formload()
        Return True
    End Function

    Private Sub btnstart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnstart.Click
        If chkSAS() Then
            Me.Hide()
            MainFrame.Show()
            MainFrame.SetDesktopLocation(0, 0)
            MainFrame.formload(0)
        End If
    End Sub

    Private Sub btnbrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbrowse.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
        OpenFileDialog1.Filter = "SAS.EXE  |*.exe"
        OpenFileDialog1.ShowDialog()
        Dim strPCfilename As String = OpenFileDialog1.FileName.ToString()
        If strPCfilename > "" Then txtsasfname.Text = strPCfilename
    End Sub

    ''' <summary>
    ''' Expected file layout: header lines up to "Variables List:", then nv lines of name, type and
    ''' label, two skipped lines, then one block of lines per variable until the end marker. Returns
    ''' False if the file is missing or the marker is absent.
    ''' </summary>
    Function readdst(ByVal newProj As Boolean) As Boolean
        Dim idx As Integer
        Dim strdstfname As String = wkpath & "\" & dstname
        If Not System.IO.File.Exists(strdstfname) Then MsgBox(".dst file not found!") : Return False
        Dim sr As New System.IO.StreamReader(strdstfname)
        Dim lne As String = "", lne0 As String = "", lne1 As String = ""
        idx = 0
        On Error Resume Next
        Do Until lne = "Variables List:" Or sr.Peek() = -1
            lne = sr.ReadLine().Trim()
            ' Each header line has its label at the start and its value from column 25 onward.
            If Mid(lne, 1, 14).Trim() = "Data file name" Then lne0 = Mid(lne, 25).Trim()
            If Mid(lne, 1, 13).Trim() = "Data location" Then lne1 = Mid(lne, 25).Trim()
            If Mid(lne, 1, 14).Trim() = "Number of obse" Then nobs = CDbl(Mid(lne, 25).Trim())
            If Mid(lne, 1, 14).Trim() = "Number of vari" Then nv = CDbl(Mid(lne, 25).Trim())
        Loop
        If lne <> "Variables List:" Then sr.Close() : MsgBox(".dst file is invalid!") : Return False
        ' Existing values win. a0_refresh(False) clears ssdname and ssdpath, so a reopened project
        ' takes them from the file.
        If ssdname = "" Then ssdname = lne0
        If ssdpath = "" Then ssdpath = lne1

        Dim x As String, vtyp() As String, v0l, v1stV As Integer, v2nd, v2ndV As Integer
        v1stV = 0 : v2ndV = 0
        Dim y As String, z As String
        For idx = 1 To nv
            x = Trim(sr.ReadLine())
            ' Column starts are found from the first lines until both are set. For "AGE   NUM
            ' Age in years", collapsing spaces gives tokens AGE, NUM and Age; NUM is at column 7
            ' and Age at column 13, so the name is columns 1-6, the type columns 7-12 and the
            ' label from 13.
            If v1stV = 0 Or v2ndV = 0 Then
                vtyp = Split(allsubs.StrmultipleSpace2oneSpace(x), " ")
                v1stV = InStr(x, vtyp(1))
                If UBound(vtyp) > 1 Then v2ndV = InStr(v1stV, x, vtyp(2))
            End If
            vname(idx) = Replace(Trim(Mid(x, 1, v1stV - 1)), vbTab, "").ToUpper().Trim()
            If v2ndV > v1stV Then
                vtype(idx) = Trim(Mid(x, v1stV, v2ndV - v1stV)).Trim()
                vlabel(idx) = Replace(Trim(Mid(x, v2ndV)), vbTab, "")
                ' Double quotes, apostrophes and colons in labels become spaces.
                vlabel(idx) = Replace(vlabel(idx), """", " ")
                vlabel(idx) = Replace(vlabel(idx), "'", " ")
                vlabel(idx) = Replace(vlabel(idx), ":", " ")
            Else
                vtype(idx) = Trim(Mid(x, v1stV))
                vlabel(idx) = vname(idx)
            End If
        Next idx

        ' These two lines separate the variable list from the value blocks and are skipped.
        sr.ReadLine() : sr.ReadLine()

        Dim i0 As Integer : i0 = 0
        idx = 0
        Do Until sr.Peek() = -1
            x = sr.ReadLine()
            If Not InStr(x, "****** THE END ******") > 0 Then
                i0 = i0 + 1
                vt(i0) = x
                ' A line starting with a non-space character opens the next variable's block. edn
                ' is moved forward on every line, so it ends on the line before the next block.
                ' Blocks are taken in the same order as the variable list.
                If Mid(x, 1, 1) > " " Then idx = idx + 1 : bgn(idx) = i0
                edn(idx) = i0
            End If
        Loop
        sr.Close()

        nvt = i0
        ' Because of On Error Resume Next, earlier failures do not stop the parsing. The error is
        ' checked once, here.
        If Err.Number <> 0 Then MsgBox(".dst file is invalid!") : Return False

        If newProj Then
            Dim y0 As String, k As Integer, isnum As Integer, j As Integer, y1 As String
            Dim y3 As String
            Dim recode As Boolean = True
            Dim ans As MsgBoxResult
            For idx = 1 To nv
                ' When the block's second line starts with "value", the block lists distinct
                ' values on lines bgn+2 through edn-2. The first word of each of those lines is
                ' the value.
                y = Split(LTrim(vt(bgn(idx) + 1)), " ")(0)
                If y = "value" Then
                    y1 = "" : k = 0 : isnum = 1 : v0l = bgn(idx) + 2
                    v2nd = edn(idx) - 2
                    For j = v0l To v2nd
                        z = Trim(Split(Trim(vt(j)), " ")(0))
                        If InStr(z, "|") < 1 Then y0 = z Else y0 = ""
                        ' The missing marker ".", empty tokens, tokens containing "|" (made empty
                        ' just above) and "NA" are not counted as values.
                        If y0 <> "." And y0 > "" And (y0.ToUpper <> "NA") Then
                            If Not IsNumeric(y0) Then
                                ' Any non-numeric value marks the variable as character. Its
                                ' quotes, spaces and commas are then removed.
                                isnum = 2
                                y0 = y0.Replace("""", "") : y0 = y0.Replace(" ", "") : y0 = y0.Replace(",", "")
                            End If
                            k = k + 1
                            If k = 1 Then y1 = y0 Else y1 = y1 & vbTab & y0
                        End If
                    Next j
                    y3 = y1
                    If isnum = 2 Then
                        ' Cancel stops the question for all remaining variables. No leaves only
                        ' this variable unchanged.
                        If recode Then
                            ans = MsgBox("Do you want to recode " & vname(idx) & " to numeric?", MsgBoxStyle.YesNoCancel)
                            If ans = MsgBoxResult.Yes Then
                                ' For values A, B and C, the old list becomes "A" "B" "C", "$" in
                                ' the type becomes "X", a recode macro call is appended to the
                                ' type, and y1 becomes the codes "1<tab>2<tab>3". y3 keeps
                                ' "A<tab>B<tab>C".
                                y1 = """" & Replace(y1, vbTab, """ """) & """"
                                vtype(idx) = Replace(vtype(idx), "$", "X") : vtype(idx) = vtype(idx) & vbTab & "%rcdvar(EvsaTratats," & vname(idx) & ",old=" & y1 & ");"
                                y1 = 1 : For j = 2 To k : y1 = y1 & vbTab & j : Next j
                            ElseIf ans = MsgBoxResult.Cancel Then
                                recode = False
                            End If
                        End If
                    Else
                        ' When all values are numeric but the declared type starts with "$", a
                        ' type-change macro call is appended.
                        If Mid(vtype(idx), 1, 1) = "$" Then vtype(idx) = vtype(idx) & vbTab & "%vtypechg(EvsaTratats,var=" & vname(idx) & ",type=1);"
                    End If
                Else
                    ' Without a value listing the count is 0, and both value fields become the
                    ' string "0" through implicit conversion.
                    k = 0 : y1 = 0 : y3 = 0
                End If
                vtxt(idx) = vname(idx) & vbNullChar & k & vbNullChar & y1 & vbNullChar & vtype(idx)
                vtxt(idx) = vtxt(idx) & vbNullChar & vlabel(idx) & vbNullChar & y3
            Next idx
            ' A new project starts with no added variables.
            nnv = nv
        Else
            ' For a reopened project, the blocks of added variables are read from their .dst file.
            ' Because recur is True, a failed read regenerates that file.
            Call ReadNewVarDst(True)

        End If

        ' strvname holds every variable name, each followed by a NUL character.
        strvname = ""
        For idx = 1 To nv
            strvname = strvname & vname(idx) & vbNullChar
        Next idx
        Return True
    End Function

#Region "add-on"

    ''' <summary>
    ''' Writes a program that loads the macros and data steps, keeps only the added variables in
    ''' _tmpnewvardst and writes their description. It returns at once when there are no added
    ''' variables.
    ''' </summary>
    Sub getNewVarDist(Optional ByVal readdst As Boolean = False)
        If nnv <= nv Then Return
        Dim sasRst1 As String = wkpath & "\datastep\_tmpnewvardst.sas"
        Dim fnm As String = ""
        ' The output name passed to %datadst is a full local path for a local run and a bare name
        ' for a remote run.
        If runpcsas Then fnm = wkpath & "\datastep\_tmpnewvardst.dst" Else fnm = "_tmpnewvardst.sas"
        If System.IO.Directory.Exists(wkpath & "\datastep") Then
            ' Old _tmpnewvardst files are deleted so ReadNewVarDst cannot pick up a stale result.
            ' This also means the append-mode writer below starts an empty file.
            For Each struploadFiledst In System.IO.Directory.GetFiles(wkpath & "\datastep", "_tmpnewvardst.*")
                System.IO.File.Delete(struploadFiledst)
            Next struploadFiledst
        Else
            System.IO.Directory.CreateDirectory(wkpath & "\datastep")
        End If
        Dim awkTxt As String = ""
        awkTxt = awkTxt & vbCrLf & aa_macros.datadst.Text
        awkTxt = awkTxt & vbCrLf & aa_macros.datapath.Text
        awkTxt = awkTxt & vbCrLf & aa_macros.wordcnt.Text
        awkTxt = awkTxt & vbCrLf & aa_macros.wrtDataSteps(False, False)
        ' The KEEP list puts each added variable's name, the first vtxt field, on its own line.
        awkTxt = awkTxt & "DATA _tmpnewvardst;SET EvsaTratats; KEEP "
        For ii = nv + 1 To nnv
            If vtxt(ii) > "" Then awkTxt = awkTxt & vbCrLf & Split(vtxt(ii), vbNullChar)(0)
        Next
        awkTxt = awkTxt & "; RUN;"
        awkTxt = awkTxt & vbCrLf & "%datadst(_tmpnewvardst,outfile=""" & fnm & """);"

        ' Macro definitions are placed ahead of everything else so they exist before use.
        awkTxt = aa_macros.wrtMacros(aa_macros.macros4Table) & vbCrLf & awkTxt
        Dim sw As IO.StreamWriter
        sw = New IO.StreamWriter(sasRst1, True)
        sw.WriteLine(awkTxt)
        sw.Close()

        ' For a remote run the program is uploaded and run, and the method returns without reading
        ' the result, whatever readdst says.
        If rununixsas And readServerSettingPassed Then
            allsubs.sftpupload_N_run(sasRst1, wkpath & "\datastep", "")
            Exit Sub
        End If
        Dim runShell As Integer = MainFrame.runsasfile(sasRst1, False, "")
        ' recur is False here, so a failed read does not start another run.
        If readdst Then Call ReadNewVarDst(False)
    End Sub

    ''' <summary>
    ''' lblvar pairs each added variable with its index, such as " BMI:12 AGEGRP:13". A block
    ''' starting with "AGEGRP" matches " AGEGRP:", giving index 13, and its lines are stored in vt
    ''' after nvt, with bgn(13) and edn(13) pointing to them.
    ''' </summary>
    Sub ReadNewVarDst(Optional ByVal recur As Boolean = False)
        Dim newdst As String = wkpath & "\datastep\_tmpnewvardst.dst"
        Dim readds As Integer = 0
        If System.IO.File.Exists(newdst) Then
            readds = 1
            Dim lblvar As String = "", lne As String = "", vtemp As String = "", nv0 As Integer = 0, vid As Integer = 0, vst As Integer = 0, varst As String = 0, vstr As Integer = 0
            For ii = nv + 1 To nnv
                If vtxt(ii) > "" Then lblvar = lblvar & " " & Trim(Split(vtxt(ii), vbNullChar)(0)) & ":" & ii
            Next
            Dim sr As New System.IO.StreamReader(newdst)
            On Error Resume Next
            Do Until lne = "Variables List:" Or sr.Peek() = -1
                lne = sr.ReadLine().Trim()
                If Mid(lne, 1, 14).Trim() = "Number of vari" Then nv0 = CDbl(Mid(lne, 25).Trim())
            Loop
            ' The variable list of the new file is skipped. Only its value blocks are kept.
            For ii = 1 To nv0 : sr.ReadLine() : Next
            sr.ReadLine() : sr.ReadLine() : vst = 0 : vid = 0 : vstr = 0
            Do Until sr.Peek() = -1
                varst = sr.ReadLine()
                If Not InStr(varst, "***** THE END *****") > 0 Then
                    vst = vst + 1
                    vt(vst + nvt) = varst
                    If Mid(varst, 1, 1) > " " Then
                        vtemp = Trim(Split(varst, " ")(0))
                        ' The match ignores case. The leading space and trailing colon stop a name
                        ' from matching part of a longer name.
                        vstr = InStr(lblvar, " " & vtemp & ":", CompareMethod.Text)
                        If vstr > 0 Then
                            Dim varstr() As String = Split(Split(Trim(Mid(lblvar, vstr)), " ")(0), ":")
                            If UBound(varstr) = 1 Then vid = varstr(1) Else vid = 0 : readds = 0
                            bgn(vid) = vst + nvt
                        Else
                            ' A block matching no added variable sets readds to 0, and its lines
                            ' are counted against index 0.
                            readds = 0
                            vid = 0
                        End If
                    End If
                    edn(vid) = nvt + vst
                End If
            Loop
            sr.Close()
            ' The generated program is deleted once its output has been read.
            If System.IO.File.Exists(wkpath & "\datastep\_tmpnewvardst.sas") Then System.IO.File.Delete(wkpath & "\datastep\_tmpnewvardst.sas")
        End If
        ' With recur True, a missing file or any unmatched block regenerates the description file.
        ' When called from getNewVarDist, recur is False, so this cannot loop.
        If readds = 0 And recur Then Call getNewVarDist(True)
    End Sub

    ''' <summary>
    ''' Builds the update message, shows the dialog and, on OK, downloads and launches the installer
    ''' before closing this form.
    ''' </summary>
    Sub updateEmpower()
        Dim updateflag As Boolean = True
        empowerDate = Trim(empowerDate) : myVerDate = Trim(myVerDate)
        Dim updateMsg As String = "New version (built on " & empowerDate & ") available! "
        updateMsg = updateMsg & vbCrLf & vbCrLf & "Your version was built on " & myVerDate
        updateMsg = updateMsg & vbCrLf & vbCrLf & "Do you want to update evsaTra now?"
        If empowerDate = "" Then updateMsg = "Your version must be updated!"
        ' Both dates use the zero-padded year-month-day form, so string order is date order. For
        ' example, "2023-04-05" <= "2023-05-01" disables OK. An empty server date leaves OK
        ' enabled and shows the must-update text.
        If empowerDate > "" And myVerDate > "" Then If empowerDate <= myVerDate Then updateflag = False
        a0_updateMe.txtversion.Text = updateMsg
        If Not updateflag Then a0_updateMe.OK_Button.Enabled = False
        a0_updateMe.ShowDialog()
        If a0_updateMe.DialogResult = Windows.Forms.DialogResult.OK Then
            ' Previous installer files are removed before the new one is downloaded.
            For Each delfrx In System.IO.Directory.GetFiles(msdpath, "EvsaTra*setup*")
                System.IO.File.Delete(delfrx)
            Next delfrx
            Dim updateBatname As String = msdpath & "\EvsaTra_update.bat"
            Dim bySetupFullName As String = msdpath & "\EvsaTra_setup.msi"
            Dim bySetupName As String = "EvsaTra_setup.msi"
            If allsubs.downloadfiles(bySetupName, "", False) Then
                Dim sw As New System.IO.StreamWriter(updateBatname, False)
                sw.WriteLine("""" & bySetupFullName & """")
                sw.Close()
                ' The batch file that starts the installer runs without waiting, so this form can
                ' close.
                Shell(updateBatname, AppWinStyle.NormalFocus, False)
            End If
            Close()
        End If

    End Sub

    ''' <summary>
    ''' Splits on "###-###" and skips the first and last pieces. Each piece in between is
    ''' "control###x###text" and sets that control's text on aa_macros, with LF turned into CRLF.
    ''' For example, "a###-###datadst###x###abc###-###b" sets datadst to "abc".
    ''' </summary>
    Sub wb2text(ByVal wbt As String)

        Dim varms() As String = Split(wbt, "###-###")
        For i = 1 To varms.GetUpperBound(0) - 1
            Dim varms0() As String = Split(varms(i), "###x###")
            If varms0.GetUpperBound(0) > 0 Then aa_macros.Controls(varms0(0)).Text = varms0(1).Replace(vbLf, vbCrLf)
        Next i

    End Sub

    ''' <summary>
    ''' The reply fields are separated by "|@|". With no separator the whole text is shown, and a
    ''' text containing "update" starts updateEmpower.
    ''' </summary>
    Sub loginPost(ByVal wbtxt As String)
        Dim ary0() As String = Split(wbtxt, "|@|")
        If ary0.GetUpperBound(0) < 1 Then
            MsgBox(wbtxt)
            If InStr(wbtxt, "update", CompareMethod.Text) > 0 Then updateEmpower()
            Exit Sub
        End If
        ' A reply of three to six fields is an error whose second field is shown. Otherwise fields
        ' 1 to 7 are read in fixed order.
        If ary0.GetUpperBound(0) > 1 And ary0.GetUpperBound(0) < 6 Then MsgBox(ary0(1)) : Exit Sub
        ' aa0 is split on dashes and aa1 on commas.
        aa0 = Split(ary0(1), "-") : aa1 = Split(ary0(2), ",")
        addMenu = Trim(ary0(3))
        addForm = Trim(ary0(4))
        wb2text(Trim(ary0(5)))
        lstfunction = Trim(ary0(6))
        empowerDate = Trim(ary0(7))
        startEmpower()
    End Sub

    ''' <summary>
    ''' Only pages from the login address are parsed, so other navigations in this browser are
    ''' ignored.
    ''' </summary>
    Private Sub wblogin_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wblogin.DocumentCompleted
        Dim pathpage0 As String = wblogin.Url.ToString()
        If InStr(pathpage0, "/evsaTraAS.php?p=login", CompareMethod.Text) <> 0 Then
            loginPost(wblogin.DocumentText.ToString().Trim())
        End If
    End Sub

    Sub startEmpower()
        getSASRexename()
        btnstart.Enabled = True
    End Sub

#End Region

    Private Sub btnSetupUnix_Click(sender As Object, e As EventArgs) Handles btnSetupUnix.Click
        ' TopMost is turned off so the settings window can appear above this form.
        Me.TopMost = False
        a2_serverSetting.Show()
    End Sub
End Class
