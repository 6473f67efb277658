' Loads two delimited text tables, from files or the clipboard, into two list views (File 1 in
' lvw, File 2 in lvw2), lets the user edit their columns and rows, combines or matches them into
' File 1, and writes File 1 as a tab-separated file. A header click stores the list and column in
' curlvw and sltcolumn/sltcolumn2, and row menus or File menu items store the target list in
' pastIdx, so the handlers they launch act on whichever list was named last. Combining relies on
' the display-order maps cOrder/cOrder2, which setColOrder rebuilds when a menu opens. The
' matching operations rely on the ID columns chosen with setColumn2ID. Row and column combining
' also empty File 2.
Imports System.IO

Public Class textMatch
    ''' <summary>
    ''' fname/fname2 hold the paths of the loaded files and are empty for pasted data; outxlsname is
    ''' the target that save2new writes to.
    ''' </summary>
    Dim fname, fname2, outxlsname As String
    ''' <summary>
    ''' id/id2 are the plain titles of the chosen ID columns, without the '*' marker shown in the
    ''' header; empty means no ID is set.
    ''' </summary>
    Dim id, id2 As String
    Dim wColStr, wColStr2 As String
    ''' <summary>
    ''' ncol/ncol2 are the highest field index of the header line (field count minus one) and cap
    ''' each row. sltcolumn/sltcolumn2 and curlvw record the column and list of the last header
    ''' click. pastIdx (1 or 2) records the list a row menu acts on. idcol/idcol2 are the ID column
    ''' indexes, -1 when unset.
    ''' </summary>
    Dim ncol, ncol2, pastIdx, sltcolumn, sltcolumn2, curlvw, idcol, idcol2 As Integer
    Dim delColConfirm, delRowConfirm As Boolean
    ''' <summary>
    ''' colReorder/colReorder2 become True when columns are dragged or deleted, which makes
    ''' rowCombine copy cells by display position instead of moving whole rows. overwrite records
    ''' that the user already agreed to replace outxlsname.
    ''' </summary>
    Dim colReorder, colReorder2, overwrite As Boolean
    ''' <summary>
    ''' cOrder(k) is the underlying column index shown at display position k; see setColOrder.
    ''' </summary>
    Dim cOrder(), cOrder2() As Integer

    Private Sub mybase_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The form takes 90% of the work area, but not less than 1050x750 when the screen is that
        ' large. For example, a 1100-wide area gives 990, which is raised to 1050.
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width * 0.9
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height * 0.9
        If (Me.Width < 1050) And System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width >= 1050 Then Me.Width = 1050
        If (Me.Height < 750) And System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height >= 750 Then Me.Height = 750
        refreshme()
    End Sub
    ''' <summary>
    ''' Puts the form back in its empty state: output defaults to tmpoutput.xls in the user's
    ''' Documents folder, no files and no IDs are set, and saving stays disabled until File 1 has
    ''' rows.
    ''' </summary>
    Public Sub refreshme()
        outxlsname = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\tmpoutput.xls"
        txtoutfname.Text = "Output to: " & outxlsname
        fname = "" : fname2 = ""
        idcol = 0 : id = ""
        idcol2 = 0 : id2 = ""
        delColConfirm = True : delRowConfirm = True
        btnsave.Enabled = False : txtoutfname.Enabled = False
        overwrite = False
        lineout.Text = ""
    End Sub
    ''' <summary>
    ''' Reads a delimited text file into File 1 (idx 1) or File 2 (idx 2): the first line gives the
    ''' column titles and the delimiter, and each later line becomes a row.
    ''' </summary>
    Public Sub loadTxtFile(ByVal thetxtfile As String, ByVal idx As Integer)
        Dim sr As StreamReader
        Dim dlmChar, line As String
        Dim bool0 As Boolean

        bool0 = False
        ' If the StreamReader cannot open the file, control jumps to label 100 with bool0 still
        ' False, so the user sees a message instead of an exception.
        On Error GoTo 100
        sr = New StreamReader(thetxtfile) : bool0 = True
100:
        If Not bool0 Then
            MsgBox("File is open, please close it and read it again!")
        Else
            If idx = 1 Then
                ' Picking the path already loaded in this list, compared case-insensitively,
                ' leaves the list as it is.
                If StrComp(thetxtfile, fname, vbTextCompare) = 0 And thetxtfile > "" Then Exit Sub
                fname = thetxtfile
                lvw.Items.Clear() : lvw.Columns.Clear() : id = "" : idcol = -1
                colReorder = False
                ' Only the header line is trimmed; data lines are split as they are read.
                line = Trim(sr.ReadLine())
                If line = "" Then
                    MsgBox(thetxtfile & " is blank") : Exit Sub
                End If
                dlmChar = getDelim(line)
                If dlmChar = "" Then
                    MsgBox("Undetermined file format!") : Exit Sub
                End If
                ncol = getlvwColumn(line, dlmChar, 1, False)
                Do While sr.Peek <> -1
                    line = sr.ReadLine()
                    showdataline(line, dlmChar, ncol, 1)
                Loop
                sr.Close()
                sltcolumn = -1
                ' Loading File 1 also points the output at a name built from allsubs.fname2pname
                ' of its path plus '_new.xls'. It resets overwrite so the first save asks again if
                ' that file exists. Loading File 2 leaves the output untouched.
                outxlsname = allsubs.fname2pname(fname) & "_new.xls"
                overwrite = False
                txtoutfname.Text = "Output to: " & outxlsname
            ElseIf idx = 2 Then
                If StrComp(thetxtfile, fname2, vbTextCompare) = 0 And thetxtfile > "" Then Exit Sub
                fname2 = thetxtfile
                lvw2.Items.Clear() : lvw2.Columns.Clear() : id2 = "" : idcol2 = -1
                colReorder2 = False
                line = Trim(sr.ReadLine())
                If line = "" Then
                    MsgBox(thetxtfile & " is blank") : Exit Sub
                End If
                dlmChar = getDelim(line)
                If dlmChar = "" Then
                    MsgBox("Undetermined file format!") : Exit Sub
                End If
                ncol2 = getlvwColumn(line, dlmChar, 2, False)
                Do While sr.Peek <> -1
                    line = sr.ReadLine()
                    showdataline(line, dlmChar, ncol2, 2)
                Loop
                sr.Close()
                sltcolumn2 = -1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Tab takes precedence over comma, and comma over space: 'a b,c' yields ',' and
    ''' 'a,b&lt;tab&gt;c' yields a tab. An empty result means the line has none of the three, and
    ''' loadTxtFile rejects such a file.
    ''' </summary>
    Public Function getDelim(ByVal txt As String) As String
        'find delimeter.
        If InStr(txt, vbTab) > 0 Then
            Return vbTab
        ElseIf InStr(txt, ",") > 0 Then
            Return ","
        ElseIf InStr(txt, " ") > 0 Then
            Return " "
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Rebuilds the header of the chosen list from one line and returns the highest field index,
    ''' not the count: 'a,b,c' makes three columns and returns 2. With line1txt True the titles are
    ''' V1, V2, … instead of the line's fields, for pasted data that has no titles. Empty text
    ''' returns 0 and leaves the header untouched.
    ''' </summary>
    Public Function getlvwColumn(ByVal vnametxt As String, ByVal dlm As String, ByVal idx As Integer, ByVal line1txt As Boolean) As Integer
        Dim i, ncols As Integer
        Dim tmp() As String
        getlvwColumn = 0
        If vnametxt = "" Then Exit Function
        tmp = Split(vnametxt, dlm)
        ncols = UBound(tmp)
        getlvwColumn = ncols
        If idx = 1 Then
            lvw.Columns.Clear()
            For i = 0 To ncols
                If line1txt = False Then
                    lvw.Columns.Add(tmp(i))
                Else
                    lvw.Columns.Add(Trim("V" & i + 1))
                End If
            Next
        ElseIf idx = 2 Then
            lvw2.Columns.Clear()
            For i = 0 To ncols
                If line1txt = False Then
                    lvw2.Columns.Add(tmp(i))
                Else
                    lvw2.Columns.Add(Trim("V" & i + 1))
                End If
            Next
        End If
    End Function
    'fill in listview for data input
    Public Sub showdataline(ByVal datatxt As String, ByVal dlm As String, ByVal nfld As Integer, ByVal idx As Integer)
        ' A failing step is skipped rather than raised, so one bad line does not stop a load or
        ' paste.
        On Error Resume Next
        Dim j As Integer
        Dim maxf As Integer
        Dim vitem As ListViewItem
        Dim tmp() As String
        ' Empty lines, such as the one after a trailing newline, add no row.
        If datatxt = "" Then Exit Sub
        tmp = Split(datatxt, dlm)
        ' A row takes at most nfld+1 fields: extra fields are dropped, and a line with fewer
        ' fields makes a row shorter than the header, which deleteColumn and save2new allow for.
        ' With nfld 2, 'x,y,z,w' gives x,y,z and 'x,y' gives x,y.
        maxf = Math.Min(nfld, UBound(tmp))
        vitem = New ListViewItem(tmp(0))
        For j = 1 To maxf
            vitem.SubItems.Add(tmp(j))
        Next
        If idx = 1 Then
            lvw.Items.Add(vitem)
            ' The status strip line count is updated after each added row.
            lines1.Text = lvw.Items.Count & " lines"
            StatusStrip1.Refresh()
        Else
            lvw2.Items.Add(vitem)
            lines2.Text = lvw2.Items.Count & " lines"
            StatusStrip2.Refresh()
        End If
        Return
    End Sub
    '    selects a column in the listview
    Private Sub lvw_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvw.ColumnClick
        Dim isdateValue As Boolean
        Dim menuColumn As ContextMenuStrip
        ' Column menus are offered only when the list has rows. The click stores the column and
        ' list in sltcolumn and curlvw, which the menu handlers read when an item is chosen.
        If lvw.Items.Count <= 0 Then Exit Sub
        sltcolumn = e.Column
        curlvw = 1
        ' Date sorting is offered only when the first row's cell in this column parses as a date;
        ' a first row shorter than the header has no such cell.
        isdateValue = sltcolumn < lvw.Items(0).SubItems.Count AndAlso IsDate(lvw.Items(0).SubItems(sltcolumn).Text)
        menuColumn = New ContextMenuStrip()
        If Not (sltcolumn < 0) Then
            ' Delete is hidden when only one column remains.
            If lvw.Columns.Count > 1 Then menuColumn.Items.Add("Delete this column", Nothing, AddressOf deleteColumn)
            menuColumn.Items.Add("Change column title", Nothing, AddressOf changeName)
            menuColumn.Items.Add("Sort by this column (as numeric)", Nothing, AddressOf sortColNumeric)
            menuColumn.Items.Add("Sort by this column (as string)", Nothing, AddressOf sortColString)
            If isdateValue Then menuColumn.Items.Add("Sort by this column (as date)", Nothing, AddressOf sortColDate)
            ' Each list holds one ID column; while one is set, the menu offers to unset it
            ' instead.
            If id = "" Then
                menuColumn.Items.Add("Set as primary ID", Nothing, AddressOf setColumn2ID)
            Else
                menuColumn.Items.Add("Unset as primary ID", Nothing, AddressOf usSetColumn2ID)
            End If
        End If
        menuColumn.Show(Cursor.Position, ToolStripDropDownDirection.Right)
        Return
    End Sub
    
    Private Sub lvw2_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvw2.ColumnClick
        Dim isdateValue As Boolean
        Dim menuColumn As ContextMenuStrip

        ' Same menu as for File 1, keyed by sltcolumn2 and curlvw 2.
        If lvw2.Items.Count <= 0 Then Exit Sub
        sltcolumn2 = e.Column
        curlvw = 2
        isdateValue = sltcolumn2 < lvw2.Items(0).SubItems.Count AndAlso IsDate(lvw2.Items(0).SubItems(sltcolumn2).Text)
        menuColumn = New ContextMenuStrip()
        If Not (sltcolumn2 < 0) Then
            If lvw2.Columns.Count > 1 Then menuColumn.Items.Add("Delete this column", Nothing, AddressOf deleteColumn)
            menuColumn.Items.Add("Change column title", Nothing, AddressOf changeName)
            menuColumn.Items.Add("Sort by this column (as numeric)", Nothing, AddressOf sortColNumeric)
            menuColumn.Items.Add("Sort by this column (as string)", Nothing, AddressOf sortColString)
            If isdateValue Then menuColumn.Items.Add("Sort by this column (as date)", Nothing, AddressOf sortColDate)
            If id2 = "" Then
                menuColumn.Items.Add("Set as primary ID", Nothing, AddressOf setColumn2ID)
            Else
                menuColumn.Items.Add("Unset as primary ID", Nothing, AddressOf usSetColumn2ID)
            End If
        End If
        menuColumn.Show(Cursor.Position, ToolStripDropDownDirection.Right)
        Return
    End Sub
    '    delete current column selected. With a click
    Public Sub deleteColumn()
        Dim i As Integer
        If MsgBox("Do you want to delete this column?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        If curlvw = 1 Then
            lvw.Columns.RemoveAt(sltcolumn)
            ' The ID is unset with its column, and moves left with the columns after it.
            If sltcolumn = idcol Then id = "" : idcol = -1
            If sltcolumn < idcol Then idcol = idcol - 1
            ' Deleting shifts the cells, so a later row combine must go by display position.
            colReorder = True
            For i = 0 To (lvw.Items.Count - 1)
                ' A row shorter than the header may end before this column.
                If sltcolumn < lvw.Items(i).SubItems.Count Then lvw.Items(i).SubItems.RemoveAt(sltcolumn)
            Next
        Else
            lvw2.Columns.RemoveAt(sltcolumn2)
            If sltcolumn2 = idcol2 Then id2 = "" : idcol2 = -1
            If sltcolumn2 < idcol2 Then idcol2 = idcol2 - 1
            colReorder2 = True
            For i = 0 To (lvw2.Items.Count - 1)
                If sltcolumn2 < lvw2.Items(i).SubItems.Count Then lvw2.Items(i).SubItems.RemoveAt(sltcolumn2)
            Next
        End If
        Return
    End Sub
    '    change column name
    Public Sub changeName()
        Dim tmp As String
        If curlvw = 1 Then
            tmp = InputBox("Please enter new column title ==>", , lvw.Columns(sltcolumn).Text)
            ' An empty answer, which InputBox also returns on Cancel, or an unchanged title leaves
            ' the header as it is.
            If tmp > "" And StrComp(tmp, lvw.Columns(sltcolumn).Text) <> 0 Then
                lvw.Columns(sltcolumn).Text = tmp
            End If
        ElseIf curlvw = 2 Then
            tmp = InputBox("Please enter new column title ==>", , lvw2.Columns(sltcolumn2).Text)
            If tmp > "" And StrComp(tmp, lvw2.Columns(sltcolumn2).Text) <> 0 Then
                lvw2.Columns(sltcolumn2).Text = tmp
            End If
        End If
        Return
    End Sub
    ''' <summary>
    ''' The three sort handlers pass the list and column of the last header click to SortMyListView
    ''' with a sort kind of Numeric, String or Date.
    ''' </summary>
    Public Sub sortColNumeric()
        If curlvw = 1 Then
            SortMyListView(lvw, sltcolumn, True, False, "Numeric")
        End If
        If curlvw = 2 Then
            SortMyListView(lvw2, sltcolumn2, True, False, "Numeric")
        End If
    End Sub
    Public Sub sortColString()
        If curlvw = 1 Then
            SortMyListView(lvw, sltcolumn, True, False, "String")
        End If
        If curlvw = 2 Then
            SortMyListView(lvw2, sltcolumn2, True, False, "String")
        End If
    End Sub
    Public Sub sortColDate()
        If curlvw = 1 Then
            SortMyListView(lvw, sltcolumn, True, False, "Date")
        End If
        If curlvw = 2 Then
            SortMyListView(lvw2, sltcolumn2, True, False, "Date")
        End If
    End Sub
    '    Sets Selected column to row HEADER to identify the unique caseID
    Public Sub setColumn2ID()
        ' The chosen column's title becomes the ID and is shown with a '*' prefix; a previous ID
        ' column first gets its plain title back. Example: picking 'Code' shows '*Code' and sets
        ' id to 'Code', which the match menus display and save2new strips off.
        If curlvw = 1 Then
            If id > "" Then lvw.Columns(idcol).Text = id
            id = lvw.Columns(sltcolumn).Text.ToString()
            lvw.Columns(sltcolumn).Text = "*" & id
            idcol = sltcolumn
        ElseIf curlvw = 2 Then
            If id2 > "" Then lvw2.Columns(idcol2).Text = id2
            id2 = lvw2.Columns(sltcolumn2).Text.ToString()
            lvw2.Columns(sltcolumn2).Text = "*" & id2
            idcol2 = sltcolumn2
        End If
        Return
    End Sub

    Public Sub usSetColumn2ID()
        ' Restores the plain title stored in id/id2 and marks the list as having no ID.
        If curlvw = 1 Then
            lvw.Columns(idcol).Text = id
            id = "" : idcol = -1
        ElseIf curlvw = 2 Then
            lvw2.Columns(idcol2).Text = id2
            id2 = "" : idcol2 = -1
        End If
        Return
    End Sub
    'does the columns have been reordered
    Private Sub lvw_colReOrdered(sender As Object, e As System.Windows.Forms.ColumnReorderedEventArgs) Handles lvw.ColumnReordered
        ' A header drag makes rowCombine copy cells by display position.
        colReorder = True
    End Sub

    Private Sub lvw2_colReOrdered(sender As Object, e As System.Windows.Forms.ColumnReorderedEventArgs) Handles lvw2.ColumnReordered
        colReorder2 = True
    End Sub
    'rClick menu on listviw
    Private Sub lvw_rClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvw.MouseUp
        If (e.Button <> Windows.Forms.MouseButtons.Right) Then Exit Sub
        ' Both display-order maps are rebuilt before the checks below and before the chosen
        ' handler runs, since rowCombine, colCombine and matchCombine read cOrder/cOrder2.
        setColOrder(0)
        Dim menuColumn As New ContextMenuStrip()
        pastIdx = 1
        If Clipboard.ContainsText() Then
            ' Pasting with titles is offered only to an empty header, since pasteText replaces the
            ' header.
            If lvw.Columns.Count = 0 Then menuColumn.Items.Add("Paste text with column title", Nothing, AddressOf pasteText)
            menuColumn.Items.Add("Paste text without column title", Nothing, AddressOf pasteData)
        End If

        If lvw.SelectedItems.Count > 0 Then
            menuColumn.Items.Add("Delete the selected lines", Nothing, AddressOf deleteSltLines)
        End If

        If lvw.Items.Count > 0 Then
            menuColumn.Items.Add("Clear all", Nothing, AddressOf clearData)
        End If

        '     combine lines, there are matched columns
        If lvw.Columns.Count > 0 And lvw2.Columns.Count > 0 And lvw2.Items.Count > 0 Then
            Dim bool0 As Boolean
            bool0 = True
            ' Adding lines is offered only when the titles agree, ignoring case, at each display
            ' position up to the shorter header. For example, A,B,C against a,b matches, while A,B
            ' against B,A does not.
            For i = 0 To Math.Min(UBound(cOrder), UBound(cOrder2))
                If StrComp(lvw.Columns(cOrder(i)).Text, lvw2.Columns(cOrder2(i)).Text, vbTextCompare) <> 0 Then
                    bool0 = False : Exit For
                End If
            Next
            If bool0 Then
                menuColumn.Items.Add(New ToolStripSeparator())
                menuColumn.Items.Add("Add lines from File 2 to File 1", Nothing, AddressOf rowCombine)
            End If
        End If

        '     combine lines, there are matched columns
        If lvw.Items.Count = lvw2.Items.Count And lvw.Items.Count > 0 Then
            menuColumn.Items.Add(New ToolStripSeparator())
            menuColumn.Items.Add("Add columns from File 2 to File 1", Nothing, AddressOf colCombine)
        End If

        '     link lvw and lvw2 by id
        If id > "" And id2 > "" Then
            menuColumn.Items.Add(New ToolStripSeparator())
            menuColumn.Items.Add("Match " & id & " with " & id2 & " in File 2, keep the matched lines", Nothing, AddressOf matchkeep)
            menuColumn.Items.Add("Match " & id & " with " & id2 & " in File 2, drop the matched lines", Nothing, AddressOf matchdrop)
            menuColumn.Items.Add("Match " & id & " with " & id2 & " in File 2, add columns from File 2", Nothing, AddressOf matchCombine)
        End If

        menuColumn.Show(Cursor.Position, ToolStripDropDownDirection.Right)
        Return
    End Sub
    Private Sub lvw2_rClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvw2.MouseUp
        ' File 2's right-click menu offers only paste, delete and clear; combining is started from
        ' File 1.
        If (e.Button <> Windows.Forms.MouseButtons.Right) Then
            Exit Sub
        End If
        Dim menuColumn As New ContextMenuStrip()
        pastIdx = 2
        If Clipboard.ContainsText() Then
            If lvw2.Columns.Count = 0 Then menuColumn.Items.Add("Paste text with column title", Nothing, AddressOf pasteText)
            menuColumn.Items.Add("Paste text without column title", Nothing, AddressOf pasteData)
        End If

        If lvw2.SelectedItems.Count > 0 Then
            menuColumn.Items.Add("Delete the selected lines", Nothing, AddressOf deleteSltLines)
        End If

        If lvw2.Items.Count > 0 Then
            menuColumn.Items.Add("Clear all", Nothing, AddressOf clearData)
        End If

        menuColumn.Show(Cursor.Position, ToolStripDropDownDirection.Right)
        Return
    End Sub
    '    add line2 to line1
    Public Sub rowCombine()
        ' Appends the rows of File 2 to File 1, then empties File 2.
        Dim i, j, nw As Integer
        '    nw nwers of cols in the 2nd file
        Dim cc As ColumnHeader

        ' When File 2 has more columns, File 1 gets the extra titles, taken from File 2's display
        ' positions beyond File 1's count, and its map is rebuilt. Example: 2 columns against 4
        ' adds the titles at File 2's display positions 2 and 3.
        If lvw2.Columns.Count > lvw.Columns.Count Then
            nw = lvw.Columns.Count
            For j = nw To lvw2.Columns.Count - 1
                cc = lvw.Columns.Add(lvw2.Columns(cOrder2(j)).Text)
            Next
            setColOrder(1)
        End If
        ' clear column reorder if there are no changes between line2 and line 1
        If colReorder2 Or colReorder Then
            ' A blank row as wide as File 1 is cloned for each File 2 row. Each cell is copied
            ' from File 2's display position j to File 1's display position j, so rows line up by
            ' what the user sees rather than by underlying index.
            Dim newvit As New ListViewItem("")
            For i = 1 To lvw.Columns.Count - 1
                newvit.SubItems.Add("")
            Next
            Dim vit As ListViewItem
            For i = 0 To lvw2.Items.Count - 1
                vit = newvit.Clone
                For j = 0 To UBound(cOrder2)
                    vit.SubItems(cOrder(j)).Text = lvw2.Items(i).SubItems(cOrder2(j)).Text
                Next
                lvw.Items.Add(vit)
            Next
            lvw2.Items.Clear()
        Else
            ' With no reorder in either list, the rows are moved as they are; each one is removed
            ' from lvw2 first because a ListViewItem can belong to only one list.
            For Each vvit As Object In lvw2.Items
                lvw2.Items.Remove(vvit)
                lvw.Items.Add(vvit)
            Next
        End If
        ' File 2 is fully reset, including its path, so the same file can be loaded into it again.
        lvw2.Columns.Clear() : id2 = "" : idcol2 = -1 : txtfname2.Text = "" : fname2 = ""
        colReorder2 = False
        Return
    End Sub
    '    add column2 to column1
    Public Sub colCombine()
        Dim i, j As Integer
        Dim blank0 As Boolean
        blank0 = False
        ' When both IDs have the same title, ignoring case, File 2's ID column is skipped as a
        ' duplicate. Otherwise, or when File 2 has no ID, all File 2 columns are appended in
        ' display order.
        If id.ToUpper() <> id2.ToUpper() Or id2 = "" Then blank0 = True
        For j = 0 To lvw2.Columns.Count - 1
            If blank0 Or idcol2 <> cOrder2(j) Then lvw.Columns.Add(lvw2.Columns(cOrder2(j)).Text)
        Next

        ' Row i of File 2 is appended to row i of File 1, so the rows must already be in matching
        ' order; the menus offer this only for equal row counts.
        For i = 0 To lvw.Items.Count - 1
            For j = 0 To lvw2.Columns.Count - 1
                If blank0 Or idcol2 <> cOrder2(j) Then lvw.Items(i).SubItems.Add(lvw2.Items(i).SubItems(cOrder2(j)).Text)
            Next
        Next

        lvw2.Items.Clear() : lvw2.Columns.Clear() : id2 = "" : idcol2 = -1
        colReorder2 = False
        txtfname2.Text = "" : fname2 = ""
        Return
    End Sub
    '    point to point match keep both lines only when the primary columns matched
    Public Sub matchKeep_bk()
        Dim idc, cidc, nidc As String
        Dim jc, nlines As Integer
        Dim vitm2 As ListViewItem

        ' lvwhide serves as a lookup of File 2 IDs. Each ID is wrapped in dashes because
        ' FindItemWithText matches item text by prefix: '-12-' does not match '-123-', whereas
        ' '12' would match '123'.
        lvwhide.Clear()
        idc = ""
        For jc = 0 To lvw2.Items.Count - 1
            cidc = "-" & lvw2.Items(jc).SubItems(idcol2).Text() & "-"
            vitm2 = New ListViewItem(cidc)
            lvwhide.Items.Add(vitm2)
        Next
        nidc = "" : nlines = lvw.Items.Count
        ' File 1 is walked from the end so RemoveAt does not shift rows still to be visited; a row
        ' stays only if its ID is found in File 2.
        For ic = lvw.Items.Count - 1 To 0 Step -1
            nidc = "-" & lvw.Items(ic).SubItems(idcol).Text() & "-"
            vitm2 = lvwhide.FindItemWithText(nidc, False, 0)
            If vitm2 Is Nothing Then lvw.Items.RemoveAt(ic)
            lineout.Text = (nlines - ic) & " of " & nlines & " done"
            StatusStrip1.Refresh()
        Next

        ' An emptied File 1 also loses its header and ID.
        If lvw.Items.Count = 0 Then lvw.Columns.Clear() : idcol = -1 : id = ""
        lines1.Text = lvw.Items.Count & " lines" : lineout.Text = "" : StatusStrip1.Refresh()
        enableSave()
        Exit Sub
    End Sub
    '    point to point match drop both lines when the primary columns matched
    Public Sub matchDrop_bk()
        Dim idc, cidc, nidc As String
        Dim jc, nlines As Integer
        Dim vitm2 As ListViewItem

        lvwhide.Clear()
        idc = ""
        For jc = 0 To lvw2.Items.Count - 1
            cidc = "-" & lvw2.Items(jc).SubItems(idcol2).Text() & "-"
            vitm2 = New ListViewItem(cidc)
            lvwhide.Items.Add(vitm2)
        Next
        nidc = "" : nlines = lvw.Items.Count
        For ic = lvw.Items.Count - 1 To 0 Step -1
            nidc = "-" & lvw.Items(ic).SubItems(idcol).Text() & "-"
            vitm2 = lvwhide.FindItemWithText(nidc, False, 0)
            ' A found File 2 entry is removed from the lookup, so each File 2 line drops at most
            ' one File 1 line with that ID.
            If vitm2 IsNot Nothing Then lvw.Items.RemoveAt(ic) : lvwhide.Items.Remove(vitm2)
            lineout.Text = (nlines - ic) & " of " & nlines & " done"
            StatusStrip1.Refresh()
        Next
        If lvw.Items.Count = 0 Then lvw.Columns.Clear() : idcol = -1 : id = "" : colReorder = False
        lines1.Text = lvw.Items.Count & " lines" : lineout.Text = "" : StatusStrip1.Refresh()
        enableSave()
        Exit Sub
    End Sub
    '    point to point match keep both lines only when the primary columns matched
    Public Sub matchkeep()
        Dim idc, ncidc As String
        Dim ic, jc, ic2, n1, n2, nlines As Integer
        Dim vitm As ListViewItem

        ' Keeps only the File 1 rows whose ID also appears in File 2, using a merge walk over both
        ' lists sorted by ID. lvwhide holds one flag per File 1 row, '0' at the start and '1' once
        ' matched.
        lvwhide.Items.Clear()
        nlines = lvw.Items.Count
        lineout.Text = "0 of " & nlines & " done" : StatusStrip1.Refresh()
        '     sort both
        SortMyListView(lvw, idcol, True, False, "String")
        SortMyListView(lvw2, idcol2, True, False, "String")

        For ic = 0 To lvw.Items.Count - 1
            vitm = New ListViewItem("0")
            lvwhide.Items.Add(vitm)
        Next
        ic = 0 : ic2 = 0 : n1 = lvw.Items.Count : n2 = lvw2.Items.Count
        ' The walk assumes both lists ascend in the order String.CompareTo uses, and IDs are
        ' compared after trimming. On a match only File 1 advances, so duplicate IDs in File 1 are
        ' all kept. Example: File 1 IDs 1,2,2,5 against File 2 IDs 2,3 flag and keep both 2 rows.
        While ic < n1 And ic2 < n2
            jc = ic
            idc = lvw.Items(ic).SubItems(idcol).Text.Trim
            ncidc = lvw2.Items(ic2).SubItems(idcol2).Text.Trim
            If ncidc = idc Then
                lvwhide.Items(ic).SubItems(0).Text = "1" : ic = ic + 1
            ElseIf ncidc.CompareTo(idc) > 0 Then
                ic = ic + 1
            Else
                ic2 = ic2 + 1
            End If

            If ic > jc Then
                lineout.Text = (nlines - ic) & " of " & nlines & " done" : StatusStrip1.Refresh()
            End If
        End While

        ' Unflagged rows are removed from the end so earlier indexes stay valid.
        For ic = lvwhide.Items.Count - 1 To 0 Step -1
            If lvwhide.Items(ic).SubItems(0).Text = "0" Then lvw.Items.RemoveAt(ic)
        Next

        If lvw.Items.Count = 0 Then lvw.Columns.Clear() : idcol = -1 : id = "" : colReorder = False
        lines1.Text = lvw.Items.Count & " lines" : lineout.Text = "" : StatusStrip1.Refresh()
        enableSave()
        Exit Sub
    End Sub
    '    point to point match drop both lines when the primary columns matched
    Public Sub matchdrop()
        Dim idc, ncidc As String
        Dim ic, jc, ic2, nlines As Integer

        nlines = lvw.Items.Count
        lineout.Text = "0 of " & nlines & " done" : StatusStrip1.Refresh()
        '     sort both
        SortMyListView(lvw, idcol, True, False, "String")
        SortMyListView(lvw2, idcol2, True, False, "String")

        ' Walks both sorted lists from the end and removes each File 1 row whose ID occurs in File
        ' 2. Removing at ic leaves lower indexes unchanged, and since only ic moves on a match,
        ' all File 1 rows with that ID are dropped. Example: File 1 IDs 1,2,2,5 against File 2 ID
        ' 2 leave 1 and 5.
        ic = lvw.Items.Count - 1 : ic2 = lvw2.Items.Count - 1
        While ic >= 0 And ic2 >= 0
            jc = ic : idc = lvw.Items(ic).SubItems(idcol).Text.Trim
            ncidc = lvw2.Items(ic2).SubItems(idcol2).Text.Trim
            If ncidc = idc Then
                lvw.Items.RemoveAt(ic) : ic = ic - 1
            ElseIf ncidc.CompareTo(idc) < 0 Then
                ic = ic - 1
            Else
                ic2 = ic2 - 1
            End If
            If ic < jc Then
                lineout.Text = (nlines - ic) & " of " & nlines & " done" : StatusStrip1.Refresh()
            End If
        End While

        If lvw.Items.Count = 0 Then lvw.Columns.Clear() : idcol = -1 : id = "" : colReorder = False
        lines1.Text = lvw.Items.Count & " lines" : lineout.Text = "" : StatusStrip1.Refresh()
        enableSave()
        Exit Sub
    End Sub
    '    point to point match combine both the primary columns, line2 columns are add to line1
    Public Sub matchCombine()
        Dim idc, ncidc As String
        Dim icd2, j, ic, n1, jc, n2, nlines, nincrem As Integer
        Dim blank0 As Boolean
        nincrem = 1
        ' The chkdup2 box of the matchsetting dialog picks the pairing. Unchecked, both lists
        ' advance on a match, so pairing is one to one. Checked, only File 1 advances, so each
        ' File 1 row with an ID takes the same File 2 row. Example: IDs 2,2 in both lists pair
        ' first with first and second with second when unchecked, but give both File 1 rows the
        ' first File 2 row when checked.
        If matchsetting.chkdup2.Checked Then nincrem = 2
        nlines = lvw.Items.Count
        lineout.Text = "0 of " & nlines & " done" : StatusStrip1.Refresh()
        '     sort both
        SortMyListView(lvw, idcol, True, False, "String")
        SortMyListView(lvw2, idcol2, True, False, "String")

        blank0 = True
        ' File 2's ID column is skipped when its title equals File 1's ID title, ignoring case.
        If id.ToUpper() = id2.ToUpper() Then blank0 = False
        ' The new headers are added before any cells. File 1 rows without a match get no new cells
        ' and stay shorter than the header, and save2new pads them with blanks.
        For j = 0 To lvw2.Columns.Count - 1
            If blank0 Or idcol2 <> cOrder2(j) Then lvw.Columns.Add(lvw2.Columns(cOrder2(j)).Text)
        Next
        ic = 0 : jc = 0 : n1 = lvw.Items.Count : n2 = lvw2.Items.Count
        While ic < n1 And jc < n2
            icd2 = ic
            idc = lvw.Items(ic).SubItems(idcol).Text.Trim
            ncidc = lvw2.Items(jc).SubItems(idcol2).Text.Trim
            If ncidc = idc Then
                For j = 0 To lvw2.Columns.Count - 1
                    If blank0 Or idcol2 <> cOrder2(j) Then lvw.Items(ic).SubItems.Add(lvw2.Items(jc).SubItems(cOrder2(j)).Text)
                Next
                If nincrem = 1 Then ic = ic + 1 : jc = jc + 1
                If nincrem = 2 Then ic = ic + 1
            ElseIf ncidc.CompareTo(idc) > 0 Then
                ic = ic + 1
            Else
                jc = jc + 1
            End If
            If ic > icd2 Then
                lineout.Text = (nlines - ic) & " of " & nlines & " done" : StatusStrip1.Refresh()
            End If
        End While

        If lvw.Items.Count = 0 Then lvw.Columns.Clear() : idcol = -1 : id = "" : colReorder = False

        lines1.Text = lvw.Items.Count & " lines" : lineout.Text = "" : StatusStrip1.Refresh()
        enableSave()
        Return
    End Sub
    Public Sub clearData()
        ' pastIdx is 0 until a row menu or a File menu item has named a list.
        If pastIdx = 0 Then Exit Sub
        ' Empties the named list together with its header, ID and path; only clearing File 1
        ' updates the save controls.
        If pastIdx = 1 Then
            lvw.Items.Clear() : lvw.Columns.Clear() : id = "" : idcol = -1 : txtfname.Text = "" : fname = ""
            enableSave()
        ElseIf pastIdx = 2 Then
            lvw2.Items.Clear() : lvw2.Columns.Clear() : id2 = "" : idcol2 = -1 : txtfname2.Text = "" : fname2 = ""
        End If
        Return
    End Sub
    Public Sub deleteSltLines()
        If pastIdx = 0 Then Exit Sub
        If pastIdx = 1 Then
            For Each vitem In lvw.SelectedItems
                lvw.Items.Remove(vitem)
            Next
            ' Removing the last row also drops the header and ID, just as when a match empties
            ' File 1.
            If lvw.Items.Count = 0 Then lvw.Columns.Clear() : idcol = -1 : id = "" : colReorder = False
            enableSave()
        ElseIf pastIdx = 2 Then
            For Each vitem2 In lvw2.SelectedItems
                lvw2.Items.Remove(vitem2)
            Next
            If lvw2.Items.Count = 0 Then lvw2.Columns.Clear() : idcol2 = -1 : id2 = "" : colReorder2 = False
        End If
        Return
    End Sub
    Public Sub pasteText()
        If pastIdx = 0 Then Exit Sub
        Dim insidetxt, datadlm As String
        Dim i As Integer
        Dim insidedata() As String

        insidetxt = Clipboard.GetText().ToString().Trim
        If insidetxt = "" Then Return
        ' Lines are split on LF, with or without CR, and the earlier Trim drops leading and
        ' trailing blank lines.
        insidedata = Split(insidetxt.Replace(vbCr, ""), vbLf)
        ' The first line supplies both the delimiter and the column titles; rows follow from the
        ' second line.
        datadlm = getDelim(insidedata(0))
        If pastIdx = 1 Then
            ' Only the header is cleared here; the menus offer this paste only while the list has
            ' no columns.
            lvw.Columns.Clear() : id = "" : idcol = -1
            colReorder = False
            ncol = getlvwColumn(insidedata(0), datadlm, 1, False)
            For i = 1 To UBound(insidedata)
                showdataline(insidedata(i), datadlm, ncol, 1)
            Next
            enableSave()
        ElseIf pastIdx = 2 Then
            lvw2.Columns.Clear() : id2 = "" : idcol2 = -1
            colReorder2 = False
            ncol2 = getlvwColumn(insidedata(0), datadlm, 2, False)
            For i = 1 To UBound(insidedata)
                showdataline(insidedata(i), datadlm, ncol2, 2)
            Next
        End If
    End Sub
    Public Sub pasteData()
        If pastIdx = 0 Then Exit Sub
        Dim insidetxt, datadlm As String
        Dim i As Integer
        Dim insidedata() As String

        insidetxt = Clipboard.GetText().ToString().Trim
        If insidetxt = "" Then Exit Sub
        insidedata = Split(insidetxt.Replace(vbCr, ""), vbLf)
        datadlm = getDelim(insidedata(0))
        If pastIdx = 1 Then
            ' With no header yet, the first line sets only the column count and the V1, V2, …
            ' titles, and is then read as data like every other line. With a header already in
            ' place, lines are appended and capped at the existing ncol, while the delimiter is
            ' detected again from the pasted text.
            If lvw.Columns.Count = 0 Then ncol = getlvwColumn(insidedata(0), datadlm, 1, True)
            For i = 0 To UBound(insidedata)
                showdataline(insidedata(i), datadlm, ncol, 1)
            Next
            enableSave()
        ElseIf pastIdx = 2 Then
            If lvw2.Columns.Count = 0 Then ncol2 = getlvwColumn(insidedata(0), datadlm, 2, True)
            For i = 0 To UBound(insidedata)
                showdataline(insidedata(i), datadlm, ncol2, 2)
            Next
        End If
        Return
    End Sub
    Private Sub btnopen1_Click(sender As Object, e As System.EventArgs) Handles btnopen1.Click
        Dim opds As String
        OpenFileDialog1.Reset() : OpenFileDialog1.FileName = ""
        ' Files named .xls are read as delimited text too, which is the form save2new writes.
        opds = "Text file(*.csv,*.txt,*.dat,*.xls)|*.xls;*.csv;*.dat;*.txt"
        OpenFileDialog1.Filter = opds
        OpenFileDialog1.ShowDialog()
        ' This local fname hides the field of the same name, and loadTxtFile sets the field. A
        ' cancelled dialog leaves FileName empty and returns here.
        Dim fname As String = OpenFileDialog1.FileName.ToString
        If fname = "" Then
            Exit Sub
        End If
        txtfname.Text = fname : lineout.Text = ""
        Call loadTxtFile(fname, 1)
        enableSave()
        Exit Sub
    End Sub

    Private Sub btnopen2_Click(sender As Object, e As System.EventArgs) Handles btnopen2.Click
        Dim opds As String
        OpenFileDialog1.Reset() : OpenFileDialog1.FileName = ""
        opds = "Text file(*.csv,*.txt,*.dat,*.xls)|*.xls;*.csv;*.dat;*.txt"
        OpenFileDialog1.Filter = opds
        OpenFileDialog1.ShowDialog()
        Dim fname2 As String = OpenFileDialog1.FileName.ToString
        If fname2 = "" Then
            Exit Sub
        End If
        txtfname2.Text = fname2 : lineout.Text = ""
        ' Loading File 2 does not touch the save controls, which depend only on File 1.
        Call loadTxtFile(fname2, 2)
        Exit Sub
    End Sub
    'Set up column orders
    Public Sub setColOrder(ByVal idx As Integer)
        Dim i As Integer
        ' idx 1 rebuilds File 1's map, 2 File 2's, and 0 both. Each entry is indexed by
        ' DisplayIndex, so cOrder(k) is the column shown at position k. Example: for columns A,B,C
        ' with C dragged to the front, DisplayIndex is 1,2,0 and cOrder becomes 2,0,1. With no
        ' columns the map is empty.
        If idx = 1 Or idx = 0 Then
            ReDim cOrder(lvw.Columns.Count - 1)
            For i = 0 To lvw.Columns.Count - 1
                cOrder(lvw.Columns(i).DisplayIndex) = i
            Next
        End If
        If idx = 2 Or idx = 0 Then
            ReDim cOrder2(lvw2.Columns.Count - 1)
            For i = 0 To lvw2.Columns.Count - 1
                cOrder2(lvw2.Columns(i).DisplayIndex) = i
            Next
        End If
        Return
    End Sub
    '    save2 an existing file name, so overwite will be asked if the file already exists
    Public Sub setoutxlsname()
        ' An open dialog with CheckFileExists off lets a new name be typed. An existing file is
        ' confirmed later by save2new, which runs at once with overwrite reset.
        OpenFileDialog1.Reset() : OpenFileDialog1.CheckFileExists = False : OpenFileDialog1.ValidateNames = True
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "Save to a file"
        OpenFileDialog1.ShowDialog()
        outxlsname = OpenFileDialog1.FileName.Trim
        If outxlsname = "" Then Exit Sub
        ' A name that fname2extension reports as having no extension gets '.xls'.
        If fname2extension(outxlsname) = "" Then outxlsname = outxlsname & ".xls"
        txtoutfname.Text = "Output to: " & outxlsname
        overwrite = False
        save2new()
        Return
    End Sub

    Private Sub txtoutfname_click(sender As Object, e As System.EventArgs) Handles txtoutfname.Click
        setoutxlsname()
        Exit Sub
    End Sub
    Public Sub enableSave()
        ' Without a File 1 path, as after pasting or clearing, the output goes back to
        ' tmpoutput.xls in Documents.
        If fname = "" Then
            outxlsname = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\tmpoutput.xls"
            txtoutfname.Text = "Output to: " & outxlsname
            overwrite = False
        End If
        ' Saving is possible only while File 1 has rows.
        If lvw.Items.Count > 0 Then
            btnsave.Enabled = True
            txtoutfname.Enabled = True
        Else
            btnsave.Enabled = False : txtoutfname.Enabled = False
        End If
        Return
    End Sub

    Private Sub btnsave_Click(sender As Object, e As System.EventArgs) Handles btnsave.Click
        save2new()
        Return
    End Sub

    Private Sub pastetext1_Click(sender As System.Object, e As System.EventArgs) Handles pastetext1.Click
        ' The File menu handlers set pastIdx before calling the shared paste, delete and clear
        ' routines, which read it to pick the list.
        pastIdx = 1
        pasteText()
        Return
    End Sub
    Private Sub pastetext2_Click(sender As System.Object, e As System.EventArgs) Handles pastetext2.Click
        pastIdx = 2
        pasteText()
        Return
    End Sub

    Private Sub pastedata1_Click(sender As System.Object, e As System.EventArgs) Handles pastedata1.Click
        pastIdx = 1
        pasteData()
        Return
    End Sub
    Private Sub pastedata2_Click(sender As System.Object, e As System.EventArgs) Handles pastedata2.Click
        pastIdx = 2
        pasteData()
        Return
    End Sub
    Private Sub menuFile1_dropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFile1.DropDownOpening
        ' Enables the File 1 menu items under the same rules as the right-click menu, after
        ' rebuilding both display maps that the line-combine test and the combine handlers use.
        setColOrder(0)
        paste1.Enabled = False : pastetext1.Enabled = False : pastedata1.Enabled = False
        If Clipboard.ContainsText() Then
            paste1.Enabled = True
            If lvw.Columns.Count = 0 Then pastetext1.Enabled = True
            pastedata1.Enabled = True
        End If

        Delete1.Enabled = False : delslt1.Enabled = False : delall1.Enabled = False
        If lvw.Items.Count > 0 Then
            Delete1.Enabled = True : If lvw.SelectedItems.Count > 0 Then delslt1.Enabled = True
            delall1.Enabled = True
        End If

        add1.Enabled = False : addline1.Enabled = False : addcolumn1.Enabled = False
        '     combine lines, there are matched columns
        If lvw.Columns.Count > 0 And lvw2.Columns.Count > 0 And lvw2.Items.Count > 0 Then
            Dim bool0 As Boolean
            bool0 = True
            For i = 0 To Math.Min(UBound(cOrder), UBound(cOrder2))
                If StrComp(lvw.Columns(cOrder(i)).Text, lvw2.Columns(cOrder2(i)).Text, vbTextCompare) <> 0 Then
                    bool0 = False : Exit For
                End If
            Next
            If bool0 Then
                add1.Enabled = True : addline1.Enabled = True
            End If
        End If

        '     combine lines, there are matched columns
        If lvw.Items.Count = lvw2.Items.Count And lvw.Items.Count > 0 Then
            add1.Enabled = True
            addcolumn1.Enabled = True
        End If
        match1.Enabled = False : matchcombine1.Enabled = False : matchdrop1.Enabled = False : matchkeep1.Enabled = False
        '     link lvw and lvw2 by id
        If id > "" And id2 > "" Then
            match1.Enabled = True : matchcombine1.Enabled = True : matchdrop1.Enabled = True : matchkeep1.Enabled = True
        End If
        ' The save item shows the output name through fname2fname.
        menuSaveFile1.Text = "Save to: " & fname2fname(outxlsname)
        menuSaveFile1.Enabled = False
        If lvw.Items.Count > 0 Then menuSaveFile1.Enabled = True
        Return
    End Sub
    Private Sub menuFile2_dropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles menufile2.DropDownOpening
        ' File 2's menu offers only paste and delete.
        paste2.Enabled = False : pastetext2.Enabled = False : pastedata2.Enabled = False
        If Clipboard.ContainsText() Then
            paste2.Enabled = True
            If lvw2.Columns.Count = 0 Then pastetext2.Enabled = True
            pastedata2.Enabled = True
        End If
        Delete2.Enabled = False : delslt2.Enabled = False : delall2.Enabled = False
        If lvw2.Items.Count > 0 Then
            Delete2.Enabled = True : If lvw2.SelectedItems.Count > 0 Then delslt2.Enabled = True
            delall2.Enabled = True
        End If
        Return
    End Sub
    Private Sub delslt1_Click(sender As System.Object, e As System.EventArgs) Handles delslt1.Click
        pastIdx = 1 : deleteSltLines()
        Return
    End Sub
    Private Sub delall1_Click(sender As System.Object, e As System.EventArgs) Handles delall1.Click
        pastIdx = 1 : clearData()
        Return
    End Sub
    Private Sub delslt2_Click(sender As System.Object, e As System.EventArgs) Handles delslt2.Click
        pastIdx = 2 : deleteSltLines()
        Return
    End Sub
    Private Sub delall2_Click(sender As System.Object, e As System.EventArgs) Handles delall2.Click
        pastIdx = 2 : clearData()
        Return
    End Sub
    Private Sub addline1_Click(sender As System.Object, e As System.EventArgs) Handles addline1.Click
        rowCombine()
        Return
    End Sub
    Private Sub addcolumn1_Click(sender As System.Object, e As System.EventArgs) Handles addcolumn1.Click
        colCombine()
        Return
    End Sub
    Private Sub matchkeep1_Click(sender As System.Object, e As System.EventArgs) Handles matchkeep1.Click
        matchkeep()
        Return
    End Sub
    Private Sub matchdrop1_Click(sender As System.Object, e As System.EventArgs) Handles matchdrop1.Click
        matchdrop()
        Return
    End Sub
    Private Sub matchcombine1_Click(sender As System.Object, e As System.EventArgs) Handles matchcombine1.Click
        ' The dialog is modal; matchCombine runs after it closes with OK, and reads chkdup2 from it.
        If matchsetting.ShowDialog() = DialogResult.OK Then matchCombine()
        Return
    End Sub
    Private Sub menuSaveFile1_Click(sender As System.Object, e As System.EventArgs) Handles menuSaveFile1.Click
        save2new()
        Return
    End Sub
    'perform saving processing
    Public Sub save2new()
        Dim i, j As Integer
        Dim tmp, oneline As String
        Dim sw As StreamWriter
        ' With no output name the user is asked for one. setoutxlsname then calls back here, so
        ' this call stops to avoid writing twice.
        If outxlsname = "" Then
            setoutxlsname()
            Exit Sub
        End If
        If lvw.Items.Count <= 0 Then Exit Sub
        ' The overwrite question is asked once per output name. After Yes, later saves skip it
        ' until a new name resets overwrite: loading File 1, choosing a name, or enableSave with
        ' no path.
        If File.Exists(outxlsname) And Not overwrite Then
            If MsgBox(outxlsname & " exist! do you want to overwrite it?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
            overwrite = True
        End If
        ' Columns are written in display order with tabs between cells, and the '*' ID marker is
        ' stripped from titles; for example, headers shown as '*Code','Name' become
        ' 'Code<tab>Name'.
        setColOrder(1)
        tmp = ""
        sw = New StreamWriter(outxlsname)
        oneline = lvw.Columns(cOrder(0)).Text.TrimStart("*"c)
        For i = 1 To lvw.Columns.Count - 1
            oneline = oneline & vbTab & lvw.Columns(cOrder(i)).Text.TrimStart("*"c)
        Next
        sw.WriteLine(oneline)
        For i = 0 To lvw.Items.Count - 1
            ' Rows shorter than the header are padded with a single space for each missing cell,
            ' the first included, so each line has as many cells as the header.
            oneline = " "
            If cOrder(0) < lvw.Items(i).SubItems.Count Then oneline = lvw.Items(i).SubItems(cOrder(0)).Text
            For j = 1 To lvw.Columns.Count - 1
                If cOrder(j) < lvw.Items(i).SubItems.Count Then
                    oneline = oneline & vbTab & lvw.Items(i).SubItems(cOrder(j)).Text
                Else
                    oneline = oneline & vbTab & " "
                End If
            Next
            sw.WriteLine(oneline)
        Next
        sw.Close()
        MsgBox(outxlsname & " save!")
        Return
    End Sub
    Private Sub HelpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        ' Shows the webshow form and points its browser at the textMatch manual page under
        ' a0.website.
        webshow.Show()
        webshow.Focus()
        webshow.WebBrowser1.Navigate(a0.website & "/manuals/textTools/textMatch.htm")
    End Sub
End Class
