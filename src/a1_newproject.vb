' Runs the new-project dialog: it picks a default project name, lets the user choose a working
' folder and a data file, and turns that data into a .dst file that is then opened as a project.
' In local mode (runpcsas), btnopen_Click calls getData2dst, which resolves the import code into
' ssdformat, writes a SAS program with createDSTprogram, runs it and hands the result to
' openProject. In remote mode (rununixsas), the program is uploaded and run by
' btnuploadSASdstprogram_Click, and btndownloaddstfile_Click fetches the .dst file. The form's
' fields and the shared a0 values tie these steps together: txtssdname_textChanged clears
' ssdformat, so each new file gets its own import code.
Imports System.IO

Public Class a1_newproject
    ''' <summary>
    ''' Program file name, set to the data set name plus "_dst.sas" before createDSTprogram writes
    ''' to it.
    ''' </summary>
    Public dstprogramfname As String
    ''' <summary>
    ''' Holds "SAS" for a .sas7bdat input. For a delimited file it holds the import code that
    ''' createDSTprogram writes in place of a libname line. An empty value means the format is not
    ''' resolved yet.
    ''' </summary>
    Public ssdformat As String
    ''' <summary>
    ''' When True, the form refreshes the data of the current project. The overwrite prompt is
    ''' skipped, the last-date fields stay visible and new variables are imported from the project's
    ''' .ini file.
    ''' </summary>
    Public updatedata As Boolean

    ''' <summary>
    ''' Returns the first "PROJ" + n, counting from n = 1, that matches no existing project name,
    ''' ignoring case. Each candidate rescans every old project. For example, with old projects
    ''' PROJ1 and proj2, candidates 1 and 2 hit and "PROJ3" is returned.
    ''' </summary>
    Public Function getProjName()
        Dim g As Integer = 1
        Do
            Dim XX As Boolean = False
            For h As Integer = 1 To a0.noldproject
                Dim t = allsubs.fname2name(a0.oldproject(h))
                If StrComp("PROJ" + CStr(g), CStr(t), CompareMethod.Text) = 0 Then
                    XX = True
                    Exit For
                End If
            Next h
            If XX Then
                g = g + 1
            Else
                Exit Do
            End If
        Loop
        Return "PROJ" + CStr(g)
    End Function
    ''' <summary>
    ''' In local mode, data browsing and creation are enabled. In any other mode only a SAS dataset
    ''' is accepted, and the upload and download buttons are shown. Load also clears updatedata and
    ''' unlocks the project fields.
    ''' </summary>
    Private Sub a1_newproject_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblRrun.Visible = False
        txtprojname.Text = getProjName()
        btntxtformat.Enabled = False
        btncreate.Enabled = False
        btnbrowsedata.Enabled = False
        If a0.runpcsas Then
            btnbrowsedata.Enabled = True
            btncreate.Enabled = True
            btnuploadSASdstprogram.Visible = False
            btndownloaddstfile.Visible = False
            lblssdname.Text = "Data file (.sas7bdat, .epd, .xls, .csv, .txt, .dat):"
        Else
            btnuploadSASdstprogram.Visible = True
            btndownloaddstfile.Visible = True
            btnbrowsedata.Enabled = False
            lblssdname.Text = "SAS dataset (.sas7bdat):"
            btnopen.Text = "Open .dst"
        End If
        lblprojdesp.Enabled = True
        txtprojdesp.Enabled = True
        lblprojname.Enabled = True
        txtprojname.Enabled = True
        lblwkpath.Enabled = True
        txtwkpath.Enabled = True
        btnbrowsewkpath.Enabled = True
        updatedata = False
    End Sub
    ''' <summary>
    ''' Fills the form from the current project and locks the name, description and folder so that
    ''' only the data can change. Load resets updatedata and these fields, so this must run after
    ''' the form has loaded to keep effect.
    ''' </summary>
    Sub updatedataonly()
        txtprojname.Text = a0.projname
        txtprojdesp.Text = a0.projdesp
        txtwkpath.Text = a0.wkpath
        lblprojdesp.Enabled = False
        txtprojdesp.Enabled = False
        lblprojname.Enabled = False
        txtprojname.Enabled = False
        lblwkpath.Enabled = False
        txtwkpath.Enabled = False
        btnbrowsewkpath.Enabled = False
        updatedata = True
    End Sub
    Private Sub txtprojname_TextChanged(sender As Object, e As EventArgs) Handles txtprojname.TextChanged
        ' Assigning Text raises TextChanged again. A WinForms TextBox raises no event when the new
        ' text equals the old, so the handler settles once the conversion returns the same text.
        ' The caret is moved to the end so typing continues after the converted text.
        txtprojname.Text = allsubs.str2ssdname(txtprojname.Text.Trim, "P")
        txtprojname.Select(txtprojname.Text.Length, 0)
    End Sub
    Private Sub btnbrowsewkpath_Click(sender As Object, e As EventArgs) Handles btnbrowsewkpath.Click
        FolderBrowserDialog1.ShowDialog()
        Dim ifolder As String = FolderBrowserDialog1.SelectedPath.ToString()
        If Not allsubs.IsValidPath(ifolder) Then
            MsgBox("Require to be English characters only!")
            ifolder = ""
        End If

        ' The comparison with "" is True for any non-empty path. A cancelled dialog that has no
        ' earlier selection gives an empty path and changes nothing.
        If ifolder > "" Then
            txtwkpath.Text = ifolder
            txtwkpath.Select(txtwkpath.Text.Length, 0)

            ' In remote mode the data lives on the server, so local files are not listed.
            If a0.rununixsas Then Exit Sub

            txtssdname.Items.Clear()
            Dim aFiles() As String = System.IO.Directory.GetFiles(ifolder, "*.sas7bdat")
            For Each aFile As String In aFiles
                txtssdname.Items.Add(aFile)
            Next
            Dim aFiles1() As String = System.IO.Directory.GetFiles(ifolder, "*.epd")
            For Each aFile As String In aFiles1
                txtssdname.Items.Add(aFile)
            Next
            ' A three-letter pattern such as "*.xls" also matches longer extensions that start
            ' with it, such as .xlsx.
            Dim aFilesXls() As String = System.IO.Directory.GetFiles(ifolder, "*.xls")
            For Each aFile As String In aFilesXls
                txtssdname.Items.Add(aFile)
            Next
            Dim aFilesCsv() As String = System.IO.Directory.GetFiles(ifolder, "*.csv")
            For Each aFile As String In aFilesCsv
                txtssdname.Items.Add(aFile)
            Next
            Dim aFilesTxt() As String = System.IO.Directory.GetFiles(ifolder, "*.txt")
            For Each aFile As String In aFilesTxt
                txtssdname.Items.Add(aFile)
            Next
            Dim aFilesDat() As String = System.IO.Directory.GetFiles(ifolder, "*.dat")
            For Each aFile As String In aFilesDat
                txtssdname.Items.Add(aFile)
            Next
            ' Items are grouped by extension in the order above. The first one is picked only when
            ' no data file is already chosen.
            If txtssdname.Items.Count > 0 And txtssdname.Text.Trim = "" Then
                txtssdname.Text = txtssdname.Items(0).ToString
            End If
        End If
    End Sub
    ''' <summary>
    ''' Local flow: resolve the format, set the shared names, run the generated SAS program, then
    ''' open the result or show why it failed. In remote mode it only prompts for the upload path.
    ''' </summary>
    Sub getData2dst()
        If a0.rununixsas Then
            MsgBox("Please upload and run the SAS program for creating .dst file and then download the .dst file!")
            btnuploadSASdstprogram.Visible = True
            Me.Refresh()
            Exit Sub
        End If

        If ssdformat = "" Then Call getssdFormat(txtssdname.Text.Trim)
        ' Still empty means the format is unknown or the delimiter dialog was opened, so nothing
        ' is built.
        If ssdformat = "" Then Exit Sub

        a0.ssdname = allsubs.str2ssdname(allsubs.fname2name(txtssdname.Text.Trim), "D")
        a0.dstname = a0.ssdname + ".dst"
        dstprogramfname = a0.ssdname + "_dst.sas"

        a0.wkpath = txtwkpath.Text.Trim
        a0.projname = txtprojname.Text.Trim
        a0.projdesp = txtprojdesp.Text.Trim
        a0.ssdpath = allsubs.fname2path(txtssdname.Text.Trim)

        ' Any old .dst file is removed first, so its presence after the run shows that this run
        ' produced it. File.Delete does not throw when the file is absent.
        System.IO.File.Delete(a0.wkpath + "\" + a0.dstname)

        If createDSTprogram() Then
            lblRrun.Visible = True
            Me.Refresh()
            allsubs.runsasfile0(a0.wkpath + "\" + dstprogramfname, True)
        Else
            Exit Sub
        End If
        lblRrun.Visible = False
        Me.Refresh()

        If File.Exists(a0.wkpath + "\" + a0.dstname) Then
            openProject()
        Else
            ' On failure the SAS log is shown if one exists; otherwise the generated program
            ' itself is shown.
            Dim strStdReader As String = ""
            Dim logfname As String = a0.wkpath + "\" & allsubs.fname2name(dstprogramfname) & ".log"
            If File.Exists(logfname) Then
                Dim V_file As New StreamReader(logfname)
                strStdReader = V_file.ReadToEnd()
                V_file.Close()
            Else
                Dim V_file As New StreamReader(a0.wkpath + "\" + dstprogramfname)
                strStdReader = V_file.ReadToEnd()
                V_file.Close()
            End If

            view_text.Show()
            view_text.Focus()
            view_text.txt.Text = strStdReader
        End If
    End Sub
    Private Sub btnopen_Click(sender As Object, e As EventArgs) Handles btnopen.Click
        If IO.Directory.Exists(txtwkpath.Text.Trim) Then
            a0.wkpath = txtwkpath.Text.Trim
        Else
            MsgBox("Working directory not exist!")
            txtwkpath.Text = ""
            Exit Sub
        End If

        ' The expected .dst path is the working folder plus the converted data set name plus
        ' ".dst". This is the same name that getData2dst and createDSTprogram derive.
        Dim idst As String = txtwkpath.Text.Trim + "\" + allsubs.str2ssdname(allsubs.fname2name(txtssdname.Text.Trim), "D") + ".dst"
        If a0.runpcsas Then

            If Not IO.File.Exists(txtssdname.Text.Trim) Then
                MsgBox("Data file not exist!")
                txtssdname.Text = ""
                Exit Sub
            End If

            ' Answering No reuses the existing .dst file without rebuilding it. Answering Yes
            ' deletes it so the build below starts clean.
            If IO.File.Exists(idst) And Not updatedata Then
                If MsgBox(idst + " exist, do you want to overwrite it?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    a0.ssdname = allsubs.str2ssdname(allsubs.fname2name(txtssdname.Text.Trim), "D")
                    a0.dstname = a0.ssdname + ".dst"
                    a0.wkpath = txtwkpath.Text.Trim
                    a0.projname = txtprojname.Text.Trim
                    a0.projdesp = txtprojdesp.Text.Trim
                    a0.ssdpath = allsubs.fname2path(txtssdname.Text.Trim)
                    openProject()
                    Exit Sub
                Else
                    System.IO.File.Delete(idst)
                End If
            End If

            ' Clearing TopMost keeps the SAS run and any log viewer from being hidden behind this
            ' form.
            Me.TopMost = False
            getData2dst()
            ' With runsasShell = 1 the run is not waited on here, so a button is offered to open
            ' the .dst file once it appears.
            If a0.runsasShell = 1 Then
                btndownloaddstfile.Visible = True
                btndownloaddstfile.Text = "Check and open the .dst file"
            End If
        End If
        If a0.rununixsas Then
            ' In remote mode a project opens only if the .dst file is already present locally;
            ' otherwise nothing happens.
            If File.Exists(idst) And Not updatedata Then
                a0.ssdname = allsubs.str2ssdname(allsubs.fname2name(txtssdname.Text.Trim), "D")
                a0.dstname = a0.ssdname + ".dst"
                a0.wkpath = txtwkpath.Text.Trim
                a0.projname = txtprojname.Text.Trim
                a0.projdesp = txtprojdesp.Text.Trim
                a0.ssdpath = allsubs.fname2path(txtssdname.Text.Trim)
                openProject()
            Else
            End If
        Else
        End If

    End Sub

    ''' <summary>
    ''' Writes dstprogramfname in the working folder, overwriting it. The program holds the header,
    ''' the three macro texts from aa_macros, then the data access line, options and a %datadst
    ''' call. For example, with ssdname DEMO and wkpath C:\w in local mode, the last line reads
    ''' %datadst(p.DEMO,outfile="C:\w\DEMO.dst");.
    ''' </summary>
    Function createDSTprogram()
        ' A failing step is skipped; if any failed, the error is shown and the function returns False.
        On Error Resume Next
        Dim strSAS As String
        strSAS = "***************** Regarding ALL Following SAS Macros *********************;"
        strSAS = strSAS + vbCrLf + "***** COPYRIGHT (c) 2009 Sample Works, ALL RIGHT RESERVED ***************;"
        strSAS = strSAS + vbCrLf + "**************************************************************************;"
        strSAS = strSAS + vbCrLf + aa_macros.datadst.Text
        strSAS = strSAS + vbCrLf + aa_macros.datapath.Text
        strSAS = strSAS + vbCrLf + aa_macros.wordcnt.Text

        'create a write file.
        Dim outfile As New StreamWriter(a0.wkpath + "\" + dstprogramfname, False)

        ' Write one string to the file.
        outfile.WriteLine(strSAS)

        ' For SAS input, libref p points at the data file's folder. Otherwise the stored import
        ' code is written instead.
        If ssdformat <> "SAS" Then
            outfile.WriteLine(ssdformat)
        Else
            outfile.WriteLine("libname p '" + a0.ssdpath + "';")
        End If
        outfile.WriteLine("options ls=180 nocenter nofmterr;")
        If a0.dstname = "" Then
            a0.dstname = a0.ssdname + ".dst"
        End If
        Dim idst = a0.dstname
        ' Only in local mode does the output get a full path. In remote mode the bare file name is
        ' passed to the SAS run.
        If a0.runpcsas Then idst = a0.wkpath + "\" + idst
        outfile.WriteLine("%datadst(p." + a0.ssdname + ",outfile=" + Chr(34) + idst + Chr(34) + ");")

        outfile.Close()
        If Err.Number <> 0 Then MsgBox("Error in writing " & a0.wkpath + "\" + dstprogramfname & "!") : Return False
        Return True
    End Function
    ''' <summary>
    ''' Quietly does nothing when no .dst file exists, so callers may call it without checking
    ''' first. The form closes only after readdst succeeds; on failure it stays open.
    ''' </summary>
    Sub openProject()
        If a0.dstname = "" Then Exit Sub
        If Not IO.File.Exists(a0.wkpath + "\" + a0.dstname) Then Exit Sub

        a0.a0_refresh(True)
        If a0.readdst(True) Then
            If Not updatedata Then
                MainFrame.lbllastdate.Hide()
                MainFrame.txtlastdate.Hide()
            End If
            MainFrame.formload(1)
            If updatedata Then
                MainFrame.varvw.importNewVariables(a0.wkpath + "\" + a0.projname + ".ini")
            End If
            Me.Close()
        End If
    End Sub
    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        Me.Close()
        MainFrame.Focus()
    End Sub
    ''' <summary>
    ''' Returns False after a message if the working folder is blank or missing. A missing folder is
    ''' also cleared from the box.
    ''' </summary>
    Function chkWKpath()
        If txtwkpath.Text.ToString.Trim = "" Then
            MsgBox("Please select working directory!")
            txtwkpath.Focus()
            Return False
        Else
            If Not System.IO.Directory.Exists(txtwkpath.Text.ToString.Trim) Then
                MsgBox("Working directory not exist!")
                txtwkpath.Text = ""
                txtwkpath.Focus()
                Return False
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Treats the file as binary if any of the first ten characters of its first line has code 0.
    ''' An empty file reads as Nothing, the loop never runs and the result is False.
    ''' </summary>
    Function chkxlsformat(ByVal theXLSfilename As String) As Boolean
        Dim infile As New StreamReader(theXLSfilename)
        Dim aLine As String = infile.ReadLine()
        infile.Close()
        chkxlsformat = False
        For i = 1 To Math.Min(10, Len(aLine))
            If Asc(Mid(aLine, i, 1)) < 1 Then chkxlsformat = True : Exit For
        Next i
    End Function
    Private Sub btntxtformat_Click(sender As Object, e As EventArgs) Handles btntxtformat.Click
        If Not IO.File.Exists(txtssdname.Text.Trim) Then Exit Sub

        dlm2Data.Show()
        dlm2Data.Focus()
        dlm2Data.loadTxtFile(txtssdname.Text.Trim, 0)
    End Sub
    ''' <summary>
    ''' Remote path, accepted only for SAS datasets. Names are set exactly as in getData2dst, a
    ''' stale local .dst file is removed, and the generated program is uploaded and run.
    ''' </summary>
    Private Sub btnuploadSASdstprogram_Click(sender As Object, e As EventArgs) Handles btnuploadSASdstprogram.Click
        If ssdformat = "" Then Call getssdFormat(txtssdname.Text.Trim)
        If ssdformat <> "SAS" Then Exit Sub

        a0.ssdname = allsubs.str2ssdname(allsubs.fname2name(txtssdname.Text.Trim), "D")
        a0.dstname = a0.ssdname + ".dst"
        dstprogramfname = a0.ssdname + "_dst.sas"
        a0.wkpath = txtwkpath.Text.Trim
        a0.projname = txtprojname.Text.Trim
        a0.projdesp = txtprojdesp.Text.Trim
        a0.ssdpath = allsubs.fname2path(txtssdname.Text.Trim)

        If File.Exists(a0.wkpath + "\" + a0.dstname) Then System.IO.File.Delete(a0.wkpath + "\" + a0.dstname)
        If createDSTprogram() Then
            allsubs.sftpupload_N_run(dstprogramfname, "", "")
        End If
    End Sub

    ''' <summary>
    ''' In remote mode the names are derived from the form if no upload has set them yet. The .dst
    ''' file is then downloaded and opened; openProject ignores a missing file. In local mode this
    ''' only applies when runsasShell is nonzero.
    ''' </summary>
    Private Sub btndownloaddstfile_Click(sender As Object, e As EventArgs) Handles btndownloaddstfile.Click
        If a0.rununixsas Then
            If a0.dstname = "" Then
                a0.ssdname = allsubs.str2ssdname(allsubs.fname2name(txtssdname.Text.Trim), "D")
                a0.dstname = a0.ssdname + ".dst"
                dstprogramfname = a0.ssdname + "_dst.sas"
                a0.wkpath = txtwkpath.Text.Trim
                a0.projname = txtprojname.Text.Trim
                a0.projdesp = txtprojdesp.Text.Trim
                a0.ssdpath = allsubs.fname2path(txtssdname.Text.Trim)
            End If
            allsubs.sftpdownload(a0.dstname, -1, "", "")
            openProject()
            Exit Sub
        End If

        If a0.runsasShell = 0 Then Exit Sub

        If File.Exists(a0.wkpath + "\" + a0.dstname) Then
            openProject()
        End If

    End Sub
    ''' <summary>
    ''' Tries to build import code without the delimiter dialog. It returns False if any of the
    ''' first 100 lines has a double quote, if the first line has no tab, comma or space, or if the
    ''' column counts differ.
    ''' </summary>
    Function autoSetSSDFormat(ByVal ifile As String) As Boolean
        Dim sfile As New StreamReader(ifile)
        Dim allsplitstr As String
        Dim totline As Integer = 0
        Dim allLines(100) As String
        allsplitstr = ""
        Dim d As Integer = 0
        Dim d1 As Integer = 1
        Dim d2 As Integer = 2
        Dim namecnt As Integer = 0
        While sfile.Peek() <> -1
            totline = totline + 1
            allLines(totline) = sfile.ReadLine()
            If totline >= 100 Then Exit While
            ' The file is closed before the early return.
            If InStr(allLines(totline), Chr(34), CompareMethod.Text) > 0 Then sfile.Close() : Return False
        End While
        sfile.Close()

        If InStr(allLines(1), Chr(9)) Then
            allsplitstr = Chr(9)
        ElseIf InStr(allLines(1), ",") Then
            allsplitstr = ","
        ElseIf InStr(allLines(1), " ") Then
            allsplitstr = " "
        Else
            Return False
        End If

        ' UBound is the column count minus one. For "x,y,z" it is 2, giving namecnt = 3. A blank
        ' line yields 0 and counts as one column.
        d = UBound(Split(allLines(1), allsplitstr))
        For i = 2 To totline
            d1 = UBound(Split(allLines(i), allsplitstr))
            If Not d = d1 Then Return False
        Next i
        namecnt = d + 1
        Dim viname(namecnt) As String
        Dim k1 As String
        Dim k2 As String
        ' The first line supplies the column names. An unusable name falls back to V_ plus its
        ' position. A name equal to an earlier one gets "_" plus its position, so a second column
        ' converting to the same name X becomes X_2.
        For i = 1 To namecnt
            k1 = Trim(Split(allLines(1), allsplitstr)(i - 1)).ToUpper
            viname(i) = allsubs.str2varname(k1, 25, "V", True)
            If viname(i) = "" Then viname(i) = "V_" + CStr(i)
            For i1 = 1 To i - 1
                If StrComp(viname(i1), viname(i), CompareMethod.Text) = 0 Then viname(i) = viname(i) + "_" + CStr(i)
            Next i1
        Next i
        a0.ssdname = allsubs.str2ssdname(allsubs.fname2name(ifile), "D")
        ' The resulting import code becomes ssdformat. An empty result is reported as failure.
        ssdformat = allsubs.getCode4Import(2, 0, viname, "" + allsplitstr, namecnt, "")
        If ssdformat > "" Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub btnbrowsedata_Click(sender As Object, e As EventArgs) Handles btnbrowsedata.Click
        Dim oldinfile As String = txtssdname.Text.Trim
        OpenFileDialog1.FileName = ""
        Dim inifilter As String = "SAS dataset(*.sas7bdat)|*.sas7bdat"
        inifilter = inifilter + "|Empower data(*.epd)|*.epd"
        inifilter = inifilter + "|Text file(*.csv,*.txt,*.dat,*.xls)|*.xls;*.csv;*.dat;*.txt|All file (*.*)|*.*"
        OpenFileDialog1.Filter = inifilter
        OpenFileDialog1.ShowDialog()
        Dim ifile As String = OpenFileDialog1.FileName.ToString()

        If Not allsubs.IsValidPath(ifile) Then
            MsgBox("Require to be English characters only!")
            ifile = ""
        End If

        ' A cancelled dialog gives an empty name. Choosing the same file again exits so that its
        ' resolved format is kept.
        If ifile = "" Or ifile = oldinfile Then Exit Sub

        txtssdname.Text = ifile
        txtssdname.Select(txtssdname.Text.Length, 0)
        ' The working folder defaults to the data file's folder when still blank.
        If txtwkpath.Text.Trim = "" Then txtwkpath.Text = allsubs.fname2path(ifile)

        Dim idataextension = allsubs.fname2extension(ifile)
        Dim idataname = allsubs.fname2pname(ifile)
        btntxtformat.Enabled = True

        If StrComp(idataextension, "sas7bdat", CompareMethod.Text) = 0 Then
            btntxtformat.Enabled = False
        ElseIf StrComp(idataextension, "epd", CompareMethod.Text) = 0 Then
            ' An .epd file is converted to a .sas7bdat file at the path built from fname2pname.
            ' The box is switched to that file only if it now exists, which again clears ssdformat
            ' through TextChanged.
            If allsubs.epd2ssd(ifile, idataname & ".sas7bdat") Then
                If File.Exists(idataname & ".sas7bdat") Then txtssdname.Text = idataname & ".sas7bdat"
                btntxtformat.Enabled = False
            Else
                MsgBox("Fail to convert .epd to .sas7bdat!")
            End If
        End If
        txtssdname.Select(txtssdname.Text.Length, 0)
    End Sub
    Private Sub txtssdname_click(sender As Object, e As EventArgs) Handles txtssdname.Click
        txtssdname.Select(txtssdname.Text.Length, 0)
    End Sub
    Private Sub txtwkpath_click(sender As Object, e As EventArgs) Handles txtwkpath.Click
        txtwkpath.Select(txtwkpath.Text.Length, 0)
    End Sub
    ''' <summary>
    ''' Resolves ssdformat for the given file. For a delimited file it first tries autoSetSSDFormat
    ''' and opens the delimiter dialog only if that fails; ssdformat stays empty until that dialog
    ''' sets it.
    ''' </summary>
    Sub getssdFormat(ByVal ssdfname As String)
        ssdformat = ""
        Dim idataextension = allsubs.fname2extension(ssdfname)
        Dim idataname = allsubs.fname2pname(ssdfname)

        ' Only the extension "sas7bdat" counts as SAS; a file with no extension is also treated as
        ' SAS.
        If StrComp(idataextension, "sas7bdat", CompareMethod.Text) = 0 Or idataextension = "" Then
            ssdformat = "SAS"
        ElseIf InStr(".xls.dat.txt.csv.xlsx.", idataextension, CompareMethod.Text) > 0 Then
            If chkxlsformat(txtssdname.Text.ToString) Then
                MsgBox("The data file is not a text file, please save to comma or tab delimited text file!")
                txtssdname.Text = ""
            Else
                btntxtformat.Visible = True
            End If
        Else
            MsgBox("Unknown file format!")
            txtssdname.Text = ""
        End If
        If ssdformat = "" And txtssdname.Text.Trim > "" Then
            If Not autoSetSSDFormat(txtssdname.Text.Trim) Then
                dlm2Data.Show()
                dlm2Data.Focus()
                dlm2Data.loadTxtFile(txtssdname.Text.Trim, 0)
            End If

        End If
    End Sub
    ''' <summary>
    ''' The text-format button is offered for every file that is not a SAS dataset.
    ''' </summary>
    Private Sub txtssdname_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtssdname.SelectedIndexChanged
        Dim idatafname = txtssdname.Text.Trim
        If StrComp(allsubs.fname2extension(idatafname), "sas7bdat", CompareMethod.Text) <> 0 Then
            btntxtformat.Enabled = True
        Else
            btntxtformat.Enabled = False
        End If
        txtssdname.Select(txtssdname.Text.Length, 0)
    End Sub

    Private Sub txtssdname_textChanged(sender As Object, e As EventArgs) Handles txtssdname.TextChanged
        ' Another file needs its own import code (dlm2Data sets the code after the name).
        ssdformat = ""
        ' In remote mode only a server-side path is accepted. A name with a backslash or a space
        ' is cleared, and clearing raises this handler again with an empty text.
        If a0.rununixsas Then
            If InStr(1, txtssdname.Text, "\") > 0 Then txtssdname.Text = ""
            If InStr(1, txtssdname.Text.Trim, " ") > 0 Then
                MsgBox("Data path should not contain blank space!")
                txtssdname.Text = ""
            End If
            Exit Sub
        End If

        Dim idatafname = txtssdname.Text.Trim
        ' An empty name disables the text-format button and enables creating new data.
        If idatafname = "" Then
            btntxtformat.Enabled = False
            btncreate.Enabled = True
            Exit Sub
        End If
        If StrComp(allsubs.fname2extension(idatafname), "sas7bdat", CompareMethod.Text) <> 0 Then
            btntxtformat.Enabled = True
        Else
            btntxtformat.Enabled = False
        End If
        txtssdname.Select(txtssdname.Text.Length, 0)
    End Sub

    ''' <summary>
    ''' The check uses the untrimmed text, so a folder made only of spaces passes and is stored
    ''' trimmed. The data name is cleared and the delimiter dialog opens with no file, to enter new
    ''' data.
    ''' </summary>
    Private Sub btncreate_Click(sender As Object, e As EventArgs) Handles btncreate.Click
        If txtwkpath.Text = "" Then
            MsgBox("Please select working directory!")

            Exit Sub
        End If
        a0.wkpath = txtwkpath.Text.Trim
        a0.projname = txtprojname.Text.Trim
        txtssdname.Text = ""
        dlm2Data.Show()
        dlm2Data.Focus()
        dlm2Data.loadTxtFile("", 0)
    End Sub
    Private Sub btnaboutme_mouseEnter(sender As Object, e As EventArgs) Handles btnaboutme.MouseEnter
        ToolTip1.Show("Help", btnaboutme)
    End Sub
    Private Sub btnaboutme_mouseLeave(sender As Object, e As EventArgs) Handles btnaboutme.MouseLeave
        ToolTip1.Hide(btnaboutme)
    End Sub
    Private Sub btnaboutme_Click(sender As Object, e As EventArgs) Handles btnaboutme.Click
        ' Help is looked up by this form's Name.
        allsubs.showHelp(Me.Name.ToString.Trim)
    End Sub
End Class
