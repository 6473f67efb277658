''' <summary>
''' Collects the options for one data-export step (which observations, which variables, an ID
''' variable, an output name and a format), saves them as three Chr(0)-joined records in
''' a0.strtdtitle, a0.strtdparm and a0.strtdvset under a step number, and then writes and runs a SAS
''' program for that step. loadform must be called first; it fills the form either from a saved step
''' or with defaults, and it also fills the two companion dialogs d1_sortsltobs and d2_sltvars.
''' btnOK reads the form and both dialogs, stores the records, adds or renames the step's tree node
''' and calls rundtmgsas. rundtmgsas rebuilds the program from the stored records alone, so it can
''' rerun any saved step by its number. viewAllData is a separate path that exports the whole data
''' set to a tab file for browsing.
''' </summary>
Public Class d0_sltobsvar
    ''' <summary>
    ''' thisDtmgNumber is the step slot being edited; zero or less means a new step, which gets its
    ''' slot only when OK succeeds. thisTableIndex is stored unchanged as field 2 of the title
    ''' record.
    ''' </summary>
    Public thisDtmgNumber, thisTableIndex As Integer
    Public strtbvset, strtbparm, sasmacLsbName As String
    ''' <summary>
    ''' Output name saved with the step being edited; btnOK compares it with the new name to tell an
    ''' edit from a rename.
    ''' </summary>
    Private nodeTxt As String

    Private Sub me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.MdiParent = MainFrame
        MainFrame.curFormObj = Me
        ' Button text only; btnOK behaves the same whichever label is shown.
        If a0.runpcsas Or a0.readServerSettingPassed Then
            btnOK.Text = "Export"
        Else
            btnOK.Text = "Save"
        End If

        If a0.runpcsas Then btnview.Enabled = True Else btnview.Enabled = False

        rbntxt.Checked = True
        rbnhtml.Checked = False
        rbnssd.Checked = False
        ' Default output name, e.g. "Sales" becomes "sales_export". Text format with ".xls" is the
        ' default, so the ID controls start disabled (only HTML enables them).
        txtoutput.Text = (a0.ssdname + "_export").ToLower
        lbloutputext.Text = ".xls"
        lblid.Enabled = False
        cbxid.Enabled = False
    End Sub

    ''' <summary>
    ''' tbname becomes the first word of title field 3, and rundtmgsas later takes the last word as
    ''' the macro to call.
    ''' </summary>
    Public Sub loadform(ByVal importDtmgNumber As Integer, ByVal idx As Integer, ByVal tbidx As Integer, ByVal tbname As String)
        thisTableIndex = tbidx
        ' The form name, then the macro it runs (the aa_macros box d1_sltobsvar).
        sasmacLsbName = tbname + " d1_sltobsvar"
        MainFrame.curFormObj = Me
        addPopsltCbxItems(d1_sortsltobs.cbxpopslt)
        addVar2Cbx(cbxid, 0, True)
        thisDtmgNumber = importDtmgNumber
        If importDtmgNumber > 0 Then

            ' Fields 7 and 8 are read without bounds checks; under On Error Resume Next an
            ' out-of-range index or a short title record just skips that statement and leaves the
            ' control as it was.
            On Error Resume Next
            Dim strttitle() As String = Split(a0.strtdtitle(importDtmgNumber), Chr(0))
            Dim stvset() As String = Split(a0.strtdvset(importDtmgNumber), Chr(0))
            nodeTxt = strttitle(1)
            ' Field 6 is the "allobs" flag. If it is missing or neither "T" nor "F", the
            ' observation check boxes keep their current state.
            If UBound(stvset) >= 6 AndAlso stvset(6) = "T" Then
                chkallobs.Checked = True : chksltobs.Checked = False
            End If
            If UBound(stvset) >= 6 AndAlso stvset(6) = "F" Then
                chkallobs.Checked = False : chksltobs.Checked = True
            End If
            ' Variables count as selected when the keep list (field 4) is nonblank or the order
            ' flag (field 5) is "T", matching the condition btnOK uses to fill field 4.
            If (UBound(stvset) >= 4 AndAlso Trim(stvset(4)) > "") Or (UBound(stvset) >= 5 AndAlso Trim(stvset(5)) = "T") Then
                chkallvar.Checked = False : chksltvar.Checked = True
            Else
                chkallvar.Checked = True : chksltvar.Checked = False
            End If
            varname2cbxtext(stvset(7), cbxid)
            txtoutput.Text = stvset(8)
            ' Field 9 is the action code, compared with numbers through VB's string conversion.
            ' Code 2 sets no extension here because the rbnssd handler sets ".sas7bdat".
            If UBound(stvset) >= 9 AndAlso stvset(9) = 1 Then
                rbnhtml.Checked = True
                lbloutputext.Text = ".htm"
            End If
            If UBound(stvset) >= 9 AndAlso stvset(9) = 3 Then
                rbntxt.Checked = True
                lbloutputext.Text = ".xls"
            End If
            If UBound(stvset) >= 9 AndAlso stvset(9) = 2 Then rbnssd.Checked = True
            If UBound(stvset) >= 9 AndAlso stvset(9) = 4 Then
                rbnepd.Checked = True
                lbloutputext.Text = ".epd"
            End If
            ' Both dialogs parse the same value record, each for its own fields.
            d2_sltvars.import(a0.strtdvset(importDtmgNumber))
            d1_sortsltobs.import(a0.strtdvset(importDtmgNumber))
            btnview.Enabled = False
        Else
            nodeTxt = ""
            chkallobs.Checked = True : chkallvar.Checked = True : chksltobs.Checked = False : chksltvar.Checked = False
            d2_sltvars.chkvarorder.Checked = False
            d2_sltvars.lstkeep.Items.Clear() : d2_sltvars.lstdrop.Items.Clear() : d1_sortsltobs.lstvar.Items.Clear()
            ' New step: every variable with a nonblank record in a0.vtxt(1..nnv) goes to the sort
            ' list with a default "ascending" and to the keep list under its index, using fields
            ' 0, 4 and 1 of that record.
            For i As Integer = 1 To a0.nnv
                If Trim(a0.vtxt(i)) > "" Then
                    Dim arrvar() As String = Split(a0.vtxt(i), Chr(0))
                    Dim sit As New ListViewItem("ascending")
                    sit.SubItems.Add(arrvar(0)) : sit.SubItems.Add(arrvar(4))
                    d1_sortsltobs.lstvar.Items.Add(sit)
                    Dim sit2 As New ListViewItem(CStr(i))
                    sit2.SubItems.Add(arrvar(0)) : sit2.SubItems.Add(arrvar(4)) : sit2.SubItems.Add(arrvar(1))
                    d2_sltvars.lstkeep.Items.Add(sit2)
                End If
            Next
            d1_sortsltobs.lstsortvar.Items.Clear() : d1_sortsltobs.chksltall.Checked = True : d1_sortsltobs.chksltpart.Checked = False
            d1_sortsltobs.txt1stobs.Text = "" : d1_sortsltobs.txtlastobs.Text = "" : nodeTxt = ""
        End If
    End Sub

    Private Sub chkallobs_Click(sender As Object, e As EventArgs) Handles chkallobs.Click
        chksltobs.Checked = False
        chkallobs.Checked = True
        If a0.runpcsas And chkallvar.Checked Then
            btnview.Enabled = True
        Else
            btnview.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Choosing a subset opens the dialog modally, and View is turned off because viewing only
    ''' handles the full data set.
    ''' </summary>
    Private Sub chksltobs_click(sender As Object, e As EventArgs) Handles chksltobs.Click
        chksltobs.Checked = True
        chkallobs.Checked = False
        d1_sortsltobs.ShowDialog()
        btnview.Enabled = False
    End Sub

    Private Sub chkallvar_click(sender As Object, e As EventArgs) Handles chkallvar.Click
        chksltvar.Checked = False
        chkallvar.Checked = True
        ' View is available only when SAS runs locally and both "all" options are checked, the
        ' same rule as in chkallobs_Click.
        If a0.runpcsas And chkallobs.Checked Then btnview.Enabled = True Else btnview.Enabled = False
    End Sub

    Private Sub chksltvar_Click(sender As Object, e As EventArgs) Handles chksltvar.Click
        chksltvar.Checked = True
        chkallvar.Checked = False
        d2_sltvars.ShowDialog()
        btnview.Enabled = False
    End Sub

    Private Sub txtoutput_TextChanged(sender As Object, e As EventArgs) Handles txtoutput.TextChanged
        ' Only text set by code is normalized; while the user types, the text is left alone.
        If txtoutput.Focused = True Then Exit Sub
        txtoutput.Text = str2ssdname(fname2name(txtoutput.Text.Trim), "D")
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If txtoutput.Text.Trim = "" Then Exit Sub
        Dim ssdname As Object = fname2name(txtoutput.Text)
        ' The arrays have eleven slots (0..10). Slot 10 stays unset, so Join adds an empty
        ' trailing field, which rundtmgsas skips because its name is blank.
        Dim keyname(10), keyvalue(10) As String
        keyname(0) = "where"
        If chksltobs.Checked Then
            ' Keeps the text before the first colon, e.g. "age>30 : adults" gives "age>30".
            keyvalue(0) = Trim(Split(d1_sortsltobs.cbxpopslt.Text, ":")(0))
        Else
            keyvalue(0) = ""
        End If

        keyname(1) = "sortby" : Dim strvar As String = ""
        ' Joins the two sub-item texts of each sort row with spaces, e.g. rows (x, ascending) and
        ' (y, descending) give "x ascending y descending". rundtmgsas later removes the word
        ' "ascending".
        For i As Integer = 0 To d1_sortsltobs.lstsortvar.Items.Count - 1
            strvar = strvar + " " + Trim(d1_sortsltobs.lstsortvar.Items(i).SubItems(0).Text) + " " + Trim(d1_sortsltobs.lstsortvar.Items(i).SubItems(1).Text)
        Next
        keyvalue(1) = Trim(strvar).Replace("  ", " ")

        keyname(2) = "firstobs" : keyname(3) = "lastobs"
        If d1_sortsltobs.chksltpart.Checked Then
            keyvalue(2) = Trim(d1_sortsltobs.txt1stobs.Text) : keyvalue(3) = Trim(d1_sortsltobs.txtlastobs.Text)
        Else
            keyvalue(2) = "" : keyvalue(3) = ""
        End If
        ' A bound that is not numeric is stored under a variable-based name, e.g. "10" stays
        ' firstobs but "age" becomes firstvar.
        If keyvalue(2) > "" And Not IsNumeric(keyvalue(2)) Then keyname(2) = "firstvar"
        If keyvalue(3) > "" And Not IsNumeric(keyvalue(3)) Then keyname(3) = "lastvar"

        keyname(4) = "keep" : keyvalue(4) = ""
        keyname(5) = "ordervar" : If d2_sltvars.chkvarorder.Checked Then
            keyvalue(5) = "T"
        Else
            keyvalue(5) = "F"
        End If
        ' The keep list is written only when variable selection is on and either the order flag is
        ' set or something was dropped; otherwise keep stays empty.
        If (keyvalue(5) = "T" Or d2_sltvars.lstdrop.Items.Count > 0) And chksltvar.Checked Then
            keyvalue(4) = joinListViewVarName(d2_sltvars.lstkeep, 1, " ")
        End If

        keyname(6) = "allobs" : If chkallobs.Checked Then keyvalue(6) = "T" Else keyvalue(6) = "F"
        keyname(7) = "id" : keyvalue(7) = Trim(Split(cbxid.Text, ":")(0))
        keyname(8) = "outfile" : keyvalue(8) = ssdname
        ' Action codes: 1 HTML, 2 SAS data set, 3 text (.xls), 4 epd. These match the codes
        ' loadform reads back.
        keyname(9) = "action" : If rbnhtml.Checked Then keyvalue(9) = 1
        If rbnssd.Checked Then keyvalue(9) = 2
        If rbntxt.Checked Then keyvalue(9) = 3
        If rbnepd.Checked Then keyvalue(9) = 4

        If thisDtmgNumber > 0 Then
            ' StrComp with text compare is nonzero when the names differ regardless of case. A
            ' renamed step must pass chkdatastepExist and is then saved in a new slot, leaving the
            ' old slot as it was.
            If StrComp(nodeTxt, ssdname, CompareMethod.Text) Then
                If Not chkdatastepExist(ssdname) Then Exit Sub
                thisDtmgNumber = a0.ndtmg + 1
            End If
        Else
            If Not chkdatastepExist(ssdname) Then Exit Sub
            thisDtmgNumber = a0.ndtmg + 1
        End If

        ' Title record: action code, output name, table index, form and macro names, start time.
        ' rundtmgsas reads fields 0, 1 and 3.
        Dim ntdtitle(4) As String
        ntdtitle(0) = keyvalue(9) : ntdtitle(1) = ssdname : ntdtitle(2) = thisTableIndex
        ntdtitle(3) = sasmacLsbName : ntdtitle(4) = a0.startdatetime

        a0.strtdtitle(thisDtmgNumber) = Join(ntdtitle, Chr(0))
        a0.strtdparm(thisDtmgNumber) = Join(keyname, Chr(0))
        a0.strtdvset(thisDtmgNumber) = Join(keyvalue, Chr(0))

        ' A new slot is one past a0.ndtmg, so the count grows and a node is appended. An existing
        ' slot renames its node, whose child index is the step number plus one (step 3 is child
        ' 4).
        If a0.ndtmg < thisDtmgNumber Then
            a0.ndtmg += 1
            MainFrame.trvw.Nodes(1).Nodes.Add(ssdname)
        Else
            MainFrame.trvw.Nodes(1).Nodes(thisDtmgNumber + 1).Text = ssdname
        End If

        ' Removes earlier outputs with the same base name, e.g. sales_export.htm and .log, so old
        ' results are not shown for this run.
        If System.IO.Directory.Exists(a0.wkpath + "\datastep") Then
            Dim fln() As String = System.IO.Directory.GetFiles(a0.wkpath + "\datastep", ssdname & ".*")
            For Each fname As String In fln
                System.IO.File.Delete(fname)
            Next
        Else
            System.IO.Directory.CreateDirectory(a0.wkpath + "\datastep")
        End If
        ' Uses the same plus-one offset as the tree node.
        MainFrame.curNode = thisDtmgNumber + 1
        rundtmgsas(thisDtmgNumber)
    End Sub

''' <summary>
''' Writes and runs the program for a saved step using only its stored records. Title field 1 gives
''' the file names and field 3 the macros.
''' </summary>
Public Sub rundtmgsas(ByVal theDtmgNumber As Integer)
    MainFrame.SplitContainer1.Panel2.Controls.Clear()
    MainFrame.SplitContainer1.Panel2.Controls.Add(MainFrame.txtview)
    MainFrame.txtview.Dock = DockStyle.Fill
    MainFrame.txtview.Text = "Writing SAS code ......"

    Dim arrtitle() As String = Split(a0.strtdtitle(theDtmgNumber), Chr(0))
    Dim arrvset() As String = Split(a0.strtdvset(theDtmgNumber), Chr(0))
    Dim arrparm() As String = Split(a0.strtdparm(theDtmgNumber), Chr(0))
    Dim datatype As String = arrtitle(0)
    Dim ssdname As String = arrtitle(1).Trim

    Dim fln() As String = System.IO.Directory.GetFiles(a0.wkpath + "\datastep", ssdname + ".*")
    For Each fname As String In fln
        System.IO.File.Delete(fname)
    Next
    If Not System.IO.Directory.Exists(a0.wkpath + "\datastep") Then System.IO.Directory.CreateDirectory(a0.wkpath + "\datastep")
    Dim thissas As String = a0.wkpath + "\datastep\" + ssdname + ".sas"
    Dim thislog As String = a0.wkpath + "\datastep\" + ssdname + ".log"
    ' Prefix of a call to the wrtmslog macro, which appends a line to _tmplog.log; it is used only
    ' when SAS runs locally.
    Dim sascodemsg As String = "%wrtmslog(&_workpath_._tmplog.log,txt="

    Dim wrtDataStepsCodes, wrtMacroCodes As String
    aa_macros.macros4Table = arrtitle(3)
    wrtDataStepsCodes = aa_macros.wrtDataSteps(True, True)
    wrtMacroCodes = aa_macros.wrtMacros(aa_macros.macros4Table)

    Dim fs1 = New System.IO.StreamWriter(thissas, False)
    fs1.WriteLine(wrtMacroCodes)
    ' Locally, the logging macro and a real work path are defined. Otherwise _workpath_ is set
    ' empty, and the run happens through sftpupload_N_run.
    If a0.runpcsas Then
        fs1.WriteLine("%macro wrtmslog(logfname,txt=, mod=);data _null_;file ""&logfname"" &mod; put ""&txt"";run;%mend wrtmslog;")
        fs1.WriteLine("%let _workpath_ = " + a0.wkpath + "\datastep\;")
    Else
        fs1.WriteLine("%let _workpath_ =;")
    End If

    fs1.WriteLine(wrtDataStepsCodes)
    If a0.runpcsas Then fs1.WriteLine(sascodemsg + "creating output file " + ssdname + ".htm, mod=mod);")

    ' Title field 3 is the form name, then the step's macro if it has another name, e.g.
    ' "d0_sltobsvar d1_sltobsvar"; the macro is its last word.
    Dim theMacroName As String = Mid(Trim(arrtitle(3)), InStrRev(Trim(arrtitle(3)), " ") + 1)
    ' The data set name goes first as a positional argument, then one ",name=value" line per
    ' stored parameter with a nonblank name, in record order, e.g. ",where=age>30".
    fs1.WriteLine("%" + theMacroName + "(EvsaTratats")
    For i As Integer = 0 To UBound(arrparm, 1)
        If Trim(arrparm(i)) > "" Then
            If Trim(arrparm(i)) = "sortby" Then
                ' Padding with spaces lets the word be removed at either end, e.g. "x ascending y
                ' descending" becomes "x y descending".
                fs1.WriteLine("," + arrparm(i) + "=" + Trim(Replace(" " + arrvset(i) + " ", " ascending ", " ")))
            Else
                fs1.WriteLine("," + arrparm(i) + "=" + (aa_macros.vlist2lines(arrvset(i))))
            End If
        End If
    Next
    fs1.WriteLine(");")
    If a0.runpcsas Then fs1.WriteLine(sascodemsg + "......Succeed, mod=mod);")
    fs1.Close()

    MainFrame.txtview.Text += "... Succeed!"
    MainFrame.trvw.SelectedNode = Nothing

    If a0.runpcsas Then
        ' A nonzero status is treated as failure; the two logs are appended to the text view and
        ' the browser is not shown.
        Dim Exit_status = MainFrame.runsasfile(thissas, False, a0.wkpath + "\datastep")
        If Exit_status Then
            Dim sastemplog, day0log As String
            day0log = ""
            sastemplog = a0.wkpath + "\datastep\_tmplog.log"
            If System.IO.File.Exists(sastemplog) Then
                Dim fr As New System.IO.StreamReader(sastemplog)
                day0log = fr.ReadToEnd()
                fr.Close()
            End If

            day0log = day0log + "... Error, please check if your input is correct!"
            If System.IO.File.Exists(thislog) Then
                Dim fr As New System.IO.StreamReader(thislog)
                day0log = day0log + vbCrLf + "========= SAS log file =========" + vbCrLf + fr.ReadToEnd()
                fr.Close()
                MainFrame.txtview.Text = MainFrame.txtview.Text + vbCrLf + day0log
            End If
            Exit Sub
        End If

        ' On success the text view is replaced by the browser, which opens the step's .htm only if
        ' the run produced it.
        MainFrame.SplitContainer1.Panel2.Controls.Clear()
        MainFrame.SplitContainer1.Panel2.Controls.Add(MainFrame.wb)
        MainFrame.wb.Dock = DockStyle.Fill
        Dim fwaspx As String = a0.wkpath + "\datastep\" + ssdname + ".htm"
        If System.IO.File.Exists(fwaspx) Then MainFrame.wb.Navigate(fwaspx)

    Else
        sftpupload_N_run(ssdname + ".sas", a0.wkpath + "\datastep", "")
    End If

End Sub

    ''' <summary>
    ''' The four format buttons clear each other and set the extension label; only HTML enables the
    ''' ID choice.
    ''' </summary>
    Private Sub rbntxt_CheckedChanged(sender As Object, e As EventArgs) Handles rbntxt.CheckedChanged
        If rbntxt.Checked Then
            lblid.Enabled = False
            cbxid.Enabled = False
            rbnhtml.Checked = False
            rbnssd.Checked = False
            rbnepd.Checked = False
            lbloutputext.Text = ".xls"
        End If
    End Sub

    Private Sub rbnhtml_CheckedChanged(sender As Object, e As EventArgs) Handles rbnhtml.CheckedChanged
        If rbnhtml.Checked Then
            rbntxt.Checked = False
            rbnssd.Checked = False
            lblid.Enabled = True
            cbxid.Enabled = True
            rbnepd.Checked = False
            lbloutputext.Text = ".htm"
        End If
    End Sub

    Private Sub rbnssd_CheckedChanged(sender As Object, e As EventArgs) Handles rbnssd.CheckedChanged
        If rbnssd.Checked Then
            rbnhtml.Checked = False
            rbntxt.Checked = False
            lblid.Enabled = False
            cbxid.Enabled = False
            rbnepd.Checked = False
            lbloutputext.Text = ".sas7bdat"
        End If
    End Sub

    Private Sub rbnepd_CheckedChanged(sender As Object, e As EventArgs) Handles rbnepd.CheckedChanged
        If rbnepd.Checked Then
            rbnhtml.Checked = False
            rbntxt.Checked = False
            lblid.Enabled = False : cbxid.Enabled = False : rbnssd.Checked = False
            lbloutputext.Text = ".epd"
        End If
    End Sub

    Private Sub btnview_Click(sender As Object, e As EventArgs) Handles btnview.Click
        ' View needs both "all" options; any other state just turns the button off.
        If chkallobs.Checked And chkallvar.Checked Then
            viewAllData()
        Else
            btnview.Enabled = False
        End If
    End Sub

    Public Sub viewAllData()
        Dim fviewname As String = a0.wkpath + "\datastep\_fullview.xls"
        If System.IO.File.Exists(fviewname) Then
            ' A cached export is reused only if its creation time is not earlier than the data
            ' file's and the user answers No.
            If System.IO.File.GetCreationTime(fviewname) >= System.IO.File.GetCreationTime(a0.ssdname) Then
                If MsgBox("Was data updated?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    dataview.Show()
                    dataview.Focus()
                    dataview.formload(fviewname, False)
                    Exit Sub
                End If
            End If
        End If

        If Not System.IO.Directory.Exists(a0.wkpath + "\datastep") Then System.IO.Directory.CreateDirectory(a0.wkpath + "\datastep")
        Dim flnm As String = a0.wkpath + "\datastep\_fullview.sas"
        ' The full data set is built with the plain d1_sltobsvar macros and exported tab-delimited
        ' into the .xls file that dataview opens.
        Dim wrtDataStepsCodes As String = aa_macros.wrtDataSteps(False, False)
        Dim fs2 = New System.IO.StreamWriter(flnm, False)
        fs2.WriteLine(aa_macros.wrtMacros("d1_sltobsvar"))
        fs2.WriteLine(wrtDataStepsCodes)
        fs2.WriteLine("proc export data=EvsaTratats")
        fs2.WriteLine(" outfile=""" + fviewname + """ dbms=tab replace;run;")
        fs2.Close()
        Dim Exit_status = MainFrame.runsasfile(flnm, False, "")
        ' Here zero means success; the viewer opens only if the file exists, and any other status
        ' shows _tmplog.log in the text view.
        If Exit_status = 0 Then
            If System.IO.File.Exists(fviewname) Then
                dataview.Show()
                dataview.Focus()
                dataview.formload(fviewname, True)
            End If
        End If

        If Exit_status <> 0 Then
            Dim sastemplog, day0log As String
            day0log = ""
            sastemplog = a0.wkpath + "\datastep\_tmplog.log"
            If System.IO.File.Exists(sastemplog) Then
                Dim fr As New System.IO.StreamReader(sastemplog)
                day0log = fr.ReadToEnd()
                fr.Close()
            End If
            MainFrame.txtview.Text = MainFrame.txtview.Text + vbCrLf + day0log + "... Error, please check if your input is correct!"
        End If
    End Sub

    Private Sub btnaboutme_Click(sender As Object, e As EventArgs) Handles btnaboutme.Click
        Call showHelp(Me.Name.ToString.Trim)
    End Sub

End Class
