''' <summary>The variable tools of viewVariables (keys U1_/U2_), tried on the demo project as a user would.</summary>
Public Class VariableToolsTest
    ''' <summary>
    ''' All helpers here go through the main frame's variable view, read fresh on each use because
    ''' each test opens the demo again.
    ''' </summary>
    Private Shared ReadOnly Property VarVw As EvsaTra.viewVariables
        Get
            Return App.Forms.MainFrame.varvw
        End Get
    End Property

    ''' <summary>Selects the variable's row in the list and sets a0.vidx, as a click in the list does.</summary>
    Private Shared Sub Pick(name As String)
        ' Every row is set, so a selection left from an earlier step is cleared. Only rows whose
        ' column 2 equals the name end up selected.
        For Each it As ListViewItem In VarVw.Items
            it.Selected = (it.SubItems(2).Text = name)
        Next
        VarVw.setVidx()
    End Sub

    ''' <summary>The variable's row: its label, then the record's code count, codes and code labels, "|"-separated.</summary>
    Private Shared Function Row(name As String) As String
        For Each it As ListViewItem In VarVw.Items
            ' Rows with a blank column 1 are skipped, so only a row that carries a record index is
            ' read. Code rows can share a variable's name text without being picked.
            If it.SubItems(2).Text = name AndAlso it.SubItems(1).Text.Trim > "" Then
                ' Column 1 holds the index into a0.vtxt. The record is split on null chars: field
                ' 1 is the code count, field 2 the tab-separated codes and field 5 the
                ' tab-separated code labels.
                Dim r = Split(App.Forms.a0.vtxt(CInt(it.SubItems(1).Text)), vbNullChar)
                ' Tabs become spaces, so SEX_NEW reads "SEX_NEW|2|0 1|0 1". Only field 5 is
                ' trimmed, which leaves a trailing "|" with nothing after it when a variable has
                ' no code labels.
                Return it.SubItems(3).Text & "|" & r(1) & "|" & Replace(r(2), vbTab, " ") & "|" & Trim(Replace(r(5), vbTab, " "))
            End If
        Next
        Return Nothing
    End Function

    Private Shared Function Key(k As String) As Action
        ' Returns the menu key as an Action, so it can be passed straight to App.Run together with
        ' dialog answers.
        Return Sub() App.Forms.MainFrame.act2menuItemName(k)
    End Function

    ''' <summary>Runs a t test on SBP (S_111_s2_ttest1, Run) and returns the program it wrote.</summary>
    Private Shared Function RunTable(dir As String) As String
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("S_111_s2_ttest1")
                    Dim f = DirectCast(App.Forms.MainFrame.curFormObj, EvsaTra.s2_ttest1)
                    ' The row is built by hand with subitems "SBP", "SBP" and "0" after the text
                    ' "4", in the shape lstxvar rows take, so no drag from the variable list is
                    ' needed.
                    Dim x As New ListViewItem("4") : x.SubItems.Add("SBP") : x.SubItems.Add("SBP") : x.SubItems.Add("0")
                    f.lstxvar.Items.Add(x)
                    f.btnrun.PerformClick()
                End Sub)
        ' The search covers subfolders of the project folder because the program file's folder is
        ' not fixed here.
        Dim sas = Directory.GetFiles(dir, "*ttest1.sas", SearchOption.AllDirectories)
        ' The latest-written match is taken, so a ttest1 program left by an earlier run in the
        ' same folder is not read.
        Return File.ReadAllText(sas.OrderBy(Function(s) File.GetLastWriteTime(s)).Last())
    End Function

    ''' <summary>Save project, then open it again through U0_openproject.</summary>
    Private Shared Sub SaveAndReopen(dir As String)
        App.Run(Key("U0_saveProject"), App.Press(DialogResult.OK))
        ' The dataset SAS would have made when the project was created (SAS is a stand-in here).
        File.WriteAllText(Path.Combine(dir, "demo.sas7bdat"), "")
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("U0_openproject")
                    App.Forms.a1_openproject.txtprojectname.Text = Path.Combine(dir, "DEMO.ini")
                    App.Forms.a1_openproject.btnopen.PerformClick()
                End Sub, App.Press(DialogResult.Yes))
        ' The tree's root node shows the project name, which proves the reopen loaded DEMO.
        Assert.Equal("DEMO", App.Run(Function() App.Forms.MainFrame.trvw.Nodes(0).Text))
    End Sub

    Private Shared Sub Fill(tool As String)
        ' Tools with no case here, set2cont and set2catg, finish on the menu key alone, with their
        ' prompt answered Yes by the caller.
        Select Case tool
            Case "recode"
                Dim f = App.Forms.var_recode
                ' SEX's codes 1 and 2 are given 0 and 1, which is where old=1 2,new=0 1 in the
                ' expected program comes from.
                f.lstnewcode.Items(0) = "0" : f.lstnewcode.Items(1) = "1"
                f.btnsave.PerformClick()
            Case "categorize"
                App.Forms.var_categorize.btnsave.PerformClick()
            Case "ftransform"
                App.Forms.var_ftransform.chkround.Checked = True
                App.Forms.var_ftransform.btnsave.PerformClick()
            Case "standardize"
                Dim f = App.Forms.var_standardized
                ' SBP is moved to the chosen list before saving, since standardizing works on the
                ' listed variables.
                f.lstall.SelectedItem = "SBP" : f.btnadd.PerformClick()
                f.btnsave.PerformClick()
            Case "adjusting"
                Dim f = App.Forms.var_adjusting
                ' AGE and SEX become the covariates, giving "model SBP=AGE SEX" and the label "SBP
                ' residual adjusted for AGE SEX".
                f.lstxvar.SelectedItems.Add("AGE") : f.lstxvar.SelectedItems.Add("SEX")
                f.btnsave.PerformClick()
            Case "derivenew"
                Dim f = App.Forms.var_derive
                ' The name is typed in lower case and expected as SBP_AGE, so the tool stores
                ' names upper-cased.
                f.txtnewname.Text = "sbp_age" : f.txtlabel.Text = "SBP per year" : f.txtformula.Text = "SBP/AGE"
                f.btnsave.PerformClick()
        End Select
    End Sub

    <Theory>
    <InlineData("recode", "SEX", "SEX_NEW", "SEX_NEW|2|0 1|0 1", "%rcdvar(EvsaTratats,SEX,old=1 2,new=0 1,newvar=SEX_NEW);")>
    <InlineData("categorize", "AGE", "AGE_Q4", "Age in years quartiles|4|1 2 3 4|Q1 Q2 Q3 Q4", "%ranks(EvsaTratats,var=AGE,num=4,byvar=,newvar=AGE_Q4);")>
    <InlineData("set2cont", "SEX", "SEX_CONT", "Sex|0|0|1 2", "SEX_CONT=SEX-0;")>
    <InlineData("set2catg", "AGE", "AGE_CATG", "Age in years|21|-|0", "AGE_CATG=AGE;")>
    <InlineData("ftransform", "AGE", "AGE_NEW", "AGE_NEW|0|0|", "AGE_NEW = round(AGE,1E-1);")>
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
        ' The label, code count, codes and code labels in the expected text come from the new
        ' record, checked first in the open project.
        Assert.Equal(expected, App.Run(Function() Row(newname)))

        SaveAndReopen(dir)
        ' The same row after reopening shows the project file kept the new variable.
        Assert.Equal(expected, App.Run(Function() Row(newname)))
        ' The program for a later table must contain the tool's step, so the variable is rebuilt
        ' when the table runs.
        Assert.Contains(code, RunTable(dir))

        ' Hide (answering No to deleting it), then unhide.
        App.Run(Sub()
                    Pick(newname)
                    App.Forms.MainFrame.act2menuItemName("U1_hideTheVar")
                End Sub, App.Press(DialogResult.No))
        ' A hidden variable has no row in the list, so Row returns Nothing.
        Assert.Null(App.Run(Function() Row(newname)))
        App.Run(Key("U1_unHideAllVars"))
        ' Unhiding gives back the same record, so hiding did not delete it.
        Assert.Equal(expected, App.Run(Function() Row(newname)))
    End Sub

    <Theory>
    <InlineData("categorize", "", "", "Please enter the new variable name!")>
    <InlineData("derivenew", "", "AGE+1", "Please enter the new variable name!")>
    <InlineData("derivenew", "AGE1", "", "Please enter the formula!")>
    <InlineData("adjusting", "", "", "Please enter the new variable name!")>
    <InlineData("recode", "", "", "Please select a variable for the group statistic!")>
    Public Sub OkWithoutNameOrFormulaGivesTheToolsMessage(tool As String, newname As String, formula As String, message As String)
        Demo.OpenProject()
        App.Messages.Clear()
        Dim nnv = App.Run(Function() App.Forms.a0.nnv)
        App.Run(Sub()
                    ' recode is tried on SEX, a coded variable, and the others on SBP.
                    Pick(If(tool = "recode", "SEX", "SBP"))
                    App.Forms.MainFrame.act2menuItemName("U1_" & tool)
                    Dim f As Form = Nothing
                    Select Case tool
                        Case "categorize"
                            f = App.Forms.var_categorize : App.Forms.var_categorize.txtnewname.Text = newname
                        Case "derivenew"
                            f = App.Forms.var_derive : App.Forms.var_derive.txtnewname.Text = newname : App.Forms.var_derive.txtformula.Text = formula
                        Case "adjusting"
                            ' AGE is chosen so that the missing residual name is the only thing
                            ' left to report.
                            f = App.Forms.var_adjusting : App.Forms.var_adjusting.lstxvar.SelectedItems.Add("AGE") : App.Forms.var_adjusting.txtresid.Text = newname
                        Case "recode"
                            ' Ticking chkgrpstat without choosing a group variable is what makes
                            ' recode complain.
                            f = App.Forms.var_recode : App.Forms.var_recode.chkgrpstat.Checked = True
                    End Select
                    ' f is typed as Form, so btnsave is found by control name and clicked
                    ' late-bound.
                    CallByName(f.Controls("btnsave"), "PerformClick", CallType.Method)
                    ' The form is closed here because a save that failed its check leaves it open.
                    f.Close()
                End Sub, App.Press(DialogResult.OK))
        ' Exactly one message is expected, and it must be the tool's own text.
        Assert.Equal({message}, App.Messages)
        ' nnv is unchanged, so a refused save adds no variable.
        Assert.Equal(nnv, App.Run(Function() App.Forms.a0.nnv))
    End Sub

    <Fact>
    Public Sub RecodeSkipsAMissingFirstCodeAndOrdersCodesAsNumbers()
        Demo.OpenProject()
        App.Run(Sub()
                    Pick("AGE")
                    App.Forms.MainFrame.act2menuItemName("U1_categorize")
                    App.Forms.var_categorize.btnsave.PerformClick()
                    Pick("AGE_Q4")
                    App.Forms.MainFrame.act2menuItemName("U1_recode")
                    Dim codes = App.Forms.var_recode.lstnewcode.Items
                    ' "." marks code 1 as missing. The other new codes are typed in the order 10,
                    ' 9, 2.
                    codes(0) = "." : codes(1) = "10" : codes(2) = "9" : codes(3) = "2"
                    App.Forms.var_recode.btnsave.PerformClick()
                End Sub)
        ' The missing code is dropped, which leaves 3 codes. They are sorted as numbers to "2 9
        ' 10"; a string sort would give "10 2 9".
        Assert.Equal("AGE_Q4_NEW|3|2 9 10|2 9 10", App.Run(Function() Row("AGE_Q4_NEW")))
    End Sub

    <Fact>
    Public Sub BindCovariatesGoesIntoTheIniAndModelPrograms()
        Dim dir = Demo.OpenProject()
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("U1_bindcovariates")
                    Dim f = App.Forms.var_bindcovar
                    ' Two covariates go in the first list and one in the second, giving
                    ' _covname1=AGE SEX and _covname2=SBP.
                    f.lstcov1.SelectedItems.Add("AGE") : f.lstcov1.SelectedItems.Add("SEX") : f.lstcov2.SelectedItems.Add("SBP")
                    f.btnsave.PerformClick()
                    App.Forms.MainFrame.act2menuItemName("S_1_t1_desp")
                    Dim t = DirectCast(App.Forms.MainFrame.curFormObj, EvsaTra.t1_desp)
                    Dim x As New ListViewItem("2") : x.SubItems.Add("AGE") : x.SubItems.Add("AGE") : x.SubItems.Add("0")
                    t.lstxvar.Items.Add(x)
                    t.btnrun.PerformClick()
                End Sub, App.Press(DialogResult.OK))
        ' Exactly one .sas file may have a path without "datastep". Single throws if there are
        ' none or several.
        Dim sas = File.ReadAllLines(Directory.GetFiles(dir, "*.sas", SearchOption.AllDirectories).Single(Function(f) Not f.Contains("datastep")))
        ' Lines are joined with "|", so the check also proves both %let lines are adjacent and in
        ' this order.
        Assert.Contains("%let _covname1=AGE SEX;|%let _covname2=SBP;", String.Join("|", sas))
        SaveAndReopen(dir)
        ' Both lists are stored side by side as "|"-separated fields of one line in DEMO.ini.
        Assert.Contains("|AGE SEX|SBP|", String.Join("|", File.ReadAllLines(Path.Combine(dir, "DEMO.ini"))))
        ' After reopening, the bindings are read back from the ini into bindcov1 and bindcov2.
        Assert.Equal("AGE SEX/SBP", App.Run(Function() App.Forms.a0.bindcov1 & "/" & App.Forms.a0.bindcov2))
    End Sub

    <Fact>
    Public Sub ChangeLinkWritesToTheYListItWasOpenedFor()
        Demo.OpenProject()
        Dim yrow = App.Run(Function()
                               App.Forms.MainFrame.act2menuItemName("S_2_t2_ureg")
                               Dim t = DirectCast(App.Forms.MainFrame.curFormObj, EvsaTra.t2_ureg)
                               ' SBP is added to the Y list with a normal distribution and
                               ' identity link, to be changed below.
                               EvsaTra.allsubs.varname2ListviewYvar("SBP", "normal", "identity", t.lstyvar)
                               t.lstyvar.Items(0).Selected = True
                               App.Forms.MainFrame.curLstObj = t.lstyvar
                               ' changeyfunction opens vchg_yvar for the Y list that is current at
                               ' this moment.
                               EvsaTra.allsubs.changeyfunction()
                               ' Another list is clicked before the dialog's Save.
                               App.Forms.MainFrame.curLstObj = t.lstxvar
                               App.Forms.vchg_yvar.cbxdist.Text = "Poisson"
                               App.Forms.vchg_yvar.cbxlink.Text = "Log"
                               App.Forms.vchg_yvar.btnsave.PerformClick()
                               ' Columns 4 and 5 hold the distribution and link. They are stored
                               ' lower-cased, as "poisson log".
                               Return t.lstyvar.Items(0).SubItems(4).Text & " " & t.lstyvar.Items(0).SubItems(5).Text
                           End Function)
        ' The change reached lstyvar even though curLstObj pointed at lstxvar when Save was
        ' clicked.
        Assert.Equal("poisson log", yrow)
    End Sub

    <Fact>
    Public Sub ImportAddsTheOtherProjectsVariablesAndTables()
        Dim dirA = Demo.OpenProject()
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("U1_derivenew")
                    App.Forms.var_derive.txtnewname.Text = "AGE2" : App.Forms.var_derive.txtformula.Text = "AGE**2"
                    App.Forms.var_derive.btnsave.PerformClick()
                End Sub)
        ' A table is run so project A has one to bring along. It is saved so DEMO.ini holds AGE2
        ' and the table.
        RunTable(dirA)
        SaveAndReopen(dirA)
        ' A second demo project opens in its own folder and gets one table of its own.
        Dim dirB = Demo.OpenProject()
        RunTable(dirB)
        ' The file dialog is answered with project A's ini, and the message that follows with OK.
        App.Run(Key("U1_openderivedvars"), App.ChooseFile(Function() App.Forms.MainFrame.OpenFileDialog1, Path.Combine(dirA, "DEMO.ini")), App.Press(DialogResult.OK))
        Assert.Equal("AGE2|0|0|", App.Run(Function() Row("AGE2")))
        ' One table from each project gives a count of 2.
        Assert.Equal(2, App.Run(Function() App.Forms.a0.ntable))
    End Sub

    <Fact>
    Public Sub CodeRowsShowAndHide()
        Demo.OpenProject()
        Dim rows = Function(k As String) App.Run(Function()
                                                      App.Forms.MainFrame.act2menuItemName(k)
                                                      ' Names are trimmed before joining, so code rows
                                                      ' compare by their code alone.
                                                      Return String.Join(",", VarVw.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text.Trim))
                                                  End Function)
        App.Run(Sub() Pick("SEX"))
        Assert.Equal("ID,AGE,SEX,1,2,SBP,GROUP", rows("U1_showVarCCode"))
        Assert.Equal("ID,AGE,SEX,SBP,GROUP", rows("U1_dropVarCCode"))
        ' Showing all codes lists both coded variables, SEX and GROUP, each followed by codes 1
        ' and 2.
        Assert.Equal("ID,AGE,SEX,1,2,SBP,GROUP,1,2", rows("U1_showAllCCode"))
        Assert.Equal("ID,AGE,SEX,SBP,GROUP", rows("U1_dropAllCCode"))
        ' U1_showHideAllCCode toggles, so two calls in a row show and then hide all code rows.
        Assert.Equal("ID,AGE,SEX,1,2,SBP,GROUP,1,2", rows("U1_showHideAllCCode"))
        Assert.Equal("ID,AGE,SEX,SBP,GROUP", rows("U1_showHideAllCCode"))
    End Sub

    <Fact>
    Public Sub ShowSelectedVariablesThenAllAgain()
        Demo.OpenProject()
        Dim names = Function() String.Join(",", VarVw.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text))
        ' Clicks in the Slt column mark AGE and SBP.
        App.Run(Sub()
                    For Each it As ListViewItem In VarVw.Items
                        ' Setting column 0 to "Y" and adding to sltrows together stand for a click
                        ' in the Slt column. The count is kept by hand because only the text is
                        ' changed.
                        If it.SubItems(2).Text = "AGE" Or it.SubItems(2).Text = "SBP" Then it.SubItems(0).Text = "Y" : VarVw.sltrows += 1
                    Next
                End Sub)
        Assert.Equal("AGE,SBP", App.Run(Function()
                                            App.Forms.MainFrame.act2menuItemName("U1_showSltVars")
                                            Return names()
                                        End Function))
        ' Unhiding keeps the shown AGE and SBP on top and adds the hidden variables after them in
        ' their own order.
        Assert.Equal("AGE,SBP,ID,SEX,GROUP", App.Run(Function()
                                                         App.Forms.MainFrame.act2menuItemName("U1_unHideAllVars")
                                                         Return names()
                                                     End Function))
    End Sub

    <Fact>
    Public Sub ViewDataDistributionShowsTheDistributionList()
        Demo.OpenProject()
        Dim shown = App.Run(Function()
                                Pick("AGE")
                                App.Forms.MainFrame.act2menuItemName("U1_viewdatadistribution")
                                Dim v = App.Forms.view_list
                                ' The distribution view counts as shown only if view_list is
                                ' visible, holds MainFrame.dstvw and has the expected title.
                                Return v.Visible AndAlso v.Controls.Contains(App.Forms.MainFrame.dstvw) AndAlso v.Text = "Data distribution"
                            End Function)
        Assert.True(shown)
        ' view_list is hidden after the check, so the form is no longer visible for whatever uses
        ' App.Forms next.
        App.Run(Sub() App.Forms.view_list.Hide())
    End Sub
End Class
