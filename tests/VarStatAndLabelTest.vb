''' <summary>Statistics within each record (d8_varstat with d8_varoutput) and code labels (view_inputlabel).</summary>
Public Class VarStatAndLabelTest

    ''' <summary>Opens d8_varstat from the variable list's menu key and moves the named variables to Y.</summary>
    Private Shared Function OpenVarstat(ParamArray ys() As String) As EvsaTra.d8_varstat
        ' The demo project has to be open before the menu key, because the dialog fills its
        ' variable list from the open project.
        Demo.OpenProject()
        Return App.Run(Function()
                           App.Forms.MainFrame.act2menuItemName("U1_varstat")
                           Dim d = App.Forms.d8_varstat
                           For Each y In ys
                               ' With includeSubItems True, start index 0 and isPrefixSearch
                               ' False, the match must be the whole text of an item or subitem.
                               ' Several rows can be selected, so one btn2y click moves them all
                               ' to Y.
                               d.lstvars.FindItemWithText(y, True, 0, False).Selected = True
                           Next
                           d.btn2y.PerformClick()
                           Return d
                       End Function)
    End Function

    Private Shared Function Rows(lst As ListView) As List(Of String)
        ' Each row becomes its subitem texts joined by "|", such as "Yes|STAT_mean|STAT_MEAN|Mean
        ' of AGE SBP", so whole rows can be compared as strings.
        Return lst.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToList()
    End Function

    <Fact>
    Public Sub VarstatCreatesTheChosenStatisticsAsVariables()
        Dim d = OpenVarstat("AGE", "SBP")
        ' The first OK is answered with Cancel in d8_varoutput. nnv stays at 5, the demo's ID,
        ' AGE, SEX, SBP and GROUP, so cancelling adds no variable.
        Dim nnv = App.Run(Function()
                              d.chkmean.Checked = True : d.chkmax.Checked = True
                              d.btnOK.PerformClick()
                              Return App.Forms.a0.nnv
                          End Function, App.Fill(Of EvsaTra.d8_varoutput)(Sub(o) Return, DialogResult.Cancel))
        Assert.Equal(5, nnv)
        Dim shown As List(Of String) = Nothing
        App.Run(Sub() d.btnOK.PerformClick(),
                App.Fill(Of EvsaTra.d8_varoutput)(Sub(o)
                                                      shown = Rows(o.lstnv)
                                                      o.lstnv.Items(1).SubItems(2).Text = "AGESBPMAX"
                                                      o.OK_Button.PerformClick()
                                                  End Sub))
        Assert.Equal({"Yes|STAT_mean|STAT_MEAN|Mean of AGE SBP", "Yes|STAT_max|STAT_MAX|Max of AGE SBP"}, shown)
        ' The demo's five variables fill records 1 to 5, so the two new statistics land in 6 and
        ' 7. Field 0 of each null-separated record is the variable's name.
        Dim recs = App.Run(Function() {Split(App.Forms.a0.vtxt(6), vbNullChar), Split(App.Forms.a0.vtxt(7), vbNullChar)})
        Assert.Equal({"STAT_MEAN", "AGESBPMAX"}, recs.Select(Function(r) r(0)))
        ' The whole generated step is kept in field 3 of the first new record. It holds the macro
        ' call, a keep of both statistics and the rename of STAT_max.
        Assert.Contains("%obsstat(EvsaTratats,var=AGE SBP,stat=0100000000001,pref=STAT,outdata=_tmpSS); data _tmpSS;set _tmpSS; keep  STAT_mean STAT_max;RUN;Data _tmpSS;set _tmpSS; rename STAT_max=AGESBPMAX;RUN;", recs(0)(3))
        Assert.Equal("AGESBPMAX", App.Run(Function() App.Forms.MainFrame.varvw.Items(App.Forms.MainFrame.varvw.Items.Count - 1).SubItems(2).Text))
        ' wrtDataSteps has to repeat the stored step, so programs written later still compute
        ' these variables.
        Assert.Contains("%obsstat(EvsaTratats,var=AGE SBP", App.Run(Function() App.Forms.aa_macros.wrtDataSteps()))
    End Sub

    <Fact>
    Public Sub AnovaRowsPutMultipleTestsAfterTheGroupRowsAndAKeptOneAsksForThem()
        Dim d = OpenVarstat("ID", "AGE", "SBP", "SEX")
        Dim shown As List(Of String) = Nothing
        App.Run(Sub()
                    d.chkicc.Checked = True
                    ' Items 2 and 3 (SBP and SEX) get group "2" in column 1 and the others keep 1,
                    ' which gives grp=1 1 2 2 and ngrp = 2.
                    d.lstxvar.Items(2).SubItems(1).Text = "2" : d.lstxvar.Items(3).SubItems(1).Text = "2"
                    d.btnOK.PerformClick()
                End Sub, App.Fill(Of EvsaTra.d8_varoutput)(Sub(o)
                                                               shown = Rows(o.lstnv).Select(Function(r) r.Split("|"c)(0) & "|" & r.Split("|"c)(1)).ToList()
                                                               ' With ngrp = 2, the first multiple-test row is at
                                                               ' index 2*3+3 = 9. Turning it to "Yes" is what makes
                                                               ' the program ask for mtest=1.
                                                               o.lstnv.Items(9).SubItems(0).Text = "Yes"
                                                               o.OK_Button.PerformClick()
                                                           End Sub))
        ' ngrp = 2: rows 0 to ngrp*3+2 are the groups and the overall test, then the multiple tests.
        Assert.Equal({"Yes|AOV_n1", "Yes|AOV_mean1", "Yes|AOV_std1", "Yes|AOV_n2", "Yes|AOV_mean2", "Yes|AOV_std2",
                      "Yes|AOV_nobs", "Yes|AOV_f", "Yes|AOV_pvalue", "No|AOV_p1_2"}, shown)
        Assert.Contains("grp=1 1 2 2,pref=AOV,mtest=1,", App.Run(Function() Split(App.Forms.a0.vtxt(6), vbNullChar)(3)))
        ' The 10 rows are all kept at this point, and 5 + 10 = 15 variables.
        Assert.Equal(15, App.Run(Function() App.Forms.a0.nnv))
    End Sub

    <Fact>
    Public Sub ASecondCodeEditInTheOpenDialogGoesToTheCodeClicked()
        Demo.OpenProject()
        App.Run(Sub()
                    Dim vv = App.Forms.MainFrame.varvw
                    ' SEX's code rows, then its second code (2) is labelled.
                    vv.Items(2).Selected = True : vv.showVarCCode()
                    vv.SelectedItems.Clear() : vv.Items(4).Selected = True
                    vv.labelvar()
                    App.Forms.view_inputlabel.txtinput.Text = "Female"
                    ' cmdnext saves the label and leaves view_inputlabel open for the next edit.
                    App.Forms.view_inputlabel.cmdnext.PerformClick()
                    ' With the dialog still open, GROUP's first code (A) is labelled.
                    Dim g = vv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(2).Text = "GROUP").Index
                    vv.SelectedItems.Clear() : vv.Items(g).Selected = True : vv.showVarCCode()
                    vv.SelectedItems.Clear() : vv.Items(g + 1).Selected = True
                    vv.labelvar()
                    App.Forms.view_inputlabel.txtinput.Text = "Alpha"
                    App.Forms.view_inputlabel.cmdexit.PerformClick()
                End Sub)
        ' Field 5 holds one label per code, tab-separated. Code 1 keeps "1" and code 2 gets
        ' "Female".
        Assert.Equal("1" & vbTab & "Female", App.Run(Function() Split(App.Forms.a0.vtxt(3), vbNullChar)(5)))
        ' Only GROUP's first code changes, and the second keeps "B". So the open dialog wrote to
        ' the code clicked last, not to SEX.
        Assert.Equal("Alpha" & vbTab & "B", App.Run(Function() Split(App.Forms.a0.vtxt(5), vbNullChar)(5)))
    End Sub
End Class
