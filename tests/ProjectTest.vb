''' <summary>The project jobs of the main window: new project and dlm2Data, update data, open, examples, save,
''' closing, import, project pages, zip, the distribution window, about and help.</summary>
Public Class ProjectTest
    ''' <summary>
    ''' A short alias used to build the tab-delimited lines.
    ''' </summary>
    Private Shared ReadOnly Tab As String = vbTab

    ''' <summary>A tab-delimited file of the test's own in a new folder (LF line ends, SEX is text); with dst, also
    ''' what SAS leaves beside it: the dataset and the .dst of %datadst.</summary>
    Private Shared Function DataFile(Optional dst As Boolean = False, Optional q As String = "") As String
        ' The data lines are joined with LF and end with a trailing LF. q wraps only the SEX
        ' values, so q:="""" gives "M" and "F" in quotes.
        Dim dir = App.NewFolder("bp")
        File.WriteAllText(Path.Combine(dir, "bp.txt"), String.Join(vbLf, {"ID" & Tab & "AGE" & Tab & "SEX" & Tab & "SBP",
            "1" & Tab & "34" & Tab & q & "M" & q & Tab & "120", "2" & Tab & "51" & Tab & q & "F" & q & Tab & "135"}) & vbLf)
        If dst Then
            ' An empty file is enough here, because the tests only check the dataset's path, for
            ' example on the status line.
            File.WriteAllText(Path.Combine(dir, "bp.sas7bdat"), "")
            ' The .dst has a header, "Variables List:" with one line per variable, two blank
            ' lines, a block per variable, and the end marker. Cutting it to four lines removes
            ' the list.
            File.WriteAllLines(Path.Combine(dir, "bp.dst"), {"Data file name          BP", "Data location           " & dir,
                "Number of observations  2", "Number of variables     4", "Variables List:",
                "ID      8     Subject id", "AGE     8     Age", "SEX     $1    Sex", "SBP     8     Systolic", "", "",
                "ID", "   N=2  Mean=1.5", "   Missing=0", "AGE", "   N=2  Mean=42.5", "   Missing=0",
                "SEX", "   value   count   percent", "   F       1       50.0", "   M       1       50.0", "   --------------", "   Missing=0",
                "SBP", "   N=2  Mean=127.5", "   Missing=0", "****** THE END ******"})
        End If
        ' The returned data path also gives the project folder, through Path.GetDirectoryName.
        Return Path.Combine(dir, "bp.txt")
    End Function

    ''' <summary>Behind the gate with PC SAS; New project (U0_newproject), then a1_newproject's own fields and Open.</summary>
    Private Shared Sub NewProject(data As String, ParamArray answers() As Func(Of Form, Boolean))
        ' Each project is started afresh behind the gate. The working folder is the data's folder,
        ' and the project is always named BP.
        App.EnterWithPcSas()
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("U0_newproject")
                    Dim np = App.Forms.a1_newproject
                    np.txtwkpath.Text = Path.GetDirectoryName(data)
                    np.txtprojname.Text = "BP"
                    np.txtssdname.Text = data
                    np.btnopen.PerformClick()
                End Sub, answers)
    End Sub

    ''' <summary>The project BP opened from bp.txt and its .dst, SEX recoded; returns its folder.</summary>
    Private Shared Function OpenBp() As String
        Dim data = DataFile(dst:=True)
        ' The Yes reply lets the text variable SEX be recoded, which the tree test checks through
        ' %rcdvar.
        NewProject(data, App.Press(DialogResult.No), App.Press(DialogResult.Yes))
        Return Path.GetDirectoryName(data)
    End Function

    Private Shared Sub CloseNewProjectDialog()
        ' The Cancel click runs only if the dialog is still among the open forms, so tests can
        ' call this whether or not Open already closed it.
        App.Run(Sub() If Application.OpenForms.OfType(Of EvsaTra.a1_newproject).Any() Then App.Forms.a1_newproject.btncancel.PerformClick())
    End Sub

    <Fact>
    Public Sub NewProjectWritesTheImportProgramRunsSasAndShowsTheLog()
        ' There is no .dst here, so Open can only write and run the import program.
        Dim data = DataFile()
        NewProject(data)
        Dim dir = Path.GetDirectoryName(data)
        Dim sas = File.ReadAllText(Path.Combine(dir, "bp_dst.sas"))
        Assert.Contains("infile """ & data & """", sas)
        ' Every column is read as $100. text, one per CRLF-separated line, in header order.
        Assert.Contains("ID : $100." & vbCrLf & "AGE : $100." & vbCrLf & "SEX : $100." & vbCrLf & "SBP : $100.", sas)
        ' The distribution file is written next to the data, with a backslash between folder and
        ' name.
        Assert.Contains("%datadst(p.bp,outfile=""" & dir & "\bp.dst"");", sas)
        ' The program's run leaves no .dst, so the project is not opened and the dialog stays in
        ' use for the next steps.
        Assert.False(File.Exists(Path.Combine(dir, "bp.dst")))
        ' SAS ran and left its log, which is shown.
        Assert.True(App.Run(Function() App.Forms.view_text.Visible))
        ' The log window shows the log file's text unchanged.
        Assert.Equal(File.ReadAllText(Path.Combine(dir, "bp_dst.log")), App.Run(Function() App.Forms.view_text.txt.Text))
        ' Another file chosen in the same dialog gets its own import code.
        Dim other = Path.Combine(dir, "bp2.csv")
        ' A comma-delimited file with a header gets columns named from that header.
        File.WriteAllText(other, "ID,WEIGHT" & vbLf & "1,70" & vbLf)
        App.Run(Sub()
                    App.Forms.a1_newproject.txtssdname.Text = other
                    App.Forms.a1_newproject.btnopen.PerformClick()
                End Sub)
        Assert.Contains("WEIGHT : $100.", File.ReadAllText(Path.Combine(dir, "bp2_dst.sas")))
        ' A file with no header line, its first line taken as the first data line in dlm2Data, is read to its end.
        Dim noHeader = Path.Combine(dir, "bp3.csv")
        ' This file has no header line, so its first line is data.
        File.WriteAllText(noHeader, "1,70" & vbLf & "2,80" & vbLf)
        App.Run(Sub()
                    App.Forms.a1_newproject.txtssdname.Text = noHeader
                    App.Forms.a1_newproject.btntxtformat.PerformClick()
                    App.Forms.dlm2Data.lsttxtline.SelectedIndex = 0 : App.Forms.dlm2Data.getObs1.PerformClick()
                    App.Forms.dlm2Data.menuSave.PerformClick()
                End Sub)
        Assert.Contains("firstobs=1", File.ReadAllText(Path.Combine(dir, "bp3_dst.sas")))
        Assert.DoesNotContain(" obs=", File.ReadAllText(Path.Combine(dir, "bp3_dst.sas")))
        ' A program that can't be written is reported, and SAS isn't run.
        Dim unwritable = Path.Combine(dir, "bp4.csv")
        File.WriteAllText(unwritable, "ID,WEIGHT" & vbLf & "1,70" & vbLf)
        ' A folder with the program's name makes the write fail.
        Directory.CreateDirectory(Path.Combine(dir, "bp4_dst.sas"))
        App.Messages.Clear()
        App.Run(Sub()
                    App.Forms.a1_newproject.txtssdname.Text = unwritable
                    App.Forms.a1_newproject.btnopen.PerformClick()
                End Sub, App.Press(DialogResult.OK))
        ' The only message is the write error, which names the full path.
        Assert.Equal({"Error in writing " & dir & "\bp4_dst.sas!"}, App.Messages)
        CloseNewProjectDialog()
    End Sub

    <Fact>
    Public Sub NewProjectOpensFromTheDstWithVariablesAndDistributionsInTheTree()
        Dim dir = OpenBp()
        App.Run(Sub()
                    Dim m = App.Forms.MainFrame
                    Assert.Equal("BP", m.trvw.Nodes(0).Text)
                    Assert.Equal("All variables", m.trvw.SelectedNode.Text)
                    Assert.Equal({"ID", "AGE", "SEX", "SBP"}, m.varvw.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text).ToArray())
                    Assert.Contains("   M       1       50.0", m.dstvw.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
                    Assert.Same(m.SplitContainer2.Panel1, m.varvw.Parent)
                    Assert.Same(m.SplitContainer2.Panel2, m.dstvw.Parent)
                    Assert.Contains("%rcdvar(EvsaTratats,SEX,old=""F"" ""M"");", App.Forms.a0.vtxt(3))
                    Assert.Equal("Dataset: " & dir & "\bp.sas7bdat   #Obs:2, #Variables:4", m.statusMessage.Text)
                End Sub)
    End Sub

    ''' <summary>In dlm2Data: line 1 as the variable names, line 2 as the first data line, then Save.</summary>
    Private Shared Sub ImportLines()
        Dim d = App.Forms.dlm2Data
        d.lsttxtline.SelectedIndex = 0 : d.getVarname.PerformClick()
        d.lsttxtline.SelectedIndex = 1 : d.getObs1.PerformClick()
        d.menuSave2.PerformClick()
    End Sub

    ''' <summary>
    ''' Cutting the .dst to its first four lines removes "Variables List:" and everything after it.
    ''' </summary>
    <Fact>
    Public Sub NewProjectRefusesADstWithoutItsVariablesList()
        Dim data = DataFile(dst:=True)
        Dim dst = Path.ChangeExtension(data, ".dst")
        File.WriteAllLines(dst, File.ReadAllLines(dst).Take(4))
        App.Messages.Clear()
        NewProject(data, App.Press(DialogResult.No))
        Assert.Contains(".dst file is invalid!", App.Messages)
        ' The refused project leaves the new-project dialog open.
        Assert.True(App.Run(Function() App.Forms.a1_newproject.Visible))
        CloseNewProjectDialog()
    End Sub

    <Fact>
    Public Sub Dlm2DataReadsAnLfFileAndWritesTheCleanTabFile()
        ' Quotes send the file to dlm2Data.
        Dim data = DataFile(q:="""")
        NewProject(data)
        ' The header and both data lines are listed.
        Assert.Equal(3, App.Run(Function() App.Forms.dlm2Data.lsttxtline.Items.Count))
        App.Run(AddressOf ImportLines)
        Dim dir = Path.GetDirectoryName(data)
        ' The clean file is tab-delimited, with the quotes stripped from the SEX values.
        Assert.Equal({"ID" & Tab & "AGE" & Tab & "SEX" & Tab & "SBP", "1" & Tab & "34" & Tab & "M" & Tab & "120", "2" & Tab & "51" & Tab & "F" & Tab & "135"},
                     File.ReadAllLines(Path.Combine(dir, "bp_new.xls")))
        ' The new file's own import program names its dataset after it.
        Assert.Contains("%datadst(p.bp_new,", File.ReadAllText(Path.Combine(dir, "bp_new_dst.sas")))
        ' An output file that can't be written is reported, and the form stays.
        Dim other = Path.Combine(dir, "bp2.txt")
        File.Copy(data, other)
        ' A folder named like the output file blocks the write.
        Directory.CreateDirectory(Path.Combine(dir, "bp2_new.xls"))
        App.Messages.Clear()
        App.Run(Sub()
                    App.Forms.a1_newproject.txtssdname.Text = other
                    App.Forms.a1_newproject.btnopen.PerformClick()
                    ImportLines()
                End Sub, App.Press(DialogResult.OK))
        Assert.Equal({"Error in writing the file!"}, App.Messages)
        ' No import program is written after the failed save.
        Assert.False(File.Exists(Path.Combine(dir, "bp2_dst.sas")))
        App.Run(Sub() App.Forms.dlm2Data.Close())
        CloseNewProjectDialog()
    End Sub

    <Fact>
    Public Sub Dlm2DataStopsAtTheLastLineOfAPartlyReadFile()
        Dim dir = App.NewFolder("part")
        Dim data = Path.Combine(dir, "part.csv")
        File.WriteAllText(data, String.Join(vbLf, {"ID,NOTE", "1,""a""", "2,""b""", "3,""c""", "4,""d""", "5,""e"""}) & vbLf)
        NewProject(data)
        App.Run(Sub()
                    Dim d = App.Forms.dlm2Data
                    ' A file over 1,000,000 bytes, with No to reading all of it, is read in part; the save reads it again.
                    d.GetType().GetField("readAll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(d, False)
                    d.lsttxtline.SelectedIndex = 0 : d.getVarname.PerformClick()
                    d.lsttxtline.SelectedIndex = 2 : d.getObs1.PerformClick()
                    d.lsttxtline.SelectedIndex = 4 : d.getObsn.PerformClick()
                    d.menuSave2.PerformClick()
                End Sub, App.Press(DialogResult.Yes))
        Assert.Equal({"ID" & Tab & "NOTE", "2" & Tab & "b", "3" & Tab & "c", "4" & Tab & "d"}, File.ReadAllLines(Path.Combine(dir, "part_new.xls")))
        CloseNewProjectDialog()
    End Sub

    <Fact>
    Public Sub Dlm2DataTakesPastedLfLinesAsTheProjectsData()
        Dim dir = App.NewFolder("paste")
        App.EnterWithPcSas()
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("U0_newproject")
                    App.Forms.a1_newproject.txtwkpath.Text = dir
                    App.Forms.a1_newproject.txtprojname.Text = "PASTED"
                    ' Create starts a project with no data file, so dlm2Data opens with nothing
                    ' loaded.
                    App.Forms.a1_newproject.btncreate.PerformClick()
                    ' The pasted lines are tab-separated and end with LF, and no trailing line
                    ' feed follows the last row.
                    Clipboard.SetText("ID" & Tab & "AGE" & vbLf & "1" & Tab & "34" & vbLf & "2" & Tab & "51")
                    App.Forms.dlm2Data.menuPaste.PerformClick()
                    ImportLines()
                End Sub)
        ' The data file is named after the project, as PASTED_data.xls.
        Assert.Equal({"ID" & Tab & "AGE", "1" & Tab & "34", "2" & Tab & "51"}, File.ReadAllLines(Path.Combine(dir, "PASTED_data.xls")))
        Assert.True(File.Exists(Path.Combine(dir, "PASTED_data_dst.sas")))
        CloseNewProjectDialog()
    End Sub

    <Fact>
    Public Sub MissingPathsAndAnEmptyFileGiveTheCodesOwnMessages()
        Dim dir = App.NewFolder("empty")
        Dim empty = Path.Combine(dir, "empty.txt")
        File.WriteAllText(empty, "")
        App.Messages.Clear()
        ' The data file does not exist, which gives the first message.
        NewProject(Path.Combine(dir, "none.txt"), App.Press(DialogResult.OK))
        App.Run(Sub()
                    Dim np = App.Forms.a1_newproject
                    ' A missing working folder gives the second message.
                    np.txtwkpath.Text = Path.Combine(dir, "none")
                    np.btnopen.PerformClick()
                    np.txtwkpath.Text = dir
                    ' An empty file raises no message but opens dlm2Data with zero lines.
                    np.txtssdname.Text = empty
                    np.btnopen.PerformClick()
                    ' A missing .ini gives the third message. The three OK replies, one per
                    ' message, add up to the count of messages.
                    App.Forms.a1_openproject.openProjectIniFile(Path.Combine(dir, "none.ini"))
                End Sub, App.Press(DialogResult.OK), App.Press(DialogResult.OK))
        Assert.Equal({"Data file not exist!", "Working directory not exist!", "File does not exist!"}, App.Messages)
        Assert.EndsWith("empty.txt 0 lines", App.Run(Function() App.Forms.dlm2Data.inFname.Text))
        App.Run(Sub() App.Forms.dlm2Data.Close())
        CloseNewProjectDialog()
    End Sub

    <Fact>
    Public Sub SaveWritesTheIniAndTheRecentListAndOpenReopensItWithItsTables()
        Dim dir = OpenBp()
        Dim ini = Path.Combine(dir, "BP.ini")
        App.Run(Sub()
                    ' A table as an analysis form leaves it: title, folder/file, type code, form; parameters; values.
                    App.Forms.a0.ntable = 1
                    ' The title's NUL-separated fields are the title, the folder/file, the type
                    ' code, the form and one more value.
                    App.Forms.a0.strtbtitle(1) = "Age by sex" & vbNullChar & "BP_1_ttest2" & vbNullChar & "112" & vbNullChar & "s2_ttest2" & vbNullChar & "2026"
                    App.Forms.a0.strtbparm(1) = "y" & vbNullChar & "x"
                    App.Forms.a0.strtbvset(1) = "AGE" & vbNullChar & "SEX"
                    App.Forms.MainFrame.act2menuItemName("U0_saveProject")
                End Sub, App.Press(DialogResult.OK))
        ' The message joins folder and name with a backslash, so the expected text is rebuilt with
        ' one, whatever separator Path.Combine used.
        Assert.Equal(ini.Replace("/BP.ini", "\BP.ini") & " Saved!", App.Messages.Last())
        Dim lines = File.ReadAllLines(ini)
        ' The first line is the project name followed by a NUL.
        Assert.Equal("BP" & vbNullChar, lines(0))
        ' 4 matches the four variables of the data.
        Assert.Equal("4", lines(2))
        Assert.Contains("1" & Tab & "0", lines)
        Assert.Contains("Age by sex" & vbNullChar & "BP_1_ttest2" & vbNullChar & "112" & vbNullChar & "s2_ttest2" & vbNullChar & "2026", lines)
        Dim msd = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "EvsaTra", "EvsaTra.msd")
        ' The recent-projects list begins with the project just saved.
        Assert.Equal(dir & "\BP.ini", File.ReadAllLines(msd)(0))

        ' Entering again starts a fresh session, so everything checked below comes from the .ini.
        App.EnterWithPcSas()
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("U0_openproject")
                    Dim op = App.Forms.a1_openproject
                    Assert.Equal(dir & "\BP.ini", op.lstrecentprojects.Items(0))
                    op.btnbrowse.PerformClick()
                    op.btnopen.PerformClick()
                End Sub, App.ChooseFile(Function() App.Forms.a1_openproject.OpenFileDialog1, ini))
        App.Run(Sub()
                    Dim m = App.Forms.MainFrame
                    Assert.Equal(4, App.Forms.a0.nv)
                    Assert.Equal("AGE" & vbNullChar & "SEX", App.Forms.a0.strtbvset(1))
                    ' The tree shows the project, Data, then one node per saved table, labelled
                    ' with its title.
                    Assert.Equal({"BP", "Data", "Age by sex"}, m.trvw.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
                    Assert.Equal(4, m.varvw.Items.Count)
                    ' Selecting the root node brings up the project's last date.
                    m.trvw.SelectedNode = m.trvw.Nodes(0)
                    Assert.True(m.txtlastdate.Visible)
                    Assert.Equal(App.Forms.a0.lastdate, m.txtlastdate.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub ClosingTheWindowAndExitAskToSave()
        OpenBp()
        App.Messages.Clear()
        App.Run(Sub()
                    ' Closing the window asks to save, and Cancel keeps it open. Exit asks with
                    ' its own wording, and the second Cancel keeps it open too.
                    App.Forms.MainFrame.Close()
                    App.Forms.MainFrame.act2menuItemName("U0_exitproject")
                End Sub, App.Press(DialogResult.Cancel), App.Press(DialogResult.Cancel))
        Assert.Equal({"Do you want to save the project?", "Do you want to save current project?"}, App.Messages)
        ' Both cancels leave the main window shown.
        Assert.True(App.Run(Function() App.Forms.MainFrame.Visible))
    End Sub

    <Fact>
    Public Sub UpdateDataWritesTheImportProgramForTheNewDataInTheProject()
        Dim dir = OpenBp()
        Dim newdata = Path.Combine(dir, "bp3.txt")
        File.WriteAllText(newdata, "ID" & Tab & "HEIGHT" & vbLf & "1" & Tab & "170" & vbLf)
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("U1_updateData")
                    Dim np = App.Forms.a1_newproject
                    ' Update Data reuses the open project's dialog, prefilled, with the working
                    ' folder locked.
                    Assert.Equal("BP", np.txtprojname.Text)
                    Assert.False(np.txtwkpath.Enabled)
                    np.txtssdname.Text = newdata
                    np.btnopen.PerformClick()
                End Sub)
        ' The new data's import program sits in the project folder and reads the new header.
        Assert.Contains("HEIGHT : $100.", File.ReadAllText(Path.Combine(dir, "bp3_dst.sas")))
        CloseNewProjectDialog()
    End Sub

    <Fact>
    Public Sub ImportIniAddsTheOtherProjectsNewVariables()
        Dim first = OpenBp()
        App.Run(Sub()
                    Dim a = App.Forms.a0
                    ' A fifth, derived variable is added to the first project before it is saved.
                    a.nnv = 5
                    a.vtxt(5) = "AGE2" & vbNullChar & "0" & vbNullChar & "0" & vbNullChar & "8" & Tab & "AGE2=AGE*AGE;" & vbNullChar & "Age squared" & vbNullChar & "0"
                    App.Forms.MainFrame.act2menuItemName("U0_saveProject")
                End Sub, App.Press(DialogResult.OK))
        ' A second BP project is opened for the import.
        OpenBp()
        App.Messages.Clear()
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName("U0_importini"),
                App.ChooseFile(Function() App.Forms.MainFrame.OpenFileDialog1, Path.Combine(first, "BP.ini")), App.Press(DialogResult.OK))
        ' Only AGE2 is new to the second project, so one variable is counted.
        Assert.Equal("1 variables imported!", App.Messages.Single())
        ' The imported variable follows the four data variables, at index 4.
        Assert.Equal("AGE2", App.Run(Function() App.Forms.MainFrame.varvw.Items(4).SubItems(2).Text))
    End Sub

    <Fact>
    Public Sub ProjectPagesAndZipAreWritten()
        Dim dir = OpenBp()
        App.Messages.Clear()
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("U0_writeProjectHTML")
                    App.Forms.MainFrame.act2menuItemName("U0_writeMenuHTML")
                End Sub)
        Assert.Contains("<frame src=""BP_head.htm""", File.ReadAllText(Path.Combine(dir, "BP.htm")))
        ' The head page writes the dataset path with a forward slash.
        Assert.Contains("Data: " & dir & "/bp.sas7bdat", File.ReadAllText(Path.Combine(dir, "BP_head.htm")))
        Assert.Contains("<li><A HREF=""BP_variables.xls"" TARGET=main0>Variables</A></li>", File.ReadAllText(Path.Combine(dir, "BP_menuhtm.htm")))
        ' Each coded value gets its own line, with an empty name column. SEX's recode lists 1 as F
        ' and 2 as M, in the .dst's order.
        Assert.Equal({"Variable Name" & Tab & "Code" & Tab & "Label", "ID" & Tab & Tab & "Subject id", "AGE" & Tab & Tab & "Age",
                      "SEX" & Tab & Tab & "Sex", Tab & "1" & Tab & "F", Tab & "2" & Tab & "M", "SBP" & Tab & Tab & "Systolic"},
                     File.ReadAllLines(Path.Combine(dir, "BP_variables.xls")))
        ' Removed to check that viewing the project's page writes it again.
        File.Delete(Path.Combine(dir, "BP.htm"))
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName("U0_viewProjectHTM"))
        Assert.True(File.Exists(Path.Combine(dir, "BP.htm")))
        Assert.Equal("BP", App.Run(Function() App.Forms.webshow.Text))
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName("U0_zipProject"), App.Press(DialogResult.OK))
        Assert.Equal(dir & "\BP.zip created!", App.Messages.Single())
        ' unzip -Z1 lists the archive's file names one per line.
        Dim unzip = Process.Start(New ProcessStartInfo("unzip", "-Z1 BP.zip") With {.WorkingDirectory = dir, .UseShellExecute = False, .RedirectStandardOutput = True})
        Dim names = unzip.StandardOutput.ReadToEnd()
        unzip.WaitForExit()
        Assert.Contains("BP_menuhtm.htm", names)
        Assert.Contains("bp.txt", names)
    End Sub

    <Fact>
    Public Sub ViewersShowTheDistributionsAndATextFile()
        Dim dir = OpenBp()
        Dim log = Path.Combine(dir, "x.log")
        File.WriteAllText(log, "line one" & vbLf & "line two" & vbLf)
        App.Run(Sub() App.Forms.MainFrame.ShowOutputFile(log))
        ' The viewer shows the LF-ended file with CRLF line ends.
        Assert.Equal("line one" & vbCrLf & "line two" & vbCrLf, App.Run(Function() App.Forms.view_text.txt.Text))
        Assert.Equal(log, App.Run(Function() App.Forms.view_text.Text))
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("U0_viewdstvw")
                    Dim v = App.Forms.view_list
                    Assert.True(v.Visible)
                    Assert.Equal("Data distribution", v.Text)
                    ' The distribution window hosts the main window's own dstvw control, not a
                    ' copy.
                    Assert.Same(App.Forms.MainFrame.dstvw, v.Controls(0))
                    Assert.Contains("   F       1       50.0", App.Forms.MainFrame.dstvw.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
                    v.Close()
                    ' Closing leaves the window undisposed, so the shared dstvw it holds stays
                    ' usable.
                    Assert.False(v.IsDisposed)
                End Sub)
    End Sub

    <Fact>
    Public Sub ExampleProjectsListTheIniFilesOfTheZipOnTheServer()
        Dim src = App.NewFolder("examples")
        File.WriteAllText(Path.Combine(src, "EXAMPLE1.ini"), "EXAMPLE1" & vbNullChar & "example")
        ' The zip tool packs one .ini into the archive the server is to send.
        Process.Start(New ProcessStartInfo("zip", "-q EvsaTra_examples.zip EXAMPLE1.ini") With {.WorkingDirectory = src, .UseShellExecute = False}).WaitForExit()
        Dim zip = File.ReadAllBytes(Path.Combine(src, "EvsaTra_examples.zip"))
        App.EnterWithPcSas()
        ' The current server address is kept so the Finally can restore it.
        Dim server = App.Run(Function() App.Forms.a0.serverPath)
        Try
            ' Without the file on the server nothing is listed.
            App.Run(Sub() App.Forms.a0.serverPath = Serve(Nothing) & "/evsaTratats")
            App.Run(Sub()
                        App.Forms.MainFrame.act2menuItemName("U0_openproject")
                        App.Forms.a1_openproject.btnsampleproject.PerformClick()
                    End Sub)
            Assert.Equal(0, App.Run(Function() App.Forms.a1_openproject.lstrecentprojects.Items.Count))
            App.Run(Sub() App.Forms.a0.serverPath = Serve(zip) & "/evsaTratats")
            App.Run(Sub()
                        App.Forms.a1_openproject.btnsampleproject.PerformClick()
                        App.Forms.a1_openproject.btnsampleproject.PerformClick()
                    End Sub)
            Dim examples = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "EvsaTra", "EvsaTra_examples")
            ' The listed entry is the .ini unpacked into the examples folder under application
            ' data. Slashes are normalised before comparing.
            Assert.Equal(examples & "/EXAMPLE1.ini", App.Run(Function() App.Forms.a1_openproject.lstrecentprojects.Items(0)).Replace("\", "/"))
        Finally
            App.Run(Sub()
                        App.Forms.a0.serverPath = server
                        App.Forms.a1_openproject.Close()
                    End Sub)
        End Try
    End Sub

    ''' <summary>A web server on this machine for one request: /evsaTratats/install/EvsaTra_examples.zip gets the
    ''' bytes (Nothing: 404); returns its address.</summary>
    Private Shared Function Serve(zip As Byte()) As String
        ' Each call listens on its own free local port.
        Dim address = "http://127.0.0.1:" & App.FreePort()
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add(address & "/")
        listener.Start()
        ' The thread answers a single request and then stops the listener, so each address works
        ' once.
        Dim t As New Threading.Thread(Sub()
                                          Dim c = listener.GetContext()
                                          ' A missing zip or any other path gets 404, and only the
                                          ' one exact path gets the bytes.
                                          If zip Is Nothing OrElse c.Request.Url.AbsolutePath <> "/evsaTratats/install/EvsaTra_examples.zip" Then
                                              c.Response.StatusCode = 404
                                          Else
                                              c.Response.OutputStream.Write(zip, 0, zip.Length)
                                          End If
                                          c.Response.Close()
                                          listener.Stop()
                                      End Sub)
        ' As a background thread, a server that never gets a request does not keep the test
        ' process alive.
        t.IsBackground = True
        t.Start()
        Return address
    End Function

    <Fact>
    Public Sub AboutAndHelpOpenTheirWindows()
        App.EnterWithPcSas()
        Dim version As String = ""
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName("U7_about"), App.Fill(Of EvsaTra.aboutme)(Sub(f) version = f.lblversion.Text))
        ' The build's version is 1.YY.MM.DD, the day it was built.
        Assert.Equal("This version was built on " & File.GetLastWriteTime(GetType(EvsaTra.a0).Assembly.Location).ToString("yyyy-MM-dd"), version)
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName("U6_manual"))
        Assert.True(App.Run(Function() App.Forms.webshow.Visible))
        ' The help window is hidden so the next check shows that the tutorial opens it again.
        App.Run(Sub() App.Forms.webshow.Hide())
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName("U6_tutorial"))
        Assert.True(App.Run(Function() App.Forms.webshow.Visible))
        App.Run(Sub() App.Forms.webshow.Hide())
    End Sub
End Class
