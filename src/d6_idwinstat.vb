''' <summary>
''' Builds a form that sorts the entries of a0.vtxt into ID, statistic and time lists, picks
''' statistics and an optional time window, then saves these settings as Chr(0)-joined strings at
''' one node index and runs that node. loadform clears the controls and, when given a node number
''' above zero, refills the lists, window settings and statistic checkboxes from a0.strtdvset.
''' setoptions keeps the window controls and chk1obs in line with whether a time variable is present
''' and whether the window is a positive number. btnOK_Click checks the input and builds nine
''' parallel name/value pairs. It writes them to a0.strtdtitle, a0.strtdparm and a0.strtdvset,
''' updates the tree, clears matching files in the datastep folder and then calls
''' d0_sltobsvar.rundtmgsas. loadform sets thisDtmgNumber, nodeTxt, thisTableIndex and
''' sasmacLsbName, which btnOK_Click relies on.
''' </summary>
Public Class d6_idwinstat
    ''' <summary>
    ''' Zero means a new node and a value above zero indexes the a0.strtd arrays; btnOK_Click may
    ''' replace it with a0.ndtmg + 1 before saving.
    ''' </summary>
    Public thisDtmgNumber As Integer
    Public thisTableIndex As Integer
    Public strtbvset, strtbparm, sasmacLsbName As String
    ''' <summary>
    ''' allvarStr holds every listed variable name between "*" marks, e.g. "*age*sbp*"; nodeTxt is
    ''' the output name of the loaded node, which btnOK_Click compares against to decide between
    ''' overwriting and adding a node.
    ''' </summary>
    Dim allvarStr, nodeTxt As String
    ''' <summary>
    ''' Tracks which order the next click on column 1 of lstvars sorts by, so clicks alternate
    ''' between the two orders.
    ''' </summary>
    Dim sortvname As Boolean = False

    Private Sub me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If a0.runpcsas Or a0.readServerSettingPassed Then btnOK.Text = "Run" Else btnOK.Text = "Save"
        Me.MdiParent = MainFrame
        MainFrame.curFormObj = Me

        Dim vars() As String
        ' Blank a0.vtxt entries are skipped; each item's text is the index i, and fields 0, 4 and
        ' 1 of the Chr(0) split become its sub-items, so sub-item 1 is the variable name read
        ' everywhere else.
        For i As Integer = 1 To a0.nnv
            If Trim(a0.vtxt(i)) > "" Then
                vars = Split(a0.vtxt(i), Chr(0))
                Dim item As New ListViewItem(i)
                item.SubItems.Add(vars(0))
                item.SubItems.Add(vars(4))
                item.SubItems.Add(vars(1))
                lstvars.Items.Add(item)
            End If
        Next
        txtoutdata.Text = a0.ssdname & "_stat"
        allvarStr = "*" & allsubs.joinListViewVarName(lstvars, 1, "*") & "*"
    End Sub

    Public Sub loadform(ByVal importDtmgNumber As Integer, ByVal idx As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        thisDtmgNumber = importDtmgNumber
        lstvars.Items.Clear()
        lsttpvar.Items.Clear()
        lstid.Items.Clear()
        lstvisit.Items.Clear()
        txtwin.Text = ""
        cbxwin.Text = ""
        ' Default state with no time variable: one-observation output is on and the window and
        ' slope controls are off until setoptions enables them.
        chk1obs.Checked = True
        chk1obs.Enabled = True
        txtwin.Enabled = False
        cbxwin.Enabled = False
        lblwin.Enabled = False
        chkslope.Enabled = False

        chkp5.Checked = False
        chkp10.Checked = False
        chkp25.Checked = False
        chkp50.Checked = False
        chkp75.Checked = False
        chkp90.Checked = False
        chkp95.Checked = False
        chkmean.Checked = False
        chkmin.Checked = False
        chkmax.Checked = False
        chksum.Checked = False
        chkstd.Checked = False
        chkn.Checked = False

        ' Rebuilt from scratch so names from an earlier call are not kept; the loops below add
        ' "*name" per variable and a closing "*".
        allvarStr = ""
        txtoutdata.Text = a0.ssdname & "_stat"
        If importDtmgNumber = 0 Then
            For i As Integer = 1 To a0.nnv
                If Trim(a0.vtxt(i)) > "" Then
                    Dim vars() As String
                    vars = Split(a0.vtxt(i), Chr(0))
                    allvarStr = allvarStr & "*" & vars(0)
                    Dim item As New ListViewItem(i)
                    item.SubItems.Add(vars(0))
                    item.SubItems.Add(vars(4))
                    item.SubItems.Add(vars(1))
                    lstvars.Items.Add(item)
                End If
            Next
            allvarStr = allvarStr & "*"
            nodeTxt = ""
        ElseIf importDtmgNumber > 0 Then
            On Error Resume Next
            ' nodeVaset follows the parmvalue layout in btnOK_Click: 0 id, 1 var, 2 stat, 3 reg, 4
            ' w, 5 point, 6 time, 7 outopt, 8 outdata; nodeTitle(1) is the output name stored as
            ' smvar(1).
            Dim nodeTitle() As String = Split(a0.strtdtitle(importDtmgNumber), Chr(0))
            Dim nodeVaset() As String = Split(a0.strtdvset(importDtmgNumber), Chr(0))

            txtoutdata.Text = nodeVaset(8)
            nodeTxt = nodeTitle(1)

            Dim idVars, calcVars, timeVars As String
            ' Space padding lets InStr match whole names only, e.g. " sbp dbp " contains " sbp "
            ' but not " sb "; matching ignores case through vbTextCompare.
            idVars = " " & nodeVaset(0) & " "
            calcVars = " " & nodeVaset(1) & " "
            timeVars = " " & nodeVaset(6) & " "
            Dim vars() As String
            Dim allLeftVars As String = ""
            For i As Integer = 1 To a0.nnv
                If Trim(a0.vtxt(i)) > "" Then
                    vars = Split(a0.vtxt(i), Chr(0))
                    allvarStr = allvarStr & "*" & vars(0)

                    Dim item As New ListViewItem(i)
                    item.SubItems.Add(vars(0))
                    item.SubItems.Add(vars(4))
                    item.SubItems.Add(vars(1))
                    ' A name is checked against the statistic list first, then ID, then time, so a
                    ' name stored in more than one goes only to the first. Each match is removed
                    ' from its string, so what remains afterwards are names that no listed
                    ' variable matched.
                    If InStr(1, calcVars, " " & vars(0) & " ", vbTextCompare) > 0 Then
                        lsttpvar.Items.Add(item)
                        calcVars = Replace(calcVars, " " & vars(0) & " ", " ", 1, -1, vbTextCompare)
                    ElseIf InStr(1, idVars, " " & vars(0) & " ", vbTextCompare) > 0 Then
                        lstid.Items.Add(item)
                        idVars = Replace(idVars, " " & vars(0) & " ", " ", 1, -1, vbTextCompare)
                    ElseIf InStr(1, timeVars, " " & vars(0) & " ", vbTextCompare) > 0 Then
                        lstvisit.Items.Add(item)
                        timeVars = Replace(timeVars, " " & vars(0) & " ", " ", 1, -1, vbTextCompare)
                    Else
                        lstvars.Items.Add(item)
                    End If
                End If
            Next
            allvarStr = allvarStr & "*"

            ' Joins the leftover names of all three lists; empty when every stored name was found.
            allLeftVars = Trim(Trim(calcVars) & " " & Trim(idVars) & " " & Trim(timeVars))
            If allLeftVars > "" Then MsgBox("Following variables were not exist: " & allLeftVars)

            ' Runs after lstvisit is filled so the window controls are enabled before txtwin is
            ' restored; setting txtwin.Text raises txtwin_TextChanged, which calls setoptions
            ' again with the restored window.
            setoptions()
            txtwin.Text = nodeVaset(4)
            cbxwin.SelectedIndex = 0
            ' Stored point 1 selects item 1, -1 selects item 2, and any other value leaves item 0,
            ' the reverse of the mapping in btnOK_Click.
            If nodeVaset(5) = 1 Then cbxwin.SelectedIndex = 1
            If nodeVaset(5) = -1 Then cbxwin.SelectedIndex = 2

            ' outopt 0 means one observation per ID, matching how btnOK_Click writes parmvalue(7).
            If nodeVaset(7) = 0 Then
                chk1obs.Checked = True
            Else
                chk1obs.Checked = False
            End If

            ' Stored tokens are upper-cased so "median" and "MEDIAN" both match; Q1, MEDIAN and Q3
            ' map to the 25th, 50th and 75th percentile boxes, and unknown or empty tokens check
            ' nothing.
            Dim statarr() As String = Split(Trim(nodeVaset(2).ToUpper), " ")
            For i As Integer = 0 To UBound(statarr)
                Select Case statarr(i)
                    Case "P5"
                        chkp5.Checked = True
                    Case "P10"
                        chkp10.Checked = True
                    Case "Q1"
                        chkp25.Checked = True
                    Case "MEDIAN"
                        chkp50.Checked = True
                    Case "Q3"
                        chkp75.Checked = True
                    Case "P90"
                        chkp90.Checked = True
                    Case "P95"
                        chkp95.Checked = True
                    Case "MEAN"
                        chkmean.Checked = True
                    Case "MIN"
                        chkmin.Checked = True
                    Case "MAX"
                        chkmax.Checked = True
                    Case "SUM"
                        chksum.Checked = True
                    Case "STD"
                        chkstd.Checked = True
                    Case "N"
                        chkn.Checked = True
                End Select
            Next
            If nodeVaset(3) = "T" Then chkslope.Checked = True Else chkslope.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Called after any change to lstvisit or txtwin; it enables the window and slope controls only
    ''' while a time variable is listed.
    ''' </summary>
    Public Sub setoptions()
        If lstvisit.Items.Count > 0 Then
            txtwin.Enabled = True
            cbxwin.Enabled = True
            lblwin.Enabled = True
            chkslope.Enabled = True
            lblslope.Visible = True
        Else
            txtwin.Text = ""
            cbxwin.Text = ""
            txtwin.Enabled = False
            cbxwin.Enabled = False
            lblwin.Enabled = False
            chk1obs.Enabled = True
            chkslope.Enabled = False
            lblslope.Visible = False
        End If
        On Error Resume Next
        ' Only a number above zero is kept as a window, e.g. "0", "-3" or "abc" are cleared.
        If txtwin.Text.Trim > "" Then
            If Not IsNumeric(txtwin.Text.Trim) Then
                txtwin.Text = ""
            ElseIf txtwin.Text.Trim <= 0 Then
                txtwin.Text = ""
            End If
        End If
        ' A valid window sets cbxwin to item 0 if it is blank and forces chk1obs off and disabled;
        ' with no window, chk1obs can be changed again.
        If txtwin.Text.Trim > "" Then
            If cbxwin.Text.Trim = "" Then cbxwin.SelectedIndex = 0
            chk1obs.Checked = False
            chk1obs.Enabled = False
        Else
            txtwin.Text = ""
            cbxwin.Text = ""
            chk1obs.Enabled = True
        End If
    End Sub

    Private Sub btn2tp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2tp.Click
        If lstvars.SelectedItems.Count = 0 Then Exit Sub
        ' Each selected item is removed before it is added, since a ListViewItem can belong to
        ' only one ListView at a time.
        For Each lvi As Object In lstvars.SelectedItems
            lstvars.Items.Remove(lvi)
            lsttpvar.Items.Add(lvi)
        Next
    End Sub

    Private Sub btnxtp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnxtp.Click
        If lsttpvar.SelectedItems.Count = 0 Then Exit Sub
        For Each lvi As Object In lsttpvar.SelectedItems
            lsttpvar.Items.Remove(lvi)
            lstvars.Items.Add(lvi)
        Next
    End Sub

    Private Sub btn2id_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2id.Click
        If lstvars.SelectedItems.Count = 0 Then Exit Sub
        For Each lvi As Object In lstvars.SelectedItems
            lstvars.Items.Remove(lvi)
            lstid.Items.Add(lvi)
        Next
    End Sub

    Private Sub btnxid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnxid.Click
        If lstid.SelectedItems.Count = 0 Then Exit Sub
        For Each lvi As Object In lstid.SelectedItems
            lstid.Items.Remove(lvi)
            lstvars.Items.Add(lvi)
        Next
    End Sub

    Private Sub btn2visit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2visit.Click
        ' Exactly one item must be selected, because btnOK_Click reads only lstvisit.Items(0) as
        ' the time variable.
        If lstvars.SelectedItems.Count <> 1 Then Exit Sub
        For Each lvi As Object In lstvars.SelectedItems
            lstvars.Items.Remove(lvi)
            lstvisit.Items.Add(lvi)
        Next
        setoptions()
    End Sub

    Private Sub btnxvisit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnxvisit.Click
        If lstvisit.SelectedItems.Count = 0 Then Exit Sub
        For Each lvi As Object In lstvisit.SelectedItems
            lstvisit.Items.Remove(lvi)
            lstvars.Items.Add(lvi)
        Next
        ' Taking the time variable back out disables the window controls and clears the window
        ' through setoptions.
        setoptions()
    End Sub

    Private Sub txtwin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwin.TextChanged
        ' Clearing txtwin here raises TextChanged again with an empty text, which passes this
        ' check.
        If Not IsNumeric(txtwin.Text.Trim) And Trim(txtwin.Text.Trim) > "" Then txtwin.Text = ""
        setoptions()
    End Sub

    Private Sub txtoutdata_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtoutdata.TextChanged
        ' The name is normalized only when the box lacks focus, so typing is not rewritten on each
        ' keystroke while text set in code, such as by loadform, is.
        If txtoutdata.Focused Then Exit Sub
        txtoutdata.Text = allsubs.str2ssdname(allsubs.fname2name(txtoutdata.Text.Trim), "D")
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Checks run in order: ID list, statistic list, output name and then at least one
        ' statistic; the first failure shows a message and stops.
        If lstid.Items.Count < 1 Then
            MsgBox("Please select ID variable(s)!")
            Exit Sub
        ElseIf lsttpvar.Items.Count < 1 Then
            MsgBox("Please select variable(s) for calculating statistics!")
            Exit Sub
        End If

        Dim outDtf As String = txtoutdata.Text.Trim
        If outDtf = "" Then
            MsgBox("Please enter output dataset name!")
            Exit Sub
        End If

        Dim idFrom, idEnd As String
        idFrom = allsubs.joinListViewVarName(lstid, 1, " ").Trim
        idEnd = lstid.Items(lstid.Items.Count - 1).SubItems(1).Text.Trim

        ' Upper bound 8 gives nine entries, one per field in the node layout listed in loadform.
        Dim parmname(8), parmvalue(8) As String
        parmname(0) = "id"
        parmvalue(0) = allsubs.joinListViewVarName(lstid, 1, " ").Trim
        parmname(1) = "var"
        parmvalue(1) = Trim(allsubs.joinListViewVarName(lsttpvar, 1, " "))
        parmname(2) = "stat"
        parmvalue(2) = ""
        parmname(3) = "reg"
        parmvalue(3) = "F"
        ' Tokens are appended in a fixed order with a leading space, e.g. checking mean and Q1
        ' gives " mean Q1", which the Trim below turns into "mean Q1".
        If chkmean.Checked Then parmvalue(2) = parmvalue(2) & " mean"
        If chkstd.Checked Then parmvalue(2) = parmvalue(2) & " std"
        If chkmin.Checked Then parmvalue(2) = parmvalue(2) & " min"
        If chkmax.Checked Then parmvalue(2) = parmvalue(2) & " max"
        If chkn.Checked Then parmvalue(2) = parmvalue(2) & " n"
        If chksum.Checked Then parmvalue(2) = parmvalue(2) & " sum"

        If chkp5.Checked Then parmvalue(2) = parmvalue(2) & " P5"
        If chkp10.Checked Then parmvalue(2) = parmvalue(2) & " P10"
        If chkp25.Checked Then parmvalue(2) = parmvalue(2) & " Q1"
        If chkp50.Checked Then parmvalue(2) = parmvalue(2) & " median"
        If chkp75.Checked Then parmvalue(2) = parmvalue(2) & " Q3"
        If chkp90.Checked Then parmvalue(2) = parmvalue(2) & " P90"
        If chkp95.Checked Then parmvalue(2) = parmvalue(2) & " P95"
        parmvalue(2) = Trim(parmvalue(2))
        ' reg stays "F" unless the slope option is checked.
        If chkslope.Checked Then parmvalue(3) = "T"
        If parmvalue(2) = "" Then
            MsgBox("Please select statistics!")
            Exit Sub
        End If

        parmname(4) = "w"
        parmvalue(4) = txtwin.Text.Trim
        parmname(5) = "point"
        ' point is 0 for cbxwin item 0, 1 for item 1 and -1 for item 2.
        parmvalue(5) = 0
        If cbxwin.SelectedIndex = 1 Then parmvalue(5) = 1
        If cbxwin.SelectedIndex = 2 Then parmvalue(5) = -1
        parmname(6) = "time"
        parmvalue(6) = ""
        If lstvisit.Items.Count > 0 Then parmvalue(6) = lstvisit.Items(0).SubItems(1).Text.Trim
        parmname(7) = "outopt"
        ' outopt 0 when one observation per ID is wanted, 1 otherwise.
        parmvalue(7) = 1
        If chk1obs.Checked Then parmvalue(7) = 0
        parmname(8) = "outdata"
        parmvalue(8) = outDtf

        ' Editing with the same output name, compared case-insensitively, overwrites the loaded
        ' node; a new name or a new node goes to index a0.ndtmg + 1, e.g. 4 when a0.ndtmg is 3,
        ' but only if allsubs.chkdatastepExist returns True.
        If thisDtmgNumber > 0 Then
            If StrComp(nodeTxt, outDtf, vbTextCompare) = 0 Then
            ElseIf Not allsubs.chkdatastepExist(outDtf) Then
                Exit Sub
            Else
                thisDtmgNumber = a0.ndtmg + 1
            End If
        Else
            If Not allsubs.chkdatastepExist(outDtf) Then Exit Sub
            thisDtmgNumber = a0.ndtmg + 1
        End If

        Dim smvar(4) As String
        smvar(0) = 0
        smvar(1) = outDtf
        smvar(2) = thisTableIndex
        smvar(3) = sasmacLsbName
        smvar(4) = a0.startdatetime

        ' The title, names and values are stored at the same index as three Chr(0)-joined strings
        ' that loadform later splits back.
        a0.strtdtitle(thisDtmgNumber) = Join(smvar, Chr(0))
        a0.strtdparm(thisDtmgNumber) = Join(parmname, Chr(0))
        a0.strtdvset(thisDtmgNumber) = Join(parmvalue, Chr(0))
        ' A new index increments a0.ndtmg and appends a tree node; otherwise the existing tree
        ' node is renamed, offset by one, so node 2 is Nodes(3).
        If a0.ndtmg < thisDtmgNumber Then
            a0.ndtmg = a0.ndtmg + 1
            MainFrame.trvw.Nodes(1).Nodes.Add(outDtf)
        Else
            MainFrame.trvw.Nodes(1).Nodes(thisDtmgNumber + 1).Text = outDtf
        End If
        ' Removes every file in the datastep folder named outDtf with any extension, or creates
        ' the folder when it is absent.
        If IO.Directory.Exists(a0.wkpath & "\datastep") Then
            Dim existFiles() As String = System.IO.Directory.GetFiles(a0.wkpath & "\datastep", outDtf & ".*")
            For Each sFile As String In existFiles
                IO.File.Delete(sFile)
            Next
        Else
            IO.Directory.CreateDirectory(a0.wkpath & "\datastep")
        End If
        ' The current node is set with the same +1 offset before the node is run.
        MainFrame.curNode = thisDtmgNumber + 1
        d0_sltobsvar.rundtmgsas(thisDtmgNumber)
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    Private Sub lblslope_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblslope.LinkClicked
        Dim s As String = "Do regression on VAR = TIME, for each VAR (eg. sbp), output:"
        s &= vbCrLf & "Observations used:  _nobs (eg. sbp_nobs)"
        s &= vbCrLf & "Slope: _slope (eg. sbp_slope)"
        s &= vbCrLf & "Standard error of slope: _stderr (eg. sbp_stderr)"
        s &= vbCrLf & "P value of the slope: _pvalue (eg. sbp_pvalue)"
        s &= vbCrLf & "R square of the regression: _r2 (eg. sbp_r2) "
        MsgBox(s)
    End Sub

    Private Sub btnaboutme_mouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show("About this module", btnaboutme)
    End Sub

    Private Sub btnaboutme_mouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(btnaboutme)
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        allsubs.showHelp(Me.Name.ToString.Trim())
    End Sub

    Private Sub lstvars_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstvars.ColumnClick
        ' Only the name column sorts; clicks alternate between sorting by column 1 and by column
        ' 0, the index text.
        If e.Column <> 1 Then Exit Sub
        If sortvname = False Then
            allsubs.SortMyListView(lstvars, 1, False, True, "")
            sortvname = True
        Else
            allsubs.SortMyListView(lstvars, 0, False, True, "")
            sortvname = False
        End If
    End Sub
End Class
