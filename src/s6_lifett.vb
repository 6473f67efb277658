''' <summary>
''' Loads per-age rows from a delimited file or the clipboard into lstdata, lets the user pick one
''' column of death probabilities, and builds a life table from it in lifett. The field c holds the
''' chosen mortality column's index, or -1 when none is chosen, and each action that reloads the
''' data or drops rows or columns resets it. sltcolumn carries the column clicked in
''' lstdata_ColumnClick to the menu handlers that menu opens. A table is computed only after
''' chkInputs passes, either from the Run button or right after a column is chosen. Most changes to
''' data or inputs clear lifett, so the shown table follows the current data. wrtR4lifett builds the
''' same calculation as R script text, and btnsave_Click writes the shown table as tab-separated
''' text.
''' </summary>
Public Class s6_lifett

    ''' <summary>
    ''' Index of the lstdata column last clicked; set by lstdata_ColumnClick and read by
    ''' deleteColumn, changeName and setColumnMortality.
    ''' </summary>
    Dim sltcolumn As Integer
    ''' <summary>
    ''' Index of the mortality column among lstdata subitems, or -1 when none is chosen; calculate
    ''' reads each age's q from it.
    ''' </summary>
    Dim c As Integer

    Private Sub s6_lifett_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstdata.Items.Clear()
        mortalityfile.Text = ""
        lifett.Items.Clear()
        c = -1

        ' Sizes the form to 90% of the working area, then raises each side to 1050 by 750 only
        ' when the screen is large enough to hold that.
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width * 0.9
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height * 0.9
        If Me.Width < 1050 And Screen.PrimaryScreen.WorkingArea.Width >= 1050 Then
            Me.Width = 1050
        End If
        If Me.Height < 750 And Screen.PrimaryScreen.WorkingArea.Height >= 750 Then
            Me.Height = 750
        End If
    End Sub

    Private Sub s6_lifett_sizeChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Pins the splitter 111 pixels from its edge after every resize, so the first pane keeps a
        ' fixed size.
        SplitContainer1.SplitterDistance = 111
    End Sub

    Private Sub btnbrowsefile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbrowsefile.Click
        Dim thePath As String
        ' The borrowed dialog's file name is cleared first, so a cancelled dialog leaves an empty
        ' path and the handler exits.
        a1_newproject.OpenFileDialog1.FileName = ""
        a1_newproject.OpenFileDialog1.Filter = "Text file(*.txt,*.dat,*.csv,*.xls)|*.txt;*.csv;*.dat;*.xls"
        a1_newproject.OpenFileDialog1.ShowDialog()
        thePath = a1_newproject.OpenFileDialog1.FileName.ToString()
        If thePath = "" Then Exit Sub
        If showdata(thePath) Then
            mortalityfile.Text = thePath
        End If
        lifett.Items.Clear()
    End Sub

    ''' <summary>
    ''' Loads datafile into lstdata, with the first line as column titles, and returns True on
    ''' success. It returns False when the file is missing, has fewer than three lines or fails the
    ''' format check, and in the last two cases lstdata has already been emptied.
    ''' </summary>
    Function showdata(datafile As String)
        If Not (System.IO.File.Exists(datafile)) Then
            Return False
        End If
        lstdata.Items.Clear()
        lstdata.Columns.Clear()
        c = -1
        ' count lines
        Dim eachLine(200) As String
        ' Starts with room for 201 lines; past that the array grows by one slot per line, so the
        ' next index is always in range.
        Dim reader As New System.IO.StreamReader(datafile)
        Dim nLine = 0
        While reader.Peek <> -1
            eachLine(nLine) = reader.ReadLine
            nLine = nLine + 1
            If nLine > 200 Then
                ReDim Preserve eachLine(nLine)
            End If
        End While
        reader.Close()
        ' check the fomart
        If nLine < 3 Then
            Return False
        End If
        Dim dlmTxt = getDelim(eachLine(0))
        Dim header() = Split(allsubs.StrmultipleSpace2oneSpace(eachLine(0)), dlmTxt)
        Dim dataline1() = Split(allsubs.StrmultipleSpace2oneSpace(eachLine(1)), dlmTxt)
        Dim dataline2() = Split(allsubs.StrmultipleSpace2oneSpace(eachLine(2)), dlmTxt)
        ' After runs of spaces are collapsed, the header and first two data lines must split into
        ' the same number of fields; e.g. "Age,q" with "0,0.02" and "1,0.001" passes, while a
        ' third field on any one of them fails.
        If UBound(dataline1) <> UBound(dataline2) Or UBound(header) <> UBound(dataline1) Then
            MsgBox("Wrong file format!")
            Return False
        End If
        ' show data
        Dim numField As Integer = getlvwColumn(allsubs.StrmultipleSpace2oneSpace(eachLine(0)), dlmTxt, False)
        For i As Integer = 1 To nLine - 1
            showdataline(allsubs.StrmultipleSpace2oneSpace(eachLine(i)), dlmTxt, numField)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns R script text that builds the life table from column qtxt of a data frame WD, with
    ''' f0, f1 and l0 pasted in as literals. In the script, each age's person-years are the start
    ''' count minus f times the unrounded deaths. TY is the reverse cumulative sum of those plus the
    ''' survivors after the last age. The table is written to outfile.txt and, tab-separated, to
    ''' outfile.xls in a folder built from a0.wkpath and outfile.
    ''' </summary>
    Function wrtR4lifett(ByVal f0 As String, f1 As String, l0 As String, qtxt As String, outfile As String) As String
        Dim tmp As String = ""
        tmp = tmp & vbCrLf & "q<-WD[,""" & qtxt & """];n <- length(q);p <- 1 - q"
        tmp = tmp & vbCrLf & "m <- d <- rep(0, n);l <- rep(0, n+1)"
        tmp = tmp & vbCrLf & "f <- rep(0.5, n);f[1]<- " & f0 & ";f[2]<-" & f1
        tmp = tmp & vbCrLf & "l[1]<-" & l0
        tmp = tmp & vbCrLf & "for (r in 1:n) {"
        tmp = tmp & vbCrLf & "  ndth <- l[r] * q[r]; d[r]<-round(ndth)"
        tmp = tmp & vbCrLf & "  m[r] <- round(l[r] - f[r]*ndth)"
        tmp = tmp & vbCrLf & "  l[r+1] <- l[r] - d[r]"
        tmp = tmp & vbCrLf & "}"
        tmp = tmp & vbCrLf & "TY <- rev(cumsum(rev(m))) + l[n+1]"
        tmp = tmp & vbCrLf & "l <- l[-(n+1)]; e <- TY/l"
        tmp = tmp & vbCrLf & "lifett <- cbind(l, d, p, q, m, TY, e)"
        tmp = tmp & vbCrLf & "colnames(lifett) <- c(""Start"", ""Death"", ""Survive rate"", ""Death rate"", ""Pyrs"", ""Total-pyrs"", ""Life exp."")"
        tmp = tmp & vbCrLf & "rownames(lifett) <- paste(""Age"",0:(n-1))"
        ' Backslashes are doubled because R reads a single one as an escape inside a string
        ' literal.
        tmp = tmp & vbCrLf & "setwd(""" & Replace(a0.wkpath & "\" & outfile, "\", "\\") & """)"

        tmp = tmp & vbCrLf & "sink(""" & outfile & ".txt"",split=FALSE)"
        tmp = tmp & vbCrLf & "lifett;sink()"
        tmp = tmp & vbCrLf & "tmp<-cbind((0:(n-1)),lifett);colnames(tmp)<-c(""Age"",colnames(lifett))"
        tmp = tmp & vbCrLf & "write.table(tmp,file=""" & outfile & ".xls"",col.names=TRUE,row.names=FALSE,sep=""\t"")"
        ' Removes the script's temporaries from the R workspace.
        tmp = tmp & vbCrLf & "rm(l,f,d,p,q,m,TY,e,lifett,tmp)"
        Return tmp
    End Function

    ''' <summary>
    ''' Builds the life table from column c of lstdata, taking one row per age in list order;
    ''' results go into lifett.
    ''' </summary>
    Private Sub calculate()
        Dim n As Integer = lstdata.Items.Count
        ' Arrays have upper bound n, so l(n), ty(n) and p(n) exist one step past the last age.
        Dim q(n), f(n), p(n) As Double
        ' Converted implicitly from text; the TextChanged handlers keep these numeric and at most
        ' 1.
        f(0) = txtf0.Text.Trim
        f(1) = txtf1.Text.Trim
        For i As Integer = 0 To n - 1
            q(i) = lstdata.Items.Item(i).SubItems(c).Text.Trim
            ' Every age from 2 on uses a fraction of 0.5.
            If i > 1 Then f(i) = 0.5
        Next
        Dim m(n), l(n), nd(n), ty(n) As Integer
        l(0) = txtl0.Text.Trim
        For i As Integer = 0 To n - 1
            ' Int(x + 0.5) rounds halves up. With l(0)=100000, q(0)=0.02 and f(0)=0.3, deaths are
            ' 2000, l(1)=98000 and person-years are 98000 + 0.3*2000 = 98600.
            nd(i) = Int(l(i) * q(i) + 0.5)
            l(i + 1) = l(i) - nd(i)
            m(i) = Int(l(i + 1) + nd(i) * f(i) + 0.5)
        Next
        ' Survivors past the last age count one person-year each and seed the backward total.
        ty(n) = l(n)
        p(n) = 1
        ' ty(i) sums person-years from age i on, and p is reused to hold life expectancy ty/l.
        ' Once the cohort reaches 0, ty is also 0 and the division gives NaN.
        For i = n - 1 To 0 Step -1
            ty(i) = m(i) + ty(i + 1)
            p(i) = ty(i) / l(i)
        Next
        lifett.Items.Clear()
        For i As Integer = 0 To n - 1
            ' Row order is age, start, deaths, survival rate, death rate, person-years, total
            ' person-years and life expectancy, which matches the header btnsave_Click writes.
            Dim newrow As New ListViewItem(i)
            newrow.SubItems.Add(l(i))
            newrow.SubItems.Add(nd(i))
            newrow.SubItems.Add(1 - q(i))
            newrow.SubItems.Add(q(i))
            newrow.SubItems.Add(m(i))
            newrow.SubItems.Add(ty(i))
            newrow.SubItems.Add(p(i))
            lifett.Items.Add(newrow)
        Next
    End Sub

    ''' <summary>
    ''' Shows a message for the first missing input and returns False; the range of the text box
    ''' values is kept by their TextChanged handlers.
    ''' </summary>
    Private Function chkInputs() As Boolean
        If c = -1 Then
            MsgBox("Please select mortality column!")
            Return (False)
        End If
        If txtf0.Text.Trim = "" Then
            MsgBox("Enter fraction of living for deaths of year 0")
            Return (False)
        End If
        If txtf1.Text.Trim = "" Then
            MsgBox("Enter fraction of living for deaths of year 1")
            Return (False)
        End If
        If txtl0.Text.Trim = "" Then
            MsgBox("Enter size of synthetic cohort")
            Return (False)
        End If
        If Not IsNumeric(c) Then Return False
        Return (True)
    End Function

    Private Sub btnrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrun.Click
        If chkInputs() Then
            calculate()
        End If
    End Sub

    Private Sub mortalityFile_dClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mortalityfile.DoubleClick
        MsgBox(mortalityfile.Text)
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub

    ''' <summary>
    ''' Builds the right-click menu from the current state: paste items only when the clipboard
    ''' holds text, and list actions only when rows exist.
    ''' </summary>
    Private Sub lstdata_rClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstdata.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        Dim popupmenu As New ContextMenuStrip
        Dim nseparater As Integer = 0
        If Windows.Forms.Clipboard.ContainsText() Then
            popupmenu.Items.Add("Paste text with column title", Nothing, New System.EventHandler(AddressOf pasteText))
            popupmenu.Items.Add("Paste text without column title", Nothing, New System.EventHandler(AddressOf pasteData))
            nseparater = 1
        End If
        If lstdata.Items.Count > 0 Then
            ' The separator goes in only when paste items sit above it.
            If nseparater > 0 Then popupmenu.Items.Add(New System.Windows.Forms.ToolStripSeparator)
            popupmenu.Items.Add("Clear all", Nothing, New System.EventHandler(AddressOf clearData))
            If lstdata.SelectedIndices.Count > 0 Then
                popupmenu.Items.Add("Delete selected lines", Nothing, New System.EventHandler(AddressOf delSltLines))
            End If
            ' Age insertion is offered only when no column is titled AGE, in any letter case.
            Dim chkage As Boolean = False
            For i = 0 To lstdata.Columns.Count - 1
                If StrComp(lstdata.Columns(i).Text, "AGE", vbTextCompare) = 0 Then
                    chkage = True
                    Exit For
                End If
            Next
            If chkage = False Then
                Dim numLine As Integer = lstdata.Items.Count
                popupmenu.Items.Add(New System.Windows.Forms.ToolStripSeparator)
                popupmenu.Items.Add("Insert AGE 0-" & numLine, Nothing, New System.EventHandler(AddressOf insertAge))
            End If
        End If
        popupmenu.Show(Cursor.Position, ToolStripDropDownDirection.Right)
    End Sub

    ''' <summary>
    ''' Offers clearing only when lifett has columns.
    ''' </summary>
    Private Sub lifett_rClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lifett.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        Dim popupmenu As New ContextMenuStrip
        Dim nseparater As Integer = 0
        If lifett.Columns.Count > 0 Then
            popupmenu.Items.Add("Clear life table", Nothing, New System.EventHandler(AddressOf clearLifett))
        End If
        popupmenu.Show(Cursor.Position, ToolStripDropDownDirection.Right)
    End Sub

    ''' <summary>
    ''' Full reset: rows, columns, table, file name and the mortality column choice.
    ''' </summary>
    Public Sub clearData()
        lstdata.Items.Clear()
        lstdata.Columns.Clear()
        lifett.Items.Clear()
        mortalityfile.Text = ""
        c = -1
    End Sub

    Public Sub clearLifett()
        lifett.Items.Clear()
    End Sub

    Private Sub delSltLines()
        For Each nextlv As ListViewItem In lstdata.SelectedItems()
            lstdata.Items.Remove(nextlv)
        Next
        ' In a single-line If every colon-joined statement is conditional, so columns and c are
        ' reset only when no rows remain.
        If lstdata.Items.Count = 0 Then lstdata.Columns.Clear() : c = -1
        lifett.Items.Clear()
    End Sub

    ''' <summary>
    ''' Picks the first delimiter found, trying tab, then comma, then space. With none found it
    ''' returns an empty string, which makes Split return the whole line as one field.
    ''' </summary>
    Public Function getDelim(ByVal txt As String) As String
        If InStr(txt, vbTab) > 0 Then
            getDelim = vbTab
        ElseIf InStr(txt, ",") > 0 Then
            getDelim = ","
        ElseIf InStr(txt, " ") > 0 Then
            getDelim = " "
        Else
            getDelim = ""
        End If
        Exit Function
    End Function

    ''' <summary>
    ''' Replaces the whole list with clipboard text whose first line holds column titles. Carriage
    ''' returns are dropped, so CRLF and LF line ends split the same way.
    ''' </summary>
    Public Sub pasteText()
        Dim pastetext As String = Windows.Forms.Clipboard.GetText().ToString.Trim
        If pastetext = "" Then Exit Sub
        ' firstly clear lstdata
        clearData()
        Dim eachLine() As String = Split(pastetext.Replace(vbCr, ""), vbLf)
        Dim dlmTxt = getDelim(eachLine(0))
        Dim numField As Integer = getlvwColumn(allsubs.StrmultipleSpace2oneSpace(eachLine(0)), dlmTxt, False)
        For i As Integer = 1 To UBound(eachLine)
            showdataline(allsubs.StrmultipleSpace2oneSpace(eachLine(i)), dlmTxt, numField)
        Next
        lifett.Items.Clear()
    End Sub

    ''' <summary>
    ''' Appends clipboard lines as data rows, including the first. With existing columns, rows are
    ''' cut to that width; otherwise columns V1, V2, ... are made from the first line's field count.
    ''' </summary>
    Public Sub pasteData()
        Dim pastetext As String = Windows.Forms.Clipboard.GetText().ToString.Trim
        If pastetext = "" Then Exit Sub
        Dim eachLine() As String = Split(pastetext.Replace(vbCr, ""), vbLf)
        Dim dlmTxt = getDelim(eachLine(0))
        Dim numField As Integer = 0
        If lstdata.Columns.Count > 0 Then
            numField = lstdata.Columns.Count - 1
        Else
            numField = getlvwColumn(allsubs.StrmultipleSpace2oneSpace(eachLine(0)), dlmTxt, True)
        End If
        For i As Integer = 0 To UBound(eachLine)
            showdataline(allsubs.StrmultipleSpace2oneSpace(eachLine(i)), dlmTxt, numField)
        Next
        lifett.Items.Clear()
    End Sub

    ''' <summary>
    ''' Adds Age as the last column and gives row i the value i, so rows are taken as ages 0 upward
    ''' in list order.
    ''' </summary>
    Private Sub insertAge()
        lstdata.Columns.Add("Age")
        For i As Integer = 0 To lstdata.Items.Count - 1
            lstdata.Items.Item(i).SubItems.Add(i)
        Next
    End Sub

    ''' <summary>
    ''' Clears lifett, adds one lstdata column per field and returns the fields' upper bound; e.g.
    ''' "Age q" split on a space adds two columns and returns 1. Empty text adds none and returns 0.
    ''' </summary>
    Public Function getlvwColumn(ByVal vnametxt As String, ByVal dlm As String, ByVal line1txt As Boolean) As Integer
        lifett.Items.Clear()
        getlvwColumn = 0
        If vnametxt = "" Then Exit Function
        Dim tmp() As String = Split(vnametxt, dlm)
        getlvwColumn = UBound(tmp)
        For i As Integer = 0 To getlvwColumn
            If Not line1txt Then
                lstdata.Columns.Add(tmp(i))
            Else
                lstdata.Columns.Add(Trim("V" & i + 1))
            End If
        Next
    End Function

    ''' <summary>
    ''' Adds one row with the first field as item text and up to nfld more as subitems. Empty lines
    ''' are skipped, short lines give short rows, and extra fields are dropped; e.g. with nfld=2,
    ''' "0,0.01,5,7" keeps 0, 0.01 and 5.
    ''' </summary>
    Public Sub showdataline(ByVal datatxt As String, ByVal dlm As String, ByVal nfld As Integer)
        On Error Resume Next
        If datatxt = "" Then Exit Sub
        Dim tmp() As String = Split(datatxt, dlm)
        Dim numf As Integer = System.Math.Min(nfld, UBound(tmp))
        Dim newrow As New ListViewItem(tmp(0))
        For i As Integer = 1 To numf
            newrow.SubItems.Add(tmp(i))
        Next
        lstdata.Items.Add(newrow)
    End Sub

    ''' <summary>
    ''' Column menu appears only when rows exist. Deletion is offered only when more than one column
    ''' remains, and the mortality option only when ismortality accepts the column.
    ''' </summary>
    Private Sub lstdata_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstdata.ColumnClick
        If lstdata.Items.Count < 1 Then Exit Sub
        sltcolumn = e.Column
        Dim popupmenu As New ContextMenuStrip
        If sltcolumn >= 0 Then
            If lstdata.Columns.Count > 1 Then
                popupmenu.Items.Add("Delete this column", Nothing, New System.EventHandler(AddressOf deleteColumn))
            End If
            popupmenu.Items.Add("Change column title", Nothing, New System.EventHandler(AddressOf changeName))
            If ismortality(sltcolumn) Then
                popupmenu.Items.Add("Use this column as mortality", Nothing, New System.EventHandler(AddressOf setColumnMortality))
            End If
        End If
        popupmenu.Show(Cursor.Position, ToolStripDropDownDirection.Right)
    End Sub

    Public Sub deleteColumn()
        If MsgBox("Do you want to delete this column?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' The column is removed from the headers and from each row's subitems at the same index,
        ' so the two stay aligned.
        lstdata.Columns.RemoveAt(sltcolumn)
        For i As Integer = 0 To lstdata.Items.Count - 1
            lstdata.Items.Item(i).SubItems.RemoveAt(sltcolumn)
        Next
        ' The mortality column goes with it, or moves left with the columns after it.
        If c = sltcolumn Then c = -1 Else If c > sltcolumn Then c = c - 1
        lifett.Items.Clear()
    End Sub

    ''' <summary>
    ''' InputBox returns an empty string on cancel, so a cancel or an unchanged title leaves the
    ''' column as it is.
    ''' </summary>
    Public Sub changeName()
        Dim newname As String = InputBox("Please enter new column title ==>", , lstdata.Columns.Item(sltcolumn).Text, -1, -1)
        If newname > "" And StrComp(newname, lstdata.Columns.Item(sltcolumn).Text) <> 0 Then
            lstdata.Columns.Item(sltcolumn).Text = newname
        End If
    End Sub

    ''' <summary>
    ''' Returns True when every row's value in theCol is numeric and not above 1; negatives pass,
    ''' and a list with no rows returns True. The string is converted to a number for the comparison
    ''' with 1.
    ''' </summary>
    Private Function ismortality(theCol As Integer)
        Dim tmp As String = ""
        Dim i As Integer = 0
        Dim rtn As Boolean = True
        While i < lstdata.Items.Count
            tmp = lstdata.Items.Item(i).SubItems(theCol).Text.Trim
            If Not IsNumeric(tmp) Then
                rtn = False
                Exit While
            ElseIf tmp > 1 Then
                rtn = False
                Exit While
            End If
            i = i + 1
        End While
        ismortality = rtn
    End Function

    ''' <summary>
    ''' Moves the "*" marker from the previous mortality column to the clicked one, sets c, and
    ''' computes the table at once when the other inputs are complete.
    ''' </summary>
    Private Sub setColumnMortality()
        If c >= 0 Then
            lstdata.Columns.Item(c).Text = lstdata.Columns.Item(c).Text.Replace("*", "")
        End If
        c = sltcolumn
        lstdata.Columns.Item(c).Text = "*" & lstdata.Columns.Item(c).Text.Replace("*", "")
        If chkInputs() Then
            calculate()
        End If
    End Sub

    ''' <summary>
    ''' Non-numeric text, empty included, becomes 100000; anything else is rounded half up, e.g.
    ''' 12.6 becomes 13. The reassignment raises this event again, and the second pass leaves the
    ''' now-integer text as it is.
    ''' </summary>
    Private Sub txtl0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtl0.TextChanged
        Dim tmp As String = txtl0.Text.Trim
        If Not IsNumeric(tmp) Then
            txtl0.Text = 100000
        Else
            txtl0.Text = Int(tmp + 0.5)
        End If
        lifett.Items.Clear()
    End Sub

    ''' <summary>
    ''' Non-numeric text or values above 1 reset to 0.3. That reset fires this handler again, and
    ''' its valid branch then clears lifett.
    ''' </summary>
    Private Sub txtf0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtf0.TextChanged
        Dim tmp As String = txtf0.Text.Trim
        If Not IsNumeric(tmp) Then
            txtf0.Text = 0.3
        ElseIf tmp > 1 Then
            txtf0.Text = 0.3
        Else
            lifett.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Same rule as txtf0 with 0.4 as the reset value.
    ''' </summary>
    Private Sub txtf1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtf1.TextChanged
        Dim tmp As String = txtf1.Text.Trim
        If Not IsNumeric(tmp) Then
            txtf1.Text = 0.4
        ElseIf tmp > 1 Then
            txtf1.Text = 0.4
        Else
            lifett.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Reuses the open dialog with CheckFileExists off to pick a path, then overwrites that file
    ''' with a header row and one tab-joined line per table row.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If lifett.Items.Count < 1 Then Exit Sub
        a1_newproject.OpenFileDialog1.Reset()
        a1_newproject.OpenFileDialog1.CheckFileExists = False
        a1_newproject.OpenFileDialog1.ValidateNames = True
        a1_newproject.OpenFileDialog1.FileName = ""
        a1_newproject.OpenFileDialog1.Title = "Save to a file"
        a1_newproject.OpenFileDialog1.ShowDialog()
        Dim thePath As String = a1_newproject.OpenFileDialog1.FileName.Trim
        If thePath = "" Then Exit Sub
        Dim writer As New System.IO.StreamWriter(thePath, False)
        Dim datatxt As String = "Age" & vbTab & "Start" & vbTab & "Death" & vbTab & "Survival %" & vbTab & "Death %"
        datatxt = datatxt & vbTab & "Person years" & vbTab & "Total person years" & vbTab & "Life expectancy"
        writer.WriteLine(datatxt)
        For i As Integer = 0 To lifett.Items.Count - 1
            datatxt = lifett.Items.Item(i).SubItems(0).Text.Trim
            For j As Integer = 1 To lifett.Columns.Count - 1
                datatxt = datatxt & vbTab & lifett.Items.Item(i).SubItems(j).Text.Trim
            Next
            writer.WriteLine(datatxt)
        Next
        writer.Close()
        MsgBox(thePath & " saved")
    End Sub
End Class
