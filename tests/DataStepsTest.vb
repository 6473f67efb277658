Imports System.Reflection
Imports EvsaTra

''' <summary>
''' The data steps d0-d7 and d9, opened by their keys (code 300 and up) on the demo project, and dataview:
''' OK stores the step, adds it under Data in the tree and writes datastep\&lt;out&gt;.sas with its macro call.
''' </summary>
Public Class DataStepsTest
    ''' <summary>
    ''' Invokes a form's event handler by name, with a null sender and the given arguments or
    ''' EventArgs.Empty. IgnoreCase lets tests write handler names in lower case, and NonPublic
    ''' reaches private handlers. A name with no match makes GetMethod return Nothing, so Invoke
    ''' fails.
    ''' </summary>
    Private Shared Sub Handle(f As Object, handler As String, Optional e As EventArgs = Nothing)
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase).Invoke(f, {Nothing, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Selects the rows of the list whose name (column 1) is given, as a user's clicks would, then clicks the button.</summary>
    Private Shared Sub Pick(lst As ListView, btn As Button, ParamArray names() As String)
        For Each it As ListViewItem In lst.Items
            ' Every row is assigned, so rows that were selected but not named are cleared. Names
            ' are compared after trimming column 1.
            it.Selected = names.Contains(it.SubItems(1).Text.Trim)
        Next
        btn.PerformClick()
    End Sub

    Private Shared Function Docked() As Object
        ' This is the form opened by the last menu key or tree selection and docked in the main
        ' frame.
        Return App.Forms.MainFrame.curFormObj
    End Function

    Private Shared Sub ClickOK()
        ' Every step form is expected to hold a Button named btnOK; App.Find looks it up by that
        ' name.
        CType(App.Find(CType(Docked(), Form), "btnOK"), Button).PerformClick()
    End Sub

    ''' <summary>The macro call at the end of datastep\&lt;out&gt;.sas, from "%" to ");".</summary>
    Private Shared Function MacroCall(dir As String, out As String) As String
        ' Line endings are turned into LF so the result compares with expected strings built with
        ' vbLf.
        Dim sas = File.ReadAllText(Path.Combine(dir, "datastep", out & ".sas")).Replace(vbCrLf, vbLf)
        ' Finds the last call by its first argument, then backs up to the % that starts it. The
        ' end is the first ");" after that point, and +2 keeps those two characters, so
        ' "%d9_missrpt(EvsaTratats ... );" is returned whole.
        Dim i = sas.LastIndexOf("(EvsaTratats")
        i = sas.LastIndexOf("%", i)
        Return sas.Substring(i, sas.IndexOf(");", i) - i + 2)
    End Function

    ''' <summary>Fills the docked step form of the key as a user would.</summary>
    Private Shared Sub Fill(key As String, dir As String)
        ' Each case sets what its step needs for the expected macro call. A key with no case
        ' leaves the form as it opened.
        Select Case key
            Case "D_300_d0_sltobsvar"
                ' The form is fetched on the UI thread, and each dialog is then opened in its own
                ' App.Run so its App.Fill callback can fill and close it.
                Dim f = App.Run(Function() CType(Docked(), d0_sltobsvar))
                ' The observation-selection dialog yields where=AGE>30, sortby=descending SBP,
                ' firstobs=2 and lastobs=5 in the expected call.
                App.Run(Sub() Handle(f, "chksltobs_click"),
                        App.Fill(Of d1_sortsltobs)(Sub(d)
                                                       d.cbxpopslt.Text = "AGE>30"
                                                       Pick(d.lstvar, d.btn2sort, "SBP")
                                                       ' The sort row's text holds the order word and
                                                       ' column 1 holds the variable, giving "descending
                                                       ' SBP".
                                                       d.lstsortvar.Items(0).Text = "descending"
                                                       d.txt1stobs.Text = "2" : d.txtlastobs.Text = "5"
                                                       d.btnOK.PerformClick()
                                                   End Sub))
                ' Dropping SEX leaves keep=ID AGE SBP GROUP in the expected call.
                App.Run(Sub() Handle(f, "chksltvar_click"),
                        App.Fill(Of d2_sltvars)(Sub(d)
                                                    Pick(d.lstkeep, d.btndrop, "SEX")
                                                    d.btnOK.PerformClick()
                                                End Sub))
                ' ExportReopensItsSortAndFormatAndViewShowsTheWholeData checks that this choice is
                ' restored when the step is reopened.
                App.Run(Sub() f.rbnssd.Checked = True)
            Case "D_401_d3_dtadd", "D_402_d3_dtadd"
                ' An empty file next to the project serves as the other dataset; the expected
                ' calls show it as othdata= visits with pothdata set to the folder.
                Dim other = Path.Combine(dir, "visits.sas7bdat")
                File.WriteAllText(other, "")
                App.Run(Sub()
                            Dim f = CType(Docked(), d3_dtadd)
                            f.btnbrowstothdata.PerformClick()
                            ' The current dataset's row stays, deleted from the list's menu or by the button.
                            f.lstdata.Items(0).Selected = True
                            App.ClickMenu(f.lstdata, "Delete") : f.btndeldata.PerformClick()
                            f.lstdata.Items(0).Selected = False
                            ' Windows raises one change when a click on blank space clears a multi-selection.
                            Handle(f, "lstdata_SelectedIndexChanged")
                            ' For the update key, picking the first ID, selecting the second row
                            ' and changing the output gives %d3_dtupdate with id=id and set=.1
                            ' instead of %d3_dtappend.
                            If key.Contains("402") Then
                                f.cbxid.SelectedIndex = 0
                                f.lstdata.Items(1).Selected = True
                                f.btnchgoutput.PerformClick()
                            End If
                        End Sub, App.ChooseFile(Function() App.Forms.MainFrame.OpenFileDialog1, other))
            Case "D_304_d4_mvar2mobs"
                App.Run(Sub()
                            Dim f = CType(Docked(), d4_mvar2mobs)
                            ' The cells the list's right-click (keep? / new name / index value) fills in.
                            For Each it As ListViewItem In f.lstvars.Items
                                Select Case it.SubItems(1).Text
                                    ' Column 4 = "Y" gives keep=ID. Columns 5 and 6 give AGE and
                                    ' SBP the new name VAL with index values 1 and 2, which yields
                                    ' newvar=VAL VAL and vidx=1 2.
                                    Case "ID" : it.SubItems(4).Text = "Y"
                                    Case "AGE" : it.SubItems(5).Text = "VAL" : it.SubItems(6).Text = "1"
                                    Case "SBP" : it.SubItems(5).Text = "VAL" : it.SubItems(6).Text = "2"
                                End Select
                            Next
                        End Sub)
            Case "D_305_d5_mobs2mvar"
                App.Run(Sub()
                            Dim f = CType(Docked(), d5_mobs2mvar)
                            ' Each Pick moves one variable into a role: ID as id, SBP as the
                            ' transposed variable and SEX as the visit.
                            Pick(f.lstvars, f.btn2id, "ID")
                            Pick(f.lstvars, f.btn2tp, "SBP")
                            Pick(f.lstvars, f.btn2visit, "SEX")
                        End Sub)
            Case "D_306_d6_idwinstat"
                App.Run(Sub()
                            Dim f = CType(Docked(), d6_idwinstat)
                            Pick(f.lstvars, f.btn2id, "ID")
                            Pick(f.lstvars, f.btn2tp, "SBP")
                            Pick(f.lstvars, f.btn2visit, "AGE")
                            ' Mean and std give stat=mean std, and the slope box gives reg=T.
                            f.chkmean.Checked = True : f.chkstd.Checked = True : f.chkslope.Checked = True
                        End Sub)
            Case "D_307_d7_mltid"
                App.Run(Sub()
                            Dim f = CType(Docked(), d7_mltid)
                            Pick(f.lstvars, f.btn2id, "ID")
                            Pick(f.lstvars, f.btn2keep, "AGE", "SBP")
                            ' Action index 2 gives action=2, and the delete box gives del=T.
                            f.cbxaction.SelectedIndex = 2 : f.chkdel.Checked = True
                        End Sub)
            Case "D_309_d9_missrpt"
                App.Run(Sub()
                            Dim f = CType(Docked(), d9_missrpt)
                            Pick(f.lstallvar, f.btnsltvar, "AGE", "SBP")
                            ' The typed text is passed unchanged as where=SEX=1.
                            f.cbxpopslt.Text = "SEX=1"
                        End Sub)
        End Select
    End Sub

    <Theory>
    <InlineData("D_300_d0_sltobsvar", "demo_export", "%d1_sltobsvar(EvsaTratats|,where=AGE>30|,sortby=descending SBP|,firstobs=2|,lastobs=5|,keep=ID AGE SBP GROUP|,ordervar=F|,allobs=F|,id=|,outfile=demo_export|,action=2|);")>
    <InlineData("D_401_d3_dtadd", "demo_append", "%d3_dtappend(EvsaTratats|,othdata= visits|,pdata=|,pothdata=""{dir}""|,id=|,set=F|,outfile=demo_append|);")>
    <InlineData("D_402_d3_dtadd", "demo_update", "%d3_dtupdate(EvsaTratats|,othdata= visits|,pdata=|,pothdata=""{dir}""|,id=id|,set=.1|,outfile=demo_update|);")>
    <InlineData("D_304_d4_mvar2mobs", "demo_tp", "%d4_mvar2mobs(EvsaTratats|,var=AGE SBP|,newvar=VAL VAL|,newvidx=NEW_VIDX|,vidx=1 2|,keep=ID|,delmiss=T|,outdata=demo_tp|);")>
    <InlineData("D_305_d5_mobs2mvar", "demo_tp", "%d5_mobs2mvar(EvsaTratats|,id=ID|,var=SBP|,visit=SEX|,vstcode=1 2|,suffix=1 2|,prefix=|,keep=|,keepvst= 1|,outdata=demo_tp|);")>
    <InlineData("D_306_d6_idwinstat", "demo_stat", "%d6_idwinstat(EvsaTratats|,id=ID|,var=SBP|,stat=mean std|,reg=T|,w=|,point=0|,time=AGE|,outopt=0|,outdata=demo_stat|);")>
    <InlineData("D_307_d7_mltid", "demo_chk", "%d7_mltid(EvsaTratats|,id=ID|,var=AGE SBP|,del=T|,action=2|,outdata=demo_chk|,outfile=demo_chk|);")>
    <InlineData("D_309_d9_missrpt", "demo_missrpt", "%d9_missrpt(EvsaTratats|,var=AGE SBP|,where=SEX=1|,title=|,outfile=demo_missrpt|);")>
    Public Sub StepRunsItsMacroAndReopensFromTheTree(key As String, out As String, expected As String)
        ' In InlineData, | marks a line break and {dir} the project folder; both are replaced
        ' before comparing.
        Dim dir = Demo.OpenProject()
        expected = expected.Replace("|", vbLf).Replace("{dir}", dir)
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName(key))
        Dim form = App.Run(Function() CStr(Docked().Name))
        ' Mid(key, 7) drops the six leading characters, so "D_401_d3_dtadd" must dock a form named
        ' d3_dtadd.
        Assert.Equal(Mid(key, 7), form)
        Fill(key, dir)
        App.Run(Sub() ClickOK())

        ' Node 1 of the tree is where the step lands, as its third child (index 2), named by its
        ' output.
        Assert.Equal(out, App.Run(Function() App.Forms.MainFrame.trvw.Nodes(1).Nodes(2).Text))
        Assert.Equal(expected, MacroCall(dir, out))
        ' The run writes a .log beside the .sas, and its first line shows the run took place.
        Assert.StartsWith("NOTE: SAS stand-in", File.ReadAllLines(Path.Combine(dir, "datastep", out & ".log"))(0))

        ' Reopened from the tree, the step's form is filled the same: its OK writes the same call, in place.
        App.Run(Sub() App.Forms.MainFrame.trvw.SelectedNode = App.Forms.MainFrame.trvw.Nodes(1).Nodes(2))
        Assert.Equal(form, App.Run(Function() CStr(Docked().Name)))
        ' The .sas is deleted first, so the second OK must write it again.
        File.Delete(Path.Combine(dir, "datastep", out & ".sas"))
        App.Run(Sub() ClickOK())
        Assert.Equal(expected, MacroCall(dir, out))
        ' ndtmg counts stored steps. Staying at 1 shows that the reopened OK replaced the step
        ' rather than adding another.
        Assert.Equal(1, App.Run(Function() App.Forms.a0.ndtmg))

        ' A new step with the same output name is refused; the step and its files stay.
        App.Messages.Clear()
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName(key))
        Fill(key, dir)
        App.Run(Sub() ClickOK())
        ' The refusal text is looked for among the messages gathered since the Clear.
        Assert.Contains(out & " exist, please change output name!", App.Messages)
        Assert.Equal(1, App.Run(Function() App.Forms.a0.ndtmg))
        Assert.Equal(expected, MacroCall(dir, out))

        ' Saving answers OK and writes DEMO.ini; the step's title, parameter and variable-set
        ' records at index 1 must each appear in it as whole lines.
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName("U0_saveProject"), App.Press(DialogResult.OK))
        Dim ini = File.ReadAllText(Path.Combine(dir, "DEMO.ini"))
        For Each rec In App.Run(Function() {App.Forms.a0.strtdtitle(1), App.Forms.a0.strtdparm(1), App.Forms.a0.strtdvset(1)})
            Assert.Contains(rec & vbCrLf, ini)
        Next
    End Sub

    <Theory>
    <InlineData("D_401_d3_dtadd", "Please enter other data file name")>
    <InlineData("D_402_d3_dtadd", "Subject ID must be specified!")>
    <InlineData("D_304_d4_mvar2mobs", "Number of variables to be transposed <2, no need to transpose!")>
    <InlineData("D_305_d5_mobs2mvar", "No variables to be transposed!")>
    <InlineData("D_306_d6_idwinstat", "Please select ID variable(s)!")>
    <InlineData("D_309_d9_missrpt", "")>
    Public Sub OkWithNoVariableGivesTheFormsOwnMessage(key As String, message As String)
        Demo.OpenProject()
        App.Messages.Clear()
        ' Opening the step and clicking OK with nothing chosen; the App.Press(DialogResult.OK)
        ' passed with this call answers the message box that appears.
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName(key)
                    ClickOK()
                End Sub, App.Press(DialogResult.OK))
        ' For d9_missrpt no message is shown; its OK button is disabled while no variable is
        ' chosen.
        If message = "" Then
            Assert.False(App.Run(Function() App.Find(CType(Docked(), Form), "btnOK").Enabled))
        Else
            Assert.Equal({message}, App.Messages)
        End If
        ' No step is stored in any case.
        Assert.Equal(0, App.Run(Function() App.Forms.a0.ndtmg))
    End Sub

    <Fact>
    Public Sub ExportReopensItsSortAndFormatAndViewShowsTheWholeData()
        Dim dir = Demo.OpenProject()
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName("D_300_d0_sltobsvar"))
        Fill("D_300_d0_sltobsvar", dir)
        App.Run(Sub() ClickOK())
        App.Run(Sub() App.Forms.MainFrame.trvw.SelectedNode = App.Forms.MainFrame.trvw.Nodes(1).Nodes(2))
        ' Reopening from the tree restores the option and the sort row.
        Assert.True(App.Run(Function() CType(Docked(), d0_sltobsvar).rbnssd.Checked))
        Assert.Equal("descending SBP", App.Run(Function() App.Forms.d1_sortsltobs.lstsortvar.Items(0).Text & " " & App.Forms.d1_sortsltobs.lstsortvar.Items(0).SubItems(1).Text))
        ' Four variables are left in lstvar because SBP sits in the sort list; the new export
        ' below offers all five.
        Assert.Equal(4, App.Run(Function() App.Forms.d1_sortsltobs.lstvar.Items.Count))
        ' A first N given as a sort variable's name is kept when reopened after another export cleared the sort list.
        App.Run(Sub() Handle(Docked(), "chksltobs_click"), App.Fill(Of d1_sortsltobs)(Sub(d)
                                                                                      ' A variable name is typed as the first observation
                                                                                      ' to show it is stored as text.
                                                                                      d.txt1stobs.Text = "SBP"
                                                                                      d.btnOK.PerformClick()
                                                                                  End Sub))
        App.Run(Sub() ClickOK())

        ' A new export offers each variable once; its View shows the whole data (SAS's tab file) in dataview.
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName("D_300_d0_sltobsvar"))
        Assert.Equal(5, App.Run(Function() App.Forms.d1_sortsltobs.lstvar.Items.Count))
        ' View reads _fullview.xls from the datastep folder; here it holds the demo data, shown in
        ' dataview as 6 rows of 6 columns.
        File.WriteAllText(Path.Combine(dir, "datastep", "_fullview.xls"), String.Join(vbLf, Demo.DataLines) & vbLf)
        ' The App.Press(DialogResult.No) answers the prompt that View raises.
        App.Run(Sub() CType(Docked(), d0_sltobsvar).btnview.PerformClick(), App.Press(DialogResult.No))
        Assert.Equal("6 rows, 6 columns", App.Run(Function() App.Forms.dataview.lstdata.Items.Count & " rows, " & App.Forms.dataview.lstdata.Columns.Count & " columns"))
        App.Run(Sub() App.Forms.dataview.Close())
        App.Run(Sub() App.Forms.MainFrame.trvw.SelectedNode = App.Forms.MainFrame.trvw.Nodes(1).Nodes(2))
        ' The text given earlier is restored from the stored step, even though the new export
        ' reset the sort list in the shared d1_sortsltobs form.
        Assert.Equal("SBP", App.Run(Function() App.Forms.d1_sortsltobs.txt1stobs.Text))
    End Sub

    <Fact>
    Public Sub DataviewShowsOutputsAndSasDataInRowsAndColumns()
        Dim dir = Demo.OpenProject()
        ' Three files are written: the full data, an empty .sas7bdat, and a .xls with only the
        ' first three lines. The .sas7bdat is dated an hour back, so the .xls of the same name is
        ' newer.
        Dim rows = Path.Combine(dir, "rows.xls"), ssd = Path.Combine(dir, "more.sas7bdat"), xls = Path.Combine(dir, "more.xls")
        File.WriteAllText(rows, String.Join(vbLf, Demo.DataLines) & vbLf)
        File.WriteAllText(ssd, "")
        File.WriteAllText(xls, String.Join(vbLf, Demo.DataLines.Take(3)))
        File.SetLastWriteTime(ssd, Now.AddHours(-1))
        ' Reports the window title, the row and column counts, and column 4 of the first row.
        Dim shown = Function() App.Forms.dataview.Text & ": " & App.Forms.dataview.lstdata.Items.Count & " x " & App.Forms.dataview.lstdata.Columns.Count & " " & App.Forms.dataview.lstdata.Items(0).SubItems(4).Text
        Assert.Equal("rows.xls: 6 x 6 120", App.Run(Function()
                                                        App.Forms.MainFrame.ShowOutputFile(rows)
                                                        Return shown()
                                                    End Function))
        ' viewssdfile on more.sas7bdat shows more.xls, and its three lines appear as 2 rows.
        Assert.Equal("more.xls: 2 x 6 120", App.Run(Function()
                                                        App.Forms.MainFrame.viewssdfile(ssd)
                                                        Return shown()
                                                    End Function))
        App.Run(Sub() App.Forms.dataview.Close())
    End Sub

    <Fact>
    Public Sub StepRunsAgainAndIsDeletedFromTheTree()
        Dim dir = Demo.OpenProject()
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName("D_309_d9_missrpt"))
        Fill("D_309_d9_missrpt", dir)
        App.Run(Sub() ClickOK())
        Dim sas = Path.Combine(dir, "datastep", "demo_missrpt.sas")
        ' The .sas is deleted so that the run menu item must write it again.
        File.Delete(sas)
        ' A click on the step's node (its context menu opens on the right button) picks it for the menu's jobs.
        App.Run(Sub()
                    ' The handler gets a left-button click, which only selects the node;
                    ' U0_runDtmgCode then works on that node.
                    Handle(App.Forms.MainFrame, "trvw_rClick", New TreeNodeMouseClickEventArgs(App.Forms.MainFrame.trvw.Nodes(1).Nodes(2), MouseButtons.Left, 1, 0, 0))
                    App.Forms.MainFrame.act2menuItemName("U0_runDtmgCode")
                End Sub)
        Assert.Contains("%d9_missrpt(EvsaTratats", File.ReadAllText(sas))
        App.Run(Sub()
                    Handle(App.Forms.MainFrame, "trvw_rClick", New TreeNodeMouseClickEventArgs(App.Forms.MainFrame.trvw.Nodes(1).Nodes(2), MouseButtons.Left, 1, 0, 0))
                    ' After the Yes, the step leaves a0, the tree and the datastep folder, and the
                    ' Data node keeps its two other children.
                    App.Forms.MainFrame.act2menuItemName("U0_deleteSelectedDtmg")
                End Sub, App.Press(DialogResult.Yes))
        Assert.Equal(0, App.Run(Function() App.Forms.a0.ndtmg))
        Assert.Equal(2, App.Run(Function() App.Forms.MainFrame.trvw.Nodes(1).Nodes.Count))
        Assert.Empty(Directory.GetFiles(Path.Combine(dir, "datastep"), "demo_missrpt.*"))
    End Sub

    <Fact>
    Public Sub MissingReportDropReordersTheChosenVariables()
        Demo.OpenProject()
        Dim order = App.Run(Function()
                                App.Forms.MainFrame.act2menuItemName("D_309_d9_missrpt")
                                Dim f = CType(Docked(), d9_missrpt)
                                Pick(f.lstallvar, f.btnsltvar, "AGE", "SEX", "SBP")
                                For Each it As ListViewItem In f.lstsltvar.Items
                                    it.Selected = it.SubItems(1).Text = "SBP"
                                Next
                                ' The drop point is two pixels inside the first row, in screen
                                ' coordinates, so SBP is dropped onto AGE's row.
                                Dim at = f.lstsltvar.PointToScreen(f.lstsltvar.Items(0).Bounds.Location + New System.Drawing.Size(2, 2))
                                App.Forms.MainFrame.dragVarToTable = -1
                                Handle(f, "lstsltvar_DragDrop", New DragEventArgs(Nothing, 0, at.X, at.Y, DragDropEffects.Move, DragDropEffects.Move))
                                Return EvsaTra.allsubs.joinListViewVarName(f.lstsltvar, 1, " ") & " / " & f.lstallvar.Items.Count
                            End Function)
        ' The dropped SBP goes before AGE and SEX. Moving three variables out of five leaves two
        ' in lstallvar.
        Assert.Equal("SBP AGE SEX / 2", order)
    End Sub
End Class
