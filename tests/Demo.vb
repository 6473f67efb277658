''' <summary>
''' A small project of the test's own: a tab-delimited data file and the .dst that SAS's %datadst would
''' leave beside it (SAS itself is a stand-in here), opened the way a1_newproject opens a new project.
''' </summary>
Public Module Demo
    Public ReadOnly DataLines As String() = {
        "ID" & vbTab & "AGE" & vbTab & "SEX" & vbTab & "SBP" & vbTab & "GROUP",
        "1" & vbTab & "34" & vbTab & "1" & vbTab & "120" & vbTab & "A",
        "2" & vbTab & "51" & vbTab & "2" & vbTab & "135" & vbTab & "B",
        "3" & vbTab & "47" & vbTab & "1" & vbTab & "128" & vbTab & "A",
        "4" & vbTab & "62" & vbTab & "2" & vbTab & "141" & vbTab & "B",
        "5" & vbTab & "29" & vbTab & "1" & vbTab & "117" & vbTab & "A",
        "6" & vbTab & "55" & vbTab & "2" & vbTab & "139" & vbTab & "B"}

    ''' <summary>Writes demo.txt and demo.dst into a new folder and returns the folder.</summary>
    Public Function WriteFiles() As String
        Dim dir = App.NewFolder("demo")
        File.WriteAllText(Path.Combine(dir, "demo.txt"), String.Join(vbLf, DataLines) & vbLf)
        Dim dst As New List(Of String) From {
            "Data file name          DEMO",
            "Data location           " & dir,
            "Number of observations  6",
            "Number of variables     5",
            "Variables List:",
            "ID      8     Subject id",
            "AGE     8     Age in years",
            "SEX     8     Sex",
            "SBP     8     Systolic blood pressure",
            "GROUP   $1    Study group",
            "", ""}
        dst.AddRange({"ID", "   N=6  Mean=3.5  Min=1  Max=6", "   Missing=0"})
        dst.AddRange({"AGE", "   N=6  Mean=46.3  Min=29  Max=62", "   Missing=0"})
        dst.AddRange({"SEX", "   value   count   percent", "   1       3       50.0", "   2       3       50.0", "   --------------", "   Missing=0"})
        dst.AddRange({"SBP", "   N=6  Mean=130  Min=117  Max=141", "   Missing=0"})
        dst.AddRange({"GROUP", "   value   count   percent", "   A       3       50.0", "   B       3       50.0", "   --------------", "   Missing=0"})
        dst.Add("****** THE END ******")
        File.WriteAllText(Path.Combine(dir, "demo.dst"), String.Join(vbCrLf, dst) & vbCrLf)
        Return dir
    End Function

    ''' <summary>Behind the gate with PC SAS, opens the demo data as a new project named DEMO; returns the work folder.
    ''' GROUP, a text variable, is recoded to numbers (readdst's question answered Yes).</summary>
    Public Function OpenProject() As String
        App.EnterWithPcSas()
        Dim dir = WriteFiles()
        App.Run(Sub()
                    Dim np = App.Forms.a1_newproject
                    App.Forms.a0.ssdname = "demo"
                    App.Forms.a0.dstname = "demo.dst"
                    App.Forms.a0.wkpath = dir
                    App.Forms.a0.projname = "DEMO"
                    App.Forms.a0.projdesp = "demo project"
                    App.Forms.a0.ssdpath = dir
                    np.openProject()
                End Sub, App.Press(DialogResult.Yes))
        Return dir
    End Function
End Module
