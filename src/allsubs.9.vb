' Fills a list control with selection steps and variable names, turns free text into
' identifier-style names, moves space-joined values into and out of list view columns, and
' converts between a tab-delimited text data file and a SAS dataset. Both conversion functions
' write a .sas program, start the executable named in a0.sasexename, and wait for it to exit. They
' report success only by whether the expected output file exists afterwards. Records read from a0
' are fields joined by Chr(0).
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Partial Module allsubs

    ''' <summary>
    ''' Clears the list, then adds each selection step, adding a "_stepN_" entry after each step
    ''' past the first. It then adds variables whose field 1 equals 2, ending with a blank item.
    ''' </summary>
    Public Sub add2CbxCatg2(ByRef theObj As Object, ByVal sltvar As Boolean)
        Dim theText, vstr() As String
        Dim id, i, sv As Integer
        Dim s3 As String = ""

        theObj.items.clear()
        For id = 1 To a0.npopslt
            ' Field 0 is the name and field 4 a label, added as "name: label" only when the label
            ' is non-blank and differs from the name ignoring case. For example, "AGE" with label
            ' "Age" lists as just "age".
            vstr = Split(a0.popslt(id), Chr(0))
            s3 = vstr(0).ToLower
            If vstr(4).Trim > "" And StrComp(vstr(4), vstr(0), CompareMethod.Text) <> 0 Then s3 &= ": " & vstr(4)
            theObj.Items.Add(s3)
            If id > 1 Then
                s3 = "_step" & id & "_: observations left after step " & id
                theObj.Items.Add(s3)
            End If
        Next

        ' Uses every record up to a0.nnv unless sltvar is True and MainFrame.varvw has selected
        ' rows. In that case only rows marked "Y" in column 0 are used.
        If sltvar = False Or MainFrame.varvw.sltrows = 0 Then
            For id = 1 To a0.nnv
                vstr = Split(a0.vtxt(id), Chr(0))
                ' Records with fewer than six fields are skipped, so reading field 4 cannot go out
                ' of range.
                If UBound(vstr) >= 5 Then
                    s3 = vstr(0).ToLower
                    If vstr(4).Trim > "" And StrComp(vstr(4), vstr(0), CompareMethod.Text) <> 0 Then s3 &= ": " & vstr(4)
                    If vstr(1) = 2 Then theObj.Items.Add(s3)
                End If
            Next
        Else
            For i = 0 To MainFrame.varvw.Items.Count - 1
                If MainFrame.varvw.Items(i).SubItems(0).Text.Trim = "Y" Then
                    theText = MainFrame.varvw.Items(i).SubItems(1).Text.Trim
                    ' The trimmed text of column 1 is the index into a0.vtxt, playing the role id
                    ' has in the loop above.
                    vstr = Split(a0.vtxt(theText), Chr(0))
                    If UBound(vstr) >= 5 Then
                        s3 = vstr(0).ToLower
                        If vstr(4).Trim > "" And StrComp(vstr(4), vstr(0), CompareMethod.Text) <> 0 Then s3 &= ": " & vstr(4)
                        If vstr(1) = 2 Then theObj.Items.Add(s3)
                    End If
                End If
            Next
        End If

        theObj.items.add("")
    End Sub

    ''' <summary>
    ''' Limits the source to 25 characters, skips the reserved-word check, turns dots into
    ''' underscores and strips every trailing underscore.
    ''' </summary>
    Public Function str2ssdname(ByVal str As String, ByVal preChr As String) As String

        str2ssdname = Replace(str2varname(str, 25, preChr, False), ".", "_")
        ' The empty-string test stops the loop before Mid and Len run on an empty result.
        Do While str2ssdname <> "" AndAlso Mid(str2ssdname, Len(str2ssdname)) = "_"
            str2ssdname = Mid(str2ssdname, 1, Len(str2ssdname) - 1)
        Loop
    End Function

    ''' <summary>
    ''' Scans at most l characters of the trimmed text, keeping ASCII letters, digits and
    ''' underscores. Other characters become an underscore, but only once something has been kept,
    ''' so leading punctuation is dropped. For example, "3-d plot" builds "3_d_plot" and then
    ''' becomes preChr &amp; "3_d_plot".
    ''' </summary>
    Public Function str2varname(ByVal str As String, ByVal l As Integer, ByVal preChr As String, ByVal chkexclude As Boolean) As String

        Dim s2 As String

        str2varname = ""
        If Trim(str) = "" Then Return str2varname
        str = str.Trim
        s2 = ""
        For i As Integer = 1 To Math.Min(Len(str), l)
            s2 = Mid(str, i, 1)
            If (s2 >= "0" And s2 <= "9") _
            Or (s2 >= "A" And s2 <= "Z") _
            Or (s2 >= "a" And s2 <= "z") _
            Or s2 = "_" Then
                str2varname &= s2
            ElseIf str2varname > "" Then
                str2varname &= "_"
                ' Collapses the double underscore a separator can form, which also merges a double
                ' underscore already in the result.
                str2varname = str2varname.Replace("__", "_")
            End If
        Next
        ' A result that is only an underscore counts as empty.
        If str2varname = "_" Or str2varname = "" Then Return ""

        If Mid(str2varname, Len(str2varname)) = "_" Then str2varname = Mid(str2varname, 1, Len(str2varname) - 1)
        If Mid(str2varname, 1, 1) >= "0" And Mid(str2varname, 1, 1) <= "9" Then str2varname = preChr & str2varname

        If chkexclude Then
            ' Spaces pad both the list and the probe so only whole words match, ignoring case. For
            ' example, "end" becomes "V_end".
            Dim s As String = " ASCENDING DESCENDING AND OR ELSE IF THEN DO END LOOP WHILE "
            If InStr(1, s, " " & str2varname & " ", CompareMethod.Text) > 0 Then
                str2varname = "V_" & str2varname
            End If
        End If
    End Function

    ''' <summary>
    ''' Joins column theSubitemNumber of every row with delim, using missChar for blank or absent
    ''' cells so each row keeps a position. For example, cells "1", "", "3" with " " and "." give "1
    ''' . 3".
    ''' </summary>
    Public Function joinListViewVarValue(ByRef theListview As Object, ByVal theSubitemNumber As Integer, _
            ByVal delim As String, ByVal missChar As String) As String
        Dim s1, s2, directory As String
        Dim i As Object
        s1 = ""
        s2 = ""
        directory = ""
        For i = 0 To theListview.items.count - 1
            s1 = ""
            If theListview.items(i).subitems.count - 1 >= theSubitemNumber Then
                s1 = theListview.items(i).subitems(theSubitemNumber).text.trim
            End If
            If s1 = "" Then
                s1 = missChar
            End If
            If s2 = "" Then
                s2 = s1
            Else
                s2 &= delim & s1
            End If
        Next
        joinListViewVarValue = Trim(s2)
    End Function

    ''' <summary>
    ''' Writes the k-th space-separated value into column theColumn of row k. Only as many rows as
    ''' there are both values and items are written. On Error Resume Next makes any failing step be
    ''' skipped silently.
    ''' </summary>
    Public Sub varvalue2ListviewItem(ByVal varStr As String, ByRef theListview As Object, ByVal theColumn As Integer)

        Dim s1, s2() As String
        Dim lastItem, listview_i, subitems_j As Object

        On Error Resume Next
        If Trim(varStr) = "" Then Exit Sub

        s2 = Split(varStr, " ")
        lastItem = theListview.items.count - 1

        If UBound(s2, 1) < lastItem Then
            lastItem = UBound(s2, 1)
        End If

        For listview_i = 0 To lastItem
            ' Pads a short row with blank subitems so the target column index exists before it is
            ' set.
            If theListview.items(listview_i).subitems.count - 1 < theColumn Then
                For subitems_j = theListview.items(listview_i).subitems.count To theColumn + 1
                    theListview.items(listview_i).subitems.add("")
                Next
            End If
            theListview.items(listview_i).subitems(theColumn).text = s2(listview_i)
        Next

    End Sub

    ''' <summary>
    ''' The input's first line gives the variable count n. The next n lines hold a tab-separated
    ''' name and up to two label parts, and data rows follow. A generated SAS step reads every
    ''' variable as character, then calls %varChr2Num to write rd.&lt;base name&gt; in the input
    ''' folder.
    ''' </summary>
    Public Function epd2ssd(ByVal epdfile As String, ByVal ssdfile As String) As Boolean

        If File.Exists(epdfile) = False Then Return False

        Dim sr As New StreamReader(epdfile)
        Dim s As String

        s = sr.ReadLine
        Dim recways As String = ""
        Dim labstats As String = ""
        If IsNumeric(s) = False Then
            sr.Close()
            Return False
        Else
            Dim vars As Integer = s

            Dim sarr() As String
            For i As Integer = 1 To vars
                sarr = Split(sr.ReadLine, vbTab)
                sarr(0) = sarr(0).Replace(".", "_")
                recways &= sarr(0) & " $ "
                ' Breaks the input statement after every fifth name, since Int(i / 5) equals i / 5
                ' only for multiples of 5.
                If Int(i / 5) = i / 5 Then recways &= vbCrLf
                If UBound(sarr) > 0 Then
                    s = sarr(1).Trim
                    If UBound(sarr) > 1 Then
                        If sarr(2).Trim > "" Then s &= ": " & sarr(2).Trim
                    End If
                    ' Quotes become spaces so a label cannot end the SAS string literal it is
                    ' written into.
                    s = s.Replace("""", " ")
                    s = s.Replace("'", " ")
                    If s.Trim > "" Then
                        labstats &= vbCrLf & sarr(0) & "=""" & s & """"
                    End If
                End If
            Next
            If labstats > "" Then
                labstats = "label " & labstats & ";"
            End If
            recways = "input " & recways & ";"

            Dim p1 = fname2path(epdfile)
            Dim p2 = fname2name(epdfile)
            Dim sas1 = p1 & "\" & p2 & ".sas"
            sr.Close()
            Dim sw As New StreamWriter(sas1, False)
            ' The macro text is written first so %varChr2Num is defined before the call at the end
            ' of the program.
            sw.WriteLine(aa_macros.varchr2num.Text)
            sw.WriteLine(aa_macros.wordcnt.Text)

            sw.WriteLine("libname rd """ & p1 & """;")

            sw.WriteLine("data _tmpread;")
            sw.WriteLine(" infile """ & epdfile & """")
            sw.WriteLine(" firstobs=" & vars + 3 & _
                        " delimiter='09'x lrecl=32767;")

            sw.WriteLine(recways)
            sw.WriteLine(labstats)
            sw.WriteLine("run;")
            sw.WriteLine("%varChr2Num(_tmpread,outdata=rd." & p2 & ");")
            sw.WriteLine("proc datasets;delete _tmpread;run;")
            sw.Close()

            Dim myProcess As New System.Diagnostics.ProcessStartInfo
            myProcess.FileName = a0.sasexename

            Dim s9 = " -NOSPLASH -cleanup -icon -log " & Chr(34) & p1 & Chr(34)
            s9 = s9 & " -print " & Chr(34) & p1 & Chr(34)
            s9 = s9 & " -sysin " & Chr(34) & sas1 & Chr(34)

            myProcess.Arguments = s9

            Dim myProcessOutput As Process = Process.Start(myProcess)
            ' Blocks until SAS exits, so the existence check below sees the finished output.
            myProcessOutput.WaitForExit()
            myProcessOutput.Close()
            If File.Exists(ssdfile) Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Overwrites _tmp.sas in a0.wkpath with a call to %ssd2epd on the dataset, reached through a
    ''' libref on its folder. It then runs SAS with the log and listing in a0.wkpath.
    ''' </summary>
    Public Function ssd2epd(ByVal ssdfile As String, ByVal epdfile As String) As Boolean
        Dim sasfile = a0.wkpath & "\_tmp.sas"
        Dim sw As New StreamWriter(sasfile, False)
        sw.WriteLine(aa_macros.ssd2epd.Text)
        sw.WriteLine("libname p """ & fname2path(ssdfile) & """;")
        sw.WriteLine("%ssd2epd(p." & fname2name(ssdfile) & ",outfile=""" & epdfile & """);")
        sw.Close()

        Dim myProcess As New System.Diagnostics.ProcessStartInfo
        myProcess.FileName = a0.sasexename

        Dim s9 = " -NOSPLASH -cleanup -icon -log " & Chr(34) & a0.wkpath & Chr(34)
        s9 = s9 & " -print " & Chr(34) & a0.wkpath & Chr(34)
        s9 = s9 & " -sysin " & Chr(34) & a0.wkpath & "\_tmp.sas" & Chr(34)

        myProcess.Arguments = s9

        Dim myProcessOutput As Process = Process.Start(myProcess)
        myProcessOutput.WaitForExit()
        myProcessOutput.Close()
        If File.Exists(epdfile) Then
            Return True
        Else
            Return False
        End If

    End Function

End Module
