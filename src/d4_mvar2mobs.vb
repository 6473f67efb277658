' Builds and saves a step that transposes several variables into observations, with each chosen
' variable paired with a new variable name and an index value. loadform fills the list view from
' the a0 variable table and, when editing an existing step, restores the saved settings into it.
' The user then marks list rows through right-click prompts. btnOK_Click checks those pairings
' with chkLvwCols, turns them into space-separated lists with gettpvars, and stores them in the a0
' step arrays. It then updates the main tree and hands the step number to d0_sltobsvar.rundtmgsas.
' The fields tpvar, newvar, newidx and keepvar only hold data once gettpvars has run, so it must
' be called before they are read.
Option Explicit On
Public Class d4_mvar2mobs
    ''' <summary>
    ''' Step slot in the a0.strtd* arrays: 0 or less means a new step, and btnOK_Click replaces it
    ''' with a0.ndtmg + 1 when a new slot is needed.
    ''' </summary>
    Public thisDtmgNumber As Integer
    Public thisTableIndex As Integer
    Public strtbvset, strtbparm, sasmacLsbName As String
    ''' <summary>
    ''' allvarStr wraps every variable name in asterisks for whole-name lookups; nodeTxt is the
    ''' output name the edited step was saved under, or empty for a new step.
    ''' </summary>
    Private allvarStr, nodeTxt As String
    Private tpvar, newvar, newidx, keepvar As String
    Private curtpobj As Object
    Private sortvname As Boolean = False
    Private Sub me_resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The list only grows: it takes all the height below its top edge, but only once that
        ' space is more than 452.
        Dim htdiff As Integer = Me.Height - lstvars.Location.Y
        If htdiff > 452 Then
            lstvars.Height = htdiff
        End If
        lstvars.Refresh()
    End Sub

    Private Sub d4_mv2mr_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MainFrame
        MainFrame.curFormObj = Me
        ' The OK button reads "Run" when either a0 run flag is set and "Save" otherwise, but the
        ' click handler is the same in both cases.
        If a0.runpcsas Or a0.readServerSettingPassed Then btnOK.Text = "Run" Else btnOK.Text = "Save"
    End Sub
    ''' <summary>
    ''' The list columns are 0 a0 variable number, 1 name, 2 and 3 fields 4 and 1 of the
    ''' Chr(0)-separated entry, 4 keep flag "Y", 5 new variable, 6 index value. Columns 4 to 6 start
    ''' as a single space so later Trim checks read them as empty.
    ''' </summary>
    Public Sub loadform(ByVal importDtmgNumber As Integer, ByVal idx As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        thisDtmgNumber = importDtmgNumber
        lstvars.Items.Clear()
        allvarStr = ""
        Dim varidx As Integer = 0
        For i = 1 To a0.nnv
            ' Blank a0.vtxt entries are skipped, so column 0 keeps the a0 position and may skip
            ' numbers.
            If Trim(a0.vtxt(i)) > "" Then
                Dim tp() As String = Split(a0.vtxt(i), Chr(0))
                varidx += 1
                allvarStr &= "*" & tp(0) & "*"
                Dim litmX As New ListViewItem(i)
                litmX.SubItems.Add(tp(0))
                litmX.SubItems.Add(tp(4))
                litmX.SubItems.Add(tp(1))
                litmX.SubItems.Add(" ")
                litmX.SubItems.Add(" ")
                litmX.SubItems.Add(" ")
                lstvars.Items.Add(litmX)
            End If
        Next
        ' With variables AGE and SEX the string becomes "*AGE**SEX**", so "*SEX*" matches only the
        ' full name and never a part of another name.
        allvarStr &= "*"
        'get the outdataname and idxvar from existing dt file
        txtoutdata.Text = a0.ssdname & "_tp"
        ' NEW_VIDX is only suggested when no existing variable has that name. Otherwise the box
        ' stays empty and the user must supply one.
        If Not InStr(1, allvarStr, "*NEW_VIDX*") > 0 Then
            txtnewvidx.Text = "NEW_VIDX"
        End If

        nodeTxt = ""
        chkdelmissing.Checked = True
        Dim i0 As Integer
        If importDtmgNumber > 0 Then
            ' From here on, errors fall through to the next line, so a malformed saved entry
            ' leaves the form partly filled rather than raising.
            On Error Resume Next

            Dim tp() As String = Split(a0.strtdtitle(importDtmgNumber), Chr(0))
            Dim tp1() As String = Split(a0.strtdvset(importDtmgNumber), Chr(0))
            ' Saved values hold exactly seven fields: var, newvar, newvidx, vidx, keep, delmiss,
            ' outdata, matching macparameter in btnOK_Click. Any other count abandons the restore
            ' and keeps the defaults.
            If UBound(tp1) <> 6 Then Exit Sub
            txtnewvidx.Text = tp1(2)
            If tp1(5) = "F" Then chkdelmissing.Checked = False Else chkdelmissing.Checked = True
            txtoutdata.Text = tp1(6)
            nodeTxt = tp(1)
            Dim tvar() As String = Split(tp1(0), " ")
            Dim tnewvar() As String = Split(tp1(1), " ")
            Dim tnewidx() As String = Split(tp1(3), " ")
            Dim tkeepvar() As String = Split(tp1(4), " ")

            Dim i1 As Integer = UBound(tvar)
            ' The three transpose lists are parallel by position, so restoring only proceeds when
            ' they have the same length.
            If Not (i1 = UBound(tnewvar) And i1 = UBound(tnewidx)) Then Exit Sub
            Dim lossVar As String = ""
            Dim varidx0 As Integer = -1
            For i0 = 0 To i1
                ' Names are matched against column 1. Saved names that no longer exist are
                ' gathered into lossVar and reported once at the end.
                varidx0 = str2LvwIndex(tvar(i0), lstvars, 1)
                If varidx0 >= 0 Then           ''locate the var index
                    lstvars.Items(varidx0).SubItems(4).Text = " "
                    lstvars.Items(varidx0).SubItems(5).Text = tnewvar(i0)
                    lstvars.Items(varidx0).SubItems(6).Text = tnewidx(i0)
                Else
                    lossVar &= " " & tvar(i0)
                End If
            Next
            For i = 0 To UBound(tkeepvar)
                varidx0 = str2LvwIndex(tkeepvar(i), lstvars, 1)
                If varidx0 >= 0 Then           ''locate the var index
                    lstvars.Items(varidx0).SubItems(4).Text = "Y"
                    lstvars.Items(varidx0).SubItems(5).Text = " "
                    lstvars.Items(varidx0).SubItems(6).Text = " "
                ElseIf tkeepvar(i).Trim > "" Then
                    lossVar &= " " & tkeepvar(i)
                End If
            Next
            If lossVar > "" Then
                MsgBox("Following variables in keep and transpose list were not exist: " & lossVar)
            End If
        End If
    End Sub
    Private Sub txtnewvidx_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnewvidx.TextChanged
        ' Runs only when the text is set by code while the box lacks focus, such as in loadform.
        ' The value is normalized with str2varname and cleared if it matches an existing variable
        ' name regardless of case.
        If txtnewvidx.Focused Then Exit Sub
        If txtnewvidx.Text.Trim = "" Then Exit Sub
        Dim nvname As String = str2varname(txtnewvidx.Text.Trim, 25, "V", True)
        txtnewvidx.Text = nvname
        If InStr(1, allvarStr, "*" & nvname & "*", 1) > 0 Then
            MsgBox("Variable exist, please change to another name!")
            txtnewvidx.Text = ""
        End If
    End Sub
    Private Sub txtoutdata_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtoutdata.TextChanged
        If txtoutdata.Focused Then Exit Sub
        If txtoutdata.Text.Trim = "" Then Exit Sub
        ' The entry is reduced with fname2name and then passed through str2ssdname with "D", and
        ' only when changed while the box is not focused.
        txtoutdata.Text = str2ssdname(fname2name(txtoutdata.Text.Trim), "D")
    End Sub
    ''' <summary>
    ''' Rows with a new-variable name add their column 1 name, column 5 name and column 6 value to
    ''' the same position of tpvar, newvar and newidx. Rows flagged "Y" go to keepvar, so one row
    ''' can appear in both.
    ''' </summary>
    Private Sub gettpvars()
        Dim tpvar1 As String = ""
        Dim newvar1 As String = ""
        Dim newidx1 As String = ""
        Dim keepvar1 As String = ""
        tpvar = ""
        newvar = ""
        newidx = ""
        keepvar = ""
        For i = 0 To lstvars.Items.Count - 1
            tpvar1 = lstvars.Items(i).SubItems(1).Text.Trim
            newvar1 = lstvars.Items(i).SubItems(5).Text.Trim
            newidx1 = lstvars.Items(i).SubItems(6).Text.Trim
            keepvar1 = lstvars.Items(i).SubItems(4).Text.Trim
            ' Column values are trimmed, so any non-empty text compares greater than a single
            ' space.
            If newvar1 > " " Then
                If tpvar = "" Then
                    tpvar = tpvar1
                    newvar = newvar1
                    newidx = newidx1
                Else
                    tpvar &= " " & tpvar1
                    newvar &= " " & newvar1
                    newidx &= " " & newidx1
                End If
            End If
            If keepvar1 = "Y" Then
                If keepvar = "" Then keepvar = tpvar1 Else keepvar &= " " & tpvar1
            End If
        Next
    End Sub
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim outdataname As String = txtoutdata.Text.Trim
        ' This local newidx is the index-variable name from the text box and hides the field of
        ' the same name. The field, filled by gettpvars, holds the per-row index values and is
        ' reached as Me.newidx.
        Dim newidx As String = txtnewvidx.Text.Trim
        If outdataname = "" Then
            MsgBox("Please enter output data file name!")
            Exit Sub
        End If
        If newidx = "" Then
            MsgBox("Please enter output new index variable name!")
            Exit Sub
        End If
        ' Every row needs both a new name and an index value, or neither. At least two complete
        ' rows are required, because transposing a single variable changes nothing.
        Dim varnum As Integer = Me.chkLvwCols
        If varnum = -1 Then
            MsgBox("New varialbes and index variable coding not match!")
            Exit Sub
        ElseIf varnum < 2 Then
            MsgBox("Number of variables to be transposed <2, no need to transpose!")
            Exit Sub
        End If
        Me.gettpvars()
        Dim macparameter(6), macValue(6) As String
        '    var newvar newvidx vidx keep delmiss outdataname

        macparameter(0) = "var"
        macparameter(1) = "newvar"
        macparameter(2) = "newvidx"
        macparameter(3) = "vidx"
        macparameter(4) = "keep"
        macparameter(5) = "delmiss"
        macparameter(6) = "outdata"
        macValue(0) = tpvar
        macValue(1) = newvar
        macValue(2) = newidx
        macValue(3) = Me.newidx
        macValue(4) = keepvar
        If chkdelmissing.Checked Then macValue(5) = "T" Else macValue(5) = "F"
        macValue(6) = outdataname

        ' An edited step whose output name is unchanged, compared without regard to case, is
        ' overwritten in its own slot. A renamed or new step must pass chkdatastepExist and then
        ' takes the next free slot, so renaming leaves the old step in place.
        If thisDtmgNumber > 0 Then
            If StrComp(nodeTxt, outdataname, 1) <> 0 Then
                If Not chkdatastepExist(outdataname) Then Exit Sub    ' data step exist checking
                thisDtmgNumber = a0.ndtmg + 1
            End If
        Else
            If Not chkdatastepExist(outdataname) Then Exit Sub    ' data step exist checking
            thisDtmgNumber = a0.ndtmg + 1
        End If
        Dim dtitle(4) As String
        ' The title record is five Chr(0)-separated fields: 0, output name, table index, the name
        ' passed in as tbname, and a0.startdatetime.
        dtitle(0) = 0
        dtitle(1) = outdataname
        dtitle(2) = thisTableIndex
        dtitle(3) = sasmacLsbName
        dtitle(4) = a0.startdatetime
        a0.strtdtitle(thisDtmgNumber) = Join(dtitle, Chr(0))
        a0.strtdparm(thisDtmgNumber) = Join(macparameter, Chr(0))
        a0.strtdvset(thisDtmgNumber) = Join(macValue, Chr(0))
        ' A slot beyond a0.ndtmg means a new step, so the count rises and a tree node is added.
        ' Otherwise the existing node at position thisDtmgNumber + 1 is renamed.
        If a0.ndtmg < thisDtmgNumber Then        ' add node if a new table created
            a0.ndtmg = a0.ndtmg + 1
            MainFrame.trvw.Nodes(1).Nodes.Add(outdataname)
        Else
            MainFrame.trvw.Nodes(1).Nodes(thisDtmgNumber + 1).Text = outdataname
        End If
        If Not IO.Directory.Exists(a0.wkpath & "\datastep") Then IO.Directory.CreateDirectory(a0.wkpath & "\datastep")
        ' Every file in the datastep folder whose base name is the output name is deleted before
        ' rundtmgsas is called.
        For Each foundFile As String In IO.Directory.GetFiles(a0.wkpath & "\datastep", outdataname & ".*")
            IO.File.Delete(foundFile)
        Next
        MainFrame.curNode = thisDtmgNumber + 1
        'reload the formula into the nodes
        d0_sltobsvar.rundtmgsas(thisDtmgNumber)
    End Sub
    Private Sub btncancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Removes repeated space-separated names, ignoring case and keeping the first spelling and
    ''' order; "A B a C" gives "A B C".
    ''' </summary>
    Public Function univarlist(ByVal theString As String) As String
        If theString.Trim = "" Then Return ""
        Dim tp() As String = Split(theString.Trim, " ")
        Dim univaltxt As String = Trim(tp(0))
        For i = 1 To UBound(tp)
            If Not InStr(1, " " & univaltxt & " ", " " & tp(i) & " ", 1) > 0 Then univaltxt = Trim(univaltxt & " " & tp(i))
        Next
        Return univaltxt
    End Function
    Private Sub btnaboutme_mouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show("About this module", btnaboutme)
    End Sub
    Private Sub btnaboutme_mouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(btnaboutme)
    End Sub
    Private Sub btnaboutme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        showHelp(Me.Name.ToString.Trim)
    End Sub
    Private Sub lstvars_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstvars.ColumnClick
        ' Clicking the name column switches between name order and the a0 order held in column 0.
        ' Column 3 has no sort.
        If e.Column = 1 Then
            If sortvname = False Then
                SortMyListView(lstvars, 1, False, True, "")
                sortvname = True
            Else
                SortMyListView(lstvars, 0, False, True, "")
                sortvname = False
            End If
        ElseIf e.Column = 2 Then
            SortMyListView(lstvars, 2, False, True, "")
        ElseIf e.Column = 4 Then
            SortMyListView(lstvars, 4, False, True, "")
        ElseIf e.Column = 5 Then
            SortMyListView(lstvars, 5, False, True, "")
        ElseIf e.Column = 6 Then
            SortMyListView(lstvars, 6, False, True, "")
        End If
    End Sub
    ''' <summary>
    ''' Maps a mouse X position to a column by adding widths from column 0 onward. A point in column
    ''' 0 or 1 gives 1, and a point past the last column gives -1.
    ''' </summary>
    Private Function getcolumn(ByVal theX As Integer)
        Dim selColumn As Integer = -1
        Dim columnTotWidth As Integer = lstvars.Columns(0).Width
        For i = 1 To lstvars.Columns.Count() - 1
            columnTotWidth += lstvars.Columns(i).Width
            If theX < columnTotWidth Then
                selColumn = i
                Exit For
            End If
        Next
        Return selColumn
    End Function

    Private Sub lstvars_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstvars.MouseUp
        If lstvars.SelectedItems.Count < 1 Then Exit Sub
        MainFrame.curLstObj = lstvars
        ' A right-click on a column 4, 5 or 6 cell opens an edit for all selected rows. Other
        ' columns do nothing.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim theCol As Object = getcolumn(e.X)
            setaction(theCol)
        End If
    End Sub
    Private Sub lstvars_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstvars.MouseDoubleClick
        If lstvars.SelectedItems.Count < 1 Then Exit Sub
        MainFrame.curLstObj = lstvars
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim theCol As Object = getcolumn(e.X)
            setaction(theCol)
        End If
    End Sub

    Private Sub setaction(ByVal theCol As Integer)
        On Error Resume Next
        If theCol = 4 Then
            ' Any answer but Yes, including Cancel, clears the keep flag.
            If MsgBox("Do you want to keep the selected variables in output data?", MsgBoxStyle.YesNoCancel, "Keep the variables") = MsgBoxResult.Yes Then
                setitemvalue("Y", 4)
            Else
                setitemvalue(" ", 4)
            End If
        ElseIf theCol = 5 Then
            ' New variable names are upper-cased. Index values keep their case, and both are
            ' trimmed.
            Dim theValue As String = InputBox("New variable name to which the selected variables be transposed to:", "New variable name", "").ToUpper.Trim
            setitemvalue(theValue, 5)
        ElseIf theCol = 6 Then
            Dim theValue As String = InputBox("Enter index variable value for the selected variables:", "Index variable value", "").Trim
            setitemvalue(theValue, 6)
        End If
    End Sub
    Private Sub setitemvalue(ByVal theV As String, ByVal theC As Integer)
        If lstvars.SelectedItems.Count < 1 Then Exit Sub
        Dim itmcnt As Integer = lstvars.SelectedItems.Count
        ' Writes the value into the given column of every selected row, not just the one clicked.
        For i = 1 To itmcnt
            lstvars.SelectedItems(i - 1).SubItems(theC).Text = theV
        Next
        lstvars.Refresh()
    End Sub
    ''' <summary>
    ''' Returns the number of rows with both a new variable name and an index value, or -1 as soon
    ''' as a row has only one of the two. For example, rows (X,1), (X,2) and two empty rows give 2,
    ''' while any row (X, ) gives -1.
    ''' </summary>
    Public Function chkLvwCols() As Integer
        Dim idx As Integer = 0
        Dim idx1 As Integer = lstvars.Items.Count() - 1
        For i = 0 To idx1
            If lstvars.Items(i).SubItems(5).Text.Trim > "" And lstvars.Items(i).SubItems(6).Text.Trim > "" Then
                idx += 1
            ElseIf lstvars.Items(i).SubItems(5).Text.Trim > "" Or lstvars.Items(i).SubItems(6).Text.Trim > "" Then
                Return -1
            End If
        Next
        Return idx
    End Function
End Class
