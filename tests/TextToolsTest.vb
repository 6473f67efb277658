''' <summary>The text tools and the life table: their work is done in the program, with no SAS.</summary>
Public Class TextToolsTest
    ''' <summary>A column header click: the form keeps the clicked column in its field sltcolumn.</summary>
    Private Shared Sub ClickColumn(form As Form, column As Integer)
        ' The field is private, so reflection sets it the way a header click would, before calls
        ' such as deleteColumn read it.
        form.GetType().GetField("sltcolumn", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form, column)
    End Sub

    ''' <summary>
    ''' App.NewFolder gives each file its own folder. Lines are joined with LF and the file ends
    ''' with one LF, so with no lines the file holds just that single LF.
    ''' </summary>
    Private Shared Function WriteFile(name As String, ParamArray lines() As String) As String
        Dim p = Path.Combine(App.NewFolder("text"), name)
        File.WriteAllText(p, String.Join(vbLf, lines) & vbLf)
        Return p
    End Function

    ''' <summary>Opens the file in a new textTrim window, through the text tools launcher and File > Open.</summary>
    Private Shared Sub OpenInTextTrim(src As String, ParamArray answers() As Func(Of Form, Boolean))
        ' The file chooser answer goes first for File > Open, and any extra answers follow in the
        ' order their dialogs appear.
        App.EnterWithPcSas()
        App.Run(Sub()
                    ' Clearing textTrim makes the launcher's trim button open a new window rather
                    ' than reuse one left by an earlier test.
                    App.Forms.textTrim = Nothing
                    App.Forms.MainFrame.act2menuItemName("U5_textTools")
                    ' Last() picks the textTools window just opened, since earlier tests may leave
                    ' others open.
                    Application.OpenForms.OfType(Of EvsaTra.textTools).Last().btntrim.PerformClick()
                    App.Forms.textTrim.menuOpen.PerformClick()
                End Sub, {App.ChooseFile(Function() App.Forms.textTrim.OpenFileDialog1, src)}.Concat(answers).ToArray())
    End Sub

    <Fact>
    Public Sub TextTrimKeepsTheChosenRowsAndColumns()
        ' Line 6 is short of a field.
        Dim src = WriteFile("in.csv", "id,age,sbp", "1,34,120", "2,51,135", "3,47,128", "4,62,141", "5,29,117", "6,55")
        Dim out = Path.Combine(Path.GetDirectoryName(src), "out.xls")
        OpenInTextTrim(src)
        App.Run(Sub()
                    Dim t = App.Forms.textTrim
                    ' List rows 0, 2 and 4 are the header, first and last data lines, i.e. id
                    ' header, id 2 and id 4, so three data rows are kept.
                    t.lsttxtline.ClearSelected() : t.lsttxtline.SelectedIndex = 0 : t.setvarname()
                    t.lsttxtline.ClearSelected() : t.lsttxtline.SelectedIndex = 2 : t.setobs1()
                    t.lsttxtline.ClearSelected() : t.lsttxtline.SelectedIndex = 4 : t.setobsn()
                    ' View column 2 is the one the expected output drops: age goes and sbp stays.
                    ClickColumn(t, 2) : t.deleteColumn()
                    ' The save answers OK, then Yes, then the output name, in that order; the
                    ' written file is tab separated.
                    t.menuOfname.PerformClick()
                End Sub, App.Press(DialogResult.OK), App.Press(DialogResult.Yes), App.ChooseFile(Function() App.Forms.textTrim.OpenFileDialog1, out))
        Assert.Equal({"id" & vbTab & "sbp", "2" & vbTab & "135", "3" & vbTab & "128", "4" & vbTab & "141"}, File.ReadAllLines(out))
        ' All lines cleared from the view, line 3 deleted, and the rows from line 2 to the end saved.
        Dim out2 = Path.Combine(Path.GetDirectoryName(src), "out2.xls")
        App.Run(Sub()
                    Dim t = App.Forms.textTrim
                    ' The output again has age, so the earlier column deletion does not carry
                    ' over. This save asks no Yes question, so only OK and the file name are
                    ' answered.
                    t.delAllLines()
                    t.lsttxtline.ClearSelected() : t.lsttxtline.SelectedIndex = 3 : t.delSltTxtlines()
                    t.lsttxtline.ClearSelected() : t.lsttxtline.SelectedIndex = 0 : t.setvarname()
                    t.lsttxtline.ClearSelected() : t.lsttxtline.SelectedIndex = 2 : t.setobs1()
                    t.menuOfname.PerformClick()
                End Sub, App.Press(DialogResult.OK), App.ChooseFile(Function() App.Forms.textTrim.OpenFileDialog1, out2))
        Assert.Equal({"id" & vbTab & "age" & vbTab & "sbp", "2" & vbTab & "51" & vbTab & "135", "4" & vbTab & "62" & vbTab & "141", "5" & vbTab & "29" & vbTab & "117", "6" & vbTab & "55" & vbTab}, File.ReadAllLines(out2))
        ' Line 0 deleted too, so list row 0 is line 1: it becomes the header, its numbers made names. A
        ' folder can't be written.
        Dim out3 = Path.Combine(Path.GetDirectoryName(src), "out3.xls")
        ' A directory named like an output file is chosen as the save target, so the write fails.
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetDirectoryName(src), "folder.xls")).FullName
        App.Messages.Clear()
        Dim doneText = App.Run(Function()
                                   Dim t = App.Forms.textTrim
                                   t.delAllLines()
                                   t.lsttxtline.ClearSelected() : t.lsttxtline.SelectedIndex = 0 : t.delSltTxtlines()
                                   t.lsttxtline.ClearSelected() : t.lsttxtline.SelectedIndex = 0 : t.setvarname()
                                   t.lsttxtline.ClearSelected() : t.lsttxtline.SelectedIndex = 1 : t.setobs1()
                                   t.menuOfname.PerformClick()
                                   ' The menu text is returned so the failed save can be shown not
                                   ' to read Done.
                                   Return t.menuOfname.Text
                               End Function, App.Press(DialogResult.OK), App.ChooseFile(Function() App.Forms.textTrim.OpenFileDialog1, folder))
        Assert.Contains("Error in writing the file!", App.Messages)
        Assert.DoesNotContain("Done", doneText)
        ' The same selection is saved again to a writable file, and only the file chooser is
        ' answered.
        App.Run(Sub() App.Forms.textTrim.menuOfname.PerformClick(), App.ChooseFile(Function() App.Forms.textTrim.OpenFileDialog1, out3))
        ' Numeric header cells get a V prefix: 1,34,120 becomes V1, V34 and V120. The rows are 2,
        ' 4, 5 and 6, as in the second save.
        Assert.Equal({"V1" & vbTab & "V34" & vbTab & "V120", "2" & vbTab & "51" & vbTab & "135", "4" & vbTab & "62" & vbTab & "141", "5" & vbTab & "29" & vbTab & "117", "6" & vbTab & "55" & vbTab}, File.ReadAllLines(out3))
    End Sub

    <Fact>
    Public Sub TextTrimShowsNoRowsBeforeTheFirstDataLineAndAppendsAFile()
        ' The second line quotes a city that contains a comma, so the field must stay whole.
        Dim src = WriteFile("cities.csv", "id,city,n", "1,""Paris, FR"",3", "2,Lyon,4", "3,Nice,5", "4,Metz,6", "5,Caen,7")
        Dim more = WriteFile("more.csv", "6,Brest,8", "7,Nancy,9")
        OpenInTextTrim(src)
        Dim rowsBefore = App.Run(Function()
                                     ' A mouse move over the line list and an open File menu must
                                     ' not fill lvw while no first data line is set.
                                     App.Raise(App.Forms.textTrim.lsttxtline, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
                                     App.Forms.textTrim.menuFile.ShowDropDown()
                                     Return App.Forms.textTrim.lvw.Items.Count
                                 End Function)
        Assert.Equal(0, rowsBefore)
        ' Append adds the two lines of more.csv after the loaded ones.
        App.Run(Sub() App.Forms.textTrim.menuAppend.PerformClick(), App.ChooseFile(Function() App.Forms.textTrim.OpenFileDialog1, more))
        Dim cities = App.Run(Function()
                                 Dim t = App.Forms.textTrim
                                 ' The File menu opened earlier is closed before rows are chosen.
                                 t.menuFile.HideDropDown()
                                 ' Header at row 0 and first data at row 1 with no last row set,
                                 ' so every data line, the appended ones too, goes into lvw.
                                 t.lsttxtline.ClearSelected() : t.lsttxtline.SelectedIndex = 0 : t.setvarname()
                                 t.lsttxtline.ClearSelected() : t.lsttxtline.SelectedIndex = 1 : t.setobs1()
                                 ' The comma inside the quotes becomes a space.
                                 Return t.lvw.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text).ToArray()
                             End Function)
        ' There are seven cities: five from cities.csv, then Brest and Nancy from the appended
        ' file.
        Assert.Equal({"Paris  FR", "Lyon", "Nice", "Metz", "Caen", "Brest", "Nancy"}, cities)
    End Sub

    ''' <summary>Opens File I and File II in textMatch through its Open buttons.</summary>
    Private Shared Sub OpenInTextMatch(file1 As String, file2 As String)
        App.EnterWithPcSas()
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("U5_textTools")
                    Application.OpenForms.OfType(Of EvsaTra.textTools).Last().btnmatch.PerformClick()
                    App.Forms.textMatch.refreshme()
                    App.Forms.textMatch.btnopen1.PerformClick()
                End Sub, App.ChooseFile(Function() App.Forms.textMatch.OpenFileDialog1, file1))
        ' File II is opened in its own Run, so its chooser answer goes to the second dialog.
        App.Run(Sub() App.Forms.textMatch.btnopen2.PerformClick(), App.ChooseFile(Function() App.Forms.textMatch.OpenFileDialog1, file2))
    End Sub

    ''' <summary>A header click on table 1 or 2, then "Set as primary ID".</summary>
    Private Shared Sub SetId(table As Integer, column As Integer)
        Dim t = App.Forms.textMatch
        t.GetType().GetField("curlvw", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(t, table)
        ClickColumn(t, column)
        ' For table 2 the column also goes into sltcolumn2, so both fields hold it before
        ' setColumn2ID runs.
        If table = 2 Then t.GetType().GetField("sltcolumn2", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(t, column)
        t.setColumn2ID()
    End Sub

    <Fact>
    Public Sub TextMatchMergesTwoFilesByTheirIdAndSavesFileI()
        Dim f1 = WriteFile("visits.txt", "SITE" & vbTab & "ID" & vbTab & "AGE", "a" & vbTab & "3" & vbTab & "47", "a" & vbTab & "1" & vbTab & "34", "b" & vbTab & "2" & vbTab & "51", "b" & vbTab & "4" & vbTab & "62", "c" & vbTab & "5" & vbTab & "29")
        Dim f2 = WriteFile("lab.csv", "SBP,ID", "135,2", "120,1", "141,4", "117,5", "128,3")
        OpenInTextMatch(f1, f2)
        App.Run(Sub()
                    ' SITE, left of the ID, is deleted after the ID is set.
                    SetId(1, 1) : ClickColumn(App.Forms.textMatch, 0) : App.Forms.textMatch.deleteColumn()
                    ' File II's ID is its column 1, after SBP.
                    SetId(2, 1)
                    App.Forms.textMatch.menuFile1.ShowDropDown() : App.Forms.textMatch.matchcombine1.PerformClick()
                    App.Forms.textMatch.btnsave.PerformClick()
                End Sub, App.Press(DialogResult.Yes), App.Fill(Of EvsaTra.matchsetting)(Sub(d) d.OK_Button.PerformClick()))
        Dim lines = File.ReadAllLines(Path.Combine(Path.GetDirectoryName(f1), "visits_new.xls"))
        Assert.Equal({"ID" & vbTab & "AGE" & vbTab & "SBP", "1" & vbTab & "34" & vbTab & "120", "2" & vbTab & "51" & vbTab & "135", "3" & vbTab & "47" & vbTab & "128"}, lines.Take(4).ToArray())
        ' A header plus five rows gives six lines.
        Assert.Equal(6, lines.Length)
    End Sub

    ''' <summary>The rows of File I after the File I menu item picked, with the first column of both files as ID.</summary>
    Private Shared Function MatchedRows(file1 As String, file2 As String, menu As Func(Of ToolStripMenuItem), ParamArray answers() As Func(Of Form, Boolean)) As String()
        OpenInTextMatch(file1, file2)
        Return App.Run(Function()
                           ' Both files use column 0 as ID; each row is joined with commas, so a
                           ' missing cell shortens the string.
                           SetId(1, 0) : SetId(2, 0)
                           App.Forms.textMatch.menuFile1.ShowDropDown() : menu().PerformClick()
                           Return App.Forms.textMatch.lvw.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(",", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToArray()
                       End Function, answers)
    End Function

    <Fact>
    Public Sub TextMatchFindsIdsThatDifferInCase()
        Dim f1 = WriteFile("ids1.txt", "ID" & vbTab & "AGE", "a01" & vbTab & "34", "B02" & vbTab & "51", "c03" & vbTab & "47")
        Dim f2 = WriteFile("ids2.txt", "ID" & vbTab & "SBP", "B02" & vbTab & "135", "c03" & vbTab & "128")
        Assert.Equal({"B02,51", "c03,47"}, MatchedRows(f1, f2, Function() App.Forms.textMatch.matchkeep1))
        ' Drop returns only the row without a match, a01.
        Assert.Equal({"a01,34"}, MatchedRows(f1, f2, Function() App.Forms.textMatch.matchdrop1))
        ' Combine keeps all three rows and adds SBP where an ID matched; a01 stays two cells long.
        Assert.Equal({"a01,34", "B02,51,135", "c03,47,128"},
                     MatchedRows(f1, f2, Function() App.Forms.textMatch.matchcombine1, App.Fill(Of EvsaTra.matchsetting)(Sub(d) d.OK_Button.PerformClick())))
        ' SBP dragged to the front: the row of a01, left without SBP, is saved with a blank there.
        App.Run(Sub()
                    ' Moving column 2 to display position 0 puts SBP first in the saved file, so
                    ' the save follows the display order.
                    App.Forms.textMatch.lvw.Columns(2).DisplayIndex = 0
                    App.Forms.textMatch.btnsave.PerformClick()
                End Sub)
        ' The a01 row has no SBP cell, and a single space is written in its place.
        Assert.Equal({"SBP" & vbTab & "ID" & vbTab & "AGE", " " & vbTab & "a01" & vbTab & "34", "135" & vbTab & "B02" & vbTab & "51", "128" & vbTab & "c03" & vbTab & "47"},
                     File.ReadAllLines(Path.Combine(Path.GetDirectoryName(f1), "ids1_new.xls")))
        ' SBP's header clicked while the first row has no SBP cell, and the column deleted from its menu.
        Dim rows = App.Run(Function()
                               Dim t = App.Forms.textMatch
                               ' OnColumnClick is protected, so reflection raises the header click
                               ' for column 2, which brings up the column menu.
                               GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(t.lvw, {New ColumnClickEventArgs(2)})
                               Dim m = App.ShownMenu()
                               ' The menu is closed before its delete item is clicked, and the Yes
                               ' answer confirms the delete.
                               m.Close()
                               m.Items.Cast(Of ToolStripItem).First(Function(x) x.Text = "Delete this column").PerformClick()
                               Return t.lvw.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(",", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToArray()
                           End Function, App.Press(DialogResult.Yes))
        ' SBP is gone from every row, including the two that had it.
        Assert.Equal({"a01,34", "B02,51", "c03,47"}, rows)
    End Sub

    <Fact>
    Public Sub TextMatchAddsAllOfFileIIColumnsWhenNoIdIsSet()
        ' File II has no ID column and no ID is set on either side.
        Dim f1 = WriteFile("a.txt", "ID" & vbTab & "AGE", "1" & vbTab & "34", "2" & vbTab & "51")
        Dim f2 = WriteFile("b.txt", "SBP" & vbTab & "DBP", "120" & vbTab & "80", "135" & vbTab & "85")
        OpenInTextMatch(f1, f2)
        App.Run(Sub()
                    ' addcolumn1 joins the files row by row: File I's row 1 gets File II's row 1,
                    ' 120 and 80.
                    App.Forms.textMatch.menuFile1.ShowDropDown() : App.Forms.textMatch.addcolumn1.PerformClick()
                    App.Forms.textMatch.btnsave.PerformClick()
                End Sub)
        Assert.Equal({"ID" & vbTab & "AGE" & vbTab & "SBP" & vbTab & "DBP", "1" & vbTab & "34" & vbTab & "120" & vbTab & "80", "2" & vbTab & "51" & vbTab & "135" & vbTab & "85"},
                     File.ReadAllLines(Path.Combine(Path.GetDirectoryName(f1), "a_new.xls")))
        ' The save-name dialog cancelled, then a save whose name dialog is cancelled again, writes nothing.
        App.Run(Sub()
                    App.Forms.textMatch.txtoutfname.PerformClick()
                    App.Forms.textMatch.btnsave.PerformClick()
                End Sub)
        ' DBP deleted, then the lines of a File II with one more column are added.
        Dim f3 = WriteFile("e.txt", "ID" & vbTab & "AGE" & vbTab & "SBP" & vbTab & "HR", "3" & vbTab & "47" & vbTab & "128" & vbTab & "70")
        App.Run(Sub()
                    Dim t = App.Forms.textMatch
                    ' curlvw 1 targets File I, where DBP is column 3 after the add.
                    t.GetType().GetField("curlvw", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(t, 1)
                    ClickColumn(t, 3) : t.deleteColumn()
                    ' Reopening File II takes a Yes before its file chooser.
                    t.btnopen2.PerformClick()
                End Sub, App.Press(DialogResult.Yes), App.ChooseFile(Function() App.Forms.textMatch.OpenFileDialog1, f3))
        Dim rows = App.Run(Function()
                               App.Forms.textMatch.menuFile1.ShowDropDown() : App.Forms.textMatch.addline1.PerformClick()
                               App.Forms.textMatch.menuFile1.HideDropDown()
                               Return App.Forms.textMatch.lvw.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(",", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToArray()
                           End Function)
        Assert.Equal({"1,34,120", "2,51,135", "3,47,128,70"}, rows)
    End Sub

    <Fact>
    Public Sub MatchSettingCancelLeavesFileIAsItWas()
        Dim f1 = WriteFile("c.txt", "ID" & vbTab & "AGE", "1" & vbTab & "34")
        Dim f2 = WriteFile("d.txt", "ID" & vbTab & "SBP", "1" & vbTab & "120")
        OpenInTextMatch(f1, f2)
        Dim columns = App.Run(Function()
                                  ' Both IDs are at column 0, and combine is cancelled in
                                  ' matchsetting.
                                  SetId(1, 0) : SetId(2, 0)
                                  App.Forms.textMatch.menuFile1.ShowDropDown() : App.Forms.textMatch.matchcombine1.PerformClick()
                                  Return App.Forms.textMatch.lvw.Columns.Count
                              End Function, App.Fill(Of EvsaTra.matchsetting)(Sub(d) d.Cancel_Button.PerformClick()))
        Assert.Equal(2, columns)
        ' A new File I has no ID yet, so File I can't be matched.
        App.Run(Sub() App.Forms.textMatch.btnopen1.PerformClick(), App.ChooseFile(Function() App.Forms.textMatch.OpenFileDialog1, f2))
        Assert.False(App.Run(Function()
                                 ' The menu is opened and closed so the combine item's Enabled
                                 ' state is read after the menu has been shown.
                                 App.Forms.textMatch.menuFile1.ShowDropDown()
                                 App.Forms.textMatch.menuFile1.HideDropDown()
                                 Return App.Forms.textMatch.matchcombine1.Enabled
                             End Function))
    End Sub

    <Fact>
    Public Sub LifeTableIsComputedFromTheMortalityColumnAndSaved()
        ' Q holds the probability of death for ages 0 to 3, ending with 1 at the last age.
        Dim src = WriteFile("mort.txt", "AREA" & vbTab & "Q", "north" & vbTab & "0.01", "north" & vbTab & "0.002", "north" & vbTab & "0.5", "north" & vbTab & "1")
        Dim out = Path.Combine(Path.GetDirectoryName(src), "lifett.txt")
        App.EnterWithPcSas()
        App.Run(Sub()
                    App.Forms.MainFrame.act2menuItemName("U5_s6_lifett")
                    ' The browse button opens a1_newproject's dialog, so that is the dialog the
                    ' chooser answers.
                    Application.OpenForms.OfType(Of EvsaTra.s6_lifett).Last().btnbrowsefile.PerformClick()
                End Sub, App.ChooseFile(Function() App.Forms.a1_newproject.OpenFileDialog1, src))
        App.Run(Sub()
                    Dim t = Application.OpenForms.OfType(Of EvsaTra.s6_lifett).Last()
                    ' setColumnMortality is private, so reflection marks column 1, Q, as the
                    ' mortality column.
                    ClickColumn(t, 1) : t.GetType().GetMethod("setColumnMortality", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(t, Nothing)
                    ' The mortality column moves left when a column before it is deleted.
                    ClickColumn(t, 0) : t.deleteColumn()
                    ' Run builds the table, and save answers Yes, then the output name.
                    t.btnrun.PerformClick()
                    t.btnsave.PerformClick()
                End Sub, App.Press(DialogResult.Yes), App.ChooseFile(Function() App.Forms.a1_newproject.OpenFileDialog1, out))
        Dim lines = File.ReadAllLines(out)
        ' A header plus one line for each of the four ages gives five lines.
        Assert.Equal(5, lines.Length)
        ' Age 0: 100000 start, 1000 deaths (q 0.01); age 1: 99000 start, 198 deaths.
        Assert.StartsWith("0" & vbTab & "100000" & vbTab & "1000" & vbTab, lines(1))
        ' Age 1 starts at 100000 - 1000 = 99000 and loses 99000 × 0.002 = 198.
        Assert.StartsWith("1" & vbTab & "99000" & vbTab & "198" & vbTab, lines(2))
        ' Another file loaded has no mortality column chosen yet.
        Dim other = WriteFile("one.txt", "Q", "0.1", "0.2")
        App.Messages.Clear()
        ' A new file is loaded into the same s6_lifett window.
        App.Run(Sub() Application.OpenForms.OfType(Of EvsaTra.s6_lifett).Last().btnbrowsefile.PerformClick(),
                App.ChooseFile(Function() App.Forms.a1_newproject.OpenFileDialog1, other))
        App.Run(Sub() Application.OpenForms.OfType(Of EvsaTra.s6_lifett).Last().btnrun.PerformClick())
        ' The only message is the mortality warning, so the column chosen for the first file was
        ' not kept for this one.
        Assert.Equal({"Please select mortality column!"}, App.Messages)
    End Sub

    <Fact>
    Public Sub TextTrimStopsAtTheLastLineOfAPartlyReadFile()
        ' The file holds 1100 data rows, and OpenInTextTrim is also given a No answer for the
        ' extra dialog the open raises.
        Dim rows = Enumerable.Range(1, 1100).Select(Function(i) i & "," & (i * 2)).ToList()
        ' The third data row becomes just 3, with no dose.
        rows(2) = "3"
        rows.Insert(0, "id,dose")
        ' Blank lines do not count as lines: one before the first data line and one inside the chosen rows.
        rows.Insert(1, "") : rows.Insert(4, "")
        Dim src = WriteFile("big.csv", rows.ToArray())
        Dim out = Path.Combine(Path.GetDirectoryName(src), "big.xls")
        ' No answers the extra dialog, and only part of the file is read.
        OpenInTextTrim(src, App.Press(DialogResult.No))
        App.Run(Sub()
                    Dim t = App.Forms.textTrim
                    ' Blank lines are skipped, so list rows are: 0 header, 1 "1,2", 2 "2,4", 3
                    ' "3", 4 "4,8". Rows 2 to 4 give ids 2, 3 and 4.
                    t.lsttxtline.ClearSelected() : t.lsttxtline.SelectedIndex = 0 : t.setvarname()
                    t.lsttxtline.ClearSelected() : t.lsttxtline.SelectedIndex = 2 : t.setobs1()
                    t.lsttxtline.ClearSelected() : t.lsttxtline.SelectedIndex = 4 : t.setobsn()
                    t.menuOfname.PerformClick()
                End Sub, App.Press(DialogResult.OK), App.Press(DialogResult.Yes), App.ChooseFile(Function() App.Forms.textTrim.OpenFileDialog1, out))
        ' Row 3 is short of a field, which is left blank.
        Assert.Equal({"id" & vbTab & "dose", "2" & vbTab & "4", "3" & vbTab, "4" & vbTab & "8"}, File.ReadAllLines(out))
    End Sub

    <Fact>
    Public Sub AnEmptyFileGivesTextMatchsOwnMessage()
        ' With no lines the file holds one LF.
        Dim empty = WriteFile("empty.txt")
        App.Messages.Clear()
        OpenInTextMatch(empty, empty)
        ' The message is the full path followed by " is blank".
        Assert.Contains(empty & " is blank", App.Messages)
    End Sub
End Class
