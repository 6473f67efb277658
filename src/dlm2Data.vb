' Loads delimited text lines from a file or from pasted clipboard text into a list box. The user
' picks a header line and first and last data lines, and the form previews the parsed fields in a
' list view. Columns there can be hidden, renamed or reordered, and the result is either written
' as a new tab-delimited file or described to getCode4Import for direct import. loadTxtFile or
' pasteText fills txtline and lsttxtline in step, setvarname, setobs1 and setobsn build lvw
' through showlvwColumn and showdata, and save2new reads the final column layout. The shared
' fields varline, obs1line, lastline, linesRead, txtdelim and delColumns carry the choices between
' these steps. The delimiter must be settled before any columns are built, and it is locked while
' columns exist.
Imports System
Imports System.IO
Imports System.IO.StreamReader

Public Class dlm2Data
    ''' <summary>
    ''' txtfname holds the loaded file path; an empty value means the lines were pasted or nothing
    ''' is loaded, which several menus and the save logic test.
    ''' </summary>
    Dim txtfname, outxlsname As String
    Dim projAction As Integer         ' 0-add new data/var to existing dst, 1-add new data/var to new dst 
    ''' <summary>
    ''' varline and obs1line are lsttxtline indexes with -1 meaning not chosen; lastline 0 means no
    ''' last line; linesRead is the highest valid index of txtline.
    ''' </summary>
    Dim varline, obs1line, lastline, linesRead As Integer
    Dim txtdelim As String
    ''' <summary>
    ''' varname is filled from index 1 up to nInputCol so that name k matches lvw column k;
    ''' delColumns is a space-separated list of hidden lvw column indexes, such as " 2 5".
    ''' </summary>
    Dim varname(1000) As String, txtline() As String, delColumns As String
    ''' <summary>
    ''' readAll is False when a big file was stopped after 1000 lines; rowChanged (lines deleted)
    ''' and fldChange (quotes stripped or columns deleted) force save2new to write a new file.
    ''' </summary>
    Dim readAll, overwrite, rowChanged, fldChange As Boolean
    ''' <summary>
    ''' nOutCol counts the columns not deleted; sltcolumn is the lvw column last clicked, which
    ''' deleteColumn and changeName act on.
    ''' </summary>
    Dim nOutCol, nInputCol, sltcolumn As Integer
    Sub New()
        ' this call is required by the Windows form designer.
        InitializeComponent()
        ' add any initialization after the initializecomponent() call.
    End Sub
    Private Sub mybase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form takes 90% of the working area, is widened to 1050x750 only when the screen has
        ' that much room, and is then placed in the bottom-right corner.
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width * 0.9
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height * 0.9
        If Me.Width < 1050 And Screen.PrimaryScreen.WorkingArea.Width >= 1050 Then Me.Width = 1050
        If Me.Height < 750 And Screen.PrimaryScreen.WorkingArea.Height >= 750 Then Me.Height = 750
        Me.SetDesktopLocation(Screen.PrimaryScreen.WorkingArea.Width - Me.Width, Screen.PrimaryScreen.WorkingArea.Height - Me.Height)
        txtfname = "" : overwrite = False : rowChanged = False : fldChange = False
        inCols.Text = "" : outCols.Text = "" : outRecords.Text = ""
    End Sub
    ''' <summary>
    ''' Resets the input side: the list box, the column count and the file name, so the same path
    ''' can be loaded again; idx is not used.
    ''' </summary>
    Sub initialRead(ByVal idx As Integer)
        ' initial two variable:
        lsttxtline.Items.Clear() : nInputCol = 0
        readAll = False : txtfname = "" : rowChanged = False : fldChange = False
        inFname.Text = ""
    End Sub

    ' initial read:
    Sub initialSave(ByVal idx As Integer)
        ' initial variables related to dataset in lvw:
        txtdelim = "" : varline = -1 : obs1line = -1 : lastline = 0
        ' The delimiter is cleared too, so the next header is detected afresh; delColumns is
        ' emptied because its indexes refer to the lvw columns removed below.
        nOutCol = 0 : delColumns = "" : outRecords.Text = ""
        menuOfname.Visible = False
        lvw.Items.Clear() : lvw.Columns.Clear()
    End Sub

    ' read the input file to listbox:
    Sub loadTxtFile(ByVal thetxtfile As String, ByVal action As Integer)

        ' projAction and the shown name are updated before the early exit, so asking for the
        ' already loaded file (case-insensitive) changes only these two.
        projAction = action : inFname.Text = thetxtfile
        ' if current file has been read, exit sub:
        If StrComp(thetxtfile, txtfname, CompareMethod.Text) = 0 And thetxtfile > "" Then Exit Sub

        If thetxtfile > "" Then
            If Not File.Exists(thetxtfile) Then MsgBox("File not exist!") : Exit Sub
            ' show the time of importing text file:
            Dim CanAccess As Boolean = False
            ' If StreamReader cannot open the file, for example because another program holds it,
            ' control jumps to label 100 with CanAccess still False.
            On Error GoTo 100
            Dim sr As StreamReader = New StreamReader(thetxtfile) : CanAccess = True
100:
            If Not CanAccess Then
                MsgBox("File is open, please close it and read it again!")
                ' Actions 0 and 1 close the form when the file is locked; higher actions keep it
                ' open.
                If projAction < 2 Then Me.Close()
                Exit Sub
            End If
            ' Both sides are reset before txtfname is recorded, so later calls with this path exit
            ' early.
            initialRead(projAction) : initialSave(projAction) : txtfname = thetxtfile
            outxlsname = fname2name(thetxtfile) & "_new.xls"
            txtline = Nothing : readAll = False
            Dim inFinfo As FileInfo = New FileInfo(thetxtfile)
            ' Files over 1,000,000 bytes are read one line at a time so the user can stop after
            ' 1000 lines; smaller files are read in one go.
            If inFinfo.Length > 1000000 Then
                Dim lnct As Integer = 0 : ReDim txtline(1000) : Dim lnct2 As Integer = 1
                Do While sr.Peek <> -1
                    txtline(lnct) = sr.ReadLine() : lsttxtline.Items.Add(txtline(lnct)) : lnct = lnct + 1
                    ' The question is asked only once; answering No ends reading with 1000 lines
                    ' and readAll left False, which the save logic later checks.
                    If lnct = 1000 And readAll = False Then
                        If MsgBox("File is too big, 1000 lines had been read, do you want to read all lines?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Do
                        readAll = True
                    End If
                    If lnct > 100000 Then
                        ReDim Preserve txtline(lnct)
                    ElseIf lnct > 10000 Then
                        ReDim Preserve txtline(100000)
                    ElseIf lnct > 1000 Then
                        ReDim Preserve txtline(10000)
                    End If
                    inFname.Text = thetxtfile & " " & lnct & " lines" : StatusStrip1.Refresh()
                Loop
                ' lnct is a count, so the last filled index is lnct - 1.
                linesRead = lnct - 1
            Else
                ' CRLF is turned into LF before splitting; for example, "a" CRLF "b" LF gives "a",
                ' "b", "" with linesRead 2, and the trailing "" is trimmed below.
                readAll = True : txtline = Split(sr.ReadToEnd().Replace(vbCrLf, vbLf), vbLf) : linesRead = UBound(txtline)
                For i = 0 To linesRead : lsttxtline.Items.Add(txtline(i)) : Next
            End If
            ' Trailing empty lines are dropped from the listbox. txtline keeps them, and linesRead
            ' moves down past them (to -1 for an empty file).
            Do Until linesRead < 0 OrElse txtline(linesRead) <> ""
                lsttxtline.Items.RemoveAt(linesRead) : linesRead = linesRead - 1
            Loop
            sr.Close()
            ' The label reads "lines" when the whole file was read and "lines read" when reading
            ' stopped early.
            If readAll Then
                inFname.Text = thetxtfile & " " & lsttxtline.Items.Count & " lines"
            Else
                inFname.Text = thetxtfile & " " & lsttxtline.Items.Count & " lines read"
            End If
            StatusStrip1.Refresh()

        Else ' adding variable
            ' An empty path starts an empty import; the output name is projname with "_data.xls"
            ' for action 0 or "_tmpadd.xls" for action 1, and other actions keep the current name.
            initialRead(projAction) : initialSave(projAction)
            If projAction = 0 Then outxlsname = a0.projname & "_data.xls"
            If projAction = 1 Then outxlsname = a0.projname & "_tmpadd.xls"
        End If
        enableSave()

    End Sub
    Private Sub getVarname_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles getVarname.Click
        setvarname()
    End Sub
    Private Sub getObs1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles getObs1.Click
        setobs1()
    End Sub
    Private Sub getObsn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles getObsn.Click
        setobsn()
    End Sub
    Private Sub clearLines_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles clearLines.Click
        delAllLines()
    End Sub
    Private Sub delVarname_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles delVarname.Click
        clearvarname()
    End Sub
    ' read the contents of line to the lvw (listview), line is the line number in lsttxtline:
    Sub setvarname()
        ' Choosing a header discards the previewed rows and any first or last data line, then
        ' rebuilds the columns from that line's names.
        If lsttxtline.SelectedIndex < 0 Then Exit Sub
        lvw.Items.Clear() : lvw.Columns.Clear()
        varline = lsttxtline.SelectedIndex : obs1line = -1 : lastline = 0
        showlvwColumn(txtline(varline), False)
    End Sub
    Sub setobs1()
        ' The first data line must lie below the header; with no header, varline is -1, so any
        ' selected line passes.
        If lsttxtline.SelectedIndex <= varline Then Exit Sub
        lvw.Items.Clear() : obs1line = lsttxtline.SelectedIndex : lastline = 0
        ' With no header, columns are created from the data line itself, named V1..Vn by its field
        ' count.
        If lvw.Columns.Count = 0 Then
            showlvwColumn(txtline(obs1line), True) : varline = -1
        End If
        ' lvw was just emptied, so showdata rebuilds rows from obs1line onward.
        showdata()
    End Sub
    ' set the line number as the last line of data, lsttxtline index, = line + 1 
    Sub setobsn()
        ' The last line may not precede the first data line, and choosing the current last line
        ' again does nothing.
        If lsttxtline.SelectedIndex < obs1line Then Exit Sub
        If lsttxtline.SelectedIndex = lastline Then Exit Sub
        ' For a partly read file, the user is warned that the chosen line may not be the file's
        ' real end.
        If readAll = False Then
            If MsgBox("There are more records in the file, do you want to set the last record?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        lastline = lsttxtline.SelectedIndex
        ' lvw is not cleared here, so showdata adds or removes only the rows between the old and
        ' new end.
        showdata()
    End Sub
    ' delete all data lines of lvw (selected lines from lsttxtline), keep the varline in lsttxtline:
    Sub delAllLines()
        initialSave(projAction)
    End Sub
    ' delete variable names from lsttxtline:
    Sub clearvarname()
        initialSave(projAction)
    End Sub
    ' get the delimeter:
    Function getDelim(ByVal txt As String) As String
        ' Tab, then comma, then space is tried, and the first one found wins; "a b,c" is therefore
        ' read as comma-delimited. If none is found the user is asked, and an empty answer returns
        ' "".
        getDelim = ""
        dlmTab.Checked = False : dlmComma.Checked = False : dlmSpace.Checked = False : dlmOther.Checked = False
        If InStr(txt, vbTab) > 0 Then
            dlmTab.Checked = True : getDelim = vbTab
        ElseIf InStr(txt, ",") > 0 Then
            dlmComma.Checked = True : getDelim = ","
        ElseIf InStr(txt, " ") > 0 Then
            dlmSpace.Checked = True : getDelim = " "
        Else
            Dim userdlm As String = InputBox("Please enter the delimiter ===>", "Read text file").Trim()
            If userdlm > "" Then
                getDelim = userdlm : dlmOther.Checked = True : dlmOther.Text = "Other: " & userdlm
            End If
        End If
    End Function
    ' set the replacement for the dlm:
    Function setDLMrep(ByVal dlm As String) As String
        ' Delimiters inside quotes become a space for tab or comma and "-" for space; any other
        ' delimiter maps to "", so it is dropped.
        setDLMrep = ""
        If dlm = vbTab Or dlm = "," Then setDLMrep = " "
        If dlm = " " Then setDLMrep = "-"
    End Function
    ' remove the delim in quoted string, replace the dlm with a space:
    Function removeQuotedDlm(ByVal txtline As String, ByVal dlm As String, ByVal dlmrep As String) As String
        ' InStr positions are 1-based and 0 means not found; any quote sets the form-level
        ' fldChange, which makes save2new write a new file.
        Dim f1bk As Integer = InStr(1, txtline, Chr(34), CompareMethod.Text) ' 1st quote
        Dim f2bk As Integer = 0, s1rp As String = ""
        If f1bk = 0 Then
            removeQuotedDlm = txtline : Exit Function
        Else
            fldChange = True
        End If
        f2bk = InStr(f1bk + 1, txtline, Chr(34), CompareMethod.Text)
        ' Each pair of quotes is removed and the delimiters between them are replaced; with comma,
        ' 1,"a,b",2 becomes 1,a b,2. The scan restarts at 1 because the removed quotes no longer
        ' exist.
        Do Until f1bk = 0 Or f2bk = 0
            If f2bk - f1bk = 1 Then
                s1rp = ""
            Else
                s1rp = Mid(txtline, f1bk + 1, f2bk - f1bk - 1).Replace(dlm, dlmrep)
            End If
            txtline = Mid(txtline, 1, f1bk - 1) & s1rp & Mid(txtline, f2bk + 1)
            f1bk = InStr(1, txtline, Chr(34), CompareMethod.Text) : f2bk = InStr(f1bk + 1, txtline, Chr(34), CompareMethod.Text)
        Loop
        ' A leftover unmatched quote becomes dlmrep, and every apostrophe is removed.
        removeQuotedDlm = txtline.Replace(Chr(34), dlmrep).Replace("'", "")
    End Function
    ' show the column header of lvw (variable name/chinese label) from line linenumber parameter:
    Sub showlvwColumn(ByVal vnametxt As String, ByVal obs1txt As Boolean)
        Dim vname() As String, i As Integer, dlmrep As String
        ' A blank line builds no columns; the delimiter is detected from this line only if none
        ' was chosen from the menu.
        vnametxt = Trim(vnametxt) : If vnametxt = "" Then Exit Sub
        If txtdelim = "" Then txtdelim = getDelim(vnametxt)
        If txtdelim = "" Then MsgBox("Please set delimiter first!") : Exit Sub
        dlmrep = setDLMrep(txtdelim)
        ' Splitting happens after quoted delimiters are neutralised; "id,name,age" gives nInputCol
        ' = 3.
        vname = Split(removeQuotedDlm(vnametxt, txtdelim, dlmrep), txtdelim)
        nInputCol = UBound(vname) + 1 : nOutCol = nInputCol
        inCols.Text = "Input columns: " & nInputCol : outCols.Text = "Output columns: " & nOutCol
        For i = 1 To nInputCol
            ' Header text becomes names through str2varname, and a blank result falls back to V
            ' plus the position; for a data line all names are V1..Vn.
            If obs1txt = False Then
                varname(i) = str2varname(vname(i - 1), 25, "V", True)
                If varname(i).Trim = "" Then varname(i) = "V" & i
            Else
                varname(i) = "V" & i
            End If
        Next
        With lvw.Columns
            ' Column 0 is a blank-titled column above the row number that showdata puts first, so
            ' field k sits in lvw column k.
            .Clear() : .Add(" ")
            For i = 1 To nInputCol : .Add(varname(i)) : Next
        End With

    End Sub
    ' show the value of lvw (data values) from obs1line parameter:
    Sub showdata()
        ' Any failing statement is skipped, and processing continues with the next one.
        On Error Resume Next

        ' Start after the rows already shown, so repeated calls append; with obs1line 1 and 5
        ' rows, reading resumes at index 6. The end is linesRead, or lastline when it is set and
        ' smaller.
        Dim obs1 As Integer = lvw.Items.Count + obs1line, lastline1 As Integer = linesRead
        If lastline > 0 Then lastline1 = Math.Min(lastline1, lastline)
        Dim dlmrep As String = setDLMrep(txtdelim)
        Dim nerr As Integer = 0, errline As String = "", ftxtline As String = ""
        Dim nblank As Integer = 0
        ' If the new end lies before the start, rows are removed repeatedly at the position of the
        ' new end, shrinking the view toward lastline.
        If lastline1 >= obs1 Then
            For i = obs1 To lastline1
                If txtline(i).Trim > "" Then
                    ftxtline = removeQuotedDlm(txtline(i), txtdelim, dlmrep) : Dim sfld() As String = Split(ftxtline, txtdelim)
                    ' The row label counts from the first data line starting at 1, so skipped
                    ' blank lines leave gaps in the numbering.
                    Dim it As New ListViewItem(CStr(i - obs1line + 1)) ' add the ID number as 1st column of listview
                    For j = 0 To UBound(sfld)
                        it.SubItems.Add(sfld(j))
                    Next
                    ' A line whose field count differs from the header's is still shown, but its
                    ' row number is collected for the warning.
                    If UBound(sfld) + 1 <> nInputCol And nInputCol > 0 Then
                        nerr = nerr + 1 : errline = errline & " " & i - obs1line + 1
                    End If
                    lvw.Items.Add(it)
                Else
                    nblank = nblank + 1
                End If
            Next
        Else
            For i = lastline1 To obs1
                lvw.Items.RemoveAt(lastline1 - obs1line + 1)
            Next
        End If
        If nerr > 0 Then
            MsgBox(nerr & " lines had different number of fields, line number:" & vbCrLf & errline)
        End If
        If nblank > 0 Then
            MsgBox(nblank & " blank lines removed")
        End If
        enableSave()

    End Sub
    Private Sub btnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSave.Click
        save2new()
    End Sub
    Private Sub lvw_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvw.ColumnClick
        ' Column 0 holds row numbers and gets no entries; deleting is offered only while a data
        ' column besides it exists.
        sltcolumn = e.Column : Dim rClick As New ContextMenuStrip()
        If sltcolumn > 0 Then
            If lvw.Columns.Count > 1 Then rClick.Items.Add("Delete this column", Nothing, Sub() deleteColumn())
            rClick.Items.Add("Change column title", Nothing, Sub() changeName())
        End If
        rClick.Show(Cursor.Position, ToolStripDropDownDirection.Right)
    End Sub
    Sub deleteColumn()
        If MsgBox("Do you want to delete: " & lvw.Columns(sltcolumn).Text & "?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' The column is hidden by zero width rather than removed, so the indexes of other columns
        ' and subitems stay valid for save2new.
        nOutCol = nOutCol - 1
        delColumns = delColumns & " " & sltcolumn
        lvw.Columns(sltcolumn).Width = 0
        fldChange = True
        outCols.Text = "Output columns: " & nOutCol
    End Sub
    Sub changeName()
        Dim newColName As String = InputBox("Please enter new column title ==>", "", lvw.Columns(sltcolumn).Text)
        ' The title changes only for a non-empty name that differs other than by case; renaming
        ' does not set fldChange.
        If newColName > "" And StrComp(newColName, lvw.Columns(sltcolumn).Text, CompareMethod.Text) <> 0 Then lvw.Columns(sltcolumn).Text = newColName
    End Sub
    Private Sub lvw_ColumnWidthChange(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles lvw.ColumnWidthChanging
        If Trim(delColumns) = "" Then Exit Sub
        ' The trailing space and the " n " pattern stop index 1 from matching 12; with delColumns
        ' " 2 12 ", a search for " 1 " finds nothing.
        If InStr(1, delColumns + " ", " " & e.ColumnIndex & " ") > 0 And e.NewWidth > 0 Then
            MsgBox(lvw.Columns(e.ColumnIndex).Text & " deleted!")
            e.Cancel = True : lvw.Columns(e.ColumnIndex).Width = 0
        End If
    End Sub
    Private Sub lvw_rClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvw.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        If lvw.Items.Count = 0 And lvw.Columns.Count = 0 Then Exit Sub
        Dim rClick As New ContextMenuStrip()
        ' Both entries call initialSave, which clears rows and columns alike.
        If lvw.Items.Count > 0 Then rClick.Items.Add("Clear all lines", Nothing, Sub() delAllLines())
        If lvw.Items.Count = 0 And lvw.Columns.Count > 0 Then rClick.Items.Add("Remove variable names (column titles)", Nothing, Sub() clearvarname())
        rClick.Show(Cursor.Position, ToolStripDropDownDirection.Right)
    End Sub
    Private Sub lsttxtline_rClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsttxtline.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        ' The menu is built from the current state: Paste only when no file is loaded, line roles
        ' by which of columns or rows exist, line deletion only for pasted text not yet previewed,
        ' and delimiter choices only before columns exist.
        If Not Clipboard.ContainsText() And lsttxtline.Items.Count = 0 Then Exit Sub
        Dim rClick As New ContextMenuStrip : Dim nmenu As Integer = 0
        If Clipboard.ContainsText() And txtfname = "" Then
            rClick.Items.Add("Paste", Nothing, Sub() pasteText()) : nmenu = nmenu + 1
        End If
        If lsttxtline.SelectedIndex >= 0 Then
            If lvw.Columns.Count = 0 Then
                ' A separator is added only when an earlier group put items in the menu.
                If nmenu > 0 Then rClick.Items.Add(New ToolStripSeparator)
                rClick.Items.Add("Set as variable names", Nothing, Sub() setvarname())
                rClick.Items.Add("Set as first data line", Nothing, Sub() setobs1())
                nmenu = nmenu + 1
            ElseIf lvw.Items.Count = 0 Then
                If nmenu > 0 Then rClick.Items.Add(New ToolStripSeparator)
                rClick.Items.Add("Set as first data line", Nothing, Sub() setobs1())
                nmenu = nmenu + 1
            ElseIf lvw.Items.Count > 0 Then
                If nmenu > 0 Then rClick.Items.Add(New ToolStripSeparator)
                rClick.Items.Add("Set as last data line", Nothing, Sub() setobsn())
                nmenu = nmenu + 1
            End If
        End If
        If lsttxtline.Items.Count > 0 And lvw.Items.Count = 0 And txtfname = "" Then
            If nmenu > 0 Then rClick.Items.Add(New ToolStripSeparator())
            If lsttxtline.SelectedItems.Count > 0 Then rClick.Items.Add("Delete selected data lines", Nothing, Sub() delSltTxtlines())
            rClick.Items.Add("Clear all data lines", Nothing, Sub() cleartxtlines())
            nmenu = nmenu + 1
        End If
        If lvw.Columns.Count = 0 And lsttxtline.Items.Count > 0 Then
            If nmenu > 0 Then rClick.Items.Add(New ToolStripSeparator())
            ' This entry has no handler and serves as a heading for the four choices.
            rClick.Items.Add("Set text delimiter to:")
            rClick.Items.Add("    Tab delimited", Nothing, Sub() setdlm2tab())
            rClick.Items.Add("    Comma delimited", Nothing, Sub() setdlm2comma())
            rClick.Items.Add("    Space delimited", Nothing, Sub() setdlm2space())
            rClick.Items.Add("    Other delimited", Nothing, Sub() setdlm2other())
        End If
        rClick.Show(Cursor.Position, ToolStripDropDownDirection.Right)
    End Sub
    Sub delSltTxtlines()
        Dim nselect As Integer = lsttxtline.SelectedItems.Count, lnum As Integer
        ' Removal runs from the highest selected index down, so the lower indexes still to be
        ' removed do not shift.
        For i = nselect To 1 Step -1
            lnum = lsttxtline.SelectedIndices(i - 1)
            lsttxtline.Items.RemoveAt(lnum)
        Next
        ' txtline is rewritten from the list box so index i matches list item i again; entries
        ' past the new count are bounded out by linesRead.
        For i = 0 To lsttxtline.Items.Count - 1
            txtline(i) = lsttxtline.Items(i).ToString
        Next
        rowChanged = True
        linesRead = lsttxtline.Items.Count - 1
        initialSave(projAction)
    End Sub
    Sub cleartxtlines()
        lsttxtline.Items.Clear() : initialRead(projAction) : initialSave(projAction)
    End Sub
    Sub pasteText()
        ' The trimmed clipboard text is split into lines and txtline is grown to hold all of them;
        ' with 3 items and 2 lines, the new upper bound is 4.
        Dim stxt As String = Clipboard.GetText().ToString().Trim()
        Dim stxtline() As String = Split(stxt.Replace(vbCrLf, vbLf), vbLf)
        ReDim Preserve txtline(lsttxtline.Items.Count + UBound(stxtline))
        For i = 0 To UBound(stxtline)
            ' Only non-blank lines are kept, each stored at its list box index so the two stay
            ' aligned.
            If Trim(stxtline(i)) > "" Then
                lsttxtline.Items.Add(stxtline(i)) : txtline(lsttxtline.Items.Count - 1) = stxtline(i)
            End If
        Next
        linesRead = lsttxtline.Items.Count - 1
        ' Old preview rows are dropped and the columns kept; linesRead now covers the pasted
        ' lines.
        lvw.Items.Clear()
    End Sub
    Private Sub dlmTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dlmTab.Click
        setdlm2tab()
    End Sub
    Private Sub dlmComma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dlmComma.Click
        setdlm2comma()
    End Sub
    Private Sub dlmSpace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dlmSpace.Click
        setdlm2space()
    End Sub
    Private Sub dlmOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dlmOther.Click
        setdlm2other()
    End Sub
    Sub setdlm2tab()
        ' The delimiter is locked once columns are built from it; clearing all four checks and
        ' then setting one makes them behave as a single choice.
        If lvw.Columns.Count > 0 Then Exit Sub
        dlmComma.Checked = False : dlmSpace.Checked = False : dlmOther.Checked = False : dlmTab.Checked = False
        txtdelim = vbTab
        dlmTab.Checked = True
    End Sub
    Sub setdlm2comma()
        If lvw.Columns.Count > 0 Then Exit Sub
        dlmComma.Checked = False : dlmSpace.Checked = False : dlmOther.Checked = False : dlmTab.Checked = False
        txtdelim = ","
        dlmComma.Checked = True
    End Sub
    Sub setdlm2space()
        If lvw.Columns.Count > 0 Then Exit Sub
        dlmComma.Checked = False : dlmSpace.Checked = False : dlmOther.Checked = False : dlmTab.Checked = False
        txtdelim = " "
        dlmSpace.Checked = True
    End Sub
    Sub setdlm2other()
        If lvw.Columns.Count > 0 Then Exit Sub
        dlmComma.Checked = False : dlmSpace.Checked = False : dlmOther.Checked = False : dlmTab.Checked = False
        Dim userdlm As String = InputBox("Please enter the delimiter ===>", "Read text file").Trim()
        ' An empty answer leaves every check cleared and txtdelim unchanged.
        If userdlm > "" Then
            txtdelim = userdlm : dlmOther.Checked = True : dlmOther.Text = "Other: " & userdlm
        End If
    End Sub
    Private Sub menuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPaste.Click
        pasteText()
    End Sub
    Private Sub menuOfname_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuOfname.Click
        Dim tmp As String = InputBox("Save to new file ==>", "Save file", outxlsname).Trim
        ' A blank answer keeps the current output name.
        If tmp = "" Then Exit Sub
        outxlsname = tmp : menuOfname.Text = "Save to: " & outxlsname
    End Sub
    Private Sub lsttxtline_mouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsttxtline.MouseLeave
        ToolTip1.Hide(lsttxtline)
    End Sub
    Private Sub lsttxtline_mouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsttxtline.MouseEnter
        If lsttxtline.Items.Count = 0 Then
            ToolTip1.Show("Copy and Paste text lines here", lsttxtline)
        ElseIf lvw.Columns.Count = 0 Then
            ToolTip1.Show("Select a line as variable name, first dataline/last dataline, right click here for menu", lsttxtline)
        End If
    End Sub
    Private Sub lvw_mouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw.MouseLeave
        ToolTip1.Hide(lvw)
    End Sub
    Private Sub lvw_mouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvw.MouseEnter
        If lsttxtline.Items.Count = 0 Then
            ToolTip1.Show("Copy and Paste text lines to left, and import the text to data here", lvw)
        ElseIf lvw.Columns.Count = 0 Then
            ToolTip1.Show("Select variable name line or first dataline in left, and import the text to data here", lvw)
        ElseIf lvw.Items.Count = 0 Then
            ToolTip1.Show("Select first dataline in left, and import the text to data here", lvw)
        Else
            ToolTip1.Show("Set last dataline, or right click for undo importing", lvw)
        End If
    End Sub

    Private Sub menuSave2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSave2.Click
        ' A new file is written only when rows exist and lines were changed, fields changed or the
        ' text was pasted; otherwise the form closes and getData2dst takes over.
        If lvw.Items.Count > 0 And (rowChanged Or fldChange Or txtfname = "") Then
            save2new()
        Else
            Me.Close() : a1_newproject.getData2dst()
        End If

    End Sub

    Private Sub menuFile_dropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFile.DropDownOpening
        menuPaste.Enabled = False : menuSave2.Enabled = False
        ' Paste is offered only when no file is loaded.
        If txtfname = "" Then menuPaste.Enabled = True
        If lvw.Items.Count > 0 And (txtfname = "" Or rowChanged Or fldChange) Then menuSave2.Text = "Save to: " & outxlsname
    End Sub

    Sub enableSave()
        menuOfname.Visible = False
        ' Uses the same test that sends save2new down its new-file branch.
        If lvw.Items.Count > 0 And (rowChanged Or fldChange Or txtfname = "") Then
            menuOfname.Visible = True : menuOfname.Text = "Save to: " & outxlsname
        End If
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        webshow.Show() : webshow.Focus()
        webshow.WebBrowser1.Navigate(a0.website & "/manuals/empower/dlm2data.htm")
    End Sub

    Sub save2new()
        ' Errors do not stop the save; failing statements are skipped.
        On Error Resume Next

        Dim txtdelim1 As String = txtdelim, txtfldrep As String = setDLMrep(txtdelim)
        Dim colIDtxt As String = "", overwrite As Boolean = False
        ' jsltcol maps display position to lvw column index, or -1 for a deleted column; if column
        ' 3 is dragged first and column 2 is deleted, jsltcol(1)=3, jsltcol(2)=1 and
        ' jsltcol(3)=-1.
        Dim jsltcol(lvw.Columns.Count) As Integer, nscol As Integer = 0
        Dim Ndelim As String = delColumns & " "

        For i = 1 To lvw.Columns.Count - 1
            ' column not been deleted:
            If InStr(1, Ndelim, " " & i & " ") = 0 Then
                ' colIDtxt collects the kept titles in lvw index order, tab-separated.
                nscol = nscol + 1 : jsltcol(lvw.Columns(i).DisplayIndex) = i
                If colIDtxt > "" Then colIDtxt = colIDtxt & vbTab
                colIDtxt = colIDtxt & lvw.Columns(i).Text.Trim
            Else
                jsltcol(lvw.Columns(i).DisplayIndex) = -1
            End If
        Next
        ' new jnorele & collist following changes of column order, here to determine the name and format of xls file:
        Dim outVarname As String = ""
        Dim colname(nscol) As Integer, outCol As Integer = 0
        ' colname(k) is the lvw column of the k-th output column in display order, and outVarname
        ' holds the titles in that same order.
        For i = 1 To lvw.Columns.Count - 1
            If jsltcol(i) >= 0 Then
                outCol = outCol + 1
                If outVarname > "" Then outVarname = outVarname & vbTab
                outVarname = outVarname & lvw.Columns(jsltcol(i)).Text.Trim
                colname(outCol) = jsltcol(i)
            End If
        Next
        ' A blank entry at index 0 puts name n at index n; maxfield and maxColumn are the last
        ' indexes.
        Dim fldName() As String = Split(" " & vbTab & colIDtxt, vbTab)
        Dim maxfield As Integer = UBound(fldName)
        Dim outName() As String = Split(" " & vbTab & outVarname, vbTab)
        Dim maxColumn As Integer = UBound(outName)

        ' save to a new file, if a new txt file is imported or row added or column deleted:
        If rowChanged Or fldChange Or txtfname = "" Then
            Dim outpath As String = ""
            ' Pasted text is written to a0.wkpath; a loaded file's output goes beside it.
            If txtfname = "" Then
                outpath = a0.wkpath
            Else
                outpath = fname2path(txtfname)
            End If
            a1_newproject.txtssdname.Text = outpath & "\" & outxlsname
            menuOfname.Text = "Writing " & outxlsname & "..."
            ' in case there are a lot of lines read, reload the original textfile:
            If readAll = False And rowChanged = False And fldChange = True And StrComp(txtfname, "") > 0 Then
                Dim sr As New StreamReader(txtfname), sw As New StreamWriter(outpath & "\" & outxlsname)
                If sw Is Nothing Then sr.Close() : MsgBox("Error in writing the file!") : Exit Sub
                ' Lines before the first data line are skipped.
                For j = 0 To obs1line - 1 : sr.ReadLine() : Next
                sw.WriteLine(outVarname)
                Dim i As Integer = 0, outtxt As String = ""
                Do While sr.Peek <> -1
                    i = i + 1
                    ' Each line gets the same quote handling as the preview; tabs inside fields
                    ' are removed when the delimiter is not tab, because the output uses tabs.
                    Dim stxtline = removeQuotedDlm(sr.ReadLine(), txtdelim, txtfldrep)
                    If txtdelim <> vbTab Then
                        stxtline = stxtline.Replace(vbTab, "")
                    End If
                    ' The record number is put in as field 0 so flds lines up with lvw columns;
                    ' with i=3 and "a,b", flds is "3","a","b" and colname 1 and 2 pick a and b.
                    Dim flds() As String = Split(i & txtdelim & stxtline, txtdelim)
                    outtxt = flds(colname(1))
                    For k = 2 To nscol
                        outtxt = outtxt & vbTab & flds(colname(k))
                    Next
                    sw.WriteLine(outtxt)
                    If Int(i / 100) * 100 = i Then
                        outRecords.Text = "Output records: " & i : StatusStrip1.Refresh()
                    End If
                    ' With obs1line 2 and lastline 11, writing stops after 10 records; blank lines
                    ' count toward this limit here.
                    If lastline > 0 AndAlso i >= lastline - obs1line + 1 Then Exit Do
                Loop
                sr.Close() : sw.Close()
                outRecords.Text = "Output records: " & i
            Else
                Dim sw As New StreamWriter(outpath & "\" & outxlsname)
                If sw Is Nothing Then MsgBox("Error in writing the file!") : Exit Sub
                sw.WriteLine(outVarname) : Dim outtxt As String = ""
                ' Otherwise the rows already in lvw are written, and subitem k matches lvw column
                ' k.
                For i = 0 To lvw.Items.Count - 1
                    outtxt = lvw.Items(i).SubItems(colname(1)).Text
                    For k = 2 To nscol
                        outtxt = outtxt & vbTab & lvw.Items(i).SubItems(colname(k)).Text
                    Next
                    ' The record count on screen is updated every 100 records.
                    If Int((i + 1) / 100) * 100 = i + 1 Then
                        outRecords.Text = "Output records: " & i + 1 : StatusStrip1.Refresh()
                    End If
                    sw.WriteLine(outtxt)
                Next
                sw.Close() : outRecords.Text = "Output records: " & lvw.Items.Count
            End If

            menuOfname.Text = "Writing " & outxlsname & ". Done!"
            ' The output file has only the header and data lines, so it is described as
            ' tab-delimited with outName as its field list.
            a0.ssdname = str2ssdname(fname2name(a1_newproject.txtssdname.Text), "D")
            a1_newproject.ssdformat = getCode4Import(2, 0, outName, vbTab, maxColumn, "")
        Else ' existing excel file with studyid/rowID (= MainTable full/partial data):
            ' No new file is written here; the source file is described for direct import, with
            ' deleted columns listed after "drop" by name.
            Dim delvartxt As String = "", lastline1 As Integer = 0
            If Trim(delColumns) > "" Then
                Dim topbk() As String = Split(delColumns)
                For i1 = 0 To UBound(topbk)
                    If IsNumeric(topbk(i1)) = True Then
                        delvartxt = delvartxt & " " & fldName(CInt(topbk(i1)))
                    End If
                Next
                If Trim(delvartxt) > "" Then delvartxt = "drop " & Trim(delvartxt)
            End If
            ' In this branch no lines were deleted, so list index n is file line n+1; lastline1
            ' stays 0 unless a last line at or after the first data line was chosen.
            If lastline > 0 AndAlso lastline >= obs1line Then lastline1 = lastline + 1
            a0.ssdname = str2ssdname(fname2name(a1_newproject.txtssdname.Text), "D")
            a1_newproject.ssdformat = getCode4Import(obs1line + 1, lastline1, fldName, txtdelim, maxfield, delvartxt)
        End If

        ' An empty format means the description failed, so the form stays open and shows the
        ' error.
        If a1_newproject.ssdformat > "" Then
            Me.Close() : a1_newproject.getData2dst()
        Else
            MsgBox("Error in reading the file!")
        End If
    End Sub
End Class
