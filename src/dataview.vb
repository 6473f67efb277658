''' <summary>
''' Displays a tab-separated text file in a list view: the first line, or a later line chosen by a
''' count at the top of EPD files, gives the column titles, and each following line becomes a
''' numbered row. formload reads the file into the line array t, and only the first 1000 lines are
''' put in the list at first. showmorelines then adds 1000 more whenever wheel, key or native scroll
''' activity brings the top item within 200 rows of the last one shown. Right-click and column-click
''' menus let the user delete rows, hide or rename columns, sort, and write the visible columns to a
''' tab-separated file.
''' </summary>
Public Class dataview
    Dim curFile As String = "" 'To record the name of present tdt file
    ''' <summary>
    ''' Index in t of the last line currently shown in the list; it only grows until the next
    ''' formload.
    ''' </summary>
    Dim curNum As Integer = 1000
    ''' <summary>
    ''' maxNum is the index of the last non-blank line in t; minNum is the index of the title line.
    ''' </summary>
    Dim maxNum, minNum As Integer
    Dim sltcolumn As Integer
    Dim readAll As Boolean
    Dim showAll As Boolean
    Dim t() As String
    ''' <summary>
    ''' Space-separated indexes of hidden columns, e.g. " 3 5".
    ''' </summary>
    Dim delColumns As String

    ''' <summary>
    ''' Loading the same file again is skipped unless reload is True. reloadfile gets round this by
    ''' clearing curFile first.
    ''' </summary>
    Sub formload(ByVal tdtFilename As String, Optional ByVal reload As Boolean = False)
        If Not IO.File.Exists(tdtFilename) Then Exit Sub
        If StrComp(tdtFilename, curFile, CompareMethod.Text) = 0 And Not reload Then Exit Sub

        Dim fg As Boolean = False
        ' If the reader cannot be opened, for example because another program holds the file, fg
        ' stays False and the form is closed. Me_closing turns that close into a hide.
        On Error GoTo 100
        Dim fr As New IO.StreamReader(tdtFilename)
        fg = True
100:
        If Not fg Then
            MsgBox("File is open, please close it and read it again!")
            Me.Close()
            Exit Sub
        End If
        On Error GoTo 0

        curFile = tdtFilename
        Me.Text = fname2fname(tdtFilename)
        Me.ToolStripStatusLabel3.Text = tdtFilename
        t = Nothing
        lstdata.Items.Clear()
        lstdata.Columns.Clear()
        minNum = 0 'start at first line by default

        Dim ts As String = fname2extension(tdtFilename).ToString.ToUpper.Trim
        Dim fi As IO.FileInfo
        Dim sp() As String
        Dim i, j As Integer
        Dim numstr As String
        Dim alist As ListViewItem

        readAll = False
        fi = New IO.FileInfo(tdtFilename)
        ' Files over 2,000,000 bytes are read line by line. The array starts with 10001 slots,
        ' grows to 50001 and then 100001 slots, and past that grows one slot per line.
        If fi.Length > 2000000 Then
            Dim m As Integer
            m = 0
            ReDim t(10000)
            While fr.Peek <> -1  'would be used to read the first 10000 lines
                t(m) = fr.ReadLine
                m = m + 1
                If m = 10000 And Not readAll Then
                    If MsgBox("File is too big, 10000 lines had been read, do you want to read all lines?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit While
                    readAll = True
                End If
                If m > 100000 Then
                    ReDim Preserve t(m)
                ElseIf m > 50000 Then
                    ReDim Preserve t(100000)
                ElseIf m > 10000 Then
                    ReDim Preserve t(50000)
                End If
            End While
            maxNum = m - 1
        Else
            readAll = True
            ' CRLF and LF both end a line.
            t = Split(Replace(fr.ReadToEnd(), vbCrLf, vbLf), vbLf)
            maxNum = UBound(t)
        End If
        fr.Close()
        ' Drops trailing blank lines, so maxNum ends on the last line with text.
        While maxNum >= 0 AndAlso Trim(t(maxNum)) = ""
            maxNum = maxNum - 1
        End While
        ' In EPD files a numeric first line gives the number of lines to skip before the title
        ' line. For example, "3" puts the titles in t(4) and the data from t(5).
        If ts = "EPD" And IsNumeric(t(0)) Then minNum = CDbl(t(0)) + 1
        showAll = False
        ' For a 2500-line file, curNum is 1000, and showAll stays False until showmorelines
        ' reaches maxNum.
        curNum = Math.Min(maxNum, 1000)
        If curNum = maxNum Then showAll = True
        ToolStripStatusLabel1.Text = "Total " & maxNum & " records read"

        lstdata.Columns.Add("#") 'Add the #column to the list for listview
        sp = Split(t(minNum), vbTab)
        For i = 0 To UBound(sp)
            lstdata.Columns.Add(sp(i)) 'Add every column to the list in listview
        Next

        For i = minNum + 1 To curNum
            sp = Split(t(i), vbTab)
            ' Row t(minNum + 1) gets the number 1, so the numbers match the data row's position
            ' after the title line.
            numstr = i - minNum 'count number from zero
            alist = New ListViewItem(numstr) 'number column as the first column
            For j = 0 To UBound(sp)
                alist.SubItems.Add(sp(j)) 'Add every data into listview
            Next
            lstdata.Items.Add(alist)
        Next
        delColumns = ""
    End Sub

    ''' <summary>
    ''' Appends rows curNum + 1 through the new curNum. That is 1000 more rows, capped at maxNum, or
    ''' every remaining row when allshow is True.
    ''' </summary>
    Sub showmorelines(ByVal allshow As Boolean)
        Dim i, j As Integer
        Dim sp As String()
        Dim numstr As String
        Dim alist As ListViewItem
        Dim m As Integer
        m = curNum + 1
        If Not allshow Then
            curNum = Math.Min(curNum + 1000, maxNum)
            If curNum = maxNum Then showAll = True
        Else
            curNum = maxNum
            showAll = True
        End If

        For i = m To curNum
            sp = Split(t(i), vbTab)
            numstr = i - minNum 'count number from zero
            alist = New ListViewItem(numstr) 'number column as the first column
            For j = 0 To UBound(sp)
                alist.SubItems.Add(sp(j)) 'Add every data into listview
            Next
            lstdata.Items.Add(alist)
        Next
    End Sub

    Private Sub ToolStripStatusLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showmorelines(False)
    End Sub
    Private Sub me_mousewheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lstdata.MouseWheel
        ' Same trigger as the key and native-scroll handlers: more lines are loaded once the top
        ' visible row passes curNum - 200.
        If lstdata.TopItem IsNot Nothing AndAlso lstdata.TopItem.Index > curNum - 200 Then showmorelines(False)
    End Sub
    Private Sub lstdata_keydown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstdata.KeyDown
        If lstdata.TopItem IsNot Nothing AndAlso lstdata.TopItem.Index > curNum - 200 Then showmorelines(False)
    End Sub
    ''' <summary>
    ''' Cancelling the close keeps the form and its loaded data alive. Closing only hides it.
    ''' </summary>
    Private Sub Me_closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
        e.Cancel = True
    End Sub

    WithEvents sl As MyListener
    Private Sub sl_MyScroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles sl.MyScroll
        If lstdata.TopItem IsNot Nothing AndAlso lstdata.TopItem.Index > curNum - 200 Then showmorelines(False)
    End Sub
    Private Sub dataview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Sizes the form to 90% of the working area, but at least 1050x750 where the screen
        ' allows. A 1100-pixel-wide area gives 990, which is raised to 1050.
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width * 0.9
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height * 0.9
        If Me.Width < 1050 And Screen.PrimaryScreen.WorkingArea.Width >= 1050 Then Me.Width = 1050
        If Me.Height < 750 And Screen.PrimaryScreen.WorkingArea.Height >= 750 Then Me.Height = 750
        sl = New MyListener(lstdata)
    End Sub

    ''' <summary>
    ''' Attaches to the list view's native window handle. It raises MyScroll for messages 276 and
    ''' 277 before passing every message on to default processing.
    ''' </summary>
    Private Class MyListener
        Inherits NativeWindow
        Private Const WM_MOUSEACTIVATE As Integer = 33
        Private Const WM_MOUSEMOVE As Integer = 512
        Public Event MyScroll(ByVal sender As Object, ByVal e As System.EventArgs)

        Private ctrl As Control
        Sub New(ByVal ctrl As Control)
            MyBase.New()
            Me.AssignHandle(ctrl.Handle)
        End Sub
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            If m.Msg = 276 Or m.Msg = 277 Then
                RaiseEvent MyScroll(ctrl, New EventArgs)
            End If
            MyBase.WndProc(m)
        End Sub

    End Class

    Private Sub lstdata_rClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstdata.MouseUp
        If e.Button <> MouseButtons.Right Then Exit Sub
        Dim m As ContextMenuStrip = New ContextMenuStrip

        m.Items.Add("Refresh", Nothing, AddressOf reloadfile)
        If lstdata.SelectedItems.Count > 0 Then
            m.Items.Add("Delete selected data lines", Nothing, AddressOf delSltTxtlines)
        End If
        If lstdata.Items.Count > 0 Then
            m.Items.Add("Clear all data lines", Nothing, AddressOf cleartxtlines)
        End If
        ' Saving is offered only when every line has been added to the list, so the file cannot
        ' stop at the first 1000 rows.
        If showAll And lstdata.Items.Count > 0 Then
            m.Items.Add(New ToolStripSeparator)
            m.Items.Add("Save to .xls file", Nothing, AddressOf save2xls)
        End If
        m.Show(Cursor.Position, ToolStripDropDownDirection.Right)
    End Sub
    ''' <summary>
    ''' Clearing curFile makes formload's same-file check fail, so the file is read from disk again.
    ''' </summary>
    Sub reloadfile()
        Dim m As String
        m = curFile
        curFile = ""
        formload(m, False)
    End Sub
    ''' <summary>
    ''' These only remove rows from the list; t and the file on disk stay unchanged.
    ''' </summary>
    Sub delSltTxtlines()
        For Each m As Object In lstdata.SelectedItems
            lstdata.Items.Remove(m)
        Next
    End Sub
    Sub cleartxtlines()
        lstdata.Items.Clear()
    End Sub

    Private Sub lstdata_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstdata.ColumnClick
        If lstdata.Items.Count = 0 Then Exit Sub
        sltcolumn = e.Column
        ' The date sort is offered only if the first row's cell in this column parses as a date.
        ' Column 0 is the "#" number column.
        Dim m As Boolean = IsDate(lstdata.Items(0).SubItems(sltcolumn).Text)

        Dim orderMenu As ContextMenuStrip = New ContextMenuStrip
        If sltcolumn >= 0 Then
            orderMenu.Items.Add("Delete this column", Nothing, AddressOf deleteColumn)
            orderMenu.Items.Add("Change column title", Nothing, AddressOf changeName)
            orderMenu.Items.Add(New ToolStripSeparator)
            orderMenu.Items.Add("Sort by this column (as numeric)", Nothing, AddressOf sortColNumeric)
            orderMenu.Items.Add("Sort by this column (as string)", Nothing, AddressOf sortColString)
            If m Then orderMenu.Items.Add("Sort by this column (as date)", Nothing, AddressOf sortColDate)
        End If
        orderMenu.Show(Cursor.Position, ToolStripDropDownDirection.Right)
    End Sub
    Sub changeName()
        Dim ag As String
        ag = InputBox("Please enter new column title ==>", , lstdata.Columns(sltcolumn).Text)
        ' The title changes only for a non-empty entry that differs from the current title when
        ' case is ignored.
        If ag > "" And StrComp(ag, lstdata.Columns(sltcolumn).Text, CompareMethod.Text) <> 0 Then
            lstdata.Columns(sltcolumn).Text = ag
        End If
    End Sub
    Sub deleteColumn()
        If MsgBox("Do you want to delete this column?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' A deleted column is only hidden by setting its width to zero. Its index is recorded so
        ' that later resizes and save2xls skip it.
        lstdata.Columns(sltcolumn).Width = 0
        delColumns = delColumns & " " & sltcolumn
    End Sub
    Sub sortColNumeric()
        ' All remaining lines are added before sorting so the sort covers the whole file and not
        ' just the rows shown.
        If Not showAll Then showmorelines(True)
        SortMyListView(lstdata, sltcolumn, True, False, "Numeric")
    End Sub

    Sub sortColString()
        If Not showAll Then showmorelines(True)
        SortMyListView(lstdata, sltcolumn, True, False, "String")
    End Sub

    Sub sortColDate()
        If Not showAll Then showmorelines(True)
        SortMyListView(lstdata, sltcolumn, True, False, "Date")
    End Sub

    Private Sub lstdata_ColumnWidthChange(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles lstdata.ColumnWidthChanging
        If Trim(delColumns) = "" Then Exit Sub
        ' Padding with spaces on both sides stops index 3 from matching " 13". Any attempt to
        ' widen a hidden column is cancelled, and its width is set back to zero.
        If InStr(1, delColumns & " ", " " & e.ColumnIndex & " ", CompareMethod.Binary) > 0 And e.NewWidth > 0 Then
            MsgBox(lstdata.Columns(e.ColumnIndex).Text & " deleted!")
            e.Cancel = True
            lstdata.Columns(e.ColumnIndex).Width = 0
        End If
    End Sub

    Sub save2xls()
        Dim i, j, n As Integer
        Dim sltColumns(), m As Integer
        Dim saveS As String
        Dim t() As String
        Dim fnw As IO.StreamWriter

        Dim saveAs As String
        ' The open-file dialog is used as a save picker; turning off CheckFileExists allows a new
        ' file name.
        OpenFileDialog1.Reset()
        OpenFileDialog1.CheckFileExists = False
        OpenFileDialog1.ValidateNames = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "Save to a file"
        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        saveAs = OpenFileDialog1.FileName.Trim
        Me.Text = "Write to " & saveAs

        n = lstdata.Items.Count - 1
        m = lstdata.Columns.Count - 1
        ReDim sltColumns(m)
        For i = 0 To m
            sltColumns(i) = -1
        Next
        ' The output order follows the on-screen order: each kept column is stored at its
        ' DisplayIndex. The loop starts at 1, so the "#" column is never written. For example,
        ' with display order #, C3, C1, C2 and C2 hidden, the list becomes "3 1".
        For j = 1 To m
            If InStr(1, delColumns & " ", " " & j & " ", CompareMethod.Binary) <= 0 Then sltColumns(lstdata.Columns(j).DisplayIndex) = j
        Next
        saveS = ""
        For j = 0 To m
            If sltColumns(j) >= 0 Then saveS = saveS & " " & sltColumns(j)
        Next
        ' This local t holds the chosen column indexes as strings and hides the field of the same
        ' name.
        t = Split(Trim(saveS), " ")
        Dim k As Integer
        k = 0
        k = CInt(t(0))
        saveS = lstdata.Columns(k).Text
        For j = 1 To UBound(t)
            k = CInt(t(j))
            saveS = saveS & vbTab & lstdata.Columns(k).Text
        Next

        On Error GoTo 200
        fnw = New IO.StreamWriter(saveAs)
        fnw.WriteLine(saveS)
        For i = 0 To n
            k = CInt(t(0))
            ' Rows with fewer cells than the column index get an empty field, so every output line
            ' has the same number of tabs.
            saveS = If(k < lstdata.Items(i).SubItems.Count, lstdata.Items(i).SubItems(k).Text, "")
            For j = 1 To UBound(t)
                k = CInt(t(j))
                saveS = saveS & vbTab & If(k < lstdata.Items(i).SubItems.Count, lstdata.Items(i).SubItems(k).Text, "")
            Next
            fnw.WriteLine(saveS)
            ' The title is updated every 100 rows; i = 99 shows "#99".
            If Int((i + 1) / 100) * 100 = (i + 1) Then Me.Text = "Write to " & saveAs & " #" & i
        Next
        fnw.Close()
        Me.Text = "Write to " & saveAs & " #" & n
        MsgBox("Write to " & saveAs & ", done!")
        Exit Sub
200:
        MsgBox("Write to " & saveAs & " failed: " & Err.Description)
        If fnw IsNot Nothing Then fnw.Close()
    End Sub

End Class
