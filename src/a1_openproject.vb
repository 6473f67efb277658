' Lets the user pick a project .ini file by typing it, browsing for it or choosing it from a
' recent or example list. It then parses the file line by line into a0's fields and checks the
' recorded data and .dst locations against where the files really are. openProject drives the
' sequence: openProjectIniFile must return True before a0.readdst runs, and only after both does
' the main frame load and this dialog hide. writemsd and readmsdProjects keep the recent-projects
' file and a0.oldproject/a0.noldproject in step, holding at most 50 entries whose files still
' exist. iniloadindex is shared by the list toggle, formload and writemsd.
Imports System.IO

Public Class a1_openproject
    ''' <summary>
    ''' 0 while the list shows recent projects, 1 while it shows example projects; writemsd puts the
    ''' opened project at the top of the recent file only when this is 0.
    ''' </summary>
    Private iniloadindex As Integer
    Sub openProject()
        a0.a0_refresh(0)
        ' On a False result the reason has already been shown inside openProjectIniFile, and the
        ' dialog stays up for another try.
        If openProjectIniFile(txtprojectname.Text.Trim) Then
            ' read ini file ok
            If Not a0.readdst(0) Then Exit Sub
            ' If readdst fails, the dialog stays open so the user can pick another file.
            ' A saved project has a last access date, which a new project hid.
            MainFrame.lbllastdate.Show() : MainFrame.txtlastdate.Show()
            MainFrame.formload(1)
            ' Hide rather than Close keeps this form instance and its list for the next Open.
            Me.Hide()
        End If
    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnopen.Click
        openProject()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
        MainFrame.Focus()
    End Sub
    Private Sub btnbrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbrowse.Click
        Dim fname As String
        ' Clearing FileName first means a cancelled dialog yields an empty name, which the next
        ' check treats as no choice, leaving the text box unchanged.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Empower (*.ini)|*.ini"
        OpenFileDialog1.ShowDialog()
        fname = OpenFileDialog1.FileName
        If Not Trim(fname) > "" Then Exit Sub
        txtprojectname.Text = fname
        ' Start at Text.Length with length 0 puts the caret at the end, so a long path shows its
        ' file name.
        txtprojectname.Select(txtprojectname.Text.Length, 0)
    End Sub
    Private Sub txtprojectname_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprojectname.Click
        txtprojectname.Select(txtprojectname.Text.Length, 0)
    End Sub
    Private Sub txtprojectname_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprojectname.LostFocus
        ' Blank text passes without a message; only a non-blank path to a missing file is reported
        ' and cleared.
        If Not (File.Exists(txtprojectname.Text.ToString)) And (txtprojectname.Text.ToString.Trim > "") Then
            MsgBox("File not found!")
            txtprojectname.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Returns True only if every location check passes and reading reaches the end; fields in a
    ''' line are separated by Chr(0). The early exits below close the reader and return False
    ''' without the generic error message.
    ''' </summary>
    Public Function openProjectIniFile(ByVal iniFname As String) As Boolean
        ' open an existing ini file
        openProjectIniFile = False
        If Not (File.Exists(iniFname)) Then
            MsgBox("File does not exist!")
            Exit Function
        End If

        a0.a0_refresh(0)

        Dim readf, setpath As Boolean
        readf = False

        Dim iniloc As String
        ' The folder that holds the .ini now becomes wkpath, whatever folder the file itself
        ' records.
        iniloc = fname2path(iniFname)

        Dim oldloc As String
        oldloc = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\EvsaTra"
        setpath = False
        ' Text comparison is case-insensitive, so any casing of the examples folder path under
        ' application data counts.
        If StrComp(oldloc & "\EvsaTra_examples", iniloc, CompareMethod.Text) = 0 Then
            setpath = True
        End If

        Dim myf As StreamReader, line As String, sp() As String, nv As Integer, nva As Boolean, i, j As Integer, k As Double
        nv = 0

        myf = New StreamReader(iniFname)

        ' Any runtime error from here on, such as a missing field index or a non-numeric count,
        ' jumps to label 100 with the result still False.
        On Error GoTo 100

        line = myf.ReadLine
        sp = Split(line, Chr(0))
        a0.projname = sp(0)    ' project name
        a0.projdesp = sp(1)    ' project despription

        line = myf.ReadLine
        ' Second line: sp(0) is the folder the project was saved from, sp(1) the data file path
        ' without its .sas7bdat extension, and sp(2) the .dst file name.
        sp = Split(line, Chr(0))    ' read sect(1) information
        a0.wkpath = iniloc          ' read project path
        a0.ssdpath = fname2path(sp(1))    ' sas folder
        If a0.ssdpath = "" And a0.runpcsas Then a0.ssdpath = a0.wkpath
        a0.ssdname = fname2name(sp(1))    ' sas data name
        a0.dstname = fname2fname(sp(2))    ' edv/dst file name


        ' in case settings does not match: (1) if using unix sas or PC sas
        '                                  (2) whether "project path" is the same as sas dataset folder
        '                                  (3) reading error

        Dim answer As MsgBoxResult, msgtxt As String, mtxtu As String
        ' Example projects always use the examples folder, and a project still in its recorded
        ' folder keeps its paths. Only in runpcsas mode is a moved project reconciled: the .ini
        ' saved in C:\a and now in D:\b with D:\b\name.sas7bdat present switches silently to D:\b
        ' if C:\a's data folder is gone, otherwise the user is asked.
        If setpath Then
            a0.ssdpath = oldloc & "\EvsaTra_examples"
        ElseIf StrComp(iniloc, sp(0), CompareMethod.Text) = 0 Then
            ' project is still in its original folder
        ElseIf a0.runpcsas Then
                If File.Exists(a0.wkpath & "\" & a0.ssdname & ".sas7bdat") Then
                If Not Directory.Exists(fname2path(sp(1))) Then
                    ' updated path is not exist
                    a0.ssdpath = a0.wkpath
                Else
                    msgtxt = iniFname & " was from " & sp(0) & ", and " & a0.ssdname & ".sas7bdat was found in " & iniloc
                    msgtxt = msgtxt & vbCrLf & "Do you want to use " & a0.wkpath & "\" & a0.ssdname & ".sas7bdat?"
                    answer = MsgBox(msgtxt, MsgBoxStyle.YesNo, "Data location changed")
                    If answer = MsgBoxResult.Yes Then a0.ssdpath = a0.wkpath
                End If
            ElseIf Not File.Exists(sp(1) & ".sas7bdat") Then
                ' sourcodefolder not file data; copy data as dst
                mtxtu = "Original dataset file: " & sp(1) & ".sas7bdat not found!"
                mtxtu = mtxtu & vbCrLf & "Please copy the dataset to " & a0.wkpath
                ' Reached when the data is neither beside the moved .ini nor at its recorded path,
                ' so opening stops.
                MsgBox(mtxtu, , "Dataset not found")
                myf.Close()
                Exit Function
            End If
        End If

        ' check data location after resetting it
        Dim txtmsg As String

        ' The second pass checks the settled ssdpath against the run mode and may switch the mode
        ' instead of failing.
        If a0.runpcsas Then
            If Not File.Exists(a0.ssdpath & "\" & a0.ssdname & ".sas7bdat") Then
                ' A forward slash marks a unix-style folder; answering Yes flips both mode flags
                ' and loads a2_serverSetting before reading continues.
                If InStr(a0.ssdpath, "/") > 0 Then
                    ' sas7bdat not in PC while ini file points to unix dataset
                    txtmsg = "Dataset: " & a0.ssdpath & "/" & a0.ssdname & ".sas7bdat is not located in local PC."
                    txtmsg = txtmsg & vbCrLf & "Do you want to run SAS in unix?"

                    answer = MsgBox(txtmsg, MsgBoxStyle.YesNo)
                    If answer = MsgBoxResult.No Then
                        myf.Close()
                        Exit Function
                    Else
                        a0.runpcsas = False
                        a0.rununixsas = True
                        a2_serverSetting.formload()
                    End If
                Else
                    txtmsg = "Dataset: " & a0.ssdpath & "\" & a0.ssdname & ".sas7bdat not found!"
                    MsgBox(txtmsg, , "Dataset not found")
                    myf.Close()
                    Exit Function
                End If
            End If
        Else
            If a0.rununixsas Then
                ' In rununixsas mode, a data file found locally with a non-empty sasexename can
                ' switch to PC mode. Otherwise a backslash path is rejected outright.
                If File.Exists(a0.ssdpath & "\" & a0.ssdname & ".sas7bdat") And a0.sasexename > "" Then
                    ' sas7bdat file not in unix while ini file points to PC dataset
                    txtmsg = "Dataset: " & a0.ssdpath & "\" & a0.ssdname & ".sas7bdat is not located in local PC."
                    txtmsg = txtmsg & vbCrLf & "Do you want to run SAS in local PC?"
                    answer = MsgBox(txtmsg, MsgBoxStyle.YesNo)
                    If answer = MsgBoxResult.No Then
                        myf.Close()
                        Exit Function
                    Else
                        a0.runpcsas = True
                        a0.rununixsas = False
                    End If
                ElseIf InStr(a0.ssdpath, "\") > 0 Then
                    ' sas7bdat in PC not use unix sas
                    txtmsg = "Dataset: " & a0.ssdpath & "\" & a0.ssdname & ".sas7bdat located in PC!"
                    MsgBox(txtmsg, , "Wrong Dataset")
                    myf.Close()
                    Exit Function
                End If
            End If
        End If
        ' The message names the original folder sp(0) so the user knows where to copy the .dst
        ' file from.
        If Not File.Exists(a0.wkpath & "\" & a0.dstname) Then
            ' edv/dst file's name in the .ini file is different from default new project setting(edv.xml)
            txtmsg = "Please move the .dst file: " & sp(0) & "\" & sp(2) & " to " & a0.wkpath
            MsgBox(txtmsg, , ".dst file not found")
            myf.Close()
            Exit Function
        End If

        line = myf.ReadLine  ' read number of variables
        ' The count includes blank lines, but only non-blank ones are stored 1-based in vtxt. A
        ' count of 4 with one blank line gives a0.nv = 3.
        nv = line
        a0.nv = 0
        For i = 1 To nv
            line = Trim(myf.ReadLine)
            If line > "" Then
                a0.nv = a0.nv + 1
                a0.vtxt(a0.nv) = line
            End If
        Next i
        readf = True

        line = myf.ReadLine    ' strtpos^strtpop - position of first selected pop
        sp = Split(line, Chr(0))
        ' An optional second field sets createNewVarbyR. When it is set, the listed lines are
        ' skipped, and any nonzero count clears readf so the rest of the file is never read,
        ' though the result is still True.
        If UBound(sp) > 0 Then
            a0.createNewVarbyR = sp(1)
        Else
            a0.createNewVarbyR = False
        End If
        a0.npopslt = 0
        nv = sp(0) - 0    ' num of selected pops
        If Not a0.createNewVarbyR Then
            For j = 1 To nv
                line = Trim(myf.ReadLine)
                If line > "" Then
                    a0.npopslt = a0.npopslt + 1 : a0.popslt(a0.npopslt) = line
                End If
            Next j
        Else
            If nv > 0 Then readf = False
            For j = 1 To nv : myf.ReadLine() : Next j
        End If

        line = myf.ReadLine    ' strtpos^endpos - position of first added variables
        sp = Split(line, Chr(0))
        If UBound(sp) > 1 Then
            a0.createNewVarbyR = sp(2)
        Else
            a0.createNewVarbyR = False
        End If
        a0.nnv = a0.nv
        nv = sp(1) - sp(0)    ' num of added vars
        nva = False
        If Not a0.createNewVarbyR Then
            For k = sp(0) + 1 To sp(1) - 0 ' add variable to vtxt()
                line = Trim(myf.ReadLine)
                If line > "" Then
                    a0.nnv = a0.nnv + 1 : a0.vtxt(a0.nnv) = line
                Else
                    nva = True
                End If
            Next k
        Else
            If nv > 0 Then readf = False
            For j = 1 To nv : myf.ReadLine() : Next j
        End If

        If readf Then
            Dim idx, tmp1 As Integer
            ' variable selecting index
            ' check valid
            a0.sltvars = Trim(myf.ReadLine())
            ' After a blank added-variable line, the selection is rebuilt by keeping indices up to
            ' a0.nv and appending every added index. With nv=3, nnv=5 and "1 4 2", the result is
            ' "1 2 4 5".
            If nva And a0.sltvars > "" Then
                sp = Split(a0.sltvars, " ")
                a0.sltvars = ""
                For idx = 0 To UBound(sp)
                    If sp(idx) <= a0.nv Then a0.sltvars = a0.sltvars & " " & sp(idx)
                Next
                For idx = a0.nv + 1 To a0.nnv
                    a0.sltvars = a0.sltvars & " " & idx
                Next
                a0.sltvars = Trim(a0.sltvars)
            End If
            ' These eight model settings follow in this fixed order.
            a0.yvar = myf.ReadLine()
            a0.xvar = myf.ReadLine()
            a0.covf = myf.ReadLine()
            a0.covp = myf.ReadLine()
            a0.colvar = myf.ReadLine()
            a0.byvar = myf.ReadLine()
            a0.geesubj = myf.ReadLine()
            a0.geetype = myf.ReadLine()
            Dim sp3 As String, nstxt1 As String
            sp3 = myf.ReadLine()
            nstxt1 = ""
            ' A non-numeric line means the two bindcov lines are present and the counts line comes
            ' next; a numeric line is already the counts line, so files without the bindcov pair
            ' still load.
            If Not IsNumeric(sp3) Then
                a0.bindcov1 = sp3
                a0.bindcov2 = myf.ReadLine()
                nstxt1 = myf.ReadLine()
            Else
                nstxt1 = sp3
            End If
            Dim sp4() As String
            ' The counts line is the table count, plus an optional tab-separated count for ndtmg
            ' that defaults to 0. Three lines per table follow, then three per ndtmg entry, then
            ' lastdate.
            sp4 = Split(nstxt1, vbTab)
            a0.ntable = sp4(0)
            If UBound(sp4) > 0 Then
                a0.ndtmg = sp4(1)
            Else
                a0.ndtmg = 0
            End If
            For tmp1 = 1 To a0.ntable
                a0.strtbtitle(tmp1) = myf.ReadLine
                a0.strtbparm(tmp1) = myf.ReadLine
                a0.strtbvset(tmp1) = myf.ReadLine
            Next tmp1
            For tmp1 = 1 To a0.ndtmg
                a0.strtdtitle(tmp1) = myf.ReadLine
                a0.strtdparm(tmp1) = myf.ReadLine
                a0.strtdvset(tmp1) = myf.ReadLine
            Next tmp1
            a0.lastdate = myf.ReadLine()
        End If


        ' OK: reading success
        openProjectIniFile = True
100:
        ' Both the normal fall-through and the error jump arrive here; the return value tells them
        ' apart.
        If openProjectIniFile = False Then
            MsgBox("Wrong project (.ini) file!")
            a0.a0_refresh(1)
        End If
        myf.Close()
        Exit Function
    End Function
    ''' <summary>
    ''' Errors are skipped throughout. Resetting the attributes lets a read-only list file be
    ''' overwritten.
    ''' </summary>
    Sub writemsd()
        On Error Resume Next
        File.SetAttributes(a0.msdFName, FileAttributes.Normal)
        Dim sw As StreamWriter, oproject As String, i1 As Integer
        sw = New StreamWriter(a0.msdFName, False)
        ' The current project is written first and any case-insensitively equal old entry is
        ' dropped, moving it to the top without a duplicate. An example project leaves the list
        ' unchanged.
        If iniloadindex = 0 Then
            oproject = a0.wkpath & "\" & a0.projname & ".ini"
            If a0.wkpath > "" Then sw.WriteLine(oproject)
            For i1 = 1 To a0.noldproject
                If StrComp(a0.oldproject(i1), oproject, CompareMethod.Text) <> 0 Then
                    sw.WriteLine(a0.oldproject(i1))
                End If
            Next i1
        Else
            For i1 = 1 To a0.noldproject
                sw.WriteLine(a0.oldproject(i1))
            Next i1
        End If
        sw.Close()
        ' The recent list in memory follows the file, so it shows this project at the next Open.
        readmsdProjects()
    End Sub
    ''' <summary>
    ''' Rebuilds the list from 0 each call, keeping only existing files and stopping at 50.
    ''' </summary>
    Sub readmsdProjects()
        On Error Resume Next
        Dim oneline As String, sr As StreamReader
        oneline = ""
        sr = New StreamReader(a0.msdFName)
        a0.noldproject = 0
        Do While sr.Peek <> -1
            oneline = sr.ReadLine
            If File.Exists(oneline) Then ' validate the file
                a0.noldproject = a0.noldproject + 1
                a0.oldproject(a0.noldproject) = oneline
                If a0.noldproject >= 50 Then Exit Do
            End If
        Loop
        sr.Close()
    End Sub
    Private Sub lstrecentprojects_slt(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstrecentprojects.SelectedIndexChanged
        ' Clearing the list fires this with SelectedIndex -1, which is ignored.
        If lstrecentprojects.SelectedIndex >= 0 Then txtprojectname.Text = lstrecentprojects.SelectedItem.ToString
    End Sub
    Public Sub formload(ByVal idx As Integer)
        lstrecentprojects.Items.Clear()
        ' 0 shows the recent list; any other value shows the examples.
        If idx = 0 Then
            ' list files in msd file
            iniloadindex = 0
            btnsampleproject.Text = "Example projects"
            For i As Integer = 1 To a0.noldproject
                lstrecentprojects.Items.Add(a0.oldproject(i))
            Next i
        Else
            addExampleProjects()
        End If
    End Sub
    Public Sub addExampleProjects()
        lstrecentprojects.Items.Clear()
        ' ini files of the examples are located in the application data folder
        Dim oldloc As String
        oldloc = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\EvsaTra"
        Dim exampleF As String
        exampleF = oldloc & "\EvsaTra_examples"

        Dim i As Integer
        ' The folder is created if absent so GetFiles cannot fail on it.
        If Not Directory.Exists(exampleF) Then Directory.CreateDirectory(exampleF)
        i = 0
        For Each foundfile As String In Directory.GetFiles(exampleF, "*.ini")
            i = i + 1
            lstrecentprojects.Items.Add(foundfile)

        Next
        ' Only when the folder held no .ini files is downloadfiles called; a True result lists the
        ' folder again.
        If i = 0 Then
            If downloadfiles("EvsaTra_examples.zip", "\EvsaTra_examples", True) Then
                For Each foundfile As String In Directory.GetFiles(exampleF, "*.ini")
                    lstrecentprojects.Items.Add(foundfile)

                Next
            End If
        End If
        iniloadindex = 1
        btnsampleproject.Text = "My projects"
    End Sub
    Private Sub addOldProjects()
        lstrecentprojects.Items.Clear()
        For i As Integer = 1 To a0.noldproject
            lstrecentprojects.Items.Add(a0.oldproject(i))
        Next i
        iniloadindex = 0
        btnsampleproject.Text = "Example projects"
    End Sub
    Private Sub btnsampleproject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsampleproject.Click
        ' The button toggles between the two lists, and its caption names the list it will switch
        ' to.
        If iniloadindex = 0 Then
            addExampleProjects()
        Else
            addOldProjects()
        End If
    End Sub
    Private Sub a1_openproject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Each load starts in recent-projects mode.
        iniloadindex = 0
    End Sub
End Class
