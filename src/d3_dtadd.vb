''' <summary>
''' Dialog that sets up a step which combines the current dataset with other datasets, either by
''' appending records (mode 1) or by merging/updating on a subject ID (mode 2). loadform must be
''' called first: it sets the mode, puts the current dataset in row 0 of lstdata and, for an
''' existing step number, rebuilds the rows and options from the null-separated records held in a0.
''' The user then adds or removes rows and, in mode 2, sets an output ID flag for each row.
''' btnOK_Click packs the rows into parameter and value records, stores them in the a0 arrays under
''' a step number, updates the tree and runs the step through d0_sltobsvar.rundtmgsas. The mode held
''' in app drives the labels, the menus and what the set parameter holds.
''' </summary>
Public Class d3_dtadd


    ''' <summary>
    ''' Step slot in the a0.strtd* arrays; a value of zero or less means a new step, and btnOK_Click
    ''' assigns a0.ndtmg + 1 when a new slot is needed.
    ''' </summary>
    Public thisDtmgNumber As Integer
    Public thisTableIndex As Integer
    Public strtbvset As String
    Public strtbparm As String
    Public sasmacLsbName As String
    ''' <summary>
    ''' app is 1 for append and 2 for merge/update, and is reloaded from the saved title; tlp
    ''' records whether the file-name tooltip is showing.
    ''' </summary>
    Private app, tlp As Integer
    ''' <summary>
    ''' Output name of the loaded step; btnOK_Click compares it with the new output name to decide
    ''' whether to reuse the slot.
    ''' </summary>
    Private nodeTxt As String

    Public Sub loadform(ByVal importDtmgNumber As Integer, ByVal appormrge As Integer, ByVal tbidx As Integer, ByVal tbname As String)

        Dim lstitem As ListViewItem
        Dim searchtext, strid, chkid As String
        Dim subId(,) As Integer
        Dim subcls() As String
        Dim curpos As Integer
        Dim allname() As String
        Dim coloroutput As String
        Dim tarray() As String
        Dim ttarray() As String
        Dim strclsnameIdx() As String

        thisTableIndex = tbidx
        sasmacLsbName = tbname
        lstdata.Items.Clear()
        app = appormrge

        MainFrame.curFormObj = Me
        thisDtmgNumber = importDtmgNumber
        tlp = 0
        nodeTxt = ""

        ' Row 0 stands for the current dataset, and its second column is its output ID flag: blank
        ' in append mode and "." in update mode.
        lstitem = New ListViewItem(a0.ssdname + " (current dataset)")
        If app = 1 Then
            lstitem.SubItems.Add(" ")
        Else
            lstitem.SubItems.Add(".")
        End If
        lstdata.Items.Add(lstitem)

        allsubs.addVar2Cbx(cbxid, 0, False)
        If app = 1 Then
            txtoutdata.Text = a0.ssdname + "_append"
        ElseIf app = 2 Then
            txtoutdata.Text = a0.ssdname + "_update"
        End If

        If app = 1 Then
            ' The macro depends on the mode, so it follows the form name tbname.
            sasmacLsbName = tbname + " d3_dtappend"
            lbltitle.Text = "Append datasets (combine records)"
            lstdata.Columns(1).Text = " "
            txtoutputnotes.Visible = False
            btnchgoutput.Visible = False
            chkcommonvar.Visible = True
        Else
            sasmacLsbName = tbname + " d3_dtupdate"
            lbltitle.Text = "Merge/update datasets (combine variables)"
            lstdata.Columns(1).Text = "Output ID"
            txtoutputnotes.Visible = True
            btnchgoutput.Visible = True
            chkcommonvar.Visible = False
        End If


        If importDtmgNumber > 0 Then

            ' Errors during the rest of the restore are skipped, so a saved record with too few
            ' fields leaves the affected controls as they were set above.
            On Error Resume Next

            ' Title fields are mode, output name, table index, macro name and start time; value
            ' fields are dataset names, an empty field, quoted paths, ID, set flag and output
            ' file, in the order btnOK_Click writes them.
            Dim hdr = Split(a0.strtdtitle(importDtmgNumber), vbNullChar)
            Dim vset = Split(a0.strtdvset(importDtmgNumber), vbNullChar)
            Dim allid() As String
            Dim idxvar As String


            nodeTxt = hdr(1)
            app = CInt(hdr(0))

            lstdata.Items.Clear()
            Dim lstoutid = "."
            ' In update mode vset(4) holds one flag per row, starting with row 0; for example
            ' ".10" gives the current dataset ".", the first other dataset "1" and the second "0".
            If vset(4).Trim > "" Then
                lstoutid = Mid(vset(4).Trim, 1, 1)
            End If
            lstitem = New ListViewItem(a0.ssdname + " (current dataset)")
            If app = 1 Then
                lstitem.SubItems.Add(" ")
            Else
                lstitem.SubItems.Add(lstoutid)
            End If
            lstdata.Items.Add(lstitem)


            allname = Split(allsubs.StrmultipleSpace2oneSpace(vset(0).Trim), " ")
            allid = Split(vset(2), "|")
            For di = 0 To UBound(allid)
                ' Each saved path is wrapped in quotes, so the two Mid calls drop the first and
                ' last characters, and a separator is appended so the path can prefix a name; for
                ' example "C:\data" in quotes becomes C:\data\.
                allid(di) = Mid(allid(di).Trim, 2)
                allid(di) = Mid(allid(di), 1, Len(allid(di)) - 1)
                If InStr(allid(di), "\") > 0 Then
                    allid(di) = allid(di) + "\"
                End If
                If InStr(allid(di), "/") > 0 Then
                    allid(di) = allid(di) + "/"
                End If

            Next

            idxvar = ""

            For di = 0 To UBound(allname)

                ' If fewer paths than names were saved, the last path is reused for the remaining
                ' names.
                If UBound(allid) < di Then
                    idxvar = allid(UBound(allid))
                Else
                    idxvar = allid(di)
                End If

                lstitem = New ListViewItem(idxvar + allname(di))

                Dim aa = ""
                If app = 2 Then
                    ' Position di + 2 skips the character for row 0, so dataset di reads its own
                    ' flag.
                    aa = Mid(vset(4), di + 2, 1)
                Else
                    aa = " "
                End If

                lstitem.SubItems.Add(aa)
                lstdata.Items.Add(lstitem)
            Next

            allsubs.varname2cbxtext(vset(3), cbxid)
            If app = 1 Then
                ' In append mode vset(4) is the common-variables flag, "T" or "F".
                If vset(4) = "T" Then
                    chkcommonvar.Checked = True
                Else
                    chkcommonvar.Checked = False
                End If
            End If
            txtoutdata.Text = vset(5)
        End If

    End Sub
    Private Sub me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Make this form a child of mdi parent 
        Me.MdiParent = MainFrame
        MainFrame.curFormObj = Me
        ' The button reads Run when the step can run now (local run or server settings passed),
        ' otherwise Save.
        If a0.runpcsas Or a0.readServerSettingPassed Then
            btnOK.Text = "Run"
        Else
            btnOK.Text = "Save"
        End If
    End Sub

    Private Sub btnbrowstothdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbrowstothdata.Click
        Dim newdataname, searchtext As String
        Dim lstitem As ListViewItem

        newdataname = ""

        ' For a local run a file is picked; an empty choice, the current dataset or a name already
        ' in rows 1 onward is rejected, all compared without regard to case.
        If a0.runpcsas Then

            MainFrame.OpenFileDialog1.FileName = ""
            MainFrame.OpenFileDialog1.Filter = "SAS dataset(*.sas7bdat)|*.sas7bdat"
            MainFrame.OpenFileDialog1.ShowDialog()
            newdataname = (MainFrame.OpenFileDialog1.FileName.ToString).Trim
            If newdataname = "" Or StrComp(newdataname, a0.ssdpath + "\" + a0.ssdname, vbTextCompare) = 0 Then
                Exit Sub
            End If

            For di = 1 To lstdata.Items.Count - 1
                searchtext = lstdata.Items(di).SubItems(0).Text

                If StrComp(newdataname, searchtext, vbTextCompare) = 0 Then
                    Exit Sub
                End If
            Next

        Else

            ' Otherwise the name is typed in, and a blank entry or one containing a backslash is
            ' ignored.
            newdataname = InputBox("Please enter dataset full name ==>")
            If newdataname.Trim = "" Then
                Exit Sub
            End If
            If InStr(newdataname, "\") > 0 Then
                Exit Sub
            End If

        End If


        lstitem = New ListViewItem(newdataname)
        ' New rows start with "." in update mode and blank in append mode, the same rule as row 0.
        If app = 2 Then
            lstitem.SubItems.Add(".")
        Else
            lstitem.SubItems.Add(" ")
        End If

        lstdata.Items.Add(lstitem)

    End Sub

    Private Sub lstdata_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstdata.MouseUp

        ' Exactly one row must be selected because the menu handlers act on SelectedIndices(0) and
        ' SelectedItems(0).
        If lstdata.SelectedItems.Count <> 1 Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ctx As ContextMenuStrip
            ctx = New ContextMenuStrip
            ctx.Items.Add("Delete", Nothing, AddressOf removeSelectData)
            If app = 2 Then
                ' This entry has no handler and serves as a heading for the three options below
                ' it.
                ctx.Items.Add("Set output IDs option to:", Nothing, Nothing)
                ctx.Items.Add(" 1 : IDs in output data must be in this dataset", Nothing, AddressOf setoutid21)
                ctx.Items.Add(" 0 : IDs in output data must not be in this dataset", Nothing, AddressOf setoutid20)
                ctx.Items.Add(" . : IDs in output may or may not be in this dataset", Nothing, AddressOf setoutid2m)
            End If
            ctx.Show(Cursor.Position, ToolStripDropDownDirection.Default)
        End If
    End Sub
    Public Sub removeSelectData()
        ' Row 0, the current dataset, cannot be deleted.
        If lstdata.Items(0).Selected Then Exit Sub
        lstdata.SelectedItems(0).Remove()
    End Sub
    Public Sub setoutid21()
        lstdata.Items(lstdata.SelectedIndices(0)).SubItems(1).Text = "1"
    End Sub
    Public Sub setoutid20()
        lstdata.Items(lstdata.SelectedIndices(0)).SubItems(1).Text = "0"
    End Sub
    Public Sub setoutid2m()
        lstdata.Items(lstdata.SelectedIndices(0)).SubItems(1).Text = "."
    End Sub
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
        MainFrame.Show()
        MainFrame.Focus()
    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim vsetxt As String
        Dim selid As String
        Dim dname, outdname As Object
        Dim idname As String
        Dim curid As String

        ' Merge/update needs an ID variable, and both modes need at least one dataset besides row
        ' 0.
        If app = 2 And cbxid.Text.Trim = "" Then MsgBox("Subject ID must be specified!") : Exit Sub


        If lstdata.Items.Count < 2 Then MsgBox("Please enter other data file name") : Exit Sub

        vsetxt = ""

        dname = allsubs.fname2path(lstdata.Items(1).SubItems(0).Text)
        ' idname collects one flag character per row, starting with row 0, and a blank counts as
        ' "."; for example rows blank, "1" and "0" give ".10", which loadform reads back by
        ' position.
        idname = lstdata.Items(0).SubItems(1).Text.Trim
        If idname = "" Then
            idname = "."
        End If

        For di = 1 To lstdata.Items.Count - 1
            selid = lstdata.Items(di).SubItems(0).Text
            curid = lstdata.Items(di).SubItems(1).Text.Trim
            If curid = "" Then
                curid = "."
            End If
            ' Each name is preceded by a space, for example " a b"; loadform trims this and
            ' collapses the spaces before splitting.
            vsetxt = vsetxt + " " & allsubs.fname2name(selid)
            idname = idname + curid
        Next

        outdname = allsubs.fname2name(txtoutdata.Text)

        Dim allpamname(5), allparm(5) As String

        allpamname(0) = "othdata" : allparm(0) = vsetxt
        allpamname(1) = "pdata" : allparm(1) = ""

        allpamname(2) = "pothdata" : allparm(2) = ""
        If lstdata.Items.Count > 1 Then
            ' Paths are quoted and joined with "|", the form that loadform splits and unquotes.
            allparm(2) = """" & allsubs.fname2path(lstdata.Items(1).SubItems(0).Text.Trim) & """"
            For di = 2 To lstdata.Items.Count - 1
                allparm(2) = allparm(2) + "|""" & allsubs.fname2path(lstdata.Items(di).SubItems(0).Text.Trim) & """"
            Next
        End If
        ' Only the text before the first colon in the ID box is kept as the variable name.
        allpamname(3) = "id" : allparm(3) = Trim(Split(cbxid.Text, ":")(0))

        allpamname(4) = "set"
        If app = 1 Then
            If chkcommonvar.Checked Then
                allparm(4) = "T"
            Else
                allparm(4) = "F"
            End If
        End If
        If app = 2 Then
            allparm(4) = idname
        End If
        allpamname(5) = "outfile" : allparm(5) = outdname


        ' An edited step whose output name is unchanged (compared without regard to case) keeps
        ' its slot; a new step or a renamed output must pass chkdatastepExist and then takes the
        ' next slot, and the old slot stays as it was.
        If thisDtmgNumber > 0 Then
            If StrComp(nodeTxt, outdname, vbTextCompare) <> 0 Then
                If Not allsubs.chkdatastepExist(outdname) Then Exit Sub
                thisDtmgNumber = a0.ndtmg + 1
            End If
        Else
            If Not allsubs.chkdatastepExist(outdname) Then Exit Sub
            thisDtmgNumber = a0.ndtmg + 1
        End If

        Dim atitle(4) As String

        ' The title order must match loadform, which reads the mode from hdr(0) and the output
        ' name from hdr(1).
        atitle(0) = app
        atitle(1) = outdname
        atitle(2) = thisTableIndex
        atitle(3) = sasmacLsbName
        atitle(4) = a0.startdatetime

        a0.strtdtitle(thisDtmgNumber) = Join(atitle, vbNullChar)
        a0.strtdparm(thisDtmgNumber) = Join(allpamname, vbNullChar)
        a0.strtdvset(thisDtmgNumber) = Join(allparm, vbNullChar)
        ' A slot above ndtmg is new, so the count grows and a tree node is added; otherwise the
        ' existing node is renamed.
        If a0.ndtmg < thisDtmgNumber Then
            a0.ndtmg = a0.ndtmg + 1
            MainFrame.trvw.Nodes(1).Nodes.Add(outdname)
        Else
            MainFrame.trvw.Nodes(1).Nodes(thisDtmgNumber + 1).Text = outdname
        End If


        ' Files in the datastep folder named after the output are deleted before the run so that
        ' no earlier results for that name remain; the folder is created if it is missing.
        If System.IO.Directory.Exists(a0.wkpath + "\datastep") = True Then
            For Each fs As String In System.IO.Directory.GetFiles(a0.wkpath + "\datastep", outdname & ".*")
                System.IO.File.Delete(fs)
            Next
        Else
            System.IO.Directory.CreateDirectory(a0.wkpath + "\datastep")
        End If


        'with datastep dataset chosen (new dataset)
        MainFrame.curNode = thisDtmgNumber + 1
        d0_sltobsvar.rundtmgsas(thisDtmgNumber)
    End Sub


    Private Sub lstdata_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstdata.SelectedIndexChanged
        If tlp = 0 And lstdata.SelectedItems.Count > 0 Then
            ' Each selection change alternately shows and hides the tooltip holding the full file
            ' name; a change that leaves nothing selected hides it.
            ToolTip1.Show(lstdata.SelectedItems(0).SubItems(0).Text, lstdata)
            tlp = 1
        Else
            ToolTip1.Hide(lstdata)
            tlp = 0
        End If
    End Sub

    Private Sub btndeldata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndeldata.Click
        ' Same rule as the context-menu delete: exactly one row must be selected, and it cannot be
        ' row 0.
        If lstdata.SelectedItems.Count <> 1 OrElse lstdata.Items(0).Selected Then Exit Sub
        lstdata.SelectedItems(0).Remove()
    End Sub

    Private Sub btnchgoutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchgoutput.Click
        ' Cycles the selected row's flag: "0" becomes ".", "1" becomes "0", and anything else
        ' becomes "1"; append mode ignores the button.
        If app = 1 Or lstdata.SelectedItems.Count <> 1 Then Exit Sub
        If lstdata.SelectedItems(0).SubItems(1).Text = "0" Then
            setoutid2m()
        ElseIf lstdata.SelectedItems(0).SubItems(1).Text = "1" Then
            setoutid20()
        Else
            setoutid21()
        End If

    End Sub


    Private Sub txtoutdata_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtoutdata.TextChanged
        ' Only changes made while the box lacks focus, such as the values loadform assigns, are
        ' normalized, so typed text is not rewritten on each keystroke.
        If txtoutdata.Focused Then Exit Sub
        txtoutdata.Text = allsubs.str2ssdname(allsubs.fname2name(txtoutdata.Text.Trim), "D")
    End Sub

    Private Sub btnaboutme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaboutme.Click
        ' Help is looked up by the form's name.
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub
End Class
