''' <summary>
''' The analysis tables s1-s5 (S_101 ... S_146) and the table jobs of the tree, tried as a user would on the demo
''' project: variables dragged from the variable list (or pasted from a list's right-click menu), Run, the tree.
''' </summary>
Public Class AnalysisTablesATest
    ''' <summary>Answers for the message boxes a Run may show (each closed with Yes, or OK).</summary>
    Private Shared ReadOnly Yes As Func(Of Form, Boolean)() = Enumerable.Repeat(App.Press(DialogResult.Yes), 4).ToArray()

    Private Shared Function OpenDemo() As String
        Dim dir = Demo.OpenProject()
        ' Messages may still hold texts from opening the project; clearing them lets the later Run
        ' calls compare only what their own click showed.
        App.Messages.Clear()
        Return dir
    End Function

    ''' <summary>Drags the named rows of the variable list and drops them on the control.</summary>
    Private Shared Sub Drop(target As Control, ParamArray names() As String)
        ' Every row whose third column, trimmed, is one of the names gets selected, and all others
        ' are cleared, so several variables travel in one drop.
        Dim vw = App.Forms.MainFrame.varvw
        For Each it As ListViewItem In vw.Items
            it.Selected = Array.IndexOf(names, it.SubItems(2).Text.Trim) >= 0
        Next
        ' Index 0 of the selection is read, so at least one name must match a row.
        App.Forms.MainFrame.dragVarToTable = vw.SelectedIndices(0)
        ' The event carries no data object; only dragVarToTable and the list's selection tell what
        ' was dragged.
        App.Raise(target, "OnDragDrop", New DragEventArgs(Nothing, 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

    ''' <summary>"ctl=A B" drops A and B on ctl; "ctl:=text" clicks the combo and picks its item starting with text;
    ''' "ctl+=2 4" copies "2 4" and pastes it with the list's right-click menu.</summary>
    Private Shared Sub FillForm(f As Form, spec As String)
        ' Each ";" part is one action. "+=" is tested before ":=" and both before "=", since both
        ' also contain "=". For example, "lstxvar+=2 4" puts "2 4" on the clipboard and pastes it
        ' into lstxvar, and "cbxmethod:=Spearman" picks cbxmethod's first item that starts with
        ' "Spearman".
        For Each part In spec.Split(";"c)
            If part.Contains("+=") Then
                Clipboard.SetText(part.Substring(part.IndexOf("+=") + 2))
                App.ClickMenu(App.Find(f, part.Split("+"c)(0)), "Paste list")
            ElseIf part.Contains(":=") Then
                Dim cb = DirectCast(App.Find(f, part.Split(":"c)(0)), ComboBox)
                ' The focus event is raised first, as a click on the combo would. FindString gives
                ' -1 when no item starts with the text, which leaves nothing selected.
                App.Raise(cb, "OnGotFocus", EventArgs.Empty)
                cb.SelectedIndex = cb.FindString(part.Substring(part.IndexOf(":=") + 2))
            Else
                ' "lstxvar=AGE SBP" drops AGE and SBP together on lstxvar in a single drag.
                Drop(App.Find(f, part.Split("="c)(0)), part.Split("="c)(1).Split(" "c))
            End If
        Next
    End Sub

    Private Shared Function Run(f As Form) As String
        ' An empty result means Run showed no message box. Otherwise the texts of the boxes shown
        ' are joined with "|".
        App.Messages.Clear()
        CType(App.Find(f, "btnrun"), Button).PerformClick()
        Return String.Join("|", App.Messages)
    End Function

    Private Shared Function Checks(f As Form) As String
        ' Every check box at any depth, as "name=True/False" pairs, so a reopened form can be
        ' compared with the one that was run.
        Return String.Join(" ", App.AllControls(f).OfType(Of CheckBox).Select(Function(x) x.Name & "=" & x.Checked))
    End Function

    ''' <summary>Key; how to fill; texts the .sas must hold (| between); the form's message when Run finds nothing chosen.
    ''' s4_cor's Spearman must come back on reopening, s5_glm's Gamma take its own link, s5_mixed get a method.</summary>
    Public Shared ReadOnly Property Tables As IEnumerable(Of Object())
        Get
            ' Each row is: key, fill spec, expected .sas fragments split at "|", and the empty-Run
            ' message. For S_121_s3_table1, Run with nothing chosen shows "Must select a
            ' variable!".
            Return {
                New Object() {"S_101_s1_normality", "lstxvar=AGE SBP", "PROC UNIVARIATE NORMAL|var AGE;|var SBP;", ""},
                New Object() {"S_111_s2_ttest1", "lstxvar+=2 4", "PROC TTEST DATA=demo H0=0;|VAR AGE SBP;", ""},
                New Object() {"S_112_s2_ttest2", "lstxvar=AGE;cbxcolvar=SEX", "PROC TTEST DATA=demo;|CLASS SEX;|VAR AGE;", ""},
                New Object() {"S_113_s2_anova", "lstxvar=SBP;cbxcolvar=GROUP", "PROC ANOVA DATA=demo;|CLASS GROUP;|MODEL SBP=GROUP;", ""},
                New Object() {"S_121_s3_table1", "cbxcolvar=SEX", "PROC FREQ DATA=demo;|TABLE SEX", "Must select a variable!"},
                New Object() {"S_122_s3_xtable", "cbxrowvar=SEX;cbxcolvar=GROUP", "TABLE SEX*GROUP/CHISQ;", "Must select a row variable!"},
                New Object() {"S_131_s4_cor", "lstxvar=AGE SBP;cbxmethod:=Spearman", "PROC CORR DATA=demo Spearman;|VAR AGE SBP;", ""},
                New Object() {"S_132_s4_polychor", "lstxvar=SEX GROUP", "TABLE (SEX GROUP)*(SEX GROUP)/plcorr;", ""},
                New Object() {"S_133_s4_icc", "lstxvar=SBP;cbxcolvar=GROUP;cbxrater:=sex", "%s4_icc(data=demo,id=GROUP|rater=SEX,|var=SBP", ""},
                New Object() {"S_141_s5_glm", "cbxyvar=SBP;lstxvar=AGE SEX;cbxdist:=Gamma", "MODEL SBP=AGE SEX|/dist=Gamma link=power(-1);", "Missing independent variables!"},
                New Object() {"S_142_s5_gam", "cbxyvar=SBP;lstxvar=AGE;lstcovf=SEX", "PROC GAM DATA=demo;|PARAM(SEX)|spline(AGE)", "Missing independent variables!"},
                New Object() {"S_143_s5_mixed", "cbxyvar=SBP;lstcovf=AGE;cbxsubj=ID", "PROC MIXED DATA=demo METHOD=REML;|model SBP=AGE /s;|sub=ID", "Missing independent variables!"},
                New Object() {"S_144_s5_mixpfl", "cbxyvar=SBP;cbxxvar=SEX;cbxtimevar=GROUP;cbxsubj=ID", "%s5_mixpfl(demo,y=SBP,time=GROUP,group=SEX|subject=ID", "Missing time variable!"},
                New Object() {"S_145_s5_clogit", "cbxyvar=SEX;lstxvar=AGE;cbxcolvar:=GROUP", "MODEL _time*SEX(0)=AGE|STRATA GROUP;", "Missing independent variables!"},
                New Object() {"S_146_s5_rbreg", "cbxyvar=SBP;lstxvar=AGE SEX", "PROC ROBUSTREG DATA=demo|MODEL SBP=AGE SEX", "Missing independent variables!"}}
        End Get
    End Property

    <Theory, MemberData(NameOf(Tables))>
    Public Sub TableRunsAndComesBackTheSame(key As String, fill As String, expected As String, emptyMessage As String)
        Dim dir = OpenDemo()
        ' The fourth "_" part of the key names the table. "S_131_s4_cor" gives "DEMO_1_cor", the
        ' first table's folder and program.
        Dim name = "DEMO_1_" & Split(key, "_")(3)
        Dim sas = Path.Combine(dir, name, name & ".sas")
        App.Run(Sub()
                    Dim mf = App.Forms.MainFrame
                    mf.act2menuItemName(key)
                    Dim f = DirectCast(mf.curFormObj, Form)
                    ' Dropping the six characters "S_131_" leaves "s4_cor", the form's name.
                    Assert.Equal(key.Substring(6), f.Name)
                    Assert.Same(mf.SplitContainer2.Panel1, f.Parent)
                    Assert.Same(mf.SplitContainer2.Panel2, mf.varvw.Parent)
                    Assert.True(f.Visible)
                    ' Nothing chosen: the form's own message, no table.
                    Assert.Equal(emptyMessage, Run(f))
                    ' An empty Run must not have added a table.
                    Assert.Equal(0, App.Forms.a0.ntable)
                    ' This runs before filling, so the check holds for the form as first shown.
                    App.DropOwnRowOnCombos(f)
                    FillForm(f, fill)
                End Sub, Yes)
        ' With a population condition from the box's right-click menu, Run.
        Dim saved = App.Run(Function()
                                Dim f = DirectCast(App.Forms.MainFrame.curFormObj, Form)
                                ' The range dialog is answered by RangeOf below. AGE from 40 with
                                ' no upper bound must appear as "if (AGE>=40);" in the program.
                                App.ClickMenu(App.Find(f, "cbxpopslt"), "variable(s) range")
                                Assert.Equal("", Run(f))
                                ' A snapshot of the table's variable set (read by reflection) and
                                ' every check box, separated by a tab, compared after the form is
                                ' rebuilt.
                                Return f.GetType().GetField("strtbvset").GetValue(f) & vbTab & Checks(f)
                            End Function, App.RangeOf("AGE", "40", ""))
        Dim text = File.ReadAllText(sas)
        For Each s In expected.Split("|"c)
            Assert.Contains(s, text)
        Next
        Assert.Contains("if (AGE>=40);", text)
        Assert.True(File.Exists(Path.ChangeExtension(sas, ".log")), "SAS (stand-in) was started")
        Assert.Contains("SAS log file", App.Run(Function() App.Forms.MainFrame.txtview.Text))
        ' Click another node and back: the form comes back as it was; Run again keeps the table's name.
        App.Run(Sub()
                    Dim mf = App.Forms.MainFrame
                    ' Node 2 is the first table, and its first child is the table's program.
                    Assert.Equal(name & ".sas", mf.trvw.Nodes(2).Nodes(0).Text)
                    ' Selecting another node and then the table again makes the form rebuild from
                    ' the stored table.
                    mf.trvw.SelectedNode = mf.trvw.Nodes(0)
                    mf.trvw.SelectedNode = mf.trvw.Nodes(2)
                    Dim f = DirectCast(mf.curFormObj, Form)
                    Assert.Equal(key.Substring(6), f.Name)
                    ' The variable set is computed anew from the restored controls before the
                    ' comparison.
                    CallByName(f, "getStrTbVset", CallType.Method)
                    Assert.Equal(saved, f.GetType().GetField("strtbvset").GetValue(f) & vbTab & Checks(f))
                    Assert.Equal("", Run(f))
                    ' strtbtitle entries hold two parts separated by vbNullChar. Part 1 is the
                    ' program name, and it must stay the same on a second Run; part 0 is the
                    ' tree's text, checked after reopening.
                    Assert.Equal(name, Split(App.Forms.a0.strtbtitle(1), vbNullChar)(1))
                    mf.act2menuItemName("U0_saveProject")
                End Sub, Yes)
        ' The second Run reused the table's folder: the project folder holds exactly one.
        Assert.Equal({Path.Combine(dir, name)}, Directory.GetDirectories(dir))
        ' The project reopens with the table.
        App.Run(Sub()
                    ' Opening the .ini again rebuilds a0's tables from the saved file.
                    App.Forms.a1_openproject.txtprojectname.Text = Path.Combine(dir, "DEMO.ini")
                    App.Forms.a1_openproject.openProject()
                    Assert.Equal(1, App.Forms.a0.ntable)
                    Assert.Equal(Split(saved, vbTab)(0), App.Forms.a0.strtbvset(1))
                    Assert.Equal(Split(App.Forms.a0.strtbtitle(1), vbNullChar)(0), App.Forms.MainFrame.trvw.Nodes(2).Text)
                End Sub, Yes)
    End Sub

    <Fact>
    Public Sub GlmTakesTheDistributionOfAChosenLinkAndReopensLinear()
        Dim dir = OpenDemo()
        App.Run(Sub()
                    Dim mf = App.Forms.MainFrame
                    mf.act2menuItemName("S_141_s5_glm")
                    ' A link is chosen but no distribution, so the program must carry the
                    ' distribution that goes with clogit (multinomial).
                    FillForm(mf.curFormObj, "cbxyvar=SBP;lstxvar=AGE;cbxlink:=clogit")
                    Run(mf.curFormObj)
                    ' Opening the key again gives a blank form, whose Run becomes the second
                    ' table, DEMO_2_glm.
                    mf.act2menuItemName("S_141_s5_glm")
                    Dim f As EvsaTra.s5_glm = mf.curFormObj
                    FillForm(f, "cbxyvar=SBP;lstxvar=AGE")
                    Run(f)
                    Assert.True(f.chklinear.Checked)
                    ' Moving from the first table to the second must bring back the linear check
                    ' of the form that was run.
                    mf.trvw.SelectedNode = mf.trvw.Nodes(2)
                    mf.trvw.SelectedNode = mf.trvw.Nodes(3)
                    Assert.True(DirectCast(mf.curFormObj, EvsaTra.s5_glm).chklinear.Checked)
                End Sub)
        Assert.Contains("/dist=multinomial link=clogit;", File.ReadAllText(Path.Combine(dir, "DEMO_1_glm", "DEMO_1_glm.sas")))
        Assert.Contains("/dist=normal link=identity;", File.ReadAllText(Path.Combine(dir, "DEMO_2_glm", "DEMO_2_glm.sas")))
    End Sub

    <Fact>
    Public Sub MixedModelListTakesADoubleClickAndRefusesACategoricalOutcome()
        OpenDemo()
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("S_143_s5_mixed")
                    Dim f As EvsaTra.s5_mixed = App.Forms.MainFrame.curFormObj
                    ' SEX is the outcome here, a categorical variable, which Run must refuse.
                    FillForm(f, "cbxyvar=SEX;lstcovf=GROUP;cbxsubj=ID")
                    ' A double-click on GROUP (Mono raises DoubleClick with a plain EventArgs) shows its codes under it.
                    App.Raise(f.lstcovf, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                    App.Raise(f.lstcovf, "OnDoubleClick", EventArgs.Empty)
                    ' GROUP's codes are listed under it, giving three rows in all.
                    Assert.Equal(3, f.lstcovf.Items.Count)
                    Assert.Equal("Dependent variable should be continuous and fit a Gaussian distribution!", Run(f))
                    Assert.Equal(0, App.Forms.a0.ntable)
                End Sub, Yes)
    End Sub

    ''' <summary>The demo project with two tables run: 1 two sample t test, 2 normality test.</summary>
    Private Shared Function TwoTables() As String
        ' After this, table 1 is the two-sample t test (tree node 2) and table 2 is the normality
        ' test (node 3).
        Dim dir = OpenDemo()
        App.Run(Sub()
                    Dim mf = App.Forms.MainFrame
                    mf.act2menuItemName("S_112_s2_ttest2")
                    FillForm(mf.curFormObj, "lstxvar=AGE;cbxcolvar=SEX")
                    Run(mf.curFormObj)
                    mf.act2menuItemName("S_101_s1_normality")
                    FillForm(mf.curFormObj, "lstxvar=SBP")
                    Run(mf.curFormObj)
                End Sub)
        Return dir
    End Function

    <Fact>
    Public Sub WriteCodeForTheTableWritesItsProgramAgain()
        Dim dir = TwoTables()
        Dim sas = Path.Combine(dir, "DEMO_1_ttest2", "DEMO_1_ttest2.sas")
        ' With the program removed, only the menu action can bring it back.
        File.Delete(sas)
        App.Run(Sub()
                    Dim mf = App.Forms.MainFrame
                    ' The table node itself is selected, not its program child.
                    mf.trvw.SelectedNode = mf.trvw.Nodes(2)
                    mf.act2menuItemName("U0_wrtCode4theTable0")
                    Assert.Equal("DEMO_1_ttest2.sas", mf.trvw.Nodes(2).Nodes(0).Text)
                End Sub)
        Assert.Contains("CLASS SEX;", File.ReadAllText(sas))
    End Sub

    <Fact>
    Public Sub RunCodeRunsSasAndShowsItsLog()
        Dim dir = TwoTables()
        Dim log = Path.Combine(dir, "DEMO_1_ttest2", "DEMO_1_ttest2.log")
        ' The log is removed first, so any log found afterwards comes from this run.
        File.Delete(log)
        Dim view = App.Run(Function()
                               Dim mf = App.Forms.MainFrame
                               mf.trvw.SelectedNode = mf.trvw.Nodes(2)
                               mf.txtview.Text = ""
                               mf.act2menuItemName("U0_runCode")
                               Return mf.txtview.Text
                           End Function)
        Assert.Contains("DEMO_1_ttest2.sas", File.ReadAllLines(log)(1))
        Assert.Contains(File.ReadAllLines(log)(1), view)
    End Sub

    <Fact>
    Public Sub ViewCodeLogShowsTheLog()
        Dim dir = TwoTables()
        Dim view = App.Run(Function()
                               Dim mf = App.Forms.MainFrame
                               ' Here the program's child node is selected, and the whole log file
                               ' must appear unchanged in the view.
                               mf.trvw.SelectedNode = mf.trvw.Nodes(2).Nodes(0)
                               mf.txtview.Text = ""
                               mf.act2menuItemName("U0_viewCodeLog")
                               Return mf.txtview.Text
                           End Function)
        Assert.Equal(File.ReadAllText(Path.Combine(dir, "DEMO_1_ttest2", "DEMO_1_ttest2.log")), view)
    End Sub

    <Fact>
    Public Sub DeleteCodeDeletesTheTablesFiles()
        Dim dir = TwoTables()
        App.Run(Sub()
                    Dim mf = App.Forms.MainFrame
                    ' The App.Press(Yes) answer confirms the deletion's message box.
                    mf.trvw.SelectedNode = mf.trvw.Nodes(2).Nodes(0)
                    mf.act2menuItemName("U0_deleteCode")
                    ' Only the program node goes: the table still counts, and the other table is
                    ' untouched.
                    Assert.Equal(0, mf.trvw.Nodes(2).Nodes.Count)
                    Assert.Equal(2, App.Forms.a0.ntable)
                End Sub, App.Press(DialogResult.Yes))
        ' The folder stays but is emptied, while the second table's files remain.
        Assert.Empty(Directory.GetFiles(Path.Combine(dir, "DEMO_1_ttest2")))
        Assert.NotEmpty(Directory.GetFiles(Path.Combine(dir, "DEMO_2_normality")))
    End Sub

    <Fact>
    Public Sub DeleteSelectedTableRemovesItAndItsFolder()
        Dim dir = TwoTables()
        App.Run(Sub()
                    Dim mf = App.Forms.MainFrame
                    mf.trvw.SelectedNode = mf.trvw.Nodes(2)
                    ' Removing table 1 shifts the normality test into place 1 under its old name
                    ' DEMO_2_normality, so names are not renumbered.
                    mf.act2menuItemName("U0_deleteSelectedTable")
                    Assert.Equal(1, App.Forms.a0.ntable)
                    Assert.Equal("DEMO_2_normality", Split(App.Forms.a0.strtbtitle(1), vbNullChar)(1))
                    Assert.Equal(3, mf.trvw.Nodes.Count)
                    Assert.Equal("DEMO_2_normality.sas", mf.trvw.Nodes(2).Nodes(0).Text)
                End Sub, App.Press(DialogResult.Yes))
        ' The deleted table's folder goes with it.
        Assert.False(Directory.Exists(Path.Combine(dir, "DEMO_1_ttest2")))
    End Sub

    <Fact>
    Public Sub MoveUpSelectedTableSwapsItWithTheOneAbove()
        TwoTables()
        App.Run(Sub()
                    Dim mf = App.Forms.MainFrame
                    ' Node 3 is the second table, and moving it up swaps places 1 and 2 both in a0
                    ' and in the tree.
                    mf.trvw.SelectedNode = mf.trvw.Nodes(3)
                    mf.act2menuItemName("U0_moveUpSelectedTable")
                    Assert.Equal("DEMO_2_normality", Split(App.Forms.a0.strtbtitle(1), vbNullChar)(1))
                    Assert.Equal("DEMO_1_ttest2", Split(App.Forms.a0.strtbtitle(2), vbNullChar)(1))
                    Assert.Equal("DEMO_2_normality.sas", mf.trvw.Nodes(2).Nodes(0).Text)
                    Assert.Equal("DEMO_1_ttest2.sas", mf.trvw.Nodes(3).Nodes(0).Text)
                    ' The moved table opens from its new place.
                    mf.trvw.SelectedNode = mf.trvw.Nodes(2)
                    ' The form is built from the table now in place 1, so it is the normality
                    ' form.
                    Assert.Equal("s1_normality", DirectCast(mf.curFormObj, Form).Name)
                End Sub)
    End Sub
End Class
