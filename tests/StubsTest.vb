''' <summary>The program with the stand-ins of stubs/ (SAS, the UNIX server through psftp/putty, wget/unzip/zip) and the install of its helpers.</summary>
Public Class StubsTest
    ''' <summary>
    ''' Calls App.Start before building the path, so it works even when called on its own. The path
    ''' is the EvsaTra folder under the roaming application data, where the helpers and EvsaTra.cfg
    ''' are checked.
    ''' </summary>
    Private Shared Function AppData() As String
        App.Start()
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "EvsaTra")
    End Function

    ''' <summary>Demo project with table 1 (one sample t test of AGE) run with PC SAS; returns the table's folder.</summary>
    Private Function RunTtestTable() As String
        ' Each call reopens the demo, so the t test table is rebuilt from the same project every
        ' time.
        Dim dir = Demo.OpenProject()
        App.Run(Sub()
                    ' The menu item opens the one sample t test form; AGE goes into its x variable
                    ' list before the run button is pressed.
                    App.Forms.MainFrame.act2menuItemName("S_111_s2_ttest1")
                    Dim f = DirectCast(App.Forms.MainFrame.curFormObj, EvsaTra.s2_ttest1)
                    EvsaTra.allsubs.varname2ListviewItem("AGE", f.lstxvar)
                    f.btnrun.PerformClick()
                End Sub)
        ' The folder name joins the project name DEMO, table number 1 and ttest1, the same stem as
        ' the .sas and .log files asserted later.
        Return Path.Combine(dir, "DEMO_1_ttest1")
    End Function

    ''' <summary>Switches to UNIX SAS with a server whose remote side is a new folder, saved through a2_serverSetting.</summary>
    Private Function UseUnixServer() As String
        ' App.NewFolder gives the remote side, which ssdpath points at, so each caller can inspect
        ' what reached the server.
        Dim remote = App.NewFolder("remote")
        App.Run(Sub()
                    ' Both run flags are set so that only UNIX SAS is selected; UsePcSas sets them
                    ' back the other way.
                    App.Forms.a0.runpcsas = False
                    App.Forms.a0.rununixsas = True
                    App.Forms.a0.ssdpath = remote
                    App.Forms.MainFrame.act2menuItemName("UX_setcon")
                    Dim s = App.Forms.a2_serverSetting
                    s.txtHostName.Text = "sasunix"
                    s.txtLoginName.Text = "me"
                    ' The password holds a space and a dollar sign, so the config check and the
                    ' reload check show it is not written as is and comes back unchanged.
                    s.txtPassword.Text = "pw 7$"
                    s.btnsave.PerformClick()
                End Sub)
        Return remote
    End Function

    ''' <summary>
    ''' Called from the Finally blocks of the UNIX tests, so the shared a0 flags return to PC SAS
    ''' even when an assertion fails.
    ''' </summary>
    Private Sub UsePcSas()
        App.Run(Sub()
                    App.Forms.a0.rununixsas = False
                    App.Forms.a0.runpcsas = True
                End Sub)
    End Sub

    ''' <summary>
    ''' Polls up to 100 times, 200 ms apart, about 20 seconds in all, because the remote log may
    ''' appear after the upload call returns; returns False on timeout.
    ''' </summary>
    Private Function WaitFor(file As String) As Boolean
        For i = 1 To 100
            If IO.File.Exists(file) Then Return True
            Threading.Thread.Sleep(200)
        Next
        Return False
    End Function

    <Fact>
    Public Sub PcSasRunOfATableLeavesTheStandInLogAndShowsIt()
        Dim table = RunTtestTable()
        Assert.Contains("AGE", File.ReadAllText(Path.Combine(table, "DEMO_1_ttest1.sas")))
        Dim log = File.ReadAllLines(Path.Combine(table, "DEMO_1_ttest1.log"))
        ' The first log line must hold the marker text written by the run, and txtview must show
        ' that same line under its SAS log file heading.
        Assert.Contains("stand-in", log(0))
        Dim view = App.Run(Function() App.Forms.MainFrame.txtview.Text)
        Assert.Contains("SAS log file", view)
        Assert.Contains(log(0), view)
    End Sub

    <Fact>
    Public Sub HelpersAreInstalledIntoAppDataAtStart()
        App.Start()
        ' The helper name is the assertion message, so a failure names the executable that is
        ' missing.
        For Each helper In {"putty", "psftp", "winscp425", "wget", "unzip", "zip"}
            Assert.True(File.Exists(Path.Combine(AppData, helper & ".exe")), helper)
        Next
    End Sub

    <Fact>
    Public Sub UnixServerSettingsComeBackAfterARestart()
        Demo.OpenProject()
        Try
            UseUnixServer()
            ' The saved config is read as plain text, and the password must not appear in it.
            Assert.DoesNotContain("pw 7$", File.ReadAllText(Path.Combine(AppData, "EvsaTra.cfg")))
            Dim back = App.Run(Function()
                                   ' Clearing the form and readServerSettingPassed makes formload
                                   ' build a fresh form and read the saved settings again; the
                                   ' flag must come back True.
                                   App.Forms.a2_serverSetting = Nothing
                                   App.Forms.a0.readServerSettingPassed = False
                                   Dim s = App.Forms.a2_serverSetting
                                   s.formload()
                                   Return {s.txtHostName.Text, s.txtLoginName.Text, s.txtPassword.Text, CStr(App.Forms.a0.readServerSettingPassed)}
                               End Function)
            Assert.Equal({"sasunix", "me", "pw 7$", "True"}, back)
        Finally
            UsePcSas()
        End Try
    End Sub

    <Fact>
    Public Sub UploadPutsTheTableSasOnTheServerAndRunsSasThere()
        RunTtestTable()
        Try
            Dim remote = UseUnixServer()
            App.Run(Sub()
                        ' Upload and download act on the selected tree node, here the first child
                        ' of the third root node.
                        App.Forms.MainFrame.trvw.SelectedNode = App.Forms.MainFrame.trvw.Nodes(2).Nodes(0)
                        App.Forms.MainFrame.act2menuItemName("UX_uploadsas")
                    End Sub)
            ' The .sas file must arrive in the remote folder with AGE in it, and its log must then
            ' appear there.
            Assert.Contains("AGE", File.ReadAllText(Path.Combine(remote, "DEMO_1_ttest1.sas")))
            Assert.True(WaitFor(Path.Combine(remote, "DEMO_1_ttest1.log")))
        Finally
            UsePcSas()
        End Try
    End Sub

    <Fact>
    Public Sub DownloadBringsTheTableResultsBackAndListsThem()
        Dim table = RunTtestTable()
        Try
            Dim remote = UseUnixServer()
            ' Two remote files carry the table's stem and one carries another table's stem, which
            ' the download must not copy.
            File.WriteAllText(Path.Combine(remote, "DEMO_1_ttest1.htm"), "<html>result</html>")
            File.WriteAllText(Path.Combine(remote, "DEMO_1_ttest1.log"), "remote log")
            File.WriteAllText(Path.Combine(remote, "DEMO_2_other.htm"), "other")
            Dim node = App.Run(Function()
                                   App.Forms.MainFrame.trvw.SelectedNode = App.Forms.MainFrame.trvw.Nodes(2).Nodes(0)
                                   App.Forms.MainFrame.act2menuItemName("UX_downloadrst")
                                   ' After the download the table's node gains a second child,
                                   ' named after the .htm result.
                                   Return App.Forms.MainFrame.trvw.Nodes(2).Nodes(1).Text
                               End Function)
            ' The local log is overwritten with the remote text, and the other table's file stays
            ' away.
            Assert.Equal("remote log", File.ReadAllText(Path.Combine(table, "DEMO_1_ttest1.log")))
            Assert.False(File.Exists(Path.Combine(table, "DEMO_2_other.htm")))
            Assert.Equal("DEMO_1_ttest1.htm", node)
        Finally
            UsePcSas()
        End Try
    End Sub

    <Fact>
    Public Sub ZipProjectZipsTheWorkFolderThroughZip()
        Dim dir = Demo.OpenProject()
        ' Messages are cleared first, so index 0 is the message of this zip action.
        App.Messages.Clear()
        ' App.Press answers the dialog raised by the menu action with OK.
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName("U0_zipProject"), App.Press(DialogResult.OK))
        Assert.True(File.Exists(Path.Combine(dir, "DEMO.zip")))
        Assert.Contains("DEMO.zip created!", App.Messages(0))
    End Sub

    <Fact>
    Public Sub UpdateWithNoSetupFileOnTheServerDownloadsNothing()
        Demo.OpenProject()
        Dim text = ""
        ' App.Fill reads txtversion from the a0_updateMe dialog before closing it with OK; no msi
        ' may appear in AppData afterwards.
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName("U7_update"),
                App.Fill(Of EvsaTra.a0_updateMe)(Sub(f) text = f.txtversion.Text, DialogResult.OK))
        Assert.Equal("Your version must be updated!", text)
        Assert.False(File.Exists(Path.Combine(AppData, "EvsaTra_setup.msi")))
    End Sub
End Class
