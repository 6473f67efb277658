''' <summary>
''' A Windows form for setting up a transpose of repeated measures from long to wide. The user sorts
''' the variables in a0.vtxt into six lists: the variables to transpose, the ID variables, one visit
''' variable, the variables to keep, the remaining variables, and a generated table of new names.
''' loadform fills the lists, either fresh or from a saved spec. shownewname and changeSuffix
''' rebuild the table of new names from the visit values. btnOK joins the choices with Chr(0) into
''' the a0.strtdtitle, a0.strtdparm and a0.strtdvset slots, updates the tree in MainFrame, clears
''' old output files and hands the slot number to d0_sltobsvar.rundtmgsas.
''' </summary>
Public Class d5_mobs2mvar
    Public thisDtmgNumber As Integer
    Public thisTableIndex As Integer
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String
    Private allvarStr As String
    Private nodeTxt As String
    Private sortvname As Boolean = False

    Private Sub me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MainFrame
        MainFrame.curFormObj = Me

        ' The button reads "Run" when either a0 flag is set, and "Save" otherwise; btnOK_Click
        ' does the same work in both cases.
        If a0.runpcsas Or a0.readServerSettingPassed Then
            btnOK.Text = "Run"
        Else
            btnOK.Text = ("Save")
        End If

    End Sub
    ''' <summary>
    ''' An importDtmgNumber of 0 starts an empty setup and a positive number reloads that saved
    ''' slot. idx is not used here, and a negative number leaves every list empty. allvarStr is
    ''' rebuilt as "*name*name*" so that lstnewname_dClick can test a whole name for clashes.
    ''' </summary>
    Public Sub loadform(ByVal importDtmgNumber As Integer, ByVal idx As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        sasmacLsbName = tbname
        MainFrame.curFormObj = Me
        thisDtmgNumber = importDtmgNumber
        lstvars.Items.Clear()
        lstkeep.Items.Clear()
        lsttpvar.Items.Clear()
        lstid.Items.Clear()
        lstvisit.Items.Clear()
        lstnewname.Items.Clear()
        txtoutdata.Text = a0.ssdname & "_tp"
        cbxnewname.SelectedIndex = 0
        allvarStr = ""
        If importDtmgNumber = 0 Then
            ' here is the case to initialization
            For i As Integer = 1 To a0.nnv ' add the mobs to the list
                ' Blank entries of a0.vtxt are skipped. Each item's text is the slot index i,
                ' which later handlers read back as SubItems(0) to index a0.vtxt again. The
                ' columns are fields 0, 4 and 1 of the Chr(0)-split entry.
                If Trim(a0.vtxt(i)) > "" Then
                    Dim temp() As String = Split(a0.vtxt(i), Chr(0))

                    allvarStr &= "*" & temp(0)
                    Dim lstitem As New ListViewItem(i)
                    lstitem.SubItems.Add(temp(0))
                    lstitem.SubItems.Add(temp(4))
                    lstitem.SubItems.Add(temp(1))
                    lstvars.Items.Add(lstitem)
                End If
            Next
            allvarStr &= "*"
            nodeTxt = ""
            If lstkeep.Items.Count <= 0 Then
                cbxkeep.Enabled = False
                lblkeep.Enabled = False
            Else
                cbxkeep.Enabled = True
                lblkeep.Enabled = True
            End If
            
        Else
            If importDtmgNumber > 0 Then
                ' On Error Resume Next lets a short or malformed saved spec load as far as it can
                ' instead of stopping the form.
                On Error Resume Next
                ' reopen  display the value

                Dim dtitle() As String = Split(a0.strtdtitle(importDtmgNumber), Chr(0))
                Dim keepspec() As String = Split(a0.strtdvset(importDtmgNumber), Chr(0))
                ' id, var, visit, vstcode, suffix, prefix, keep, keepvst, outdata

                txtoutdata.Text = keepspec(8)
                nodeTxt = dtitle(1)

                ' Each saved list is padded with spaces, so a search for " NAME " matches only
                ' whole space-separated tokens. For example, " HRV HR " contains " HR " but " HRV
                ' " does not.
                Dim tpv As String = " " & keepspec(0) & " " ' id variable (1)
                Dim mvTp As String = " " & keepspec(1) & " " ' m var variables (1 or more)
                Dim vcd As String = " " & keepspec(2) & " " ' visit variable (1)

                ' add to the lst var at the end , keep spec during vars
                Dim myvk1 As String = " " & keepspec(6) & " " ' keep vars (0 or more)
                Dim notfinds As String = ""
                For ii As Integer = 1 To a0.nnv
                    If Trim(a0.vtxt(ii)) > "" Then
                        Dim temp() As String = Split(a0.vtxt(ii), Chr(0))
                        allvarStr &= "*" & temp(0)

                        Dim lstitem As New ListViewItem(ii)
                        lstitem.SubItems.Add(temp(0))
                        lstitem.SubItems.Add(temp(4))
                        lstitem.SubItems.Add(temp(1))
                        ' The lists are checked in a fixed order: transpose list, then keep, then
                        ' ID, then visit. A name saved in two lists therefore lands only in the
                        ' first that matches. Each hit is cut out of its padded string, so
                        ' whatever is left over names saved variables that no longer exist.
                        If InStr(1, mvTp, " " & temp(0) & " ", CompareMethod.Text) > 0 Then
                            lsttpvar.Items.Add(lstitem)
                            mvTp = Replace(mvTp, " " & temp(0) & " ", " ", 1, -1, CompareMethod.Text)
                        ElseIf InStr(1, myvk1, " " & temp(0) & " ", CompareMethod.Text) > 0 Then
                            lstkeep.Items.Add(lstitem)
                            myvk1 = Replace(myvk1, " " & temp(0) & " ", " ", 1, -1, CompareMethod.Text)
                        ElseIf InStr(1, tpv, " " & temp(0) & " ", CompareMethod.Text) > 0 Then
                            lstid.Items.Add(lstitem)
                            tpv = Replace(tpv, " " & temp(0) & " ", " ", 1, -1, CompareMethod.Text)
                        ElseIf InStr(1, vcd, " " & temp(0) & " ", CompareMethod.Text) > 0 Then
                            lstvisit.Items.Add(lstitem)
                            vcd = Replace(vcd, " " & temp(0) & " ", " ", 1, -1, CompareMethod.Text)
                        Else
                            lstvars.Items.Add(lstitem)

                        End If

                    End If
                Next
                allvarStr &= "*"
                ' For example, if mvTp began as " HR BP " and only HR was found, it is " BP " here
                ' and the message lists BP.
                notfinds = Trim(Trim(mvTp) & " " & Trim(myvk1) & " " & Trim(tpv) & " " & Trim(vcd))
                If notfinds > "" Then
                    MsgBox("Following variables were not exist: " & notfinds)
                End If

                ' btnOK saves a label list in only one of the suffix or prefix fields, so joining
                ' them gives whichever was used. An empty suffix field selects prefix mode (index
                ' 1).
                Dim mysufix As String = Trim(keepspec(4) & keepspec(5))
                If keepspec(4).Trim > "" Then
                    cbxnewname.SelectedIndex = 0
                Else
                    cbxnewname.SelectedIndex = 1
                End If

                shownewname(mysufix)

                setkeepvisit()
                If keepspec(7).Trim > "" Then
                    ' The saved keepvst value is shown as "visit=value" so that btnOK can split it
                    ' on "=" again. The call to setkeepvisit above must come first, because it
                    ' resets the list and selects its first item.
                    cbxkeep.Text = (keepspec(2) & "=" & keepspec(7))
                End If

                If lstkeep.Items.Count <= 0 Then
                    cbxkeep.Enabled = False
                    lblkeep.Enabled = False
                Else
                    cbxkeep.Enabled = True
                    lblkeep.Enabled = True
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Renames one generated variable. An empty name is rejected, and so is one that matches any
    ''' existing variable name, ignoring case. Only the new-name column changes; the suffix and
    ''' old-name columns stay as they were.
    ''' </summary>
    Private Sub lstnewname_dClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstnewname.MouseDoubleClick
        If lstnewname.SelectedItems.Count <> 1 Then Return
        Dim oldname As String = lstnewname.SelectedItems(0).SubItems(1).Text.Trim
        Dim newname As String = InputBox("Please enter new name for selected visit ==>", "", oldname).Trim
        If newname > "" And InStr(1, allvarStr, "*" & newname & "*", CompareMethod.Text) <= 0 Then
            lstnewname.SelectedItems(0).SubItems(1).Text = newname
        End If
    End Sub

    ''' <summary>
    ''' On a right-click with a row selected, a one-item menu is shown that opens changeSuffix for
    ''' that row's visit value. Rows exist only after shownewname has found exactly one visit
    ''' variable, so lstvisit.Items(0) is present.
    ''' </summary>
    Private Sub lstnewname_rClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstnewname.MouseClick
        If (e.Button <> MouseButtons.Right) Then
        Else
            If lstnewname.SelectedItems.Count < 1 Then Return
            Dim tpvisit As String = lstvisit.Items(0).SubItems(1).Text
            Dim cmenu As New ContextMenuStrip
            Dim tmpsufix As String = lstnewname.SelectedItems(0).SubItems(0).Text.Trim
            Dim ttle As String = "Change "
            If cbxnewname.SelectedIndex = 0 Then
                ttle &= "suffix "
            Else
                ttle &= "prefix "
            End If

            ttle &= "for " & tpvisit & " = " & tmpsufix
            cmenu.Items.Add(ttle, Nothing, AddressOf changeSuffix)
            cmenu.Show(Cursor.Position, ToolStripDropDownDirection.Right)

        End If
    End Sub

    ''' <summary>
    ''' Changes the label for one visit value on every transposed variable at once. It matches rows
    ''' on column 0 (the visit value) and rebuilds column 1 from the old name in column 3. For
    ''' example, with suffix mode and new label "_wk1", rows HR and BP for visit 1 become HR_wk1 and
    ''' BP_wk1. An empty entry changes nothing.
    ''' </summary>
    Public Sub changeSuffix()
        Dim tmpsufix As String = lstnewname.SelectedItems(0).SubItems(0).Text.Trim
        Dim wgtext As String = ""
        If cbxnewname.SelectedIndex = 0 Then
            wgtext = "suffix"
        Else
            wgtext = "prefix"
        End If
        wgtext = "Enter new " & wgtext & " for " & lstvisit.Items(0).SubItems(1).Text & " = " & tmpsufix
        Dim mynewsufix As String = InputBox(wgtext & "  >>").Trim
        If mynewsufix > "" Then
            Dim jj As Integer = lsttpvar.Items.Count
            Dim newvarName As String = ""
            For i As Integer = 0 To lstnewname.Items.Count - 1
                If lstnewname.Items(i).SubItems(0).Text.Trim = tmpsufix Then
                    lstnewname.Items(i).SubItems(2).Text = mynewsufix
                    If cbxnewname.SelectedIndex = 0 Then
                        lstnewname.Items(i).SubItems(1).Text = lstnewname.Items(i).SubItems(3).Text & lstnewname.Items(i).SubItems(2).Text
                    Else
                        lstnewname.Items(i).SubItems(1).Text = lstnewname.Items(i).SubItems(2).Text & lstnewname.Items(i).SubItems(3).Text
                    End If

                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds lstnewname as one row per visit value per transposed variable. The columns are
    ''' visit value, new name, label and old name. The table stays empty unless there is at least
    ''' one transposed variable, exactly one visit variable, and more than one tab-separated visit
    ''' value. An empty suffix means the visit values themselves are used as labels.
    ''' </summary>
    Public Sub shownewname(ByVal suffix As String)
        lstnewname.Items.Clear()
        If lsttpvar.Items.Count < 1 Then Return
        If lstvisit.Items.Count <> 1 Then Return
        Dim visitidx As String = lstvisit.Items(0).SubItems(0).Text
        Dim tmpv() As String = Split(a0.vtxt(visitidx), Chr(0))
        Dim tmpvisitvals As String = Trim(tmpv(2))
        If suffix = "" Then
            suffix = Replace(tmpvisitvals, Chr(9), " ")
        End If
        ' Labels are matched to visit values by position. For example, visit values "1<tab>2",
        ' variable HR and suffix mode give rows (1, HR1, 1, HR) and (2, HR2, 2, HR); prefix mode
        ' gives 1HR and 2HR.
        Dim tmpSuffix() As String = Split(suffix, " ")

        Dim tmpvvals() As String = Split(tmpvisitvals, Chr(9))
        If UBound(tmpvvals) = 0 Then Return
        Dim newvarName As String = ""
        For i As Integer = 0 To UBound(tmpvvals)
            Dim jj As Integer = lsttpvar.Items.Count
            For ij As Integer = 0 To jj - 1
                Dim oldvarname As String = lsttpvar.Items(ij).SubItems(1).Text.Trim
                If cbxnewname.SelectedIndex = 0 Then
                    newvarName = oldvarname & tmpSuffix(i)
                Else
                    newvarName = tmpSuffix(i) & oldvarname
                End If
                Dim arow As New ListViewItem(tmpvvals(i))
                arow.SubItems.Add(newvarName)
                arow.SubItems.Add(tmpSuffix(i))
                arow.SubItems.Add(oldvarname)

                lstnewname.Items.Add(arow)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Any change to the transposed variables regenerates the new names with the default labels,
    ''' which discards labels edited through changeSuffix.
    ''' </summary>
    Private Sub btn2tp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2tp.Click
        If lstvars.SelectedItems.Count = 0 Then Return
        For Each item As Object In lstvars.SelectedItems
            lstvars.Items.Remove(item)
            lsttpvar.Items.Add(item)
        Next
        shownewname("")
    End Sub

    Private Sub btnxtp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnxtp.Click
        If lsttpvar.SelectedItems.Count = 0 Then Return
        For Each item As Object In lsttpvar.SelectedItems
            lsttpvar.Items.Remove(item)
            lstvars.Items.Add(item)
        Next
        shownewname("")
    End Sub

    ''' <summary>
    ''' The keep-visit choice only applies when there are kept variables, so its controls are
    ''' enabled exactly when lstkeep is not empty. The same check follows every move into or out of
    ''' lstkeep.
    ''' </summary>
    Private Sub btn2keep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2keep.Click
        If lstvars.SelectedItems.Count = 0 Then Return
        For Each item As Object In lstvars.SelectedItems
            lstvars.Items.Remove(item)
            lstkeep.Items.Add(item)
        Next
        If lstkeep.Items.Count <= 0 Then
            cbxkeep.Enabled = False
            lblkeep.Enabled = False
        Else
            cbxkeep.Enabled = True
            lblkeep.Enabled = True
        End If
    End Sub

    Private Sub btnxkeep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnxkeep.Click
        If lstkeep.SelectedItems.Count = 0 Then Return
        For Each item As Object In lstkeep.SelectedItems
            lstkeep.Items.Remove(item)
            lstvars.Items.Add(item)
        Next
        If lstkeep.Items.Count <= 0 Then
            cbxkeep.Enabled = False
            lblkeep.Enabled = False
        Else
            cbxkeep.Enabled = True
            lblkeep.Enabled = True
        End If
    End Sub

    Private Sub btnall2keep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnall2keep.Click
        If lstvars.Items.Count = 0 Then Return
        For Each item As Object In lstvars.Items
            lstvars.Items.Remove(item)
            lstkeep.Items.Add(item)
        Next
        If lstkeep.Items.Count <= 0 Then
            cbxkeep.Enabled = False
            lblkeep.Enabled = False
        Else
            cbxkeep.Enabled = True
            lblkeep.Enabled = True
        End If
    End Sub

    Private Sub btnallxkeep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnallxkeep.Click
        If lstkeep.Items.Count = 0 Then Return
        For Each item As Object In lstkeep.Items
            lstkeep.Items.Remove(item)
            lstvars.Items.Add(item)
        Next
        If lstkeep.Items.Count <= 0 Then
            cbxkeep.Enabled = False
            lblkeep.Enabled = False
        Else
            cbxkeep.Enabled = True
            lblkeep.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Text changes while the box has focus are left alone. Text set by code, as in loadform, is
    ''' passed through fname2name and str2ssdname. Assigning Text here raises this event again.
    ''' </summary>
    Private Sub txtoutdata_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtoutdata.TextChanged
        ' canot change data set name 1/9/2012
        If txtoutdata.Focused Then Return
        txtoutdata.Text = str2ssdname(fname2name(txtoutdata.Text.Trim), "D")

    End Sub

    ''' <summary>
    ''' Requires at least one transposed variable, at least one generated name and a non-empty
    ''' output name before anything is written.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If lsttpvar.Items.Count < 1 Then
            MsgBox("No variables to be transposed!")
            Return
        End If

        If lstnewname.Items.Count < 1 Then Return

        Dim newDtset As String = txtoutdata.Text.Trim
        If newDtset = "" Then
            MsgBox("Please enter output dataset name!")
            Return
        End If

        Dim mvlist As String = Trim(joinListViewVarName(lsttpvar, 1, " "))
        ' The saved visit codes and labels are taken from the rows of the first transposed
        ' variable only, since its old name in column 3 is the one matched. For example, rows for
        ' HR and BP over visits 1 and 2 give vstcode "1 2" and labels "1 2". Per-row renames from
        ' lstnewname_dClick are not part of the saved spec.
        Dim mylbl As String = lstnewname.Items(0).SubItems(2).Text
        Dim myVstCd As String = lstnewname.Items(0).SubItems(0).Text
        Dim mySufix As String = lstnewname.Items(0).SubItems(3).Text
        For i As Integer = 1 To lstnewname.Items.Count - 1
            If lstnewname.Items(i).SubItems(3).Text = mySufix Then
                mylbl &= " " & lstnewname.Items(i).SubItems(2).Text
                myVstCd &= " " & lstnewname.Items(i).SubItems(0).Text
            End If
        Next
        Dim keepvars As String = joinListViewVarName(lstkeep, 1, " ")
        ' The nine sections follow the field order that loadform reads back from keepspec, indexes
        ' 0 to 8.
        Dim zzSection(0 To 8) As String
        Dim zzvalue(0 To 8) As String
        zzSection(0) = "id"
        zzvalue(0) = joinListViewVarName(lstid, 1, " ").Trim
        zzSection(1) = "var"
        zzvalue(1) = mvlist

        zzSection(2) = "visit"
        zzvalue(2) = lstvisit.Items(0).SubItems(1).Text.Trim
        zzSection(3) = "vstcode"
        zzvalue(3) = myVstCd
        zzSection(4) = "suffix"
        zzSection(5) = "prefix"
        If cbxnewname.SelectedIndex = 0 Then
            zzvalue(4) = mylbl
            zzvalue(5) = ""
        Else
            zzvalue(4) = ""
            zzvalue(5) = mylbl
        End If

        zzSection(6) = "keep"
        zzvalue(6) = keepvars
        zzSection(7) = "keepvst"
        zzvalue(7) = ""
        Dim TempKeepVst() As String = Split(cbxkeep.Text, "=")
        ' Only text of the form "visit = value" yields a keepvst value; text with no "=" or with
        ' more than one leaves the value empty.
        If UBound(TempKeepVst) = 1 Then
            zzvalue(7) = TempKeepVst(1)
        End If
        zzSection(8) = "outdata"
        zzvalue(8) = newDtset

        ' A re-edit that keeps the same output name overwrites its own slot. A new spec, or a
        ' re-edit under a new name, must first pass chkdatastepExist and then takes the next slot,
        ' a0.ndtmg + 1, leaving any earlier slot in place.
        If thisDtmgNumber > 0 Then ' reedit
            ' reedit and rename
            ' LsbCname   Sec 4 Name 1 keep origianl name 
            If StrComp(nodeTxt, newDtset, CompareMethod.Text) <> 0 Then ' reedit dtmgname
                If Not chkdatastepExist(newDtset) Then Return
                thisDtmgNumber = a0.ndtmg + 1
            End If
        Else
            If Not chkdatastepExist(newDtset) Then Return
            thisDtmgNumber = a0.ndtmg + 1

        End If

        ' The title record has five Chr(0)-joined fields. loadform reads back field 1, the output
        ' name, as nodeTxt to detect a rename.
        Dim zztitle(0 To 4) As String
        zztitle(0) = CStr(0)
        zztitle(1) = newDtset
        zztitle(2) = CStr(thisTableIndex)
        zztitle(3) = sasmacLsbName

        zztitle(4) = a0.startdatetime
        a0.strtdtitle(thisDtmgNumber) = Join(zztitle, Chr(0))

        a0.strtdparm(thisDtmgNumber) = Join(zzSection, Chr(0))
        a0.strtdvset(thisDtmgNumber) = Join(zzvalue, Chr(0))

        ' A slot beyond a0.ndtmg is new, so the count grows and a child node is added under tree
        ' node 1. Otherwise the existing child at thisDtmgNumber + 1 is renamed.
        If a0.ndtmg < thisDtmgNumber Then
            a0.ndtmg = a0.ndtmg + 1
            MainFrame.trvw.Nodes(1).Nodes.Add(newDtset)
        Else
            MainFrame.trvw.Nodes(1).Nodes(thisDtmgNumber + 1).Text = newDtset
        End If

        ' Files named newDtset.* are removed from the datastep folder before the run, and the
        ' folder is created if it is missing.
        If IO.Directory.Exists(a0.wkpath & "\datastep") Then
            For Each _delfilename As String In IO.Directory.GetFiles(a0.wkpath & "\datastep", newDtset & ".*")
                IO.File.Delete(_delfilename)
            Next
        Else
            IO.Directory.CreateDirectory(a0.wkpath & "\datastep")
        End If

        MainFrame.curNode = thisDtmgNumber + 1
        d0_sltobsvar.rundtmgsas(thisDtmgNumber)

    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    Private Sub cbxnewname_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxnewname.SelectedIndexChanged
        shownewname("")
    End Sub

    Private Sub btn2id_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2id.Click
        If lstvars.SelectedItems.Count = 0 Then Return
        For Each item As Object In lstvars.SelectedItems
            lstvars.Items.Remove(item)
            lstid.Items.Add(item)
        Next
    End Sub

    Private Sub btnxid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnxid.Click
        If lstid.SelectedItems.Count = 0 Then Return
        For Each item As Object In lstid.SelectedItems
            lstid.Items.Remove(item)
            lstvars.Items.Add(item)
        Next
    End Sub

    ''' <summary>
    ''' Accepts exactly one selected variable, and only while no visit variable is set. Its field 2
    ''' in a0.vtxt must split on tab into more than one value. Slots up to a0.nv are also rejected
    ''' when their a0.vtype starts with "$".
    ''' </summary>
    Private Sub btn2visit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2visit.Click
        If lstvars.SelectedItems.Count <> 1 Then Return
        If lstvisit.Items.Count > 0 Then Return
        Dim myidx As String = lstvars.SelectedItems(0).SubItems(0).Text
        Dim myTmp() As String = Split(a0.vtxt(myidx), Chr(0))
        Dim tmpvisitvals As String = myTmp(2)
        Dim tmpv() As String = Split(tmpvisitvals, Chr(9))
        If UBound(tmpv) = 0 Then
            MsgBox("Visit should be a categorical variable!")
            Return
        End If
        If myidx <= a0.nv Then
            If Mid(a0.vtype(myidx), 1, 1) = "$" Then
                MsgBox("Visit should be a numeric variable!")
                Return
            End If
        End If

        For Each item As Object In lstvars.SelectedItems
            lstvars.Items.Remove(item)
            lstvisit.Items.Add(item)
        Next
        ' After the visit variable changes, both the generated names and the keep-visit choices
        ' are rebuilt from its values.
        shownewname("")
        setkeepvisit()
    End Sub

    Private Sub btnxvisit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnxvisit.Click
        If lstvisit.Items.Count = 0 Then Return
        For Each item As Object In lstvisit.SelectedItems
            lstvisit.Items.Remove(item)
            lstvars.Items.Add(item)
        Next
        shownewname("")
        setkeepvisit()
    End Sub
    ''' <summary>
    ''' Fills cbxkeep with one "visit = value" entry per visit value and selects the first. It
    ''' returns without changes unless there is exactly one visit variable with more than one value.
    ''' </summary>
    Public Sub setkeepvisit()
        If lstvisit.Items.Count <> 1 Then Return
        Dim myidx As String = lstvisit.Items(0).SubItems(0).Text
        Dim tmpvisitvals As String = Split(a0.vtxt(myidx), Chr(0))(2)
        Dim tmpv() As String = Split(tmpvisitvals, Chr(9))
        If UBound(tmpv) = 0 Then Return
        Dim visitvar As String = lstvisit.Items(0).SubItems(1).Text.Trim
        cbxkeep.Items.Clear()
        For i As Integer = 0 To UBound(tmpv)
            cbxkeep.Items.Add(visitvar & " = " & tmpv(i).Trim)
        Next
        cbxkeep.SelectedIndex = 0
    End Sub

    Private Sub btnaboutme_mouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show(("About this module"), btnaboutme)
    End Sub

    Private Sub btnaboutme_mouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(btnaboutme)
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        showHelp(Me.Name.ToString.Trim)
    End Sub

    ''' <summary>
    ''' Clicking the name column switches lstvars between sorting by name (column 1) and sorting by
    ''' slot index (column 0); other columns are ignored.
    ''' </summary>
    Private Sub lstvars_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstvars.ColumnClick
        If e.Column <> 1 Then Return
        If sortvname = False Then
            SortMyListView(lstvars, 1, False, True, "")
            sortvname = True
        Else
            SortMyListView(lstvars, 0, False, True, "")
            sortvname = False
        End If
    End Sub

End Class
