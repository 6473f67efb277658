''' <summary>The program with the stand-ins of stubs/ (SAS, the UNIX server through psftp/putty, wget/unzip/zip) and the install of its helpers.</summary>
Public Class StubsTest
    <Fact>
    Public Sub PcSasRunOfATableLeavesTheStandInLogAndShowsIt()
        Dim dir = Demo.OpenProject()
        Dim view = App.Run(Function()
                               App.Forms.a0.sasexename = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SAS.exe")
                               App.Forms.MainFrame.act2menuItemName("S_111_s2_ttest1")
                               Dim f = DirectCast(App.Forms.MainFrame.curFormObj, EvsaTra.s2_ttest1)
                               EvsaTra.allsubs.varname2ListviewItem("AGE", f.lstxvar)
                               f.btnrun.PerformClick()
                               Return App.Forms.MainFrame.txtview.Text
                           End Function)
        Dim table = Path.Combine(dir, "DEMO_1_ttest1")
        Assert.Contains("AGE", File.ReadAllText(Path.Combine(table, "DEMO_1_ttest1.sas")))
        Dim log = File.ReadAllLines(Path.Combine(table, "DEMO_1_ttest1.log"))
        Assert.Contains("stand-in", log(0))
        Assert.Contains("SAS log file", view)
        Assert.Contains(log(0), view)
    End Sub
End Class
