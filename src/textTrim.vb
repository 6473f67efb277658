' Loads delimited text from a file or the clipboard into the txtline array, shows it as numbered
' lines in a list box, and lets the user pick a header line, a first and last data line and a
' delimiter. It previews the split fields in the lvw grid and writes the chosen columns,
' tab-separated, to an output file. Each list item carries an "n:" prefix that maps it back to its
' txtline index, so deleting items never renumbers lines. The list box is filled 500 lines at a
' time as it scrolls, and the preview follows it. The delimiter must be settled before columns
' exist, because every later split reuses it. Saving rereads the file from disk when only part of
' it was loaded, and otherwise uses the lines in memory.
Option Explicit On
Imports system.io
Public Class textTrim


    ''' <summary>
    ''' Every path read so far, each preceded by "$". The open and append menus search it to refuse
    ''' a repeat, and an empty value means the lines came from the clipboard or nothing is loaded.
    ''' </summary>
    Dim txtfname As String
    ''' <summary>
    ''' Output path. It stays empty until setoutputfile picks one, and save2new asks for a path
    ''' while it is empty.
    ''' </summary>
    Dim outxlsname As String
    Dim infilePath As String
    ''' <summary>
    ''' Path of the file loaded by loadTxtFile; save2new rereads it when not every line was loaded.
    ''' </summary>
    Dim txtfile0 As String
    ''' <summary>
    ''' All are txtline indexes: varline is the header (-1 when none), obs1line the first data line
    ''' (-1 when none), lastline the last data line (0 when none, so the preview runs to curlines
    ''' and saving runs to the end), curlines the last line put in the list box, maxlines the last
    ''' filled line, and curitem the last line already in the preview.
    ''' </summary>
    Dim varline, obs1line, lastline, curlines, maxlines, curitem As Integer
    Dim txtdelim As String
    ''' <summary>
    ''' Column titles, indexed from 1 to match the lvw column indexes; there are slots for columns 1
    ''' to 1000.
    ''' </summary>
    Dim varname(1000) As String
    ''' <summary>
    ''' Non-blank input lines from index 0. A deleted line is set to "" so the other indexes stay
    ''' valid.
    ''' </summary>
    Dim txtline() As String
    ''' <summary>
    ''' Deleted column indexes, each preceded by a space, e.g. " 2 5". Membership is tested by
    ''' searching for " n " in delColumns &amp; " ".
    ''' </summary>
    Dim delColumns As String
    ''' <summary>
    ''' True only after loadTxtFile has read the whole file. When it is False for a loaded file,
    ''' save2new reads the rest from disk.
    ''' </summary>
    Dim readAll As Boolean
    ''' <summary>
    ''' nInputCol is the field count of the header or first data line; nOutCol is that count minus
    ''' deleted columns.
    ''' </summary>
    Dim nOutCol, nInputCol As Integer
    ''' <summary>
    ''' Column clicked last, kept for the deleteColumn and changeName menu callbacks, which run
    ''' after the click handler returns.
    ''' </summary>
    Dim sltcolumn As Integer


    ''' <summary>
    ''' Sizes the form to 90% of the working area, raised to at least 1050 by 750 where the screen
    ''' allows it. For example, a 1000-wide area gives 900 and stays 900, while a 1100-wide area
    ''' gives 990, raised to 1050.
    ''' </summary>
    Private Sub me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Width = Screen.PrimaryScreen.WorkingArea.Width * 0.9
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height * 0.9

        If Me.Width < 1050 And Screen.PrimaryScreen.WorkingArea.Width >= 1050 Then
            Me.Width = 1050
        End If

        If Me.Height < 750 And Screen.PrimaryScreen.WorkingArea.Height >= 750 Then
            Me.Height = 750
        End If

        ' Subclasses the list box's window so its scroll messages raise MyScroll, which loads more
        ' lines.
        sl = New MyListener(lsttxtline)


        initialRead()
        initialSave()

    End Sub
    ''' <summary>
    ''' Resets the input side: list box, line counters, file names and labels. The txtline contents
    ''' are kept, but maxlines = 0 makes pasteText start again at index 0.
    ''' </summary>
    Sub initialRead()

        lsttxtline.Items.Clear()

        nInputCol = 0
        curlines = 0
        maxlines = 0
        readAll = False

        txtfname = ""

        inCols.Text = ""
        outCols.Text = ""
        outRecords.Text = ""

        inFname.Text = ""
        outxlsname = ""
        infilePath = ""

    End Sub
    ''' <summary>
    ''' Resets the selections, delimiter, deleted columns and preview, keeping the loaded lines.
    ''' </summary>
    Sub initialSave()


        ' An empty delimiter makes the next header or first-line choice detect one again through
        ' getDelim.
        txtdelim = ""

        ' A header index of -1 lets setobs1 accept any line as the first data line.
        varline = -1
        obs1line = -1
        lastline = 0


        nOutCol = 0
        delColumns = ""

        curitem = 0

        outRecords.Text = ""
        menuOfname.Text = "Save"

        lvw.Items.Clear()
        lvw.Columns.Clear()

    End Sub


    ''' <summary>
    ''' Appends clipboard lines after the current ones, continuing the numbering.
    ''' </summary>
    Sub pasteText()

        Dim thetxt As String = Clipboard.GetText.ToString.Trim
        If thetxt = "" Then Exit Sub

        Dim thetxtline() As String
        Dim i, j As Integer

        ' Lines loaded but not yet shown are listed first, so the list stays in order and the
        ' pasted lines follow them.
        If curlines < maxlines And maxlines > 0 Then
            For i = curlines + 1 To maxlines
                lsttxtline.Items.Add(i & ":" & vbTab & txtline(i))
            Next
        End If


        ' Splits on LF, with or without CR. Blank pasted lines are skipped below.
        thetxtline = Split(thetxt.Replace(vbCr, ""), vbLf, -1, CompareMethod.Binary)
        ' Makes room for every pasted line, blanks included. E.g. maxlines 4 with 3 pasted lines:
        ' UBound is 2, the new size is 4+2+1 = 7, and the lines go to 5, 6 and 7.
        ReDim Preserve txtline(maxlines + UBound(thetxtline) + 1)

        If maxlines = 0 Then maxlines = -1 'to start line from 0

        For j = 0 To UBound(thetxtline)
            ' A string comparison with "" is true for any non-empty text, so whitespace-only lines
            ' are dropped and get no number.
            If Trim(thetxtline(j)) > "" Then
                maxlines = maxlines + 1
                lsttxtline.Items.Add(maxlines & ":" & vbTab & thetxtline(j))
                txtline(maxlines) = thetxtline(j)
            End If
        Next
        ' Every line is now in the list box, so nothing is left for showmorelines.
        curlines = maxlines

    End Sub


    ''' <summary>
    ''' Replaces the loaded lines with the non-blank lines of a file. Only the first 501 are listed;
    ''' the rest come in as the list scrolls.
    ''' </summary>
    Sub loadTxtFile(ByVal thetxtfile As String)

        Dim ff0 As Boolean = False
        ' If opening the file fails, control jumps to 100 with ff0 still False, and the method
        ' stops with a message.
        On Error GoTo 100
        Dim fread As New StreamReader(thetxtfile)
        ff0 = True

100:
        If (ff0 = False) Then
            MsgBox("File is open, please close it and read it again!")
            Exit Sub
        End If


        txtfname = txtfname & "$" & thetxtfile
        txtfile0 = thetxtfile
        inFname.Text = thetxtfile
        infilePath = fname2path(txtfile0)


        Dim str As String = ""

        ' The old lines are dropped. The array starts with 1001 slots and grows at fixed steps as
        ' lines are added.
        txtline = Nothing
        readAll = True

        Dim over1000 As Boolean = False

        Dim i As Integer = 0

        ReDim txtline(1000)

        Do While fread.Peek <> -1

            ' After 1000 kept lines the user is asked once. Answering No keeps readAll False, so
            ' saving later rereads the whole file from disk.
            If i >= 1000 And over1000 = False Then
                If MsgBox("File is too big, 1000 lines were read, do you want to read all lines?", vbYesNo) = MsgBoxResult.No Then
                    readAll = False
                    Exit Do
                Else
                    over1000 = True
                End If
            End If


            str = fread.ReadLine
            If str.Trim > "" Then
                txtline(i) = str
                i = i + 1
                ' Capacity steps: past 1000 lines it becomes 10000, past 10000 it becomes 100000,
                ' and past 100000 it grows by one with each line.
                If i > 100000 Then
                    ReDim Preserve txtline(i)
                ElseIf i > 10000 Then
                    ReDim Preserve txtline(100000)
                ElseIf i > 1000 Then
                    ReDim Preserve txtline(10000)
                End If

                inFname.Text = thetxtfile & " " & i & " lines"
                StatusStrip1.Refresh()
            End If
        Loop

        ' i counts kept lines, so maxlines is the last index; an empty file gives -1 and lists
        ' nothing.
        maxlines = i - 1 'to start with 0
        fread.Close()

        curlines = Math.Min(500, maxlines)
        lsttxtline.Items.Clear()
        For i = 0 To curlines
            lsttxtline.Items.Add(i & ":" & vbTab & txtline(i))
        Next

        inFname.Text = txtfile0 & " " & maxlines & " lines read "
        StatusStrip1.Refresh()


    End Sub

    ''' <summary>
    ''' Adds the non-blank lines of another file after maxlines, numbering on from there.
    ''' </summary>
    Sub appendTxtFile(ByVal thetxtfile As String)

        Dim ff0 As Boolean = False
        On Error GoTo 100
        Dim fread As New StreamReader(thetxtfile)
        ff0 = True
100:
        If (ff0 = False) Then
            MsgBox("File is open, please close it and read it again!")
            Exit Sub
        End If
        txtfname = txtfname & "$" & thetxtfile

        Dim str As String = ""
        Dim i As Integer = 0

        ' 1000 spare slots come first; later growth follows the same steps as loadTxtFile but is
        ' based on the total line count.
        ReDim Preserve txtline(maxlines + 1000)
        Dim maxlines0 As Integer
        maxlines0 = maxlines

        Do While fread.Peek <> -1

            str = fread.ReadLine
            If str.Trim > "" Then
                maxlines = maxlines + 1
                i = i + 1
                If maxlines > 100000 Then
                    ReDim Preserve txtline(maxlines)
                ElseIf maxlines > 10000 Then
                    ReDim Preserve txtline(100000)
                ElseIf maxlines > 1000 Then
                    ReDim Preserve txtline(10000)
                End If
                txtline(maxlines) = str
                inFname.Text = thetxtfile & " " & i & " lines added"
                StatusStrip1.Refresh()

            End If

        Loop

        fread.Close()
        Dim thelastline As String
        ' The number of the last listed line comes from its "n:" prefix, because deletions make
        ' list positions differ from line numbers.
        thelastline = Split(lsttxtline.Items(lsttxtline.Items.Count - 1).ToString, ":", -1, CompareMethod.Binary)(0)

        If CDbl(thelastline) >= maxlines0 Then

            curlines = Math.Min(500 + maxlines0, maxlines)
            For i = maxlines0 + 1 To curlines
                lsttxtline.Items.Add(i & ":" & vbTab & txtline(i))
            Next
        End If

        inFname.Text = txtfile0 & " " & maxlines & " lines read "
        StatusStrip1.Refresh()

    End Sub

    Private Sub getVarname_Click(sender As Object, e As EventArgs) Handles getVarname.Click
        setvarname()
    End Sub


    Private Sub getObs1_Click(sender As Object, e As EventArgs) Handles getObs1.Click
        setobs1()
    End Sub

    Private Sub getObsn_Click(sender As Object, e As EventArgs) Handles getObsn.Click
        setobsn()
    End Sub


    Private Sub clearLines_Click(sender As Object, e As EventArgs) Handles clearLines.Click
        delAllLines()
    End Sub


    Private Sub delVarname_Click(sender As Object, e As EventArgs) Handles delVarname.Click
        clearvarname()

    End Sub
    Sub setvarname()

        If lsttxtline.SelectedIndex < 0 Then Exit Sub

        lvw.Items.Clear()
        lvw.Columns.Clear()

        ' The header is chosen first, so any earlier first and last data lines are cleared. The
        ' line number is taken from the "n:" prefix, as deleted lines leave the list shorter.
        varline = Split(lsttxtline.SelectedItem.ToString, ":", -1, CompareMethod.Binary)(0)
        obs1line = -1
        lastline = 0
        ' Builds the columns from the header line, detecting the delimiter if none is set.
        showlvwColumn(txtline(varline), False)

    End Sub

    ''' <summary>
    ''' Needs exactly one selected line, and it must come after any header. With no header (varline
    ''' -1), any line qualifies.
    ''' </summary>
    Sub setobs1()

        If Not lsttxtline.SelectedItems.Count = 1 Then Exit Sub

        Dim Linenumb As String = Split(lsttxtline.SelectedItem.ToString, ":", -1, CompareMethod.Binary)(0)
        If Not CInt(Linenumb) > varline Then Exit Sub

        lvw.Items.Clear()

        obs1line = Linenumb
        lastline = 0

        ' With no header, the columns are named V1..Vn from the first data line's field count.
        ' varline is reset to -1 because no header is in use.
        If lvw.Columns.Count = 0 Then
            showlvwColumn(txtline(obs1line), True)
            varline = -1
        End If

        ' The preview is empty at this point, so showdata fills it from obs1line.
        showdata()

    End Sub

    ''' <summary>
    ''' Sets the last data line, which must not come before the first one. Choosing the current last
    ''' line again does nothing.
    ''' </summary>
    Sub setobsn()

        If Not lsttxtline.SelectedItems.Count = 1 Then Exit Sub

        Dim Linenumb As String = Split(lsttxtline.SelectedItem.ToString, ":", -1, CompareMethod.Binary)(0)
        If CInt(Linenumb) < obs1line Then Exit Sub

        If CDbl(Linenumb) = lastline Then Exit Sub

        ' When the file was only partly loaded, lines beyond the loaded ones exist, so the choice
        ' is confirmed.
        If readAll = False Then
            If MsgBox("There are more records in the file, do you want to set the last record?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If


        lastline = CInt(Linenumb)

        ' showdata shrinks or extends the preview so it ends at the new last line.
        showdata()

    End Sub
    Sub delAllLines()

        initialSave()

    End Sub
    Sub clearvarname()

        initialSave()

    End Sub
    ''' <summary>
    ''' Picks the delimiter by precedence: tab, then comma, then space, and otherwise it asks. E.g.
    ''' "a, b" has a comma and a space, so comma wins. It ticks the matching menu item and returns
    ''' "" if the user enters nothing.
    ''' </summary>
    Function getDelim(txt As String) As String


        Dim dlm As String = ""


        getDelim = ""

        dlmTab.Checked = False
        dlmComma.Checked = False
        dlmSpace.Checked = False
        dlmOther.Checked = False


        If InStr(txt, vbTab) > 0 Then
            dlmTab.Checked = True
            dlm = vbTab
        ElseIf InStr(txt, ",") > 0 Then
            dlmComma.Checked = True
            dlm = ","
        ElseIf InStr(txt, " ") > 0 Then
            dlmSpace.Checked = True
            dlm = " "

        Else

            Dim returnDLM As String = InputBox("Please enter the delimiter ===>", "Read text file").Trim
            If returnDLM > "" Then
                dlm = returnDLM
                dlmOther.Checked = True
                dlmOther.Text = "Other: " & returnDLM
            End If

        End If

        getDelim = dlm


    End Function

    ''' <summary>
    ''' Returns what a delimiter becomes inside quotes: a space for tab or comma, "-" for a space,
    ''' and "" for any other delimiter.
    ''' </summary>
    Function setDLMrep(dlm As String) As String

        setDLMrep = ""

        If dlm = vbTab Or dlm = "," Then setDLMrep = " "
        If dlm = " " Then setDLMrep = "-"

    End Function

    ''' <summary>
    ''' Pairs quote marks from the left, drops each pair and replaces delimiters between them with
    ''' dlmrep. E.g. with a comma, a,"b,c",d has quotes at 3 and 7 and becomes a,b c,d. No quotes
    ''' are left, so i and j are 0 and the loop ends.
    ''' </summary>
    Function removeQuotedDlm(txtline As String, dlm As String, dlmrep As String) As String

        Dim i, j As Integer
        Dim midstr As String


        i = InStr(1, txtline, """", CompareMethod.Text)

        If i = 0 Then
            removeQuotedDlm = txtline
            Exit Function
        End If

        j = InStr(i + 1, txtline, """", CompareMethod.Text)


        midstr = ""

        Do While i > 0 And j > 0

            ' Two adjacent quotes enclose nothing and are simply removed.
            If j - i = 1 Then

                midstr = ""

            Else
                midstr = Mid(txtline, (i + 1), (j - i - 1)).Replace(dlm, dlmrep)

            End If

            txtline = Mid(txtline, 1, (i - 1)) & midstr & Mid(txtline, (j + 1))
            i = InStr(1, txtline, """", CompareMethod.Text)
            j = InStr(i + 1, txtline, """", CompareMethod.Text)

        Loop

        ' A quote left without a partner becomes dlmrep, and single quotes are removed.
        removeQuotedDlm = txtline.Replace("""", dlmrep).Replace("'", "")

    End Function


    ''' <summary>
    ''' Splits a header or first data line to set the column count and the lvw column titles.
    ''' </summary>
    Sub showlvwColumn(vnametxt As String, obs1txt As Boolean)

        If vnametxt = "" Then Exit Sub

        ' A delimiter already chosen from the menu is kept; only an empty one is detected from
        ' this line.
        If txtdelim = "" Then txtdelim = getDelim(vnametxt)

        If txtdelim = "" Then
            MsgBox("Please set delimiter first!")
            Exit Sub
        End If


        Dim dlmrep As String
        dlmrep = setDLMrep(txtdelim)

        Dim varnametext() As String

        ' Quoted delimiters are removed before the split, the same way as for data rows, so the
        ' field counts agree.
        varnametext = Split(removeQuotedDlm(vnametxt, txtdelim, dlmrep), txtdelim, -1, CompareMethod.Binary)

        nInputCol = UBound(varnametext) + 1
        nOutCol = nInputCol

        inCols.Text = "Input columns: " & nInputCol
        outCols.Text = "Output columns: " & nOutCol

        Dim i As Integer
        For i = 1 To nInputCol

            If Not obs1txt Then
                ' Each title comes from its header field through str2varname; a blank result falls
                ' back to "V" plus the column number.
                varname(i) = str2varname(varnametext(i - 1), 25, "V", True)
                If varname(i).Trim = "" Then
                    varname(i) = "V" & i
                End If
            Else
                varname(i) = "V" & i
            End If

        Next

        lvw.Columns.Clear()
        ' Column 0 is blank and holds the row number, so field k is in column k. delColumns and
        ' save2new rely on these indexes.
        lvw.Columns.Add(" ")
        For i = 1 To nInputCol

            lvw.Columns.Add(varname(i))
        Next


    End Sub

    ''' <summary>
    ''' Brings the preview to end at the last line (or at curlines) by adding or removing rows,
    ''' without rebuilding it.
    ''' </summary>
    Sub showdata()
        On Error Resume Next
        ' Rows start at the first data line, so there are none until it is chosen.
        If obs1line < 0 Then Exit Sub
        Dim dlmrep As String
        dlmrep = setDLMrep(txtdelim)

        Dim vartext() As String
        Dim vartext1 As String
        Dim num1 As Integer = 0
        Dim errstr As String = ""

        Dim i, j, rdline, obsn As Integer

        If lastline > 0 Then
            obsn = lastline
        Else
            obsn = curlines
        End If


        Dim obsupdate As Boolean = True
        ' An empty grid starts at obs1line. Otherwise rows continue after curitem when the end has
        ' moved forward.
        If lvw.Items.Count <= 0 Then
            i = obs1line
        Else
            If obsn > curitem Then
                i = curitem + 1
            Else
                ' The end moved back, e.g. curitem 500 and lastline 200: one row is removed for
                ' each non-blank line from 500 down to 201.
                obsupdate = False
                i = curitem
            End If
        End If


        If obsupdate Then


            For rdline = i To obsn


                If txtline(rdline).Trim > "" Then

                    vartext1 = removeQuotedDlm(txtline(rdline), txtdelim, dlmrep)

                    vartext = Split(vartext1, txtdelim, -1, CompareMethod.Binary)


                    ' The item text is the 1-based row number, and the fields become its subitems.
                    Dim addlvi As New ListViewItem(lvw.Items.Count + 1)
                    For j = 0 To UBound(vartext)
                        addlvi.SubItems.Add(vartext(j))
                    Next
                    ' Rows whose field count differs from nInputCol are collected by row number
                    ' and reported once after the loop.
                    If UBound(vartext) + 1 <> nInputCol Then
                        num1 = num1 + 1
                        errstr = errstr & " " & lvw.Items.Count + 1
                    End If
                    lvw.Items.Add(addlvi)

                End If


            Next

            If num1 > 0 Then
                MsgBox(num1 & " lines had different number of fields, line number:" & vbCrLf & errstr)
            End If
        Else
            For rdline = i To obsn + 1 Step -1

                If txtline(rdline).Trim > "" Then

                    lvw.Items.RemoveAt(lvw.Items.Count - 1)

                End If

            Next
        End If

        ' Records how far the preview now reaches, for the next call.
        curitem = obsn

    End Sub


    Private Sub btnRun_Click(sender As Object, e As EventArgs)
        save2new()

    End Sub

    Private WithEvents sl As MyListener

    ''' <summary>
    ''' Receives every message sent to the list box. It raises MyScroll on message &amp;H115, then
    ''' passes every message on so the list box still scrolls.
    ''' </summary>
    Private Class MyListener
        Inherits NativeWindow

        Private ctrl As Control
        Public Event MyScroll(ByVal sender As Object, ByVal e As EventArgs)
        Private Const WM_MOUSEACTIVATE As Integer = &H21
        Private Const WM_MOUSEMOVE As Integer = &H200

        Public Sub New(ByVal ctrl As Control)

            MyBase.New()
            Me.AssignHandle(ctrl.Handle)

        End Sub

        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

            If m.Msg = &H115 Then
                RaiseEvent MyScroll(Me.ctrl, New EventArgs)
            End If

            MyBase.WndProc(m)
        End Sub

    End Class

    ''' <summary>
    ''' Lists up to 500 more lines after curlines, skipping blank (deleted) ones. E.g. curlines 500
    ''' and maxlines 1200 lists 501 to 1000.
    ''' </summary>
    Sub showmorelines()


        Dim istart As Integer = curlines + 1
        Dim iend As Integer = Math.Min(curlines + 500, maxlines)

        For i = istart To iend

            If txtline(i).Trim > "" Then
                lsttxtline.Items.Add(i & ": " & vbTab & txtline(i))
            End If

        Next

        inFname.Text = txtfile0 & " " & iend & " lines read "
        StatusStrip1.Refresh()

        curlines = iend
        ' When no last line is set, the preview follows the list and grows with it.
        showdata()

    End Sub
    Private Sub sl_MyScroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles sl.MyScroll, lsttxtline.MouseWheel, lsttxtline.MouseMove, lsttxtline.KeyUp
        ' Mono's list box scrolls without WM_VSCROLL, so its wheel, keys and pointer are watched too.

        If lsttxtline.TopIndex > curlines - 200 Then showmorelines()


    End Sub


    ''' <summary>
    ''' Shows a menu for the clicked column. Column 0 (row numbers) gets an empty menu, and Delete
    ''' appears only while more than one column exists.
    ''' </summary>
    Private Sub lvw_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvw.ColumnClick

        sltcolumn = e.Column
        Dim contextColumn As New ContextMenuStrip
        If sltcolumn > 0 Then
            If lvw.Columns.Count > 1 Then
                contextColumn.Items.Add("Delete this column", Nothing, AddressOf deleteColumn)
            End If
            contextColumn.Items.Add("Change column title", Nothing, AddressOf changeName)
        End If
        contextColumn.Show(Cursor.Position, ToolStripDropDownDirection.Right)

    End Sub

    ''' <summary>
    ''' Hides the column by setting its width to 0 instead of removing it, so column indexes keep
    ''' matching split field positions; delColumns records it for saving.
    ''' </summary>
    Sub deleteColumn()


        If MsgBox("Do you want to delete: " & lvw.Columns(sltcolumn).Text & "?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        nOutCol = nOutCol - 1
        delColumns = delColumns & " " & sltcolumn
        lvw.Columns(sltcolumn).Width = 0
        outCols.Text = "Output columns: " & nOutCol

    End Sub

    Sub changeName()


        Dim alterName As String = InputBox("Please enter new column title ==>", , lvw.Columns(sltcolumn).Text)

        If alterName > "" And StrComp(alterName, lvw.Columns(sltcolumn).Text, CompareMethod.Text) <> 0 Then
            lvw.Columns(sltcolumn).Text = alterName
        End If

    End Sub

    ''' <summary>
    ''' Stops a deleted column from being widened again. The spaces around the index keep column 1
    ''' from matching " 12".
    ''' </summary>
    Private Sub lvw_ColumnWidthChange(sender As Object, e As ColumnWidthChangingEventArgs) Handles lvw.ColumnWidthChanging
        If Trim(delColumns) = "" Then Exit Sub

        If InStr(1, delColumns & " ", " " & e.ColumnIndex & " ") > 0 And e.NewWidth > 0 Then
            MsgBox(lvw.Columns(e.ColumnIndex).Text & " deleted!")
            e.Cancel = True
            lvw.Columns(e.ColumnIndex).Width = 0
        End If


    End Sub


    ''' <summary>
    ''' Offers Clear all lines when rows exist, and Remove variable names only when there are
    ''' columns but no rows; both reset through initialSave.
    ''' </summary>
    Private Sub lvw_rClick(sender As Object, e As MouseEventArgs) Handles lvw.MouseUp

        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub

        If lvw.Items.Count = 0 And lvw.Columns.Count = 0 Then Exit Sub

        Dim context As New ContextMenuStrip

        If lvw.Items.Count > 0 Then
            context.Items.Add("Clear all lines", Nothing, AddressOf delAllLines)
        End If

        If lvw.Items.Count = 0 And lvw.Columns.Count > 0 Then
            context.Items.Add("Remove variable names (column titles)", Nothing, AddressOf clearvarname)
        End If


        context.Show(Cursor.Position, ToolStripDropDownDirection.Right)
    End Sub
    ''' <summary>
    ''' Builds the list box menu from the current state. n counts the groups added so far, so a
    ''' separator goes only between groups.
    ''' </summary>
    Private Sub lsttxtline_rClick(sender As Object, e As MouseEventArgs) Handles lsttxtline.MouseUp

        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub

        If Not Clipboard.ContainsText() And lsttxtline.Items.Count = 0 Then Exit Sub

        Dim n As Integer = 0
        Dim contextt As New ContextMenuStrip

        ' Pasting is offered only when no file has been read.
        If Clipboard.ContainsText() And txtfname = "" Then
            contextt.Items.Add("Paste text", Nothing, AddressOf pasteText)
            n = n + 1
        End If

        If lsttxtline.SelectedIndex >= 0 And lsttxtline.SelectedItems.Count = 1 Then

            If lvw.Columns.Count = 0 Then
                If n > 0 Then
                    contextt.Items.Add(New ToolStripSeparator)
                End If

                contextt.Items.Add("Set as variable names", Nothing, AddressOf setvarname)
                contextt.Items.Add("Set as first data line", Nothing, AddressOf setobs1)
                n = n + 1

            ElseIf lvw.Items.Count = 0 Then

                If n > 0 Then
                    contextt.Items.Add(New ToolStripSeparator)
                End If

                contextt.Items.Add("Set as first data line", Nothing, AddressOf setobs1)
                n = n + 1

            ElseIf lvw.Items.Count > 0 Then
                If n > 0 Then
                    contextt.Items.Add(New ToolStripSeparator)
                End If

                contextt.Items.Add("Set as last data line", Nothing, AddressOf setobsn)
                n = n + 1

            End If


        End If

        ' Line deletion is offered only before any rows are previewed and only when every line is
        ' in memory (pasted, or a file fully read).
        If lsttxtline.Items.Count > 0 And lvw.Items.Count = 0 And (txtfname = "" Or readAll) Then
            If n > 0 Then
                contextt.Items.Add(New ToolStripSeparator)
            End If

            If lsttxtline.SelectedItems.Count > 0 Then
                contextt.Items.Add("Delete selected data lines", Nothing, AddressOf delSltTxtlines)
            End If
            contextt.Items.Add("Clear all data lines", Nothing, AddressOf cleartxtlines)
            n = n + 1

        End If

        If lvw.Columns.Count = 0 And lsttxtline.Items.Count > 0 Then
            If n > 0 Then
                contextt.Items.Add(New ToolStripSeparator)
            End If

            ' This item has no handler; it is a heading for the delimiter choices below it.
            contextt.Items.Add("Set text delimiter to:")
            contextt.Items.Add("    Tab delimited", Nothing, AddressOf setdlm2tab)
            contextt.Items.Add("    Comma delimited", Nothing, AddressOf setdlm2comma)
            contextt.Items.Add("    Space delimited", Nothing, AddressOf setdlm2space)
            contextt.Items.Add("    Other delimited", Nothing, AddressOf setdlm2other)

        End If

        contextt.Show(Cursor.Position, ToolStripDropDownDirection.Right)

    End Sub
    ''' <summary>
    ''' Works from the last selected item to the first, so removing an item does not shift the
    ''' indexes still to be read.
    ''' </summary>
    Sub delSltTxtlines()
        Dim i As Integer
        Dim j As String

        For i = lsttxtline.SelectedItems.Count - 1 To 0 Step -1

            Dim indx As Integer = lsttxtline.SelectedIndices(i)

            j = Split(lsttxtline.Items(indx).ToString, ":", -1, CompareMethod.Binary)(0)

            lsttxtline.Items.RemoveAt(indx)
            ' The line is blanked rather than removed, keeping every other line number. showdata,
            ' showmorelines and save2new skip blank lines.
            txtline(CInt(j)) = ""
        Next

        ' Selections are reset, since the header or data lines chosen before may now be blank.
        initialSave()

    End Sub

    Sub cleartxtlines()

        lsttxtline.Items.Clear()

        initialRead()

        initialSave()

    End Sub
    Private Sub dlmTab_Click(sender As Object, e As EventArgs) Handles dlmTab.Click
        setdlm2tab()
    End Sub
    Private Sub dlmComma_Click(sender As Object, e As EventArgs) Handles dlmComma.Click
        setdlm2comma()

    End Sub

    Private Sub dlmSpace_Click(sender As Object, e As EventArgs) Handles dlmSpace.Click
        setdlm2space()
    End Sub

    Private Sub dlmOther_Click(sender As Object, e As EventArgs) Handles dlmOther.Click
        setdlm2other()
    End Sub

    ''' <summary>
    ''' Locked once columns exist, because the columns were split with the current delimiter.
    ''' </summary>
    Sub setdlm2tab()

        If lvw.Columns.Count > 0 Then Exit Sub

        dlmComma.Checked = False
        dlmSpace.Checked = False
        dlmOther.Checked = False
        dlmTab.Checked = False
        txtdelim = vbTab
        dlmTab.Checked = True

    End Sub
    Sub setdlm2comma()

        If lvw.Columns.Count > 0 Then Exit Sub

        dlmComma.Checked = False
        dlmSpace.Checked = False
        dlmOther.Checked = False
        dlmTab.Checked = False
        'save the text delimiter
        txtdelim = ","
        dlmComma.Checked = True


    End Sub
    Sub setdlm2space()

        If lvw.Columns.Count > 0 Then Exit Sub

        dlmComma.Checked = False
        dlmSpace.Checked = False
        dlmOther.Checked = False
        dlmTab.Checked = False
        'save the text delimiter
        txtdelim = " "
        dlmSpace.Checked = True

    End Sub
    ''' <summary>
    ''' If the user enters nothing, every item is left unticked and txtdelim keeps its old value.
    ''' </summary>
    Sub setdlm2other()

        If lvw.Columns.Count > 0 Then Exit Sub

        dlmComma.Checked = False
        dlmSpace.Checked = False
        dlmOther.Checked = False
        dlmTab.Checked = False


        Dim returnDLM As String = InputBox("Please enter the delimiter ===>", "Read text file").Trim
        If returnDLM > "" Then
            txtdelim = returnDLM
            dlmOther.Checked = True
            dlmOther.Text = "Other: " & returnDLM
        End If

    End Sub
    Private Sub menuPaste_Click(sender As Object, e As EventArgs) Handles menuPaste.Click
        pasteText()

    End Sub

    ''' <summary>
    ''' Asks for the output path, using the open dialog with CheckFileExists off so a new name can
    ''' be typed. ".xls" is added when fname2extension returns nothing, and an existing file must be
    ''' confirmed. Answering No leaves outxlsname unchanged.
    ''' </summary>
    Private Sub setoutputfile()
        If lvw.Items.Count <= 0 Then Exit Sub

        If outxlsname = "" Then
            OpenFileDialog1.Reset()
            OpenFileDialog1.FileName = ""

            If infilePath > "" Then
                OpenFileDialog1.InitialDirectory = infilePath
            End If

            Dim filt As String = "Tab delimited text file(*.xls)|*.xls"
            OpenFileDialog1.Filter = filt
            OpenFileDialog1.CheckFileExists = False
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.ShowDialog()
            Dim res As String = OpenFileDialog1.FileName.ToString.Trim

            If res > "" AndAlso fname2extension(res) = "" Then 'no extension, add one
                res = res & ".xls"
            End If


            If res > "" Then
                If File.Exists(res) Then
                    If MsgBox(res & " exist" & vbCrLf & "Do you want to overwrite it?", vbYesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
                outxlsname = res
            End If
        Else

            ' A path is already set, so it is offered as the starting name.
            OpenFileDialog1.Reset()
            OpenFileDialog1.FileName = outxlsname

            OpenFileDialog1.CheckFileExists = False
            OpenFileDialog1.ValidateNames = True
            OpenFileDialog1.ShowDialog()
            Dim res As String = OpenFileDialog1.FileName.ToString.Trim

            If fname2extension(res) = "" Then 'no extension, add one
                res = res & ".xls"
            End If

            If res > "" Then
                If File.Exists(res) Then
                    If MsgBox(outxlsname & " exist" & vbCrLf & "Do you want to overwrite it?", vbYesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                outxlsname = res
            End If

        End If


        If outxlsname > "" Then
            menuOfname.Text = "Save to " & outxlsname
        Else
            menuOfname.Text = "Save"
        End If


    End Sub

    ''' <summary>
    ''' Always asks for the path before saving, unlike menuSave2, which reuses a path already
    ''' chosen.
    ''' </summary>
    Private Sub menuOfname_Click(sender As Object, e As EventArgs) Handles menuOfname.Click

        setoutputfile()

        save2new()
    End Sub


    Private Sub lsttxtline_mouseLeave(sender As Object, e As EventArgs) Handles lsttxtline.MouseLeave
        ToolTip1.Hide(lsttxtline)
    End Sub


    Private Sub lsttxtline_mouseEnter(sender As Object, e As EventArgs) Handles lsttxtline.MouseEnter
        If lsttxtline.Items.Count = 0 Then
            ToolTip1.Show("Copy and Paste text lines here", lsttxtline)
        Else

            If lvw.Columns.Count = 0 Then
                ToolTip1.Show("Select a line as variable name, first dataline/last dataline, right click here for menu", lsttxtline)
            End If


        End If
    End Sub

    Private Sub lvw_mouseLeave(sender As Object, e As EventArgs) Handles lvw.MouseLeave
        ToolTip1.Hide(lvw)
    End Sub


    Private Sub lvw_mouseEnter(sender As Object, e As EventArgs) Handles lvw.MouseEnter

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

    Private Sub menuSave2_Click(sender As Object, e As EventArgs) Handles menuSave2.Click
        save2new()
    End Sub
    ''' <summary>
    ''' Writes a title row and one tab-separated row per record, with the visible columns in their
    ''' on-screen order.
    ''' </summary>
    Sub save2new()

        If outxlsname = "" Then
            setoutputfile()

        End If

        If outxlsname = "" Then Exit Sub

        'save as spreadsheet

        On Error Resume Next

        Dim txtd As String = txtdelim
        Dim dlmrep As String = setDLMrep(txtd)

        Dim newvarname As String = ""
        Dim fstline As Boolean = False

        'get new varname
        Dim vnamecol(lvw.Columns.Count) As Integer

        Dim nColumns As Integer = 0
        Dim showdeleted As String = delColumns & " "
        For i = 1 To lvw.Columns.Count - 1

            If Not InStr(1, showdeleted, " " & i & " ") > 0 Then
                nColumns = nColumns + 1
                vnamecol(lvw.Columns(i).DisplayIndex) = i
                If newvarname > "" Then newvarname = newvarname & vbTab
                newvarname = newvarname & lvw.Columns(i).Text.Trim
            Else
                vnamecol(lvw.Columns(i).DisplayIndex) = -1
            End If
        Next

        Dim saveVName As String = ""
        Dim saveVcol(nColumns) As Integer
        Dim ncol As Integer = 0
        For i = 1 To lvw.Columns.Count - 1
            If vnamecol(i) >= 0 Then

                ncol = ncol + 1
                If saveVName > "" Then
                    saveVName = saveVName & vbTab
                End If

                saveVName = saveVName & lvw.Columns(vnamecol(i)).Text.Trim
                saveVcol(ncol) = vnamecol(i)

            End If
        Next


        Dim vthere As String() = Split(" " & vbTab & newvarname, vbTab, -1, CompareMethod.Binary)
        Dim nvar As Integer = UBound(vthere)
        Dim vthere1() As String
        vthere1 = Split(" " & vbTab & saveVName, vbTab, -1, CompareMethod.Binary)
        Dim nvar1 As Integer = UBound(vthere1)

        menuOfname.Text = "Writing " & outxlsname

        ' Part of the file was loaded, so it is reread from the start and lines beyond the loaded
        ' ones are written too.
        If txtfname > "" And readAll = False Then   ''read lines from the beginning

            Dim reader1 As StreamReader = New StreamReader(txtfile0)
            If reader1 Is Nothing Then MsgBox("File is open, please close it and read it again!") : Exit Sub
            Dim writer As StreamWriter = New StreamWriter(outxlsname)
            If writer Is Nothing Then reader1.Close() : MsgBox("Error in writing the file!") : Exit Sub
            Dim rdline As Integer = obs1line - 1

            ' Skips obs1line non-blank lines, and the blank lines among them, so that the next
            ' ReadLine is the first data line.
            For rdline = 0 To obs1line - 1
                Do While reader1.Peek <> -1 AndAlso reader1.ReadLine().Trim = ""
                Loop
            Next

            writer.WriteLine(saveVName)


            Dim ncase, i As Integer
            Dim vartext, newvar As String
            ncase = 0
            newvar = ""


            Do While reader1.Peek <> -1

                vartext = reader1.ReadLine
                ' Blank lines are not records, as when the lines were loaded.
                If vartext.Trim = "" Then Continue Do
                ncase = ncase + 1
                vartext = removeQuotedDlm(vartext, txtdelim, dlmrep)
                ' Tabs are removed from non-tab data because the output uses tab as its separator.
                If txtdelim <> vbTab Then
                    vartext = vartext.Replace(vbTab, "")
                End If

                Dim varread() As String
                ' The record number is placed in front as field 0, so field k lands at index k,
                ' matching column k. E.g. "a,b" as record 5 splits to "5", "a", "b".
                varread = Split(ncase & txtdelim & vartext, txtdelim, -1, CompareMethod.Binary)
                ' A short line gets blank fields, so the columns stay aligned.
                If UBound(varread) < nInputCol Then ReDim Preserve varread(nInputCol)
                newvar = varread(saveVcol(1))
                For i = 2 To nColumns
                    newvar = newvar & vbTab & varread(saveVcol(i))
                Next

                writer.WriteLine(newvar)


                ' The count label is refreshed every 100 records.
                If Int(ncase / 100) * 100 = ncase Then
                    outRecords.Text = "Output records: " & ncase
                    StatusStrip1.Refresh()

                End If
                ' Line indexes count non-blank lines, so this writes lastline - obs1line + 1
                ' records. E.g. obs1line 3 and lastline 10 gives 8.
                If lastline > 0 Then
                    If ncase > lastline - obs1line Then Exit Do
                End If

            Loop
            reader1.Close()
            writer.Close()
            outRecords.Text = "Output records: " & ncase

        ElseIf txtfname = "" Or readAll Then

            Dim writer As StreamWriter = New StreamWriter(outxlsname)
            If writer Is Nothing Then MsgBox("Error in writing the file!") : Exit Sub

            writer.WriteLine(saveVName)
            Dim ncase, i, rdline, nrd As Integer
            Dim newvar As String
            ncase = 0
            newvar = ""


            nrd = maxlines
            If lastline > 0 Then
                nrd = lastline
            End If

            For rdline = obs1line To nrd
                ' Deleted lines are left blank in txtline and are not records.
                If txtline(rdline).Trim = "" Then Continue For
                Dim vartext As String
                vartext = removeQuotedDlm(txtline(rdline), txtdelim, dlmrep)

                If txtdelim <> vbTab Then
                    vartext = vartext.Replace(vbTab, "")
                End If

                Dim varread() As String
                ' Here ncase is counted after the write, so field 0 holds a 0-based count; it is
                ' never chosen as an output column.
                varread = Split(ncase & txtdelim & vartext, txtdelim, -1, CompareMethod.Binary)
                ' A short line gets blank fields, so the columns stay aligned.
                If UBound(varread) < nInputCol Then ReDim Preserve varread(nInputCol)
                newvar = varread(saveVcol(1))
                For i = 2 To nColumns
                    newvar = newvar & vbTab & varread(saveVcol(i))
                Next

                writer.WriteLine(newvar)
                ncase = ncase + 1
                outRecords.Text = "Output records: " & ncase
                StatusStrip1.Refresh()
            Next

            writer.Close()

        End If

        menuOfname.Text = menuOfname.Text & " Done!"

    End Sub

    ''' <summary>
    ''' Enables items by state: Open only while the list is empty, Paste and Append only before rows
    ''' are previewed, Append only after a full read, and Save only once rows exist.
    ''' </summary>
    Private Sub menuFile_dropDownOpening(sender As Object, e As EventArgs) Handles menuFile.DropDownOpening
        menuPaste.Enabled = False
        menuAppend.Enabled = False
        menuSave2.Enabled = False
        menuOpen.Enabled = False

        If lsttxtline.Items.Count <= 0 Then
            menuOpen.Enabled = True
        End If


        If lvw.Items.Count <= 0 Then
            If (txtfname = "" Or readAll) And Clipboard.GetText.ToString.Trim > "" Then
                menuPaste.Enabled = True
            End If
            If readAll Then
                menuAppend.Enabled = True
            End If
        Else
            menuSave2.Enabled = True
        End If


        If outxlsname > "" Then
            menuSave2.Text = "Save to: " & fname2fname(outxlsname)
        End If


    End Sub

    ''' <summary>
    ''' Locks the delimiter choices once columns exist, the same rule the setdlm2 methods follow.
    ''' </summary>
    Private Sub menuDelimiter_dropDownOpening(sender As Object, e As EventArgs) Handles menuDelimiter.DropDownOpening
        If lvw.Columns.Count > 0 Then
            dlmComma.Enabled = False
            dlmTab.Enabled = False
            dlmOther.Enabled = False
            dlmSpace.Enabled = False
        Else
            dlmComma.Enabled = True
            dlmTab.Enabled = True
            dlmOther.Enabled = True
            dlmSpace.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the help form and sends its browser to the page for this tool.
    ''' </summary>
    Private Sub HelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem.Click

        webshow.Show()
        webshow.Focus()
        webshow.WebBrowser1.Navigate(a0.website & "/manuals/textTools/textTrim.htm")

    End Sub


    ''' <summary>
    ''' Lets the user choose another file and appends its lines after the current ones.
    ''' </summary>
    Private Sub menuAppend_Click(sender As Object, e As EventArgs) Handles menuAppend.Click

        ''append to the opened file
        OpenFileDialog1.Reset()
        OpenFileDialog1.FileName = ""

        Dim filt As String = "Text file(*.csv,*.txt,*.dat,*.xls)|*.xls;*.csv;*.dat;*.txt"
        OpenFileDialog1.Filter = filt
        OpenFileDialog1.CheckFileExists = True

        OpenFileDialog1.ShowDialog()
        Dim res As String = OpenFileDialog1.FileName.ToString
        If res = "" Then
            Exit Sub
        End If

        If Not File.Exists(res) Then
            MsgBox("File not exist!")
            Exit Sub
        End If

        ' Adding "$" to the end lets the last path match too, and the test ignores case. E.g.
        ' "$x.txt$" matches "$X.TXT$".
        If InStr(txtfname & "$", "$" & res & "$", CompareMethod.Text) > 0 Then
            MsgBox("File already read!")
            Exit Sub
        End If
        appendTxtFile(res)

    End Sub

    ''' <summary>
    ''' Lets the user choose a file and loads it through loadTxtFile, refusing a file already read.
    ''' </summary>
    Private Sub menuOpen_Click(sender As Object, e As EventArgs) Handles menuOpen.Click

        OpenFileDialog1.Reset()
        OpenFileDialog1.FileName = ""

        Dim filt As String = "Text file(*.csv,*.txt,*.dat,*.xls)|*.xls;*.csv;*.dat;*.txt"
        OpenFileDialog1.Filter = filt
        OpenFileDialog1.CheckFileExists = True

        OpenFileDialog1.ShowDialog()
        Dim res As String = OpenFileDialog1.FileName.ToString
        If res = "" Then
            Exit Sub
        End If

        If Not File.Exists(res) Then
            MsgBox("File not exist!")
            Exit Sub
        End If
        If InStr(txtfname & "$", "$" & res & "$", CompareMethod.Text) > 0 Then
            MsgBox("File already read!")
            Exit Sub
        End If
        loadTxtFile(res)

    End Sub
End Class
