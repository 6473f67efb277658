''' <summary>
''' Lets the user pick variables from a0.vtxt and arrange them in Y, X and time or test-ID lists,
''' then turns those choices into a SAS program that calls one of %obsstat, %obsreg, %obsaov or
''' %obspfl on EvsaTratats. The slope, ICC and profile check boxes act as mutually exclusive modes:
''' setoptions enables the matching controls, unchecks the others and picks a default prefix; with
''' none checked, the statistic boxes drive %obsstat. The list handlers and chkform treat row i of
''' the X, Y and time lists as belonging together, so they keep those lists aligned by position in
''' selection, scrolling and length. On OK, chkform validates the lists and fills ngrp and lgrp,
''' d8_varoutput chooses the output columns, and wrtSASvarstat builds the program. Each kept column
''' is then appended to a0.vtxt and passed to MainFrame.varvw.
''' </summary>
Public Class d8_varstat
    ''' <summary>
    ''' Every variable name from column 1 of lstvars, joined and wrapped in asterisks when the form
    ''' loads.
    ''' </summary>
    Dim allvarStr As String
    Dim nodeTxt As String
    ''' <summary>
    ''' Count of distinct time values or group numbers, set by chkform; in ICC mode wrtSASvarstat
    ''' uses it to find where to start scanning d8_varoutput rows, so chkform must run first.
    ''' </summary>
    Public ngrp As Integer
    ''' <summary>
    ''' Replicate size set by chkform: in profile mode the size of the first time group, in ICC mode
    ''' the smallest group size.
    ''' </summary>
    Public lgrp As Integer
    ''' <summary>
    ''' Toggles which column a click on the lstvars name header sorts by.
    ''' </summary>
    Dim sortvname As Boolean = False
    ''' <summary>
    ''' The context menu shown last on lsttime, kept so it can be disposed before the next
    ''' right-click builds a new one.
    ''' </summary>
    Dim tmnuLast As ContextMenuStrip

    Private Sub me_sizeChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Pins the form at 815 by 620, so any resize, by the user or by code, is undone at once.
        Me.Width = 815
        Me.Height = 620
    End Sub

    Private Sub me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim itmx() As String
        Dim jj As Integer
        ' a0.vtxt is read from index 1 to a0.nnv, and blank slots are skipped. Each entry is a
        ' vbNullChar-separated record; the row shows the index in column 0, then fields 0, 4 and
        ' 1. This is the layout btnOK_Click writes for new variables: name in field 0, "0" in
        ' field 1, note in field 4.
        For ii = 1 To a0.nnv
            If Trim(a0.vtxt(ii)) <> "" Then
                ' Every non-blank entry must carry at least fields 0 through 4, or reading itmx(4)
                ' fails.
                itmx = Split(a0.vtxt(ii), vbNullChar)
                ' The item text is the a0 index ii, converted to a string.
                Dim lvt As New ListViewItem(ii)
                lvt.SubItems.Add(itmx(0))
                lvt.SubItems.Add(itmx(4))
                lvt.SubItems.Add(itmx(1))
                lstvars.Items.Add(lvt)
            End If

        Next
        allvarStr = "*" & allsubs.joinListViewVarName(lstvars, 1, "*") & "*"
        txtvpref.Text = ""
        jj = 0
        ' Finds the highest N among files named <ssdname>_vstatN.sas7bdat in the work folder, so
        ' that the suggested output name does not reuse one. ky1 is the length of the path up to
        ' and including "_vstat", and 9 is the length of ".sas7bdat", so ky2 is the length of the
        ' part between them.
        For Each sasf As String In System.IO.Directory.GetFiles(a0.wkpath, a0.ssdname & "_vstat*.sas7bdat")
            Dim ky1 As Integer
            ky1 = Len(a0.wkpath & "\" & a0.ssdname & "_vstat")
            Dim ky2 As Integer
            ky2 = Len(sasf) - ky1 - 9
            If ky2 > 0 Then
                Dim tmpy As String
                ' Example: with a 12-character prefix, a file whose name ends in "12.sas7bdat" is
                ' 23 characters long, so ky2 is 23 - 12 - 9 = 2 and Mid returns "12". jj becomes
                ' 12, and the suggested name ends in _vstat13.
                tmpy = Mid(sasf, ky1 + 1, ky2)
                ' A non-numeric suffix, such as "old" from _vstatold, is ignored; the comparison
                ' with jj relies on implicit string-to-number conversion.
                If IsNumeric(tmpy) Then
                    If tmpy > jj Then
                        jj = tmpy
                    End If
                End If
            End If
        Next
        ' With no matching files, jj stays 0 and the suggestion ends in _vstat1.
        txtoutdata.Text = a0.ssdname & "_vstat" & jj + 1
    End Sub

    
    ''' <summary>
    ''' Called by every check box's CheckedChanged handler. It first disables the X and time
    ''' controls and turns a mode prefix back into STAT, then the block for the checked mode
    ''' re-enables its own controls. Each block sets Checked = False on the other mode boxes and on
    ''' every statistic box. That raises CheckedChanged, and so re-enters setoptions, for each box
    ''' that was actually on.
    ''' </summary>
    Public Sub setoptions()
        lblvarx.Enabled = False
        lstxvar.Enabled = False
        btn2x.Enabled = False
        btn5x.Enabled = False
        lbladdtimemsg.Enabled = False
        lsttime.Enabled = False
        lbladdtime.Enabled = False
        ' InStr with CompareMethod.Text ignores case and matches anywhere, so a prefix such as
        ' myReg2 also becomes STAT; a prefix with none of the three tags is left as typed.
        If InStr(txtvpref.Text, "REG", CompareMethod.Text) > 0 Or InStr(txtvpref.Text, "AOV", CompareMethod.Text) > 0 Or InStr(txtvpref.Text, "PFL", CompareMethod.Text) > 0 Then
            txtvpref.Text = "STAT"
        End If
        If chkslope.Checked Then
            lblvarx.Enabled = True
            lstxvar.Enabled = True
            btn2x.Enabled = True
            btn5x.Enabled = True
            lbladdtimemsg.Enabled = True
            lsttime.Enabled = True
            lbladdtime.Enabled = True
            ' Slope mode always labels the third list Time and locks the combo, so the Test ID
            ' choice exists only in profile mode.
            cbxtime.Text = "Time"
            lsttime.Columns(0).Text = "Time"
            cbxtime.Enabled = False
            lblvarx.Text = "Variables (X)"
            lblvary.Text = "Variables (Y)"
            chkicc.Checked = False
            chkprofile.Checked = False
            chkn.Checked = False
            chkmean.Checked = False
            chkstd.Checked = False
            chksum.Checked = False
            chkmin.Checked = False
            chkp5.Checked = False
            chkp10.Checked = False
            chkp25.Checked = False
            chkp50.Checked = False
            chkp75.Checked = False
            chkp90.Checked = False
            chkp95.Checked = False
            chkmax.Checked = False
            ' An empty prefix becomes REG, and a prefix carrying another mode's tag is switched to
            ' REG; a custom prefix without a tag survives mode changes.
            If txtvpref.Text = "" Then
                txtvpref.Text = "REG"
            End If
            If InStr(txtvpref.Text, "AOV", CompareMethod.Text) > 0 Or InStr(txtvpref.Text, "STAT", CompareMethod.Text) > 0 Or InStr(txtvpref.Text, "PFL", CompareMethod.Text) > 0 Then
                txtvpref.Text = "REG"
            End If
            btn2x.Text = ">"
            btn5x.Text = "<"
        End If

        ' Profile mode uses the X list for a second group of variables and leaves cbxtime enabled,
        ' so the third list can hold test IDs instead of times.
        If chkprofile.Checked Then
            lblvarx.Enabled = True
            lstxvar.Enabled = True
            lbladdtimemsg.Enabled = True
            lsttime.Enabled = True
            lbladdtime.Enabled = True
            cbxtime.Enabled = True
            btn2x.Enabled = True
            btn5x.Enabled = True
            lblvarx.Text = "Group 2"
            lblvary.Text = "Group 1"
            chkicc.Checked = False
            chkslope.Checked = False
            chkn.Checked = False
            chkmean.Checked = False
            chkstd.Checked = False
            chksum.Checked = False
            chkmin.Checked = False
            chkp5.Checked = False
            chkp10.Checked = False
            chkp25.Checked = False
            chkp50.Checked = False
            chkp75.Checked = False
            chkp90.Checked = False
            chkp95.Checked = False
            chkmax.Checked = False
            ' An empty prefix is first set to REG and then replaced by PFL at the next test,
            ' because REG is one of the tags checked there.
            If txtvpref.Text = "" Then
                txtvpref.Text = "REG"
            End If
            If InStr(txtvpref.Text, "AOV", CompareMethod.Text) > 0 Or InStr(txtvpref.Text, "STAT", CompareMethod.Text) > 0 Or InStr(txtvpref.Text, "REG", CompareMethod.Text) > 0 Then
                txtvpref.Text = "PFL"
            End If
            btn2x.Text = ">"
            btn5x.Text = "<"
        End If

        ' ICC mode takes no X variables: lstxvar holds one row per Y row, with a group number in
        ' subitem 1 starting at 1, and the time list is disabled.
        If chkicc.Checked Then
            lblvarx.Enabled = True
            lstxvar.Enabled = True
            lbladdtimemsg.Enabled = False
            lsttime.Enabled = False
            lbladdtime.Enabled = False
            cbxtime.Enabled = False
            btn2x.Enabled = True
            btn5x.Enabled = True
            lblvarx.Text = "Group"
            lblvary.Text = "Variables"
            chkslope.Checked = False
            chkprofile.Checked = False
            chkn.Checked = False
            chkmean.Checked = False
            chkstd.Checked = False
            chksum.Checked = False
            chkmin.Checked = False
            chkp5.Checked = False
            chkp10.Checked = False
            chkp25.Checked = False
            chkp50.Checked = False
            chkp75.Checked = False
            chkp90.Checked = False
            chkp95.Checked = False
            chkmax.Checked = False
            If lstyvar.Items.Count > 0 Then
                ' Pads lstxvar up to the Y count; the loop is empty when X already has at least as
                ' many rows. With 5 Y rows and 2 X rows, ii runs from 2 to 4 and adds three rows.
                For ii = lstxvar.Items.Count To lstyvar.Items.Count - 1
                    Dim xitm As New ListViewItem(" ")
                    xitm.SubItems.Add("1")
                    xitm.SubItems.Add(" ")
                    xitm.SubItems.Add(" ")
                    lstxvar.Items.Add(xitm)
                Next
            End If
            If txtvpref.Text = "" Then
                txtvpref.Text = "AOV"
            End If
            If InStr(txtvpref.Text, "REG", CompareMethod.Text) > 0 Or InStr(txtvpref.Text, "STAT", CompareMethod.Text) > 0 Or InStr(txtvpref.Text, "PFL", CompareMethod.Text) > 0 Then
                txtvpref.Text = "AOV"
            End If
            ' In this mode the X buttons raise and lower group numbers instead of moving
            ' variables.
            btn2x.Text = "+"
            btn5x.Text = "-"
        End If

    End Sub

    ''' <summary>
    ''' Moves the selected variables from lstvars to the end of lstyvar, keeping all their columns.
    ''' </summary>
    Private Sub btn2y_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn2y.Click
        If lstvars.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        For Each itm As Object In lstvars.SelectedItems
            lstvars.Items.Remove(itm)
            lstyvar.Items.Add(itm)
        Next

        ' Each new Y row needs a group row, so ICC mode pads lstxvar to the new Y count, with
        ' every new row in group 1.
        If chkicc.Checked Then
            For ii = lstxvar.Items.Count To lstyvar.Items.Count - 1
                Dim xitm As New ListViewItem(" ")
                xitm.SubItems.Add("1")
                xitm.SubItems.Add(" ")
                xitm.SubItems.Add(" ")
                lstxvar.Items.Add(xitm)
            Next
        End If

    End Sub

    Private Sub btn5y_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn5y.Click
        If lstyvar.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' From here on, any runtime error is skipped and execution continues with the next
        ' statement.
        On Error Resume Next
        Dim itm As Object
        Dim ii As Integer
        Dim xk As Integer
        ' ICC group rows sit at the same index as their Y rows, so the X rows matching the
        ' selected Y rows are removed before those Y rows move. Working from the last selection
        ' entry backwards keeps the indices still to be removed from shifting.
        If chkicc.Checked Then
            For ii = lstyvar.SelectedItems.Count - 1 To 0 Step -1
                lstxvar.Items.RemoveAt(lstyvar.SelectedIndices(ii))
            Next
        End If

        For Each itm In lstyvar.SelectedItems
            lstyvar.Items.Remove(itm)
            lstvars.Items.Add(itm)
        Next
        ' Time rows beyond the longer of the X and Y lists are dropped from the end. With 3 X
        ' rows, 3 Y rows and 5 time rows, xk is 3, and rows 4 and 3 are removed.
        xk = Math.Max(lstxvar.Items.Count, lstyvar.Items.Count)
        If lsttime.Items.Count > xk Then
            For ii = lsttime.Items.Count - 1 To xk Step -1
                lsttime.Items.RemoveAt(ii)
            Next
        End If

    End Sub

    Private Sub lbladdtime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbladdtime.Click
        addtime()
    End Sub

    ''' <summary>
    ''' Replaces the value of the single selected time row; nothing happens when zero or several
    ''' rows are selected.
    ''' </summary>
    Private Sub lsttime_dbclick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsttime.DoubleClick
        If lsttime.SelectedItems.Count <> 1 Then
            Exit Sub
        End If
        Dim tval As String
        tval = Trim(InputBox("Please enter a number as X ==>"))
        ' Only a non-empty, non-numeric entry is rejected, so a blank entry, or a cancelled
        ' InputBox that returns an empty string, clears the value.
        If Not (IsNumeric(tval)) And tval > "" Then
            MsgBox("Must be numeric")
            Exit Sub
        End If
        lsttime.SelectedItems(0).SubItems(0).Text = tval
        ' In slope mode, time values and X variables are alternatives, so entering a time locks
        ' the X controls.
        If lsttime.Items.Count > 0 And chkslope.Checked Then
            lblvarx.Enabled = False
            lstxvar.Enabled = False
            btn2x.Enabled = False
            btn5x.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the lsttime context menu on each right mouse-up.
    ''' </summary>
    Private Sub lsttime_mouseRclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsttime.MouseUp
        If e.Button <> MouseButtons.Right Then
            Exit Sub
        End If
        If tmnuLast IsNot Nothing Then
            tmnuLast.Dispose()
        End If
        Dim tmnu As New ContextMenuStrip
        tmnuLast = tmnu
        ' tmphide records whether any item is already in the menu, so that separators appear only
        ' between groups.
        Dim tmphide As Integer
        tmphide = 0
        ' Add is offered only while there are fewer time rows than Y rows, the same limit that
        ' addtime enforces.
        If lsttime.Items.Count < lstyvar.Items.Count Then
            Dim tstr As String
            tstr = "Add " & cbxtime.Text.Trim
            tmnu.Items.Add(tstr, Nothing, AddressOf addtime)
            tmphide = 1
        End If

        ' Change and Duplicate need a selection; Clear is always offered.
        If lsttime.SelectedItems.Count >= 1 Then
            If tmphide > 0 Then
                tmnu.Items.Add(New ToolStripSeparator)
            End If
            tmnu.Items.Add("Change", Nothing, AddressOf changeTime)
            tmnu.Items.Add(New ToolStripSeparator)
            tmnu.Items.Add("Duplicate", Nothing, AddressOf repeatTime)
            tmphide = 1
        End If
        If tmphide > 0 Then
            tmnu.Items.Add(New ToolStripSeparator)
        End If
        tmnu.Items.Add("Clear", Nothing, AddressOf clearTime)
        tmnu.Show(Cursor.Position, ToolStripDropDownDirection.Right)

    End Sub

    ''' <summary>
    ''' Appends one time row, but never beyond the Y count; an empty entry adds a row with empty
    ''' text.
    ''' </summary>
    Private Sub addtime()
        If lsttime.Items.Count >= lstyvar.Items.Count Then
            Exit Sub
        End If
        Dim tval As String
        tval = Trim(InputBox("Please enter a number as X ==>"))
        If Not (IsNumeric(tval)) And tval > "" Then
            MsgBox("Must be numeric")
            Exit Sub
        End If
        Dim tmplst As New ListViewItem(tval)
        lsttime.Items.Add(tmplst)
        If lsttime.Items.Count > 0 And chkslope.Checked Then
            lblvarx.Enabled = False
            lstxvar.Enabled = False
            btn2x.Enabled = False
            btn5x.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes one entered value into every selected time row; with no selection, the value is asked
    ''' for and then discarded.
    ''' </summary>
    Private Sub changeTime()
        Dim tval As String
        tval = Trim(InputBox("Please enter a number as X ==>"))
        If Not (IsNumeric(tval)) And tval > "" Then
            MsgBox("Must be numeric")
            Exit Sub
        End If
        For ii = 0 To lsttime.SelectedItems.Count - 1
            lsttime.SelectedItems(ii).SubItems(0).Text = tval
        Next

    End Sub
    ''' <summary>
    ''' Appends a copy of each selected time row, stopping once the time list reaches the longer of
    ''' the Y and X lists. With 4 Y rows, no X rows, 3 time rows and two rows selected, it adds one
    ''' copy and stops.
    ''' </summary>
    Private Sub repeatTime()
        For ii = 0 To lsttime.SelectedItems.Count - 1
            Dim tmplst As New ListViewItem(lsttime.SelectedItems(ii).SubItems(0).Text)
            If lsttime.Items.Count < Math.Max(lstyvar.Items.Count, lstxvar.Items.Count) Then
                lsttime.Items.Add(tmplst)
            Else
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Empties the time list; in slope mode the X controls come back, since no time points remain
    ''' to conflict with them.
    ''' </summary>
    Private Sub clearTime()
        lsttime.Items.Clear()

        If chkslope.Checked Then
            lblvarx.Enabled = True
            lstxvar.Enabled = True
            btn2x.Enabled = True
            btn5x.Enabled = True
        End If
    End Sub

    Private Sub btn2x_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn2x.Click
        If Not (chkicc.Checked Or chkslope.Checked Or chkprofile.Checked) Then
            Exit Sub
        End If

        ' In ICC mode the X rows are group rows, and every selected row gets the first selected
        ' row's group number plus one. Selected rows in groups 1 and 3 both become group 2.
        If chkicc.Checked Then
            ' With nothing selected, reading SelectedItems(0) fails, the error is skipped, and the
            ' loop runs zero times.
            On Error Resume Next
            Dim jj As Integer
            Dim ky1 As Integer
            ky1 = lstxvar.SelectedItems(0).SubItems(1).Text
            For jj = 0 To lstxvar.SelectedItems.Count - 1
                lstxvar.SelectedItems(jj).SubItems(1).Text = ky1 + 1
            Next
        Else

            ' Once X has as many rows as Y in slope or profile mode, adding more needs a row
            ' selected in X or Y; without one, the click does nothing.
            If ((chkslope.Checked Or chkprofile.Checked) And (lstxvar.Items.Count >= lstyvar.Items.Count)) Then
                If lstxvar.SelectedItems.Count <= 0 And lstyvar.SelectedItems.Count <= 0 Then
                    Exit Sub
                End If
            End If
            ' Selected variables move from lstvars to the end of lstxvar, as btn2y_Click does for
            ' Y.
            If lstvars.SelectedItems.Count > 0 Then
                For Each itm In lstvars.SelectedItems
                    lstvars.Items.Remove(itm)
                    lstxvar.Items.Add(itm)
                Next
            Else
                MsgBox("Please select a X variable")
                Exit Sub
            End If
            ' X variables and time points are alternatives for the slope, so time entry is
            ' disabled once X has a row.
            If chkslope.Checked And lstxvar.Items.Count > 0 Then
                lbladdtimemsg.Enabled = False
                lsttime.Enabled = False
            End If
        End If

    End Sub

    Private Sub btn5x_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn5x.Click
        If lstxvar.SelectedItems.Count = 0 Or lstxvar.Items.Count = 0 Then
            Exit Sub
        End If
        On Error Resume Next
        Dim itm As Object
        ' Tells group rows from variable rows by the first row: ICC group rows carry a number in
        ' subitem 1, while variable rows carry the name there.
        If IsNumeric(lstxvar.Items(0).SubItems(1).Text.Trim) Then
            ' In ICC mode, selected rows drop to the first selected row's group minus one, but
            ' only when that group is above 1, so groups stay at 1 or more. Selected groups 3 and
            ' 5 both become 2.
            If chkicc.Checked Then
                Dim ky1, jj As Integer
                ky1 = lstxvar.SelectedItems(0).SubItems(1).Text
                For jj = 0 To lstxvar.SelectedItems.Count - 1
                    If ky1 > 1 Then
                        lstxvar.SelectedItems(jj).SubItems(1).Text = ky1 - 1
                    End If
                Next
            Else
                ' Numeric rows outside ICC mode are simply removed, since they stand for no
                ' variable.
                For Each itm In lstxvar.SelectedItems
                    lstxvar.Items.Remove(itm)
                Next
            End If
        Else

            ' Variable rows go back to lstvars.
            For Each itm In lstxvar.SelectedItems
                lstxvar.Items.Remove(itm)
                lstvars.Items.Add(itm)
            Next


        End If
        ' Slope mode re-enables time entry when no X variable is left.
        If chkslope.Checked And lstxvar.Items.Count = 0 Then
            lbladdtimemsg.Enabled = True
            lsttime.Enabled = True
        End If
        ' As in btn5y_Click, time rows beyond the longer of X and Y are trimmed from the end.
        Dim xk As Integer
        xk = Math.Max(lstxvar.Items.Count, lstyvar.Items.Count)
        If lsttime.Items.Count > xk Then
            For ii = lsttime.Items.Count - 1 To xk Step -1
                lsttime.Items.RemoveAt(ii)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Validates the lists for the checked mode. It shows a message and returns False at the first
    ''' problem; on success it has filled ngrp and lgrp for that mode and a default prefix.
    ''' </summary>
    Public Function chkform() As Boolean
        ' Every mode, including plain statistics, needs at least two Y variables.
        If lstyvar.Items.Count < 2 Then
            MsgBox("Please select variable(s) for calculating statistics!")
            Return False
        End If


        If chkslope.Checked Then
            ' Fails only when both the X and the time counts differ from Y; either list matching Y
            ' is enough.
            If lstxvar.Items.Count <> lstyvar.Items.Count And lsttime.Items.Count <> lstyvar.Items.Count Then
                MsgBox("data points not match with Y")
                Return False
            End If
            ' Regression needs at least three Y columns, even when time points are supplied.
            If lstyvar.Items.Count < 3 Then
                MsgBox("Not enough data points for regression")
                Return False
            End If
            Dim xtm() As String
            ' Time values are sorted, and each rise from one value to the next counts a new level,
            ' so ngrp is the number of distinct times; at least three are needed. Times 0 0 1 1
            ' give ngrp 2 and are rejected.
            If lsttime.Items.Count > 0 Then
                xtm = Split(Trim(allsubs.joinListViewVarValue(lsttime, 0, " ", " ")), " ")
                allsubs.SortArray(xtm, True)
                ngrp = 1
                For ii = 1 To UBound(xtm)
                    If xtm(ii) > xtm(ii - 1) Then
                        ngrp = ngrp + 1
                    End If
                Next
                If ngrp < 3 Then
                    MsgBox("Not enough data points for regression")
                    Return False
                End If
            End If
        ElseIf chkprofile.Checked Then
            ' Profile mode needs all three lists to be the same length, since row i of each is
            ' read together.
            If lstxvar.Items.Count <> lstyvar.Items.Count Or lstxvar.Items.Count <> lsttime.Items.Count Then
                MsgBox("Two group and time/test id should match")
                Return False
            End If
            Dim xtm() As String
            xtm = Split(Trim(allsubs.joinListViewVarValue(lsttime, 0, " ", " ")), " ")
            allsubs.SortArray(xtm, True)
            Dim tgrp As Integer
            Dim bl As Boolean
            tgrp = 1
            ngrp = 1
            lgrp = 0
            bl = True
            ' ngrp counts distinct time or test IDs. lgrp is the size of the first run, and later
            ' runs are compared with it when a new value starts, the last run after the loop.
            ' Times 1 1 2 2 3 3 give ngrp = 3 and lgrp = 2.
            For ii = 1 To UBound(xtm)
                If xtm(ii) > xtm(ii - 1) Then
                    If lgrp = 0 Then
                        lgrp = tgrp
                    Else
                        If lgrp <> tgrp Then
                            bl = False
                        End If
                    End If
                    tgrp = 1
                    ngrp = ngrp + 1
                Else
                    tgrp = tgrp + 1
                End If
            Next
            If lgrp <> 0 And lgrp <> tgrp Then
                bl = False
            End If
            If ngrp = 1 Then
                MsgBox("Only apply to multiple time points or test IDs!")
                Return False
            End If
            If bl = False Then
                MsgBox("Each time/test ID should have same number of replicates")
                Return False
            End If
            ' With a single replicate per value, only Time is accepted; Test ID needs each ID to
            ' occur at least twice.
            If lgrp <= 1 And cbxtime.Text <> "Time" Then
                MsgBox("No replicates, only applicable to different time points!")
                Return False
            End If

        ElseIf chkicc.Checked Then
            ' Each Y row needs its group row, so the counts must match; the group numbers come
            ' from subitem 1 of the X rows.
            If lstxvar.Items.Count <> lstyvar.Items.Count Then
                MsgBox("X not match with Y")
                Return False
            End If
            Dim xtm() As String
            xtm = Split(Trim(allsubs.joinListViewVarValue(lstxvar, 1, " ", " ")), " ")
            allsubs.SortArray(xtm, True)
            Dim tgrp As Integer
            Dim ii As Integer
            tgrp = 1
            ngrp = 1
            ' lgrp starts at 10 and keeps the smallest group size, the last group's included.
            ' Groups 1 1 2 2 2 give ngrp = 2 and lgrp = 2.
            lgrp = 10
            For ii = 1 To UBound(xtm)
                If xtm(ii) > xtm(ii - 1) Then
                    If tgrp < lgrp Then
                        lgrp = tgrp
                    End If
                    tgrp = 1
                    ngrp = ngrp + 1
                Else
                    tgrp = tgrp + 1
                End If
            Next
            If tgrp < lgrp Then
                lgrp = tgrp
            End If
            ' At least two groups are needed, each with at least two rows; since only lgrp < 2 is
            ' tested, the starting value of 10 just has to exceed 1.
            If ngrp < 2 Then
                MsgBox("Number of group < 2, please use t-test")
                Return False
            End If
            If lgrp < 2 Then
                MsgBox("Each group should have >=2 observations")
                Return False
            End If
        End If


        ' A blank prefix gets the mode's default; the modes are exclusive, so at most one of the
        ' later assignments applies.
        If txtvpref.Text.Trim = "" Then
            txtvpref.Text = "STAT"
            If chkicc.Checked Then
                txtvpref.Text = "AOV"
            End If
            If chkslope.Checked Then
                txtvpref.Text = "REG"
            End If
            If chkprofile.Checked Then
                txtvpref.Text = "PFL"
            End If
        End If

        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If chkform() = False Then
            Exit Sub
        End If

        Dim outdata As String
        ' The output name is read before the second dialog opens.
        outdata = txtoutdata.Text
        ' d8_varoutput is used through its default instance, so lstnv is read from the same form
        ' after it closes; cancelling leaves a0 and the program untouched.
        d8_varoutput.ShowDialog()
        If d8_varoutput.DialogResult = DialogResult.Cancel Then
            Exit Sub
        End If

        Dim keepv As String
        Dim renamev As String
        keepv = ""
        renamev = ""


        ' Each row marked Yes gives a column to keep (subitem 1) and its new name (subitem 2).
        ' Both lists are space-separated with a leading space and stay in the same order.
        For ii = 0 To d8_varoutput.lstnv.Items.Count - 1
            If d8_varoutput.lstnv.Items(ii).SubItems(0).Text.Trim = "Yes" Then
                keepv = keepv & " " & d8_varoutput.lstnv.Items(ii).SubItems(1).Text.Trim
                renamev = renamev & " " & d8_varoutput.lstnv.Items(ii).SubItems(2).Text.Trim
            End If
        Next
        Dim strpgm As String
        strpgm = wrtSASvarstat(outdata, keepv, renamev)


        Dim commt As String
        commt = ""
        ' commt is a run of SAS comment statements naming the macro, the current time and the
        ' output data set; it is stored with each new variable.
        If chkprofile.Checked Then
            commt = "*obspfl;*" & Now() & ";*" & outdata & ";"
        ElseIf chkicc.Checked Then
            commt = "*obsaov;*" & Now() & ";*" & outdata & ";"
        ElseIf chkslope.Checked Then
            commt = "*obsreg;*" & Now() & ";*" & outdata & ";"
        Else
            commt = "*obsstat;*" & Now() & ";*" & outdata & ";"
        End If

        ' ky counts kept rows, so the full program is stored only with the first new variable and
        ' later ones get only the comment header.
        Dim ky As Integer
        ky = 0



        For ii = 0 To d8_varoutput.lstnv.Items.Count - 1
            If d8_varoutput.lstnv.Items(ii).SubItems(0).Text.Trim = "Yes" Then
                ky = ky + 1
                Dim tmpstr As String
                tmpstr = ""

                If ky = 1 Then
                    tmpstr = commt & strpgm
                Else
                    tmpstr = commt
                End If

                Dim vnm As String
                Dim nt As String
                vnm = d8_varoutput.lstnv.Items(ii).SubItems(2).Text.Trim
                nt = d8_varoutput.lstnv.Items(ii).SubItems(3).Text.Trim
                ' Each kept column becomes a new a0 entry at the next index, in the null-separated
                ' layout me_Load reads: new name, "0", "0", program text, the note from subitem 3,
                ' and a trailing space.
                a0.nnv = a0.nnv + 1
                a0.vtxt(a0.nnv) = vnm & vbNullChar & "0" & vbNullChar & "0" & vbNullChar
                a0.vtxt(a0.nnv) = a0.vtxt(a0.nnv) & tmpstr & vbNullChar
                a0.vtxt(a0.nnv) = a0.vtxt(a0.nnv) & nt & vbNullChar & " "
                ' The variable view is told about each entry as soon as it is written.
                MainFrame.varvw.addNewVariable(a0.nnv, True)

            End If
        Next

        Me.Close()
    End Sub
    ''' <summary>
    ''' Reads d8_varoutput.lstnv, so it must be called only after the output dialog has been shown
    ''' and accepted. Every macro writes to _tmpSS. Only the kept columns are then merged back into
    ''' EvsaTratats.
    ''' </summary>
    Private Function wrtSASvarstat(ByVal outdata As String, ByVal keepv As String, ByVal renamev As String) As String
        Dim yvar As String
        Dim xvar As String
        Dim timeval As String
        Dim pref As String
        Dim pgmstr As String

        ' Y contributes variable names from column 1. X also comes from column 1, which holds
        ' names, or group numbers in ICC mode; time values come from column 0.
        yvar = Trim(allsubs.joinListViewVarName(lstyvar, 1, " "))
        xvar = allsubs.joinListViewVarValue(lstxvar, 1, " ", ".").Trim
        timeval = allsubs.joinListViewVarValue(lsttime, 0, " ", ".").Trim
        pref = txtvpref.Text.Trim
        pgmstr = ""

        If chkslope.Checked Then
            pgmstr = pgmstr & "%obsreg(EvsaTratats,y=" & yvar & ",xvar=" & xvar & ",time=" & timeval & ",pref=" & pref & ",outdata=_tmpSS);"
        ElseIf chkicc.Checked Then
            ' mtest is 1 when any lstnv row from index ngrp*3+3 onward is marked Yes; with ngrp 3,
            ' the scan starts at row 12. ngrp must come from chkform in the same click.
            Dim tst As Integer
            tst = 0
            For ii = ngrp * 3 + 3 To d8_varoutput.lstnv.Items.Count - 1
                If d8_varoutput.lstnv.Items(ii).SubItems(0).Text.Trim = "Yes" Then
                    tst = 1
                    Exit For
                End If
            Next
            pgmstr = pgmstr & "%obsaov(EvsaTratats,y=" & yvar & ",grp=" & xvar & ",pref=" & pref & ",mtest=" & tst & ",outdata=_tmpSS);"
        ElseIf chkprofile.Checked Then
            Dim itt As String
            itt = ""
            ' tt is ID when the third list holds test IDs, and empty when it holds times.
            If cbxtime.Text <> "Time" Then
                itt = "ID"
            End If
            pgmstr = pgmstr & "%obspfl(EvsaTratats,yvar=" & yvar & ",xvar=" & xvar & ",time=" & timeval & ",tt=" & itt & ",pref=" & pref & ",outdata=_tmpSS);"
        Else
            ' Thirteen flags, one per statistic box, in the order N, mean, std, sum, min, p5, p10,
            ' p25, p50, p75, p90, p95, max. Checking only N and max gives 1000000000001.
            Dim stcheck As String
            stcheck = "0000000000000"
            If chkn.Checked = True Then
                ' The Mid statement overwrites one character in place, so the string stays 13
                ' characters long.
                Mid(stcheck, 1, 1) = "1"
            End If
            If chkmean.Checked = True Then
                Mid(stcheck, 2, 1) = "1"
            End If
            If chkstd.Checked = True Then
                Mid(stcheck, 3, 1) = "1"
            End If
            If chksum.Checked = True Then
                Mid(stcheck, 4, 1) = "1"
            End If
            If chkmin.Checked = True Then
                Mid(stcheck, 5, 1) = "1"
            End If
            If chkp5.Checked = True Then
                Mid(stcheck, 6, 1) = "1"
            End If
            If chkp10.Checked = True Then
                Mid(stcheck, 7, 1) = "1"
            End If
            If chkp25.Checked = True Then
                Mid(stcheck, 8, 1) = "1"
            End If
            If chkp50.Checked = True Then
                Mid(stcheck, 9, 1) = "1"
            End If
            If chkp75.Checked = True Then
                Mid(stcheck, 10, 1) = "1"
            End If
            If chkp90.Checked = True Then
                Mid(stcheck, 11, 1) = "1"
            End If
            If chkp95.Checked = True Then
                Mid(stcheck, 12, 1) = "1"
            End If
            If chkmax.Checked = True Then
                Mid(stcheck, 13, 1) = "1"
            End If

            pgmstr = pgmstr & "%obsstat(EvsaTratats,var=" & yvar & ",stat=" & stcheck & ",pref=" & pref & ",outdata=_tmpSS);"

        End If


        ' With nothing kept, no merge is generated and EvsaTratats is saved unchanged.
        If Trim(keepv) > "" Then
            ' keepv starts with a space, which the KEEP list ignores.
            pgmstr = pgmstr & " data _tmpSS;set _tmpSS; keep " & keepv & ";RUN;"
            ' A RENAME step is added only when some new name differs from its column, ignoring
            ' case. Pairs are matched by position: keepv " a b" and renamev " a c" give rename
            ' b=c.
            If StrComp(keepv, renamev, CompareMethod.Text) <> 0 Then
                pgmstr = pgmstr & "Data _tmpSS;set _tmpSS; rename"
                Dim kxx() As String
                Dim rxx() As String
                kxx = Split(keepv.Trim, " ")
                rxx = Split(renamev.Trim, " ")
                For ii = 0 To UBound(kxx)
                    If StrComp(kxx(ii), rxx(ii), CompareMethod.Text) <> 0 Then
                        pgmstr = pgmstr & " " & kxx(ii) & "=" & rxx(ii)
                    End If
                Next
                pgmstr = pgmstr & ";RUN;"
            End If
            ' A MERGE without BY pairs rows by position, so _tmpSS must keep one row per
            ' EvsaTratats row, in the same order.
            pgmstr = pgmstr & "DATA EvsaTratats; merge EvsaTratats _tmpSS;RUN;"
        End If

        ' The result is always written to p.<outdata>, whether or not any columns were merged.
        pgmstr = pgmstr & "DATA p." & outdata & "; SET EvsaTratats;RUN;"

        Return pgmstr
    End Function

    ''' <summary>
    ''' Closes without writing anything to a0.
    ''' </summary>
    Private Sub btncancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both this link and the about button open help keyed by the form's name.
    ''' </summary>
    Private Sub lblslope_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblslope.LinkClicked
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub

    Private Sub btnaboutme_mouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show("About this module", btnaboutme)
    End Sub

    Private Sub btnaboutme_mouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(btnaboutme)
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub
    ''' <summary>
    ''' Empties the X list when a mode is turned off: ICC group rows are discarded and variable rows
    ''' go back to lstvars. Errors are skipped, as in btn5x_Click.
    ''' </summary>
    Private Sub clearXvar()
        If lstxvar.Items.Count = 0 Then
            Exit Sub
        End If
        On Error Resume Next
        Dim itm As Object
        If IsNumeric(lstxvar.Items(0).SubItems(1).Text.Trim) Then
            lstxvar.Items.Clear()
        Else
            For Each itm In lstxvar.Items
                lstxvar.Items.Remove(itm)
                lstvars.Items.Add(itm)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Turning a mode off empties the X and time lists before setoptions resets the controls;
    ''' turning it on keeps them.
    ''' </summary>
    Private Sub chkslope_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkslope.CheckedChanged
        If chkslope.Checked = False Then
            clearXvar()
            lsttime.Items.Clear()
        End If
        setoptions()
    End Sub

    Private Sub chkicc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkicc.CheckedChanged
        If chkicc.Checked = False Then
            clearXvar()
            lsttime.Items.Clear()
        End If
        setoptions()
    End Sub

    Private Sub chkprofile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkprofile.CheckedChanged
        If chkprofile.Checked = False Then
            clearXvar()
            lsttime.Items.Clear()
        End If
        setoptions()
    End Sub

    ''' <summary>
    ''' Statistic boxes also run setoptions. While a mode box is checked, its block unchecks every
    ''' statistic box again, so statistics can be chosen only with no mode on.
    ''' </summary>
    Private Sub chkmean_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmean.CheckedChanged
        setoptions()
    End Sub

    Private Sub chkn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkn.CheckedChanged
        setoptions()
    End Sub

    Private Sub chkstd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkstd.CheckedChanged
        setoptions()
    End Sub

    Private Sub chksum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksum.CheckedChanged
        setoptions()
    End Sub

    Private Sub chkmin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmin.CheckedChanged
        setoptions()
    End Sub

    Private Sub chkp5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkp5.CheckedChanged
        setoptions()
    End Sub

    Private Sub chkp10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkp10.CheckedChanged
        setoptions()
    End Sub

    Private Sub chkp25_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkp25.CheckedChanged
        setoptions()
    End Sub

    Private Sub chkp50_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkp50.CheckedChanged
        setoptions()
    End Sub

    Private Sub chkp75_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkp75.CheckedChanged
        setoptions()
    End Sub

    Private Sub chkp90_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkp90.CheckedChanged
        setoptions()
    End Sub

    Private Sub chkp95_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkp95.CheckedChanged
        setoptions()
    End Sub

    Private Sub chkmax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmax.CheckedChanged
        setoptions()
    End Sub


    ''' <summary>
    ''' Runs on mouse-up. When X and Y have the same row count in a mode, Y scrolls so that its top
    ''' row matches X's, and the time list follows when its count matches too.
    ''' </summary>
    Private Sub lstxvar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstxvar.MouseUp
        If (chkicc.Checked = False And chkslope.Checked = False And chkprofile.Checked = False) Then
            Exit Sub
        End If
        If lstxvar.Items.Count <> lstyvar.Items.Count Then
            Exit Sub
        End If
        If lstxvar.Items.Count = 0 Then
            Exit Sub
        End If

        Dim frstVis As Integer

        frstVis = lstxvar.TopItem.Index
        lstyvar.TopItem = lstyvar.Items(frstVis)

        If lstxvar.Items.Count <> lsttime.Items.Count Then
            Exit Sub
        End If
        lsttime.TopItem = lsttime.Items(frstVis)
    End Sub

    ''' <summary>
    ''' Also attached to lsttime.MouseUp, alongside the context-menu handler; it scrolls Y, and X
    ''' when the counts match, to the time list's top row.
    ''' </summary>
    Private Sub lsttime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsttime.MouseUp
        If (chkicc.Checked = False And chkslope.Checked = False And chkprofile.Checked = False) Then
            Exit Sub
        End If
        If lsttime.Items.Count <> lstyvar.Items.Count Then
            Exit Sub
        End If
        If lsttime.Items.Count = 0 Then
            Exit Sub
        End If

        Dim frstVis As Integer
        frstVis = lsttime.TopItem.Index
        lstyvar.TopItem = lstyvar.Items(frstVis)
        If lstxvar.Items.Count <> lsttime.Items.Count Then
            Exit Sub
        End If
        lstxvar.TopItem = lstxvar.Items(frstVis)
    End Sub
    ''' <summary>
    ''' Mirrors the Y selection onto the X rows at the same indices, and onto the time rows when
    ''' their count matches Y, then aligns the scroll positions. Clearing the earlier selections
    ''' first stops rows chosen before from staying selected.
    ''' </summary>
    Private Sub lstyvar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstyvar.SelectedIndexChanged
        If (chkicc.Checked = False And chkslope.Checked = False And chkprofile.Checked = False) Then
            Exit Sub
        End If
        If lstyvar.Items.Count = 0 Then
            Exit Sub
        End If
        If lstxvar.Items.Count <> lstyvar.Items.Count Then
            Exit Sub
        End If

        Dim frstVis As Integer
        Dim jj As Integer
        If lstxvar.SelectedItems.Count > 0 Then
            For jj = lstxvar.SelectedItems.Count - 1 To 0 Step -1
                lstxvar.SelectedItems(jj).Selected = False
            Next
        End If
        frstVis = lstyvar.TopItem.Index
        For ii = 0 To lstyvar.SelectedItems.Count - 1
            Dim tmpid As Integer
            tmpid = lstyvar.SelectedItems(ii).Index
            lstxvar.Items(tmpid).Selected = True
        Next

        lstxvar.TopItem = lstxvar.Items(frstVis)

        If lsttime.Items.Count <> lstyvar.Items.Count Then
            Exit Sub
        End If

        If lsttime.SelectedItems.Count > 0 Then
            For jj = lsttime.SelectedItems.Count - 1 To 0 Step -1
                lsttime.SelectedItems(jj).Selected = False
            Next
        End If

        For ii = 0 To lstyvar.SelectedItems.Count - 1
            Dim tmpid As Integer
            tmpid = lstyvar.SelectedItems(ii).Index
            lsttime.Items(tmpid).Selected = True
        Next

        lsttime.TopItem = lsttime.Items(frstVis)
    End Sub

    Private Sub lbltime_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    ''' <summary>
    ''' Explains when to enter time points and when to enter test IDs.
    ''' </summary>
    Private Sub lbladdtimemsg_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbladdtimemsg.LinkClicked
        Dim msgtxt As String
        msgtxt = "For calculate slope using linear regression, if independent variable is a fixed time points, click ""Add"" and enter time points"
        msgtxt = msgtxt & vbNewLine & "For profile analysis, if multiple measurements instead of multiple time points is applied, select ""Test ID"" instead of ""Time"" and click ""Add"" to enter test ID"
        MsgBox(msgtxt)
    End Sub

    ''' <summary>
    ''' The time column header follows the combo; chkform and wrtSASvarstat test cbxtime.Text
    ''' against "Time" to tell times from test IDs.
    ''' </summary>
    Private Sub cbxtime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxtime.SelectedIndexChanged
        lsttime.Columns(0).Text = cbxtime.Text
    End Sub

    ''' <summary>
    ''' Opens the output-column dialog after validation without generating a program, so the output
    ''' columns can be reviewed in advance.
    ''' </summary>
    Private Sub lbloutvars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbloutvars.Click
        If chkform() = True Then
            d8_varoutput.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Clicking the name column toggles between sorting by name and sorting by column 0, which
    ''' holds the a0 index.
    ''' </summary>
    Private Sub lstvars_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstvars.ColumnClick
        If e.Column <> 1 Then
            Exit Sub
        End If
        If sortvname = False Then
            allsubs.SortMyListView(lstvars, 1, False, True, "")
            sortvname = True
        Else
            allsubs.SortMyListView(lstvars, 0, False, True, "")
            sortvname = False
        End If
    End Sub

End Class
