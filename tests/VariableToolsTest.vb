''' <summary>The variable tools of viewVariables (keys U1_/U2_), tried on the demo project as a user would.</summary>
Public Class VariableToolsTest
    Private Shared ReadOnly Property VarVw As EvsaTra.viewVariables
        Get
            Return App.Forms.MainFrame.varvw
        End Get
    End Property

    ''' <summary>Selects the variable's row in the list and sets a0.vidx, as a click in the list does.</summary>
    Private Shared Sub Pick(name As String)
        For Each it As ListViewItem In VarVw.Items
            it.Selected = (it.SubItems(2).Text = name)
        Next
        VarVw.setVidx()
    End Sub

    ''' <summary>Name and label of every variable row, then "|" and the record's code count, codes and code labels.</summary>
    Private Shared Function Row(name As String) As String
        For Each it As ListViewItem In VarVw.Items
            If it.SubItems(2).Text = name AndAlso it.SubItems(1).Text.Trim > "" Then
                Dim r = Split(App.Forms.a0.vtxt(CInt(it.SubItems(1).Text)), vbNullChar)
                Return it.SubItems(3).Text & "|" & r(1) & "|" & Replace(r(2), vbTab, " ") & "|" & Trim(Replace(r(5), vbTab, " "))
            End If
        Next
        Return Nothing
    End Function

    Private Shared Function Key(k As String) As Action
        Return Sub() App.Forms.MainFrame.act2menuItemName(k)
    End Function

    ''' <summary>Runs a t test on SBP (S_111_s2_ttest1, Run) and returns the program it wrote.</summary>
    Private Shared Function RunTable(dir As String) As String
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("S_111_s2_ttest1")
                    Dim f = DirectCast(App.Forms.MainFrame.curFormObj, EvsaTra.s2_ttest1)
                    Dim x As New ListViewItem("4") : x.SubItems.Add("SBP") : x.SubItems.Add("SBP") : x.SubItems.Add("0")
                    f.lstxvar.Items.Add(x)
                    f.btnrun.PerformClick()
                End Sub)
        Dim sas = Directory.GetFiles(dir, "*ttest1.sas", SearchOption.AllDirectories)
        Return File.ReadAllText(sas.OrderBy(Function(s) File.GetLastWriteTime(s)).Last())
    End Function

    ''' <summary>Save project, then open it again through U0_openproject.</summary>
    Private Shared Sub SaveAndReopen(dir As String)
        ' %APPDATA%\EvsaTra (tmp.ini) must exist: made by the program's own set-up at start.
        App.Run(Sub() EvsaTra.allsubs.initialEvsaTratats(), App.Press(DialogResult.OK))
        App.Run(Key("U0_saveProject"), App.Press(DialogResult.OK))
        ' The dataset SAS would have made when the project was created (SAS is a stand-in here).
        File.WriteAllText(Path.Combine(dir, "demo.sas7bdat"), "")
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("U0_openproject")
                    App.Forms.a1_openproject.txtprojectname.Text = Path.Combine(dir, "DEMO.ini")
                    App.Forms.a1_openproject.btnopen.PerformClick()
                End Sub, App.Press(DialogResult.Yes))
        Assert.Equal("DEMO", App.Run(Function() App.Forms.MainFrame.trvw.Nodes(0).Text))
    End Sub

    Private Shared Sub Fill(tool As String)
        Select Case tool
            Case "recode"
                Dim f = App.Forms.var_recode
                f.lstnewcode.Items(0) = "0" : f.lstnewcode.Items(1) = "1"
                f.btnsave.PerformClick()
            Case "categorize"
                App.Forms.var_categorize.btnsave.PerformClick()
            Case "ftransform"
                App.Forms.var_ftransform.chklog.Checked = True
                App.Forms.var_ftransform.btnsave.PerformClick()
            Case "standardize"
                Dim f = App.Forms.var_standardized
                f.lstall.SelectedItem = "SBP" : f.btnadd.PerformClick()
                f.btnsave.PerformClick()
            Case "adjusting"
                Dim f = App.Forms.var_adjusting
                f.lstxvar.SelectedItems.Add("AGE") : f.lstxvar.SelectedItems.Add("SEX")
                f.btnsave.PerformClick()
            Case "derivenew"
                Dim f = App.Forms.var_derive
                f.txtnewname.Text = "sbp_age" : f.txtlabel.Text = "SBP per year" : f.txtformula.Text = "SBP/AGE"
                f.btnsave.PerformClick()
        End Select
    End Sub

    <Theory>
    <InlineData("recode", "SEX", "SEX_NEW", "SEX_NEW|2|0 1|0 1", "%rcdvar(EvsaTratats,SEX,old=1 2,new=0 1,newvar=SEX_NEW);")>
    <InlineData("categorize", "AGE", "AGE_Q4", "Age in years quartiles|4|1 2 3 4|Q1 Q2 Q3 Q4", "%ranks(EvsaTratats,var=AGE,num=4,byvar=,newvar=AGE_Q4);")>
    <InlineData("set2cont", "SEX", "SEX_CONT", "Sex|0|0|1 2", "SEX_CONT=SEX-0;")>
    <InlineData("set2catg", "AGE", "AGE_CATG", "Age in years|21|-|0", "AGE_CATG=AGE;")>
    <InlineData("ftransform", "AGE", "AGE_NEW", "AGE_NEW|0|0|", "AGE_NEW = log(AGE);")>
    <InlineData("standardize", "SBP", "SBP_Z", "SBP z-score|0|0|", "%vzscore(EvsaTratats," & vbCrLf & "var=SBP," & vbCrLf & "newvar=SBP_Z,")>
    <InlineData("adjusting", "SBP", "SBP_RES", "SBP residual adjusted for AGE SEX|0|0|", "proc glm data=EvsaTratats noprint;" & vbCrLf & "class SEX;" & vbCrLf & "model SBP=AGE SEX;" & vbCrLf & "output out=EvsaTratats r=SBP_RES;")>
    <InlineData("derivenew", "SBP", "SBP_AGE", "SBP per year|0|0|", "SBP_AGE=SBP/AGE;")>
    Public Sub ToolAddsAVariableKeptByTheProjectAndComputedInLaterPrograms(tool As String, source As String, newname As String, expected As String, code As String)
        Dim dir = Demo.OpenProject()
        App.Run(Sub()
                    Pick(source)
                    App.Forms.MainFrame.act2menuItemName("U1_" & tool)
                    Fill(tool)
                End Sub, App.Press(DialogResult.Yes))
        Assert.Equal(expected, App.Run(Function() Row(newname)))

        SaveAndReopen(dir)
        Assert.Equal(expected, App.Run(Function() Row(newname)))
        Assert.Contains(code, RunTable(dir))

        ' Hide (answering No to deleting it), then unhide.
        App.Run(Sub()
                    Pick(newname)
                    App.Forms.MainFrame.act2menuItemName("U1_hideTheVar")
                End Sub, App.Press(DialogResult.No))
        Assert.Null(App.Run(Function() Row(newname)))
        App.Run(Key("U1_unHideAllVars"))
        Assert.Equal(expected, App.Run(Function() Row(newname)))
    End Sub
End Class
