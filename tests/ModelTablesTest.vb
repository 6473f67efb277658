Imports System.Text.RegularExpressions

''' <summary>
''' The model tables (code below 100: %macro(EvsaTratats, ...) built by MainFrame.wrtSAScode) and winput,
''' tried as a user would: variables dragged from the variables list, Run, the table reopened from the tree.
''' </summary>
Public Class ModelTablesTest
    ''' <summary>A drag from MainFrame.varvw: the named rows selected there, dropped on ctl, the mouse leaving it.</summary>
    Private Shared Sub Drop(ctl As Control, name As String)
        ' Each row of the main window's variable list is selected only if its third column,
        ' trimmed, equals name, and every other row is deselected. That leaves exactly the rows
        ' for this one variable selected when the drop fires.
        Dim vv = App.Forms.MainFrame.varvw
        For Each it As ListViewItem In vv.Items
            it.Selected = (it.SubItems(2).Text.Trim = name)
        Next
        ' The drop target reads the variable's index from this field. A name missing from the list
        ' leaves SelectedIndices empty, so indexing it throws and the test fails here rather than
        ' dropping nothing.
        App.Forms.MainFrame.dragVarToTable = vv.SelectedIndices(0)
        ' The event's data object is Nothing, so whatever the control takes in can only come from
        ' dragVarToTable and the selection set above.
        App.Raise(ctl, "OnDragDrop", New DragEventArgs(Nothing, 0, -5000, -5000, DragDropEffects.Move, DragDropEffects.Move))
        App.Raise(ctl, "OnMouseLeave", EventArgs.Empty)
    End Sub

    ''' <summary>Each list's variable names, and the texts of the given boxes.</summary>
    Private Shared Function Filled(f As Form, boxes As IEnumerable(Of String)) As String
        ' Builds one "name=value" pair per box. Boxes are listed in the order they are first seen,
        ' and Distinct keeps a box that got two drops from being listed twice.
        Dim l As New List(Of String)
        For Each name In boxes.Distinct()
            Dim c = App.Find(f, name)
            ' A list reports its items' second columns joined by spaces, and any other control
            ' reports its Text. For example, the drops "lstxvar=AGE lstxvar=SEX cbxcolvar=GROUP"
            ' give "lstxvar=AGE SEX; cbxcolvar=" followed by the combo's text.
            If TypeOf c Is ListView Then
                l.Add(name & "=" & String.Join(" ", DirectCast(c, ListView).Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text)))
            Else
                l.Add(name & "=" & c.Text)
            End If
        Next
        Return String.Join("; ", l)
    End Function

    ''' <summary>
    ''' Reads the .sas program of the given table as trimmed lines, ready for whole-line comparison.
    ''' </summary>
    Private Shared Function SasLines(dir As String, tableNumber As Integer) As String()
        ' strtbtitle holds NUL-separated fields, and field 1 names both the table's folder and its
        ' program file.
        Dim fname = Split(App.Run(Function() App.Forms.a0.strtbtitle(tableNumber)), vbNullChar)(1)
        ' Trailing commas are cut, so a macro argument line such as "yvar=SBP," compares equal to
        ' "yvar=SBP". The closing "outfile=...);" line keeps its ");".
        Return File.ReadAllLines(Path.Combine(dir, fname, fname & ".sas")).Select(Function(s) s.Trim().TrimEnd(","c)).ToArray()
    End Function

    <Theory>
    <InlineData("S_1_t1_desp", "Missing Characteristic Variable!", "lstxvar=AGE lstxvar=SEX cbxcolvar=GROUP", "rowvar1=AGE rowvar2=SEX colvar=group")>
    <InlineData("S_2_t2_ureg", "Missing Outcome Variable!", "lstyvar=SBP lstxvar=AGE lstcovf=SEX", "yvar=SBP rowvar=AGE adjvar=SEX")>
    <InlineData("S_3_t3_sreg", "Missing Outcome Variable!", "lstyvar=SBP lstxvar=AGE lstcovp=GROUP lstcovf=SEX", "yvar=SBP xvar=AGE rowvar=GROUP adjvar=SEX")>
    <InlineData("S_4_t4_mreg", "Missing Outcome Variable!", "lstyvar=SBP lstxvar=AGE lstadj1=SEX", "yvar=SBP xvar=AGE adj1=SEX")>
    <InlineData("S_5_t5_ia", "Missing Outcome Variable!", "lstyvar=SBP lstxvar=AGE lstadj1=SEX cbxcolvar=GROUP", "yvar=SBP xvar=AGE adj1=SEX colvar=group")>
    <InlineData("S_6_t6_covchk", "Missing Outcome Variable!", "lstyvar=SBP lstxvar=AGE lstcovf=SEX", "yvar=SBP xvar=AGE adjvar=SEX")>
    <InlineData("S_7_t7_phreg", "Missing Outcome Variable!", "lstyvar=SEX cbxcolvar=AGE lstxvar=SBP lstadj1=GROUP", "outcome=SEX ties=Breslow time=age xvar=SBP adj1=GROUP")>
    <InlineData("S_8_g0_rpdiag", "Missing Outcome Variable!", "lstyvar=SBP lstxvar=AGE lstcovf=SEX", "yvar=SBP xvar=AGE adjvar=SEX")>
    <InlineData("S_9_t8_pwreg", "Missing Outcome Variable!", "lstyvar=SBP lstxvar=AGE lstcovf=SEX", "yvar=SBP xvar=AGE adjvar=SEX dec=0.1")>
    <InlineData("S_10_g1_gam", "Missing Outcome Variable!", "lstyvar=SBP lstxvar=AGE lstcovf=SEX", "yvar=SBP sx=AGE adjvar=SEX")>
    <InlineData("S_11_g2_km", "Missing Outcome Variable!", "lstyvar=SEX cbxcolvar=AGE lstxvar=GROUP", "outcome=SEX time=age strata=GROUP")>
    <InlineData("S_12_t9_snp", "Missing Outcome Variable!", "lstyvar=SBP lstxvar=SEX lstcovf=AGE", "yvar=SBP snp=SEX adjvar=AGE")>
    Public Sub ModelTableRunsItsMacroReopensAndIsKept(key As String, noOutcome As String, drops As String, expected As String)
        Dim dir = Demo.OpenProject()
        ' Splitting into at most three parts keeps the form name whole. "S_8_g0_rpdiag" gives
        ' {"S", "8", "g0_rpdiag"}, and that last part must match both the macro name and the
        ' reopened form's Name.
        Dim form = Split(key, "_", 3)(2)
        ' The box names alone, with duplicates kept here; Filled drops the duplicates.
        Dim boxes = Split(drops).Select(Function(d) Split(d, "=")(0)).ToList()
        ' Cleared so that only the messages raised by this run are compared.
        App.Messages.Clear()
        Dim shown = App.Run(Function()
                                 App.Forms.MainFrame.act2menuItemName(key)
                                 Dim f As Form = App.Forms.MainFrame.curFormObj
                                 App.DropOwnRowOnCombos(f)
                                 ' The first Run, with nothing dropped, must raise the row's
                                 ' missing-variable message and add no table.
                                 DirectCast(App.Find(f, "btnrun"), Button).PerformClick()
                                 For Each d In Split(drops)
                                     Drop(App.Find(f, Split(d, "=")(0)), Split(d, "=")(1))
                                 Next
                                 ' The second Run, after the drops, writes the table. The filled
                                 ' boxes are captured now so the reopened form can be compared
                                 ' against them.
                                 DirectCast(App.Find(f, "btnrun"), Button).PerformClick()
                                 Return Filled(f, boxes)
                             End Function, App.Press(DialogResult.OK))
        ' Exactly one message is expected: the warning from the empty Run. The full Run raises
        ' none.
        Assert.Equal({noOutcome}, App.Messages.ToArray())
        ' Only the second Run counts toward ntable.
        Assert.Equal(1, App.Run(Function() App.Forms.a0.ntable))

        ' The .sas calls the table's macro with exactly those variables and a name SAS takes as outfile=.
        Dim sas = SasLines(dir, 1)
        Dim fname = Split(App.Run(Function() App.Forms.a0.strtbtitle(1)), vbNullChar)(1)
        ' Assert.Contains on an array compares whole elements, so the macro call's first line must
        ' be exactly "%" + form + "(EvsaTratats".
        Assert.Contains("%" & form & "(EvsaTratats", sas)
        ' Each space-separated expected entry must equal a whole trimmed line, in the letter case
        ' the program writes, as in "colvar=group".
        For Each line As String In Split(expected)
            Assert.Contains(line, sas)
        Next
        ' The table's file name must be a bare identifier: a letter or underscore, then only
        ' letters, digits or underscores.
        Assert.Matches("^[A-Za-z_][A-Za-z0-9_]*$", fname)
        ' The outfile argument ends the macro call, so its line carries the closing ");".
        Assert.Contains("outfile=" & fname & ");", sas)
        ' The log beside the program shows that the program was run after it was written.
        Assert.StartsWith("NOTE: SAS stand-in", File.ReadAllText(Path.Combine(dir, fname, fname & ".log")))

        ' Reopened from the tree, the form is filled the same; the project's .ini keeps the table.
        Dim again = App.Run(Function()
                                Dim mf = App.Forms.MainFrame
                                ' Selecting the root before node 2 forces a selection change, so
                                ' the table's form is rebuilt from the saved state. Node 2 is the
                                ' first table, after the project and Data nodes.
                                mf.trvw.SelectedNode = mf.trvw.Nodes(0)
                                mf.trvw.SelectedNode = mf.trvw.Nodes(2)
                                Return mf.curFormObj.Name & ": " & Filled(mf.curFormObj, boxes)
                            End Function)
        ' The reopened form must be the same form and must hold the same box contents as before
        ' the reopening.
        Assert.Equal(form & ": " & shown, again)
        App.Run(Sub() App.Forms.MainFrame.act2menuItemName("U0_saveProject"), App.Press(DialogResult.OK))
        ' The .ini is named after the project name, DEMO, set in Demo.OpenProject.
        Dim ini = File.ReadAllLines(Path.Combine(dir, "DEMO.ini"))
        ' The title and variable-set entries must appear as whole lines of the saved .ini.
        Assert.Contains(App.Run(Function() App.Forms.a0.strtbtitle(1)), ini)
        Assert.Contains(App.Run(Function() App.Forms.a0.strtbvset(1)), ini)
    End Sub

    <Fact>
    Public Sub ProjectDefaultsFillT3RowVariablesAndT7TiesWhichItsMenuChanges()
        Dim dir = Demo.OpenProject()
        ' The outcome/exposure/covariate defaults a project's .ini carries (a1_openproject reads them into a0).
        Dim got = App.Run(Function()
                              Dim a = App.Forms.a0
                              ' Each default is a tab-delimited entry that begins with the
                              ' variable's position and name.
                              a.yvar = "4" & vbTab & "SBP" & vbTab & "Systolic blood pressure" & vbTab & "0" & vbTab & "Normal" & vbTab & "Identity"
                              a.xvar = "2" & vbTab & "AGE" & vbTab & "Age in years" & vbTab & "0"
                              a.covp = "3" & vbTab & "SEX" & vbTab & "Sex" & vbTab & "2"
                              a.byvar = "GROUP: Study group"
                              a.colvar = "ID"
                              ' a0 holds the shared project state, so the Finally blanks these
                              ' defaults even if a step throws, keeping them out of later steps.
                              Try
                                  App.Forms.MainFrame.act2menuItemName("S_3_t3_sreg")
                                  ' The t3 row list is filled from the defaults in a fixed order:
                                  ' covp's SEX, then byvar's GROUP, then colvar's ID.
                                  Dim rows = Filled(App.Forms.MainFrame.curFormObj, {"lstcovp"})
                                  App.Forms.MainFrame.act2menuItemName("S_7_t7_phreg")
                                  Dim y = DirectCast(App.Find(App.Forms.MainFrame.curFormObj, "lstyvar"), ListView)
                                  ' The ties method sits in the fifth column of the outcome row.
                                  Return rows & "; ties=" & y.Items(0).SubItems(4).Text
                              Finally
                                  a.yvar = "" : a.xvar = "" : a.covp = "" : a.byvar = "" : a.colvar = ""
                              End Try
                          End Function)
        Assert.Equal("lstcovp=SEX GROUP ID; ties=Breslow", got)

        ' The outcome list's right-click menu sets the ties method, which the macro call then gets.
        Dim items = App.Run(Function()
                                Dim f As Form = App.Forms.MainFrame.curFormObj
                                Dim y = DirectCast(App.Find(f, "lstyvar"), ListView)
                                ' The ties menu acts on the selected outcome row.
                                y.Items(0).Selected = True
                                ' A right-button mouse-up on the list is what brings up its
                                ' context menu.
                                App.Raise(y, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                                Dim m = App.ShownMenu()
                                Dim texts = String.Join("|", m.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text.Trim()))
                                ' First throws if no item reads "Efron", so a renamed entry fails
                                ' here.
                                m.Items.Cast(Of ToolStripItem).First(Function(i) i.Text.Trim() = "Efron").PerformClick()
                                m.Close()
                                ' This is the project's first table, so its program is read back
                                ' with table number 1.
                                DirectCast(App.Find(f, "btnrun"), Button).PerformClick()
                                Return texts
                            End Function)
        Assert.Contains("Change ties method to:|Efron|Breslow|Exact|Discrete", items)
        ' The chosen method must reach the macro call as a whole line.
        Assert.Contains("ties=Efron", SasLines(dir, 1))
    End Sub

    <Fact>
    Public Sub WinputTableReopensWithItsLayoutAndChoices()
        Demo.OpenProject()
        ' Layouts as MainFrame splits them from a0.addForm (empty here, as the licence server sends it).
        Dim got = App.Run(Function()
                              Dim mf = App.Forms.MainFrame
                              ' frmSet(1) is the layout this test reopens. Its "1: one*2: two" and
                              ' "A*B" parts become the choices of the two combos, as the expected
                              ' result shows.
                              mf.frmSet(0) = "Layout zero,3@13*135*80@X zero"
                              mf.frmSet(1) = "Layout one,3@13*135*80@Exposures,8@360*100*1: one*2: two@Option,9@360*160*A*B@Letters"
                              Try
                                  mf.act2menuItemName("S_401_winput")
                                  Dim f As Form = mf.curFormObj
                                  ' Index 1 selects the second choice of each combo: "2: two" and
                                  ' "B".
                                  DirectCast(App.Find(f, "cbxpar1"), ComboBox).SelectedIndex = 1
                                  DirectCast(App.Find(f, "cbxpar2"), ComboBox).SelectedIndex = 1
                                  Drop(App.Find(f, "lstxvar"), "AGE")
                                  ' Save, not Run, records this table.
                                  DirectCast(App.Find(f, "btnsave"), Button).PerformClick()
                                  mf.trvw.SelectedNode = mf.trvw.Nodes(0)
                                  mf.trvw.SelectedNode = mf.trvw.Nodes(2)
                                  ' Title field 2 is the table's type code, 401 here, which is the
                                  ' number in the menu key.
                                  Return Split(App.Forms.a0.strtbtitle(1), vbNullChar)(2) & " " & Filled(mf.curFormObj, {"lbltable", "lstxvar", "cbxpar1", "cbxpar2"})
                              Finally
                                  ' The layouts are cleared even on failure so that no later test
                                  ' sees them.
                                  mf.frmSet(0) = Nothing : mf.frmSet(1) = Nothing
                              End Try
                          End Function)
        Assert.Equal("401 lbltable=Layout one; lstxvar=AGE; cbxpar1=2: two; cbxpar2=B", got)
    End Sub
End Class
