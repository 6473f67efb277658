Imports System.IO 'Dts
Imports System.Windows.Forms 'Dts
Imports System.Text 'Dts
Imports Microsoft.Win32 'Dts

Partial Module allsubs
    Private p As SortOrder

    ''' <summary>
    ''' Keeps the names in a space-separated list whose vtxt field 1 is 0 when cont is True, or
    ''' greater than 0 when cont is False, joined by single spaces.
    ''' </summary>
    Function varname2contvname(ByVal varname As String, ByVal cont As Boolean) 'prefix/suffix of the varname
        On Error Resume Next
        If Trim(varname) = "" Then Return ""
        Dim A() As String, Contstr As String = "", thev As Object, tmp() As String
        A = Split(varname, " ")
        For i As Integer = 0 To UBound(A)
            If A(i).Trim > "" Then
                thev = varname2varid(A(i))
                ' A name that does not resolve to a variable id above 0 is dropped from the
                ' result.
                If thev > 0 Then
                    tmp = Split(a0.vtxt(thev), Chr(0))
                    If (cont And tmp(1) = 0) Or (Not cont And tmp(1) > 0) Then Contstr = Contstr & " " & A(i)
                End If
            End If
        Next
        Return Trim(Contstr)
    End Function
    Function varname2varlabel(ByVal varname As String)
        On Error Resume Next
        If Trim(varname) = "" Then Return ""
        Dim thevarid As Object, vlabel As Object
        thevarid = varname2varid(varname)
        ' Ids outside 1..nnv fall back to the name itself, so the caller always gets some text.
        If thevarid > 0 And thevarid <= a0.nnv Then
            vlabel = Split(a0.vtxt(thevarid), Chr(0))(4)
        Else
            vlabel = varname
        End If
        Return vlabel
    End Function

    Public Sub parmset2CbxPopslt(ByVal parmset As String, ByRef theCbx As Object)
        'if parmset doesn't exist in the list, add it
        On Error Resume Next
        If Trim(parmset) = "" Then theCbx.text = "" : Exit Sub
        Dim foundps As Boolean = False, nparmsets As Object = theCbx.items.count, thisps As String
        ' Index 0 and the last item are skipped, because the last item is a blank " " placeholder.
        For i = 1 To (nparmsets - 2)
            thisps = Trim(Split(theCbx.items(i).ToString, ":")(0))
            ' Only the text before the first ":" is compared, and case is ignored.
            If StrComp(thisps, Trim(parmset), CompareMethod.Text) = 0 Then 'exist in dic pop-up
                theCbx.text = theCbx.items(i).ToString : foundps = True : Exit For
            End If
        Next
        If Not foundps Then
            ' Removing the blank, adding the new entry and then adding the blank again keeps the
            ' placeholder last.
            theCbx.items.RemoveAt(nparmsets - 1)
            theCbx.items.add(parmset) : theCbx.items.add(" ") : theCbx.text = parmset
        End If
    End Sub

    ''' <summary>
    ''' Rows are split on Chr(0) and fields on tabs, and field 3 decides the list: "0" is
    ''' categorical and any other value counts as numeric.
    ''' </summary>
    Public Sub inputvarStr2Listview(ByVal theA0Str As String, ByRef theListview As Object, ByVal inputDist_Link As Boolean, ByVal vtype As Integer)
        'vtype=0, inputing categorical variables, only varibles with 0 dist_link are added in
        'vtype=1, inputing numerica variables, only varibles with 0o 1 dist_link are added in
        'vtype = 2, add the variables into the listview no matter what dist_link
        'theListview must have at least 4 columns
        On Error Resume Next
        Dim Arows() As String, B() As String, ita As System.Windows.Forms.ListViewItem
        Arows = Split(theA0Str, Chr(0))
        theListview.items.clear
        For i As Integer = 0 To UBound(Arows)
            If Arows(i).trim > "" Then
                B = Split(Arows(i), Chr(9))
                ita = New System.Windows.Forms.ListViewItem(B(0))
                ita.subitems.add(B(1)) : ita.subitems.add(B(2)) : ita.subitems.add(B(3))
                ' With inputDist_Link each row needs six fields, B(0) to B(5); with four, only the
                ' first four columns are filled.
                If inputDist_Link Then ita.subitems.add(B(4)) : ita.subitems.add(B(5))
                If Trim(B(3)) = "0" Then 'this is a categorical variable
                    If vtype = 0 Or vtype = 2 Then theListview.items.add(ita)
                Else 'this is a numerical variable
                    If vtype = 1 Or vtype = 2 Then theListview.items.add(ita)
                End If
            End If
        Next
    End Sub
    'check if there are new categorical variables in the listview
    Public Function getVarsType(ByRef theListview As Object) As Integer
        'return 0: categorical, 1: numerical, 2: categorical and numerical mixed 
        'return -1: error
        On Error Resume Next
        Dim ncatvar As Integer = 0, nnumvar As Integer = 0, ntvar As Integer = 0, theType As Integer = -1, vtstr As String = ""
        For i As Integer = 0 To theListview.items.count - 1
            vtstr = theListview.items(i).subitems(3).text.trim
            ' Rows with a blank column 3 are not counted, so an empty listview returns -1.
            If vtstr > "" Then
                ntvar = ntvar + 1 : If vtstr = "0" Then ncatvar = ncatvar + 1 Else nnumvar = nnumvar + 1
            End If
        Next
        If ncatvar > 0 And nnumvar > 0 Then theType = 2
        If ncatvar > 0 And nnumvar = 0 Then theType = 0
        If ncatvar = 0 And nnumvar > 0 Then theType = 1
        Return theType
    End Function

    Public Sub UploadFile(ByVal _FileName As String, ByVal _UploadPath As String, ByVal _FTPUser As String, ByVal _FTPPass As String)

        Dim _FileInfo As New System.IO.FileInfo(_FileName)

        ' Create FtpWebRequest object from the Uri provided 
        Dim _FtpWebRequest As System.Net.FtpWebRequest = CType(System.Net.FtpWebRequest.Create(New Uri(_UploadPath)), System.Net.FtpWebRequest)

        ' Provide the WebPermission Credintials 
        _FtpWebRequest.Credentials = New System.Net.NetworkCredential(_FTPUser, _FTPPass)

        ' By default KeepAlive is true, where the control connection is not closed 
        ' after a command is executed. 
        _FtpWebRequest.KeepAlive = False

        ' Set timeout for 20 seconds 
        _FtpWebRequest.Timeout = 20000

        ' Specify the command to be executed. 
        _FtpWebRequest.Method = System.Net.WebRequestMethods.Ftp.UploadFile '  STOR

        ' Specify the data transfer type. 
        _FtpWebRequest.UseBinary = True

        ' Notify the server about the size of the uploaded file 
        _FtpWebRequest.ContentLength = _FileInfo.Length

        ' The buffer size is set to 2kb 
        Dim buffLength As Integer = 2048
        ' Read returns 0 only at end of file, and bytesRead limits each Write to what was actually
        ' read.
        Dim buff(buffLength - 1) As Byte

        ' Opens a file stream (System.IO.FileStream) to read the file to be uploaded 
        Dim _FileStream As System.IO.FileStream = _FileInfo.OpenRead()

        ' Stream to which the file to be upload is written 
        Dim _Stream As System.IO.Stream = Nothing
        Try

            ' responsestream 
            _Stream = _FtpWebRequest.GetRequestStream()

            ' Read from the file stream 2kb at a time 
            Dim bytesRead As Integer = _FileStream.Read(buff, 0, buffLength)

            ' Till Stream content ends 
            Do While (bytesRead <> 0)
                ' Write Content from the file stream to the FTP Upload Stream 
                _Stream.Write(buff, 0, bytesRead)
                bytesRead = _FileStream.Read(buff, 0, buffLength)
            Loop

            ' Close the file stream and the Request Stream 
            _Stream.Close()
            _Stream.Dispose()
            _FileStream.Close()
            _FileStream.Dispose()

        Catch _Exception As Exception

            ' Display the Error 
            MessageBox.Show(_Exception.Message, "Upload Error",
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If _Stream IsNot Nothing Then _Stream.Close()
            _FileStream.Close()
        End Try
    End Sub
    'sftpupload_N_run copy file to the remote sever and run SAS
    Public Sub sftpupload_N_run(ByVal sasfilename As String, ByVal sasfilepath As String, ByVal unixpath As String)
        'set sftpupload bat file and run the cwrth.bat
        If sasfilepath = "" Then sasfilepath = a0.wkpath
        If unixpath = "" Then unixpath = a0.ssdpath
        ' The path is quoted so that folders with spaces stay one argument in the batch command.
        Dim sasfullname As String = Chr(34) & sasfilepath & "\" & sasfilename & Chr(34)
        Dim ssaucmd As Object = a2_serverSetting.getsftpcommand()
        If a2_serverSetting.wrtsftpuploadbatfile(sasfullname, unixpath) Then
            ' The 30000 ms wait lets the upload finish before the run command is started.
            Shell(ssaucmd, AppWinStyle.NormalFocus, True, 30000)
        Else
            a2_serverSetting.Show() : a2_serverSetting.Focus()
        End If
        'run ssau.bat
        Dim puttycmd As Object = a2_serverSetting.getputtycommand()
        If a2_serverSetting.wrtputtybatfile(sasfilename, unixpath) Then
            ' The run is not waited on; its output is fetched later by sftpdownload.
            Shell(puttycmd, AppWinStyle.NormalNoFocus, False)
        Else
            a2_serverSetting.Show() : a2_serverSetting.Focus()
        End If
    End Sub
    'add the output file to the trvw
    Public Sub addoutputfile2trvw(ByVal trvwPNode As Integer, ByVal outputfilename As String, ByVal pcpath As String)
        'trvwPNode>=0, the ON node, trvwPNode=1, logs and outputs node
        If trvwPNode >= 0 And trvwPNode <> 1 Then
            Dim outfilename As Object = fname2name(outputfilename)
            ' A trailing "*" on the output name is stripped before looking for files.
            If Mid(outfilename, Len(outfilename), 1) = "*" Then outfilename = Mid(outfilename, 1, Len(outfilename) - 1)
            ' Extensions are tried in the order htm, gif, png, xls, and only the first one found
            ' is added.
            If File.Exists(pcpath & "\" & outfilename & ".htm") Then
                ' The newly added output node is selected.
                MainFrame.trvw.SelectedNode = MainFrame.trvw.Nodes(trvwPNode).Nodes.Add(outfilename & ".htm")
            ElseIf File.Exists(pcpath & "\" & outfilename & ".gif") Then
                MainFrame.trvw.SelectedNode = MainFrame.trvw.Nodes(trvwPNode).Nodes.Add(outfilename & ".gif")
            ElseIf File.Exists(pcpath & "\" & outfilename & ".png") Then 'ods png only generate 1 png
                MainFrame.trvw.SelectedNode = MainFrame.trvw.Nodes(trvwPNode).Nodes.Add(outfilename & ".png")
            ElseIf File.Exists(pcpath & "\" & outfilename & ".xls") Then
                MainFrame.trvw.SelectedNode = MainFrame.trvw.Nodes(trvwPNode).Nodes.Add(outfilename & ".xls")
            End If
            view_webshow.Show()
            view_webshow.showOutputs(outfilename, "")
        ElseIf trvwPNode = 1 Then 'the logs and outputs node, the htm file is already in the node
            ' Under node 1 the file is already listed, so the current selection is reused to find
            ' the htm file.
            Dim selndidx As Integer = MainFrame.trvw.SelectedNode.index
            MainFrame.trvw.SelectedNode = MainFrame.trvw.Nodes(1).Nodes(selndidx)
            Dim selhtm As String = pcpath & "\" & MainFrame.trvw.Nodes(1).Nodes(selndidx).text.trim & ".htm"
            If File.Exists(selhtm) Then view_webshow.Show() : view_webshow.showhtmfile(selhtm) : view_webshow.Focus()
        End If 'trvwPNode 
    End Sub
    'sftpdownload get obs and write the log files under the selected node of the trvw
    Public Sub sftpdownload(ByVal outputfilename As String, ByVal trvwPNode As Integer, ByVal pcpath As String, ByVal unixpath As String)
        'trvwPNode>=0, the ON node, trvwPNode=1, logs and outputs node, trvwPNode<0 download log file
        'if trvwPNode>0: expand node and add the html files to the trvw, if trvwpnode=1: selectthe first html file
        'if trvwpode=0 : download log file            
        Dim ssaucmd As Object = a2_serverSetting.getsftpcommand()
        If pcpath = "" Then pcpath = a0.wkpath
        If unixpath = "" Then unixpath = a0.ssdpath
        If a2_serverSetting.wrtsftpdownloadbatfile(outputfilename, pcpath, unixpath) Then
            ' Only nodes above 1 have their old output at child 1 removed. Nodes 0 and 1 keep
            ' their children.
            If trvwPNode > 1 Then 'remove files from the trvw
                If MainFrame.trvw.Nodes(trvwPNode).Nodes.Count > 1 Then MainFrame.trvw.Nodes(trvwPNode).Nodes.RemoveAt(1)
            End If
            ' The wait of up to 30 seconds lets the files arrive before addoutputfile2trvw checks
            ' File.Exists.
            Shell(ssaucmd, AppWinStyle.NormalFocus, True, 30000)
        Else
            a2_serverSetting.Show() : a2_serverSetting.Focus()
        End If
        addoutputfile2trvw(trvwPNode, outputfilename, pcpath)
    End Sub
    'getLastVarCatg get the varcateg (vname) of the last variable in listview
    Public Function getLastVarCatg(ByRef theListview As Object) As Integer
        ' Throws if the listview is empty, since count - 1 is then -1.
        Return theListview.items(theListview.items.count - 1).subitems(3).text.tostring.trim
    End Function

    Public Function getCode4Import(ByVal obs1line As Integer, ByVal obsline As Integer, ByVal varName As Array, ByVal txtdelim As String, ByVal nvar As Integer, ByVal tmpc As String) As Object
        If a0.runpcsas Then
            Dim getdatacode As String = aa_macros.wordcnt.Text
            getdatacode &= vbCrLf & aa_macros.varchr2num.Text
            getdatacode &= vbCrLf & "libname p " & Chr(34) & fname2path(a1_newproject.txtssdname.Text.Trim) & Chr(34) & ";"
            getdatacode &= vbCrLf & "data _tmpread;"
            getdatacode &= vbCrLf & "infile " & Chr(34) & a1_newproject.txtssdname.Text.Trim & Chr(34)
            getdatacode &= vbCrLf & "   firstobs=" & obs1line
            ' obs is the last record read. For example, firstobs=2 and obs=101 read 100 records.
            ' It is left out when obsline is below obs1line.
            If obsline >= obs1line Then getdatacode &= vbCrLf & " obs=" & obsline
            If txtdelim > "" Then
                getdatacode &= vbCrLf & "   DSD delimiter="
                If txtdelim = vbTab Then
                    ' A tab is written as the hex literal '09'x.
                    getdatacode &= "'09'x"
                Else
                    getdatacode &= Chr(34) & txtdelim & Chr(34)
                End If
            End If
            ' missover sets trailing variables to missing on short lines instead of reading them
            ' from the next line.
            getdatacode &= " ls=32767 missover;"
            getdatacode &= vbCrLf & "Input "
            ' varName is read from index 1 to nvar. Every variable comes in as character $100. and
            ' is turned into numbers later by %varChr2Num.
            For i = 1 To nvar
                getdatacode &= vbCrLf & varName(i) & " : $100."
            Next i
            getdatacode &= "; "
            ' Only the last field can hold the CR or LF of the line ending, so it alone is
            ' compressed.
            getdatacode &= vbCrLf & varName(nvar) & "=compress(" & varName(nvar) & ",'0D'x);"
            getdatacode &= vbCrLf & varName(nvar) & "=compress(" & varName(nvar) & ",'0A'x);"
            If tmpc > "" Then getdatacode &= vbCrLf & aa_macros.vlist2lines(tmpc) & ";"
            getdatacode &= vbCrLf & "RUN;"
            ' The converted data goes to library p, which points at the folder of txtssdname.
            ' After that, _tmpread is deleted.
            getdatacode &= vbCrLf & "%varChr2Num(_tmpread,outdata=p." & a0.ssdname & ");"
            getdatacode &= vbCrLf & "proc datasets;delete _tmpread;run;"
            Return getdatacode
        Else
            Return ""
        End If
    End Function

End Module
