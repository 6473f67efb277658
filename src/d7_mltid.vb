''' <summary>
''' A form for dividing the variables listed in a0.vtxt between an ID list (lstid), a check list
''' (lstkeep) and the remaining pool (lstvars), and for choosing an action and an output name.
''' loadform must be called after the form loads to fill the lists: number 0 starts a new entry, and
''' a positive number reloads the stored entry from a0.strtdtitle and a0.strtdvset. btnOK writes the
''' choices back as Chr(0)-joined strings into slot thisDtmgNumber of a0.strtdtitle, a0.strtdparm
''' and a0.strtdvset. It then adds or renames the matching child of tree node 1, deletes old outputs
''' of the same name, and passes the slot to d0_sltobsvar.rundtmgsas.
''' </summary>
Public Class d7_mltid
    ''' <summary>
    ''' Slot index into the a0.strtd* arrays; 0 means a new entry, and btnOK may replace it with
    ''' a0.ndtmg + 1.
    ''' </summary>
    Public thisDtmgNumber As Integer
    Public thisTableIndex As Integer
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String
    ''' <summary>
    ''' Star-delimited variable names, for example "*age*sex**" after loading two variables.
    ''' </summary>
    Dim allvarStr As String
    ''' <summary>
    ''' Output name of the entry being edited; btnOK compares it with the new name to decide whether
    ''' to reuse the slot.
    ''' </summary>
    Dim nodeTxt As String
    ''' <summary>
    ''' Toggles lstvars between name order and index order on successive clicks of the name column.
    ''' </summary>
    Dim sortvname As Boolean = False

    Private Sub me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MainFrame

        '=== set last created forms for help
        MainFrame.curFormObj = Me

        If (a0.runpcsas Or a0.readServerSettingPassed) Then
            Me.btnOK.Text = "Run"
        Else
            Me.btnOK.Text = "Save"
        End If

        ' Setting index 0 fires cbxaction_SelectedIndexChanged, which disables chkdel and sets the
        ' report labels.
        Me.cbxaction.SelectedIndex = 0

        Me.lbloutput.Enabled = False

    End Sub

    Public Sub loadform(ByVal importDtmgNumber As Integer, ByVal idx As Integer, ByVal tbidx As Integer, ByVal tbname As String)


        Dim i As Integer
        thisTableIndex = tbidx
        Me.sasmacLsbName = tbname

        MainFrame.curFormObj = Me
        thisDtmgNumber = importDtmgNumber

        lstvars.Items.Clear()
        Me.lstkeep.Items.Clear()
        Me.lstid.Items.Clear()

        Me.allvarStr = ""

        ' A new entry puts every variable in the pool and proposes a0.ssdname plus "_chk" as the
        ' output name.
        If (importDtmgNumber = 0) Then

            For i = 1 To a0.nnv
                ' Blank vtxt slots are skipped; other slots are Chr(0)-separated, with field 0 the
                ' name and fields 4 and 1 shown as extra columns, while the item text keeps the
                ' slot number i.
                If Trim(a0.vtxt(i)) > "" Then
                    Dim strV() As String = Split(a0.vtxt(i), Chr(0))

                    Dim newItem As ListViewItem

                    Me.allvarStr = Me.allvarStr & "*" & strV(0)

                    newItem = New ListViewItem(i)
                    newItem.SubItems.Add(strV(0))
                    newItem.SubItems.Add(strV(4))
                    newItem.SubItems.Add(strV(1))

                    lstvars.Items.Add(newItem)

                End If
            Next i

            txtoutdata.Text = a0.ssdname & "_chk"

            Me.allvarStr = "*" & allsubs.joinListViewVarName(lstvars, 1, "*") & "*"


            Me.allvarStr = Me.allvarStr & "*"

            Me.nodeTxt = ""


        ElseIf (importDtmgNumber > 0) Then

            On Error Resume Next

            ' Field layout matches btnOK: strtdvset holds id list, var list, T/F delete flag,
            ' action index, outdata and outfile, and field 1 of strtdtitle is the saved output
            ' name.
            Dim nodeV() As String = Split(a0.strtdtitle(importDtmgNumber), Chr(0))
            Dim strttb() As String = Split(a0.strtdvset(importDtmgNumber), Chr(0))


            txtoutdata.Text = strttb(5)

            Me.nodeTxt = nodeV(1)

            Dim id_var As String
            Dim keep_var As String


            ' Padding with spaces lets InStr match whole names only: in " ab c ", the search " a "
            ' fails while " c " succeeds.
            id_var = " " & strttb(0) & " "
            keep_var = " " & strttb(1) & " "

            If strttb(2) = "T" Then
                Me.chkdel.Checked = True
            Else
                Me.chkdel.Checked = False
            End If

            ' The stored action string converts to an integer; if the index changes,
            ' asActionChange runs here, and the labels set just below then take effect.
            cbxaction.SelectedIndex = strttb(3)

            If strttb(3) < 2 Then
                lbloutdata.Text = "Ouput file name"
                Me.lbloutsuffix.Text = ".htm"
            Else

                lbloutdata.Text = "Output dataset name"

                Me.lbloutsuffix.Text = ".sas7bdat"
            End If

            '=== load lstvars
            Dim resid As String = ""

            For i = 1 To a0.nnv
                If Trim(a0.vtxt(i)) > "" Then
                    Dim strV() As String = Split(a0.vtxt(i), Chr(0))

                    Dim newItem As ListViewItem

                    Me.allvarStr = Me.allvarStr & "*" & strV(0)

                    newItem = New ListViewItem(i)
                    newItem.SubItems.Add(strV(0))
                    newItem.SubItems.Add(strV(4))
                    newItem.SubItems.Add(strV(1))


                    ' Matching ignores case, and a name listed in both strings goes to lstid only.
                    ' Each match is removed from its padded string, so the leftovers after the
                    ' loop are the names with no matching variable.
                    If InStr(1, id_var, " " & strV(0) & " ", CompareMethod.Text) > 0 Then
                        Me.lstid.Items.Add(newItem)
                        id_var = Replace(id_var, " " & strV(0) & " ", " ", 1, -1, CompareMethod.Text)
                    ElseIf InStr(1, keep_var, " " & strV(0) & " ", CompareMethod.Text) > 0 Then
                        Me.lstkeep.Items.Add(newItem)
                        keep_var = Replace(keep_var, " " & strV(0) & " ", " ", 1, -1, CompareMethod.Text)
                    Else
                        lstvars.Items.Add(newItem)

                    End If

                End If
            Next i

            Me.allvarStr = Me.allvarStr & "*"
            ' For example, leftovers " x " and " y z " give "x y z" for the message.
            resid = Trim(Trim(id_var) & " " & Trim(keep_var))
            If resid > "" Then
                MsgBox("Following variables in ID and check list were not exist: " & resid)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Moving the ListViewItem objects themselves keeps their sub-items, so a variable moved back
    ''' shows the same columns.
    ''' </summary>
    Private Sub btn2id_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2id.Click
        If Me.lstvars.SelectedItems.Count = 0 Then Return
        Dim selectedItem As Object
        For Each selectedItem In Me.lstvars.SelectedItems
            Me.lstvars.Items.Remove(selectedItem)
            Me.lstid.Items.Add(selectedItem)
        Next selectedItem
    End Sub

    Private Sub btnxid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnxid.Click
        If Me.lstid.SelectedItems.Count = 0 Then Return
        Dim selectedItem As Object
        For Each selectedItem In Me.lstid.SelectedItems
            Me.lstid.Items.Remove(selectedItem)
            Me.lstvars.Items.Add(selectedItem)
        Next selectedItem
    End Sub

    Private Sub btn2keep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2keep.Click
        If Me.lstvars.SelectedItems.Count = 0 Then Return
        Dim selectedItem As Object
        For Each selectedItem In Me.lstvars.SelectedItems
            Me.lstvars.Items.Remove(selectedItem)
            Me.lstkeep.Items.Add(selectedItem)
        Next selectedItem
    End Sub

    Private Sub btnxkeep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnxkeep.Click
        If Me.lstkeep.SelectedItems.Count = 0 Then Return
        Dim selectedItem As Object
        For Each selectedItem In Me.lstkeep.SelectedItems
            Me.lstkeep.Items.Remove(selectedItem)
            Me.lstvars.Items.Add(selectedItem)
        Next selectedItem
    End Sub

    ''' <summary>
    ''' Moves every item in the pool to the check list, not just the selected ones.
    ''' </summary>
    Private Sub btnall2keep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnall2keep.Click
        If Me.lstvars.Items.Count = 0 Then Return
        Dim selectedItem As Object
        For Each selectedItem In Me.lstvars.Items
            Me.lstvars.Items.Remove(selectedItem)
            Me.lstkeep.Items.Add(selectedItem)
        Next selectedItem
    End Sub

    Private Sub btnallxkeep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnallxkeep.Click
        If Me.lstkeep.Items.Count = 0 Then Return
        Dim selectedItem As Object
        For Each selectedItem In Me.lstkeep.Items
            Me.lstkeep.Items.Remove(selectedItem)
            Me.lstvars.Items.Add(selectedItem)
        Next selectedItem
    End Sub

    ''' <summary>
    ''' Only changes made while the box lacks focus, such as those made by loadform, are normalised
    ''' through fname2name and str2ssdname; typed text is left as entered.
    ''' </summary>
    Private Sub txtoutdata_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtoutdata.TextChanged

        If (Me.txtoutdata.Focused) Then Return
        Me.txtoutdata.Text = allsubs.str2ssdname(allsubs.fname2name(Me.txtoutdata.Text.Trim), "D")


    End Sub

    ''' <summary>
    ''' Builds parallel name and value arrays of six entries, in the same order loadform reads back.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim outstr As String
        Dim strt_p(), strt_v() As String
        Dim outdat As String

        outdat = Me.txtoutdata.Text.Trim

        If outdat = "" Then
            MsgBox("Please enter output file/dataset name!")
            Return
        End If

        Dim keep_var As String = allsubs.joinListViewVarName(Me.lstkeep, 1, " ")

        ReDim strt_v(5)
        ReDim strt_p(5)

        strt_p(0) = "id"
        strt_v(0) = allsubs.joinListViewVarName(lstid, 1, " ")
        strt_p(1) = "var"
        strt_v(1) = keep_var
        strt_p(2) = "del"
        strt_v(2) = "F"

        If Me.chkdel.Checked = True Then
            strt_v(2) = "T"
        End If
        strt_p(3) = "action"
        strt_v(3) = Me.cbxaction.SelectedIndex
        strt_p(4) = "outdata"
        strt_v(4) = outdat

        ' Action 0 stores an empty outdata, so only outfile carries the name.
        If Me.cbxaction.SelectedIndex = 0 Then
            strt_v(4) = ""
        End If

        strt_p(5) = "outfile"
        strt_v(5) = outdat

        ' Editing with the same name, ignoring case, overwrites the current slot. Any other name
        ' must pass chkdatastepExist and gets the next free slot; for example, with a0.ndtmg = 3
        ' it gets slot 4.
        If thisDtmgNumber > 0 Then
            If StrComp(nodeTxt, outdat, CompareMethod.Text) <> 0 Then
                If allsubs.chkdatastepExist(outdat) <> True Then
                    Exit Sub
                End If
                thisDtmgNumber = a0.ndtmg + 1
            End If
        Else
            If allsubs.chkdatastepExist(outdat) <> True Then Exit Sub
            thisDtmgNumber = a0.ndtmg + 1
        End If


        ' Title fields are a fixed 0, the output name, the table index, the name given to loadform
        ' and a0.startdatetime.
        Dim strt_t(4) As String

        strt_t(0) = 0
        strt_t(1) = outdat
        strt_t(2) = thisTableIndex
        strt_t(3) = Me.sasmacLsbName
        strt_t(4) = a0.startdatetime

        a0.strtdtitle(thisDtmgNumber) = Join(strt_t, Chr(0))

        a0.strtdparm(thisDtmgNumber) = Join(strt_p, Chr(0))

        a0.strtdvset(thisDtmgNumber) = Join(strt_v, Chr(0))


        ' A slot beyond a0.ndtmg raises the count and adds a child under tree node 1; otherwise
        ' the existing child is renamed. Children are indexed one above their slot number, the
        ' same offset used for curNode.
        If a0.ndtmg < thisDtmgNumber Then
            a0.ndtmg = a0.ndtmg + 1

            MainFrame.trvw.Nodes(1).Nodes.Add(outdat)
        Else
            MainFrame.trvw.Nodes(1).Nodes(thisDtmgNumber + 1).Text = outdat

        End If

        ' Every file named outdat.* in the datastep folder is deleted before the run, so no output
        ' from an earlier run is left behind; the folder is created if absent.
        If System.IO.Directory.Exists(a0.wkpath & "\datastep") Then

            Dim delfiles() As String = System.IO.Directory.GetFiles(a0.wkpath & "\datastep", outdat & ".*")

            For Each delf As String In delfiles
                System.IO.File.Delete(delf)
            Next

        Else
            System.IO.Directory.CreateDirectory(a0.wkpath & "\datastep")
        End If


        MainFrame.curNode = thisDtmgNumber + 1

        d0_sltobsvar.rundtmgsas(thisDtmgNumber)

    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    Private Sub cbxaction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxaction.SelectedIndexChanged
        asActionChange(Me.cbxaction.SelectedIndex)
    End Sub


    ''' <summary>
    ''' Indices 0 and 1 produce an .htm report and disable chkdel; index 2 and above produce a
    ''' .sas7bdat dataset and enable it.
    ''' </summary>
    Public Sub asActionChange(ByVal actidx As Integer)

        If (actidx < 2) Then
            chkdel.Enabled = False

            Me.lbloutdata.Text = "Ouput report file name"
            Me.lbloutsuffix.Text = ".htm"
        Else
            chkdel.Enabled = True

            Me.lbloutdata.Text = "Output data file name"
            Me.lbloutsuffix.Text = ".sas7bdat"
        End If
    End Sub

    Private Sub btnaboutme_mouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show("About this module", btnaboutme)
    End Sub

    Private Sub btnaboutme_mouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(btnaboutme)
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        ' Help is looked up by the form's name.
        Call allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub

    ''' <summary>
    ''' Only the name column sorts: the first click sorts by name, and the next restores slot-number
    ''' order from column 0.
    ''' </summary>
    Private Sub lstvars_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstvars.ColumnClick
        If e.Column <> 1 Then Return

        If sortvname = False Then
            Call allsubs.SortMyListView(lstvars, 1, False, True, "")
            sortvname = True
        Else
            Call allsubs.SortMyListView(lstvars, 0, False, True, "")
            sortvname = False
        End If
    End Sub
End Class
