''' <summary>Population conditions (allsubs.sltcondition -> cond_*), the variable lists' menu handlers, and
''' var_edit's corrections built with a condition.</summary>
Public Class ConditionsAndListsTest

    ''' <summary>
    ''' Set by OpenTtest1 to the folder that Demo.OpenProject returns. The range test searches it
    ''' for the written .sas program, so it is valid only after OpenTtest1 has run.
    ''' </summary>
    Private Shared dir As String

    ''' <summary>
    ''' Opens the demo project, docks s2_ttest1 through its menu key and puts AGE and SBP in its
    ''' x-variable list, all inside App.Run, then returns the docked form for the test to drive.
    ''' </summary>
    Private Shared Function OpenTtest1() As EvsaTra.s2_ttest1
        dir = Demo.OpenProject()
        Return App.Run(Function()
                           App.Forms.MainFrame.act2menuItemName("S_111_s2_ttest1")
                           ' curFormObj holds the form the menu key just opened, so this cast
                           ' relies on S_111_s2_ttest1 docking an s2_ttest1.
                           Dim f As EvsaTra.s2_ttest1 = App.Forms.MainFrame.curFormObj
                           EvsaTra.allsubs.varname2ListviewItem("AGE SBP", f.lstxvar)
                           Return f
                       End Function)
    End Function

    <Fact>
    Public Sub RangeConditionLandsInThePopulationBoxAndTheSasProgram()
        Dim f = OpenTtest1()
        App.Run(Sub()
                    ' The sltcond_* handlers write into whichever control curPopSltObj names, so
                    ' it is set before the first call; later calls in the same test keep writing
                    ' to that box.
                    App.Forms.MainFrame.curPopSltObj = f.cbxpopslt
                    ' With AGE given 30 and 60, both bounds are joined with & inside parentheses,
                    ' as the next assertion checks.
                    EvsaTra.allsubs.sltcond_range()
                End Sub, App.RangeOf("AGE", "30", "60"))
        Assert.Equal("(AGE>=30 & AGE<=60)", App.Run(Function() f.cbxpopslt.Text))
        App.Run(Sub() f.btnrun.PerformClick())
        ' Single throws unless exactly one .sas file anywhere under the project folder contains
        ' PROC TTEST, so the run must write one t-test program.
        Dim sas = Directory.GetFiles(dir, "*.sas", SearchOption.AllDirectories).
                  Select(Function(p) File.ReadAllText(p)).Single(Function(t) t.Contains("PROC TTEST"))
        ' The population condition reaches the SAS program unchanged, as a subsetting if
        ' statement.
        Assert.Contains("if (AGE>=30 & AGE<=60);", sas)
        App.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub MissingAndCompareConditionsAreBuiltOnOkAndCancelKeepsTheBox()
        Dim f = OpenTtest1()
        App.Run(Sub()
                    App.Forms.MainFrame.curPopSltObj = f.cbxpopslt
                    ' Checking AGE and SBP with the any-missing option joins one MISSING() term
                    ' per variable with |.
                    EvsaTra.allsubs.sltcond_missing()
                End Sub, App.Fill(Of EvsaTra.cond_missing)(Sub(c)
                                                               c.lstvars.FindItemWithText("AGE").Checked = True
                                                               c.lstvars.FindItemWithText("SBP").Checked = True
                                                               c.rbnanymiss.Checked = True
                                                               c.OK_Button.PerformClick()
                                                           End Sub))
        Assert.Equal("(MISSING(AGE) | MISSING(SBP))", App.Run(Function() f.cbxpopslt.Text))
        ' A lower bound alone leaves missing values out; an upper bound alone must too.
        App.Run(Sub() EvsaTra.allsubs.sltcond_range(), App.RangeOf("SBP", "", "130"))
        ' The new range replaces the box's earlier text rather than adding to it, and with an
        ' empty lower bound NOT MISSING(SBP) is put before SBP<=130.
        Assert.Equal("(NOT MISSING(SBP) & SBP<=130)", App.Run(Function() f.cbxpopslt.Text))
        ' The compare dialog is filled with SBP > AGE but closed with Cancel, so the box must
        ' still hold the range condition afterwards.
        App.Run(Sub() EvsaTra.allsubs.sltcond_compare(),
                App.Fill(Of EvsaTra.cond_compare)(Sub(c)
                                                      ' FindString selects the first item starting with
                                                      ' "SBP:", so this relies on the combo's items
                                                      ' beginning with the variable name and a colon.
                                                      c.cbxvar1.SelectedIndex = c.cbxvar1.FindString("SBP:")
                                                      c.cbxop.SelectedItem = ">"
                                                      c.cbxvar2.SelectedIndex = c.cbxvar2.FindString("AGE:")
                                                  End Sub, DialogResult.Cancel))
        Assert.Equal("(NOT MISSING(SBP) & SBP<=130)", App.Run(Function() f.cbxpopslt.Text))
        App.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub CopyTheListThenPasteListBringsTheSameVariables()
        Dim f = OpenTtest1()
        ' All steps run in one App.Run so the copied list outlives closing s2_ttest1 and opening
        ' s2_ttest2; App.Press(DialogResult.Yes) supplies the Yes answer to the message box raised
        ' along the way.
        Dim rows = App.Run(Function()
                               App.Forms.MainFrame.curLstObj = f.lstxvar
                               EvsaTra.allsubs.copyAllLstItem()
                               f.Close()
                               App.Forms.MainFrame.act2menuItemName("S_112_s2_ttest2")
                               Dim g As EvsaTra.s2_ttest2 = App.Forms.MainFrame.curFormObj
                               App.Forms.MainFrame.curLstObj = g.lstxvar
                               ' pasteAllLstItem1 writes into curLstObj, so it is first pointed at
                               ' the new form's list.
                               EvsaTra.allsubs.pasteAllLstItem1(0)
                               ' Column 1 holds the variable name and column 2 its label, so both
                               ' the names and the labels must come across.
                               Dim r = g.lstxvar.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "/" & i.SubItems(2).Text).ToList()
                               g.Close()
                               Return r
                           End Function, App.Press(DialogResult.Yes))
        Assert.Equal({"AGE/Age in years", "SBP/Systolic blood pressure"}, rows)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheVariableWithItsCodeRows()
        Demo.OpenProject()
        Dim rows = App.Run(Function()
                               App.Forms.MainFrame.act2menuItemName("S_111_s2_ttest1")
                               Dim f As EvsaTra.s2_ttest1 = App.Forms.MainFrame.curFormObj
                               EvsaTra.allsubs.varname2ListviewItem("SEX AGE", f.lstxvar)
                               App.Forms.MainFrame.curLstObj = f.lstxvar
                               EvsaTra.allsubs.ShowTableListViewAllVarCode()
                               ' Item 0 is SEX, the first name passed to varname2ListviewItem
                               ' above.
                               f.lstxvar.Items(0).Selected = True
                               EvsaTra.allsubs.removeLstItem()
                               ' Only AGE may be left, so whatever rows
                               ' ShowTableListViewAllVarCode added for SEX must go with it.
                               Dim r = f.lstxvar.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToList()
                               f.Close()
                               Return r
                           End Function)
        Assert.Equal({"AGE"}, rows)
    End Sub

    <Fact>
    Public Sub ErrorsCorrectionBuildsItsVariableWithACondition()
        Demo.OpenProject()
        App.Run(Sub()
                    Dim vv = App.Forms.MainFrame.varvw
                    ' Item 1 of the main variable view is selected, and setVidx makes it current
                    ' before U1_valedit opens var_edit on it.
                    vv.Items(1).Selected = True
                    vv.setVidx()
                    App.Forms.MainFrame.act2menuItemName("U1_valedit")
                    ' Aims the range dialog at var_edit's first condition box instead of a form's
                    ' population box.
                    App.Forms.MainFrame.curPopSltObj = App.Forms.var_edit.txtcond1
                    EvsaTra.allsubs.sltcond_range()
                End Sub, App.RangeOf("AGE", "60", ""))
        Dim rec = App.Run(Function()
                              App.Forms.var_edit.txtnv1.Text = "60"
                              App.Forms.var_edit.btnsave.PerformClick()
                              ' The newest variable's record is a0.vtxt at index a0.nnv, with its
                              ' fields separated by null characters; field 0 is the name and field
                              ' 3 its SAS code.
                              Return Split(App.Forms.a0.vtxt(App.Forms.a0.nnv), vbNullChar)
                          End Function)
        Assert.Equal("AGE_NEW", rec(0))
        ' AGE is copied into AGE_NEW, and 60 is set only where AGE>=60 and AGE is not missing
        ' (^=.). The lower-bound-only range thus gains a not-missing test in the generated code.
        Assert.Equal("AGE_NEW= AGE; if ((AGE>=60) & (AGE^=.)) then AGE_NEW=60;", rec(3))
        ' The new variable is appended as the last row of the variable view, with its name in
        ' column 2.
        Assert.Equal("AGE_NEW", App.Run(Function() App.Forms.MainFrame.varvw.Items(App.Forms.MainFrame.varvw.Items.Count - 1).SubItems(2).Text))
        ' The correction's code must also appear in the data step text that wrtDataSteps builds.
        Assert.Contains("if ((AGE>=60) & (AGE^=.)) then AGE_NEW=60;", App.Run(Function() App.Forms.aa_macros.wrtDataSteps()))
    End Sub
End Class
