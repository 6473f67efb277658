''' <summary>Analysis tables s6-s9 and p1_plot: open by key, fill, Run, .sas, reopen from the tree, .ini.</summary>
Public Class AnalysisTablesBTest
    ' Drops the named variables, one drag each, from the main variable list on a control of the form, as
    ' MainFrame.varvw's ItemDrag does (dragVarToTable = the dragged row).
    Private Shared Sub Drop(form As Control, ctlName As String, names() As String)
        Dim vw = App.Forms.MainFrame.varvw
        Dim c = App.Find(form, ctlName)
        For Each nm In names
            vw.SelectedItems.Clear()
            For Each it As ListViewItem In vw.Items
                If it.SubItems(2).Text = nm Then it.Selected = True : App.Forms.MainFrame.dragVarToTable = it.Index
            Next
            Dim e As New DragEventArgs(New DataObject(vw.SelectedItems), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)
            App.Raise(c, "OnDragDrop", e)
        Next
    End Sub

    ' Right-clicks a control (row `row` selected first if it is a list) and clicks the item of the menu shown.
    Private Shared Sub MenuClick(form As Control, ctlName As String, item As String, Optional row As String = Nothing)
        Dim c = App.Find(form, ctlName)
        If row IsNot Nothing Then
            For Each it As ListViewItem In DirectCast(c, ListView).Items
                it.Selected = (it.SubItems(1).Text = row)
            Next
        End If
        App.ClickMenu(c, item)
    End Sub

    ' how: "ctl=VAR VAR" drops; "ctl-VAR" deletes a row through the list's right-click menu, "ctl>item" clicks
    ' another item of it; "ctl#n" picks item n.
    Private Shared Sub FillForm(form As Control, how As String)
        For Each part In Split(how, ";")
            If InStr(part, "=") > 0 Then
                Drop(form, Split(part, "=")(0), Split(Split(part, "=")(1), " "))
            ElseIf InStr(part, "-") > 0 Then
                MenuClick(form, Split(part, "-")(0), "Delete", Split(part, "-")(1))
            ElseIf InStr(part, ">") > 0 Then
                MenuClick(form, Split(part, ">")(0), Split(part, ">")(1))
            Else
                DirectCast(App.Find(form, Split(part, "#")(0)), ComboBox).SelectedIndex = CInt(Split(part, "#")(1))
            End If
        Next
    End Sub

    Private Shared Sub ClickRun(form As Control)
        DirectCast(App.Find(form, "btnrun"), Button).PerformClick()
    End Sub

    Private Shared Function SasFiles(dir As String) As Integer
        Return Directory.GetFiles(dir, "*.sas", SearchOption.AllDirectories).Length
    End Function

    <Theory>
    <InlineData("S_152_s6_km", "cbxyvar=SEX;cbxcolvar=AGE", "%s6_km(data=demo,outcome=SEX,time=AGE,| strata=,stlbl="""",| xlabel=""Age in years"",", "Missing dependent variables!")>
    <InlineData("S_153_s6_cox", "cbxyvar=SEX;cbxstart=AGE;cbxstop=SBP;lstxvar=GROUP ID", "PROC PHREG DATA=demo;|  MODEL (AGE,SBP)*SEX(0)=GROUP ID|/ties=efron", "Missing independent variables!")>
    <InlineData("S_161_s7_np1", "lstxvar=AGE SBP ID SEX;lstxvar-ID;lstxvar>Show all codes;cbxcolvar=GROUP", "PROC NPAR1WAY DATA=demo WILCOXON;|  CLASS GROUP;|  VAR AGE SBP;", "")>
    <InlineData("S_172_s8_factanal", "lstxvar=AGE SBP ID", "PROC FACTOR DATA=demo nfactors=2|OUT=p.DEMO_factor| VAR AGE SBP ID;", "")>
    <InlineData("S_173_s8_pca", "lstxvar=AGE SBP", "PROC PRINCOMP DATA=demo|  OUT=p.DEMO_1_pca| VAR AGE SBP;", "")>
    <InlineData("S_182_s9_mahalanobis", "lstxvar=AGE SBP;cbxgeesubj=ID", "%s9_mahalanobis(data=demo,| var=AGE SBP,| id=ID,outdata=DEMO_1_mahalanobis);", "")>
    <InlineData("S_183_s9_mvt2", "lstxvar=AGE SBP;cbxcolvar=SEX", "%s9_mvt2(demo,| var=AGE SBP,| class=SEX);", "")>
    <InlineData("S_184_s9_manova", "lstxvar=AGE SBP;cbxcolvar=SEX", "%s9_manova(demo,| var=AGE SBP,| class=SEX);", "")>
    <InlineData("S_185_s9_mvpfl", "lstxvar=AGE SBP;cbxcolvar=SEX", "%s9_mvpfl(demo,| var=AGE SBP,| class=SEX);", "")>
    <InlineData("S_186_s9_mvgee", "lstyvar=AGE SBP;cbxxvar=SEX;cbxdist#3", "_depvar_=AGE;|_depvar_=SBP;|MODEL _depvar_=_depvidx_ _depvidx_*SEX|/dist=Gamma link=power(-1);", "Number of dependent variables should >=2")>
    <InlineData("S_191_p1_plot", "lstyvar=AGE;lstxvar=SBP", "PLOT AGE*SBP=1", "Missing Y variables!")>
    Public Sub FormRunsWritesItsSasAndReopens(key As String, how As String, expected As String, emptyMessage As String)
        Dim dir = Demo.OpenProject()
        App.Messages.Clear()
        Dim sasBefore = SasFiles(dir)
        ' Run with nothing chosen: the form's own message (or none), no table, no program.
        Dim docked = App.Run(Function()
                                 App.Forms.MainFrame.act2menuItemName(key)
                                 Dim f As Control = App.Forms.MainFrame.curFormObj
                                 App.DropOwnRowOnCombos(f)
                                 ClickRun(f)
                                 Return f.Parent Is App.Forms.MainFrame.SplitContainer2.Panel1 AndAlso
                                        App.Forms.MainFrame.varvw.Parent Is App.Forms.MainFrame.SplitContainer2.Panel2
                             End Function)
        Assert.True(docked)
        Assert.Equal(If(emptyMessage = "", {}, {emptyMessage}), App.Messages.ToArray())
        Assert.Equal(0, App.Run(Function() App.Forms.a0.ntable))
        Assert.Equal(sasBefore, SasFiles(dir))

        ' Filled, with a population condition from the box's right-click menu, and Run.
        App.Run(Sub()
                    Dim f As Control = App.Forms.MainFrame.curFormObj
                    FillForm(f, how)
                    MenuClick(f, "cbxpopslt", "variable(s) range")
                    ClickRun(f)
                End Sub, App.RangeOf("AGE", "40", ""))
        Dim name = App.Run(Function() Split(App.Forms.a0.strtbtitle(1), vbNullChar)(1))
        Assert.Equal(3, App.Run(Function() App.Forms.MainFrame.trvw.Nodes.Count))
        Dim sas = File.ReadAllText(Path.Combine(dir, name, name & ".sas"))
        For Each s In Split(expected, "|")
            Assert.Contains(s, sas)
        Next
        Assert.Contains("if (AGE>=40);", sas)
        Assert.Contains("SAS stand-in", App.Run(Function() App.Forms.MainFrame.txtview.Text))

        ' Another node and back: a new form, filled the same; then the project's .ini keeps the table.
        Dim again = App.Run(Function()
                                Dim first = App.Forms.MainFrame.curFormObj
                                App.Forms.MainFrame.trvw.SelectedNode = App.Forms.MainFrame.trvw.Nodes(0)
                                App.Forms.MainFrame.trvw.SelectedNode = App.Forms.MainFrame.trvw.Nodes(2)
                                Dim f = App.Forms.MainFrame.curFormObj
                                Assert.NotSame(first, f)
                                Assert.Same(App.Forms.MainFrame.SplitContainer2.Panel1, f.Parent)
                                f.getStrTbVset()
                                Return f.strtbvset
                            End Function)
        Assert.Equal(App.Run(Function() App.Forms.a0.strtbvset(1)), again)
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName("U0_saveProject"))
        Assert.Contains(again, File.ReadAllText(Path.Combine(dir, "DEMO.ini")))
    End Sub

    ' A link chosen with no distribution gets the distribution that goes with it (here Gamma for power(-1));
    ' the other way round is in the table above.
    <Fact>
    Public Sub MvgeeTakesTheDistributionOfTheChosenLink()
        Dim dir = Demo.OpenProject()
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("S_186_s9_mvgee")
                    Dim f As Control = App.Forms.MainFrame.curFormObj
                    FillForm(f, "lstyvar=AGE SBP;cbxxvar=SEX;cbxlink#8")
                    ClickRun(f)
                End Sub)
        Assert.Contains("/dist=Gamma link=power(-1);", File.ReadAllText(Path.Combine(dir, "DEMO_1_mvgee", "DEMO_1_mvgee.sas")))
    End Sub
End Class
