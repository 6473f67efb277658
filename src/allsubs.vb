' Gathers shared helpers: splitting date and file-path strings, character-set checks for names,
' paths, e-mail addresses and passwords, membership tests on delimited lists, and routines that
' start external executables and wait for them. Most of the path helpers use whichever of "\" or
' "/" occurs last in the name as the separator, so both path styles work. The process helpers
' build quoted argument strings, start the program and block until it exits. They then judge
' success by an exit code or by whether an output file exists. Several routines read or write
' state held on a0, such as the working directory, the recent-project list and the variable-name
' tables.
Imports System.Runtime.InteropServices
Imports System.Windows
Imports System.Text.RegularExpressions
Imports System.Diagnostics
Imports System.IO
Imports System.IO.Directory
Partial Module allsubs

    
    ''' <summary>
    ''' Splits on "-" and pads each piece: a two-character year gets "20" in front, and a
    ''' one-character month or day gets a leading zero, so "24-3-7" becomes "2024-03-07". The input
    ''' needs at least three dash-separated parts, or indexing dateitems(2) throws. Any extra parts
    ''' pass through unchanged into the join.
    ''' </summary>
    Public Function ymd10(ByVal theDate As String)
        '' convert yyyy-m-d to yyyy-mm-dd
        Dim dateitems() As String

        dateitems = Split(theDate, "-")
        If Len(dateitems(0)) = 2 Then dateitems(0) = "20" & dateitems(0)
        If Len(dateitems(1)) = 1 Then dateitems(1) = "0" & dateitems(1)
        If Len(dateitems(2)) = 1 Then dateitems(2) = "0" & dateitems(2)
        ymd10 = Join(dateitems, "-")
    End Function


    ''' <summary>
    ''' Accepts whatever IsNumeric accepts, plus a lone "-" or "+" after trimming. A blank or
    ''' whitespace-only string is rejected before IsNumeric is consulted.
    ''' </summary>
    Public Function isNumeric1(ByVal theString As String) As Boolean
        If theString.Trim = "" Then
            Return False
        ElseIf IsNumeric(theString) Then
            Return True
        ElseIf (theString.Trim = "-") Then
            Return True
        ElseIf (theString.Trim = "+") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns everything before the last separator, rejoined with that same separator, or "" when
    ''' there is no separator. For "C:\data\a.csv" the split gives {"C:","data","a.csv"}, and the
    ''' loop rejoins items 0 to 1 into "C:\data".
    ''' </summary>
    Public Function fname2path(ByVal fname As String)
        Dim Token As String
        Dim dirname() As String

        Token = "\"
        ' The separator that comes last is used to split, so "C:\x/y.csv" gives "C:\x" and
        ' "/home/x\y.csv" (a Windows-style path under Mono) gives "/home/x".
        If InStrRev(fname, "/") > InStrRev(fname, "\") Then
            Token = "/"
        End If
        dirname = Split(fname, Token)
        If UBound(dirname) = 0 Then
            fname2path = ""
        Else
            fname2path = dirname(0)
            For i = 1 To UBound(dirname) - 1
                fname2path = fname2path & Token & dirname(i)
            Next
        End If
    End Function


    ''' <summary>
    ''' Returns the piece after the last chosen separator, which is the file name with its
    ''' extension. With no separator the whole input comes back, and a trailing separator yields "".
    ''' </summary>
    Public Function fname2fname(ByVal fname As String)
        Dim Token As String
        Dim dirname() As String

        Token = "\"
        If InStrRev(fname, "/") > InStrRev(fname, "\") Then
            Token = "/"
        End If
        dirname = Split(fname, Token)
        fname2fname = dirname(UBound(dirname))
    End Function

    ''' <summary>
    ''' Strips the directories, then drops only the final dot-separated part, so "C:\x\a.b.csv"
    ''' gives "a.b". A file name without a dot is returned whole.
    ''' </summary>
    Public Function fname2name(ByVal fname As String)
        Dim Token As String
        Dim dirname() As String
        Dim basename() As String

        Token = "\"
        If InStrRev(fname, "/") > InStrRev(fname, "\") Then
            Token = "/"
        End If
        dirname = Split(fname, Token)
        basename = Split(dirname(UBound(dirname)), ".")
        If UBound(basename) = 0 Then
            fname2name = basename(0)
        Else
            fname2name = basename(0)
            For i = 1 To UBound(basename) - 1
                fname2name = fname2name & "." & basename(i)
            Next

        End If
    End Function

    ''' <summary>
    ''' Removes only the text after the last dot of the entire string, so the directory part is
    ''' kept: "C:\x\a.csv" gives "C:\x\a". A string without any dot is returned as is.
    ''' </summary>
    Public Function fname2pname(ByVal fname As String)
        Dim Token As String
        Dim dirname() As String
        Dim basename() As String

        basename = Split(fname, ".")
        fname2pname = basename(0)
        For i = 1 To UBound(basename) - 1
            fname2pname = fname2pname & "." & basename(i)
        Next
    End Function

    ''' <summary>
    ''' Returns the text after the last dot of the file-name part, or "" when that part has no dot,
    ''' so "archive.tar.gz" gives "gz". Because directories are stripped first, dots in folder names
    ''' cannot leak into the result.
    ''' </summary>
    Public Function fname2extension(ByVal fname As String)
        Dim Token As String
        Dim dirname() As String
        Dim basename() As String

        Token = "\"
        If InStrRev(fname, "/") > InStrRev(fname, "\") Then
            Token = "/"
        End If
        dirname = Split(fname, Token)
        basename = Split(dirname(UBound(dirname)), ".")
        fname2extension = ""
        If UBound(basename) > 0 Then
            fname2extension = basename(UBound(basename))
        End If
    End Function

    ''' <summary>
    ''' Fetches a0.serverPath &amp; "/install/" &amp; fName into the application-data folder plus
    ''' save2path by running the bundled downloader. When unzip is set, it then runs the bundled
    ''' unzipper on the result in that same folder. It returns False only when the downloader
    ''' executable is missing. A non-zero download exit code skips the unzip step but still leaves
    ''' the result True.
    ''' </summary>
    Public Function downloadfiles(ByVal fName As String, ByVal save2path As String, ByVal unzip As Boolean) As Boolean
        'save2path in the format of \scalro\1.0.0\data
        Dim applicationData As String
        Dim localPath As String
        Dim wgetfname As String
        Dim sInfo As ProcessStartInfo
        Dim run As Process
        Dim pid As Integer
        Dim tmpFile As String

        downloadfiles = True
        applicationData = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\EvsaTra"
        localPath = applicationData & save2path
        wgetfname = applicationData & "\wget.exe"
        If Not File.Exists(wgetfname) Then
            downloadfiles = False
            Exit Function
        End If
        ' An existing copy at the target path is deleted before downloading, so a failed download
        ' cannot leave a stale file there. Only the last path segment of fName names the local
        ' file.
        tmpFile = localPath & "\" & fName2fName(fName)
        If File.Exists(tmpFile) Then
            File.Delete(tmpFile)
        End If

        sInfo = New ProcessStartInfo
        sInfo.FileName = wgetfname
        ' The URL is wrapped in double quotes so that spaces in fName stay within one argument.
        ' The downloader is given no output path and relies on WorkingDirectory for where to
        ' write.
        sInfo.Arguments = " """ & a0.serverPath & "/install/" & fName & """"
        sInfo.WorkingDirectory = localPath
        run = Process.Start(sInfo)
        run.WaitForExit()
        pid = run.ExitCode
        run.Close()

        ' Despite its name, pid holds the downloader's exit code. Unzipping is attempted only when
        ' that code is 0.
        If pid = 0 And unzip Then
            Dim unzipfname As String
            unzipfname = applicationData & "\unzip.exe"
            sInfo = New ProcessStartInfo
            sInfo.FileName = unzipfname
            sInfo.Arguments = " """ & fName & """"
            sInfo.WorkingDirectory = localPath
            run = Process.Start(sInfo)
            run.WaitForExit()
            run.Close()
        End If

    End Function


    ''' <summary>
    ''' Recursively zips the folder &lt;projname&gt;_website inside a0.wkpath into
    ''' &lt;projname&gt;_website.zip in the same directory. Success is judged by the archive
    ''' existing afterwards; the exit code is not checked.
    ''' </summary>
    Public Function zipWebsite() As Boolean
        'zip the work
        Dim sInfo As ProcessStartInfo
        Dim run As Process
        Dim zipfname As String

        ' With Resume Next, a failing Process.Start or WaitForExit does not raise an exception.
        ' Execution falls through to the file-existence test, which then decides the result.
        On Error Resume Next

        zipfname = a0.msdpath & "\zip.exe"
        If Not File.Exists(zipfname) Then
            zipWebsite = False
            Exit Function
        End If

        sInfo = New ProcessStartInfo
        sInfo.FileName = zipfname
        sInfo.Arguments = " -r """ & a0.projname & "_website.zip"" """ & a0.projname & "_website"""
        sInfo.WorkingDirectory = a0.wkpath
        run = Process.Start(sInfo)
        run.WaitForExit()
        run.Close()

        If File.Exists(a0.wkpath & "\" & a0.projname & "_website.zip") Then
            zipWebsite = True
        Else
            zipWebsite = False
        End If

    End Function

    ''' <summary>
    ''' Makes sure a0.msdpath exists and holds each of six helper executables, copying any missing
    ''' one from the application's install directory. The first file absent from both places shows a
    ''' message and returns False, and later files are not checked. Files already present in
    ''' a0.msdpath are never overwritten.
    ''' </summary>
    Public Function initialEvsaTratats() As Boolean
        Dim filedir As String

        If Not Exists(a0.msdpath) Then
            CreateDirectory(a0.msdpath)
        End If

        filedir = My.Application.Info.DirectoryPath

        If Not File.Exists(a0.msdpath & "\putty.exe") Then
            If Not File.Exists(filedir & "\putty.exe") Then
                MsgBox("Missing files, please re-install EvsaTra")
                Return False
            Else
                File.Copy(filedir & "\putty.exe", a0.msdpath & "\putty.exe")
            End If
        End If

        If Not File.Exists(a0.msdpath & "\psftp.exe") Then
            If Not File.Exists(filedir & "\psftp.exe") Then
                MsgBox("Missing files, please re-install EvsaTra")
                Return False
            Else
                File.Copy(filedir & "\psftp.exe", a0.msdpath & "\psftp.exe")
            End If
        End If

        If Not File.Exists(a0.msdpath & "\winscp425.exe") Then
            If Not File.Exists(filedir & "\winscp425.exe") Then
                MsgBox("Missing files, please re-install EvsaTra")
                Return False
            Else
                File.Copy(filedir & "\winscp425.exe", a0.msdpath & "\winscp425.exe")
            End If
        End If

        If Not File.Exists(a0.msdpath & "\wget.exe") Then
            If Not File.Exists(filedir & "\wget.exe") Then
                MsgBox("Missing files, please re-install EvsaTra")
                Return False
            Else
                File.Copy(filedir & "\wget.exe", a0.msdpath & "\wget.exe")
            End If
        End If

        If Not File.Exists(a0.msdpath & "\unzip.exe") Then
            If Not File.Exists(filedir & "\unzip.exe") Then
                MsgBox("Missing files, please re-install EvsaTra")
                Return False
            Else
                File.Copy(filedir & "\unzip.exe", a0.msdpath & "\unzip.exe")
            End If
        End If

        If Not File.Exists(a0.msdpath & "\zip.exe") Then
            If Not File.Exists(filedir & "\zip.exe") Then
                MsgBox("Missing files, please re-install EvsaTra")
                Return False
            Else
                File.Copy(filedir & "\zip.exe", a0.msdpath & "\zip.exe")
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Loads recent projects from the file a0.msdFName into a0.oldproject, starting at index 1.
    ''' Only lines naming files that still exist are kept, and loading stops after 50.
    ''' a0.noldproject ends as the count. An empty file exits before the count is reset, so the
    ''' previous list stays as it was.
    ''' </summary>
    Public Sub chkMsdfile()
        Dim sr As StreamReader
        Dim onefile, onedir As String

        On Error Resume Next

        onedir = ""
        ' Under Resume Next, if the file is missing this call fails silently, and the Exists test
        ' below then exits.
        File.SetAttributes(a0.msdFName, FileAttributes.Normal)
        If Not File.Exists(a0.msdFName) Then
            Exit Sub
        End If
        sr = New StreamReader(a0.msdFName)
        ''  Use a while loop for looping and reading each line of the text file until the end is reached
        If sr.Peek() = -1 Then
            sr.Close()
            Exit Sub
        End If
        a0.noldproject = 0
        While Not sr.Peek = -1
            onefile = (sr.ReadLine)
            If File.Exists(onefile) Then
                a0.noldproject += 1
                a0.oldproject(a0.noldproject) = onefile
                If a0.noldproject >= 50 Then
                    Exit While
                End If
            End If
        End While
        sr.Close()
    End Sub

    ''' <summary>
    ''' Takes the first 12 characters of each adapter's physical address as hex text and skips
    ''' all-zero addresses. It keeps the greatest remaining value by string comparison, so the
    ''' result does not depend on adapter order. It returns "" when no adapter qualifies.
    ''' </summary>
    Public Function getmacaddress()
        'to get mac address without parameters
        Dim allmac, macad As String
        Dim adapters As System.Net.NetworkInformation.NetworkInterface() = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
        allmac = ""
        macad = ""
        For Each adapter As System.Net.NetworkInformation.NetworkInterface In adapters
            macad = Mid(Trim(adapter.GetPhysicalAddress.ToString()), 1, 12)
            If macad <> "000000000000" Then
                If macad > allmac Then
                    allmac = macad
                End If
            End If
        Next
        getmacaddress = Trim(allmac.ToUpper())
    End Function

    ''' <summary>
    ''' True only if every character, once upper-cased, appears in pat; the text comparison lets
    ''' lower-case letters pass too. An empty name has nothing to reject and returns True.
    ''' </summary>
    Public Function IsValidPath(ByVal name As String) As Boolean
        Dim pat, iname As String
        Dim ifound, i As Integer

        pat = " .ABCDEFGHIJKLMNOPQRSTUVWXYZ 0123456789:\/[]{}$#~()_-"
        ifound = Len(name)
        iname = ""
        For i = 1 To ifound
            iname = Mid(name, i, 1).ToUpper()
            If InStr(pat, iname, CompareMethod.Text) <= 0 Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Nothing or an empty string is refused before any character is examined.
    ''' </summary>
    Public Function chkDataFileName(ByVal fname As String) As Boolean
        Dim ifound, i As Integer
        Dim iname As String
        Dim ischk As Boolean

        ischk = True
        If fname Is Nothing OrElse fname.Length = 0 Then
            Return False
        End If

        ifound = Len(fname)
        iname = ""
        For i = 1 To ifound
            iname = Mid(fname, i, 1).ToUpper()
            If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789.:\ /_", iname, CompareMethod.Text) < 0 Then
                MsgBox("Invalid data path! (Only following characters are allowed: A-Z/a-z, 0-9, ., _, or -")
                Return False
            End If
        Next

        Return ischk
    End Function

    ''' <summary>
    ''' Identifier-style rule: the first character must be a letter, and later ones may be letters,
    ''' digits or underscores, all tested after upper-casing. So "a_1" passes, while "1a" and "a-b"
    ''' fail. Ranges are tested by comparing one-character strings.
    ''' </summary>
    Public Function IsValidPName(ByVal name As String) As Boolean
        Dim ifound, i As Integer
        Dim iname As String
        Dim ischk As Boolean

        ischk = True

        If name Is Nothing OrElse name.Length = 0 Then
            Return False
        End If

        ifound = Len(name)
        iname = ""
        For i = 1 To ifound
            iname = Mid(name, i, 1).ToUpper()
            If i > 1 Then
                ' And binds tighter than Or in VB, so this reads as (A to Z) Or "_" Or (0 to 9).
                If Not (iname <= "Z" And iname >= "A" Or iname = "_" Or iname <= "9" And iname >= "0") Then
                    Return False
                End If
            Else
                If Not (iname <= "Z" And iname >= "A") Then
                    Return False
                End If
            End If
        Next

        Return ischk

    End Function

    ''' <summary>
    ''' Looser rule for display names. The first character must be a letter or a digit. Later ones
    ''' may also be &amp;, an apostrophe, a hyphen or a space, but not an underscore. So "AB &amp;
    ''' C-1" passes, while "-AB" fails at its first character.
    ''' </summary>
    Public Function IsValidName(ByVal name As String) As Boolean
        Dim ifound, i As Integer
        Dim iname As String
        Dim ischk As Boolean

        ischk = True


        If name Is Nothing OrElse name.Length = 0 Then
            Return False
        End If

        ifound = Len(name)
        iname = ""
        For i = 1 To ifound
            iname = Mid(name, i, 1).ToUpper()
            If i > 1 Then
                If Not (iname <= "Z" And iname >= "A" Or iname = "&" Or iname = "'" Or iname = "-" Or iname = " " Or iname <= "9" And iname >= "0") Then
                    Return False
                End If
            Else
                If Not (iname <= "Z" And iname >= "A" Or iname <= "9" And iname >= "0") Then
                    Return False
                End If
            End If
        Next

        Return ischk

    End Function

    Public Function IsValidEmail(ByVal email As String) As Boolean
        Dim strRegex As String
        Dim re As Regex
        Dim isValid As Boolean

        strRegex = "^[-a-zA-Z0-9_][-.a-zA-Z0-9_]*@[-.a-zA-Z0-9]+(\.[-.a-zA-Z0-9]+)*\." + "(com|edu|info|gov|int|mil|net|org|biz|name|museum|coop|aero|pro|tv|[a-zA-Z]{2})$"
        re = New Regex(strRegex, RegexOptions.IgnorePatternWhitespace)

        isValid = False

        If email Is Nothing OrElse email.Length = 0 Then
            isValid = False
        Else
            isValid = re.IsMatch(email.ToLower())
        End If

        Return isValid

    End Function


    ''' <summary>
    ''' Length must be 4 to 20 characters, and none of &gt; &lt; = ( ) or a space may appear. The
    ''' tests run in order and the first failing one decides, so "abc" fails on length and "pass
    ''' word" fails on the space.
    ''' </summary>
    Public Function isValidPassword(ByVal pwd As String)
        If Len(pwd) > 20 Or Len(pwd) < 4 Then
            isValidPassword = False
        ElseIf InStr(pwd, ">", CompareMethod.Text) > 0 Then
            isValidPassword = False
        ElseIf InStr(pwd, "<", CompareMethod.Text) > 0 Then
            isValidPassword = False
        ElseIf InStr(pwd, "=", CompareMethod.Text) > 0 Then
            isValidPassword = False
        ElseIf InStr(pwd, "(", CompareMethod.Text) > 0 Then
            isValidPassword = False
        ElseIf InStr(pwd, ")", CompareMethod.Text) > 0 Then
            isValidPassword = False
        ElseIf InStr(pwd, " ", CompareMethod.Text) > 0 Then
            isValidPassword = False
        Else
            isValidPassword = True
        End If

    End Function


    ''' <summary>
    ''' Runs a0.sasexename in batch mode on sasfname, writing the log and print output into
    ''' a0.wkpath, and waits only when waitSASExit is set. If Process.Start raises an error, label
    ''' 100 records a0.runsasShell = 1 and retries through Shell. That retry always waits, because
    ''' Shell's Wait argument is True. A successful start sets a0.runsasShell to 0 instead.
    ''' </summary>
    Sub runsasfile0(ByVal sasfname As String, ByVal waitSASExit As Boolean)
        Dim sInfo As ProcessStartInfo
        Dim run As Process
        Dim args As String

        sInfo = New ProcessStartInfo
        sInfo.FileName = a0.sasexename
        args = " -NOSPLASH -cleanup -icon -log """ & a0.wkpath & """"
        args = args & " -print """ & a0.wkpath & """"
        args = args & " -sysin """ & sasfname & """"
        sInfo.Arguments = args
        sInfo.WindowStyle = ProcessWindowStyle.Normal

        'run the sas
        On Error GoTo 100

        run = Process.Start(sInfo)
        If waitSASExit Then run.WaitForExit()
        a0.runsasShell = 0

        Exit Sub

100:
        'if shell execute fail; use shell instead
        a0.runsasShell = 1
        Call Shell("""" & a0.sasexename & """ " & args, vbNormalFocus, True)

    End Sub

    ''' <summary>
    ''' Joins the array with NUL separators, pads both ends with NUL, and searches for NUL &amp;
    ''' value &amp; NUL. Only whole elements can match, so "AB" is not found in {"XAB"}. A
    ''' non-numeric FindValue is upper-cased but the array items are not. A non-array, or an error
    ''' while joining, returns False through NotArray.
    ''' </summary>
    Public Function IsInArray(ByVal FindValue As Object, _
                ByVal arrSearch As Object) As Boolean
        On Error GoTo NotArray
        IsInArray = False
        If IsArray(arrSearch) = False Then Exit Function

        If IsNumeric(FindValue) = False Then
            FindValue = UCase(FindValue)
        End If

        IsInArray = InStr(1, (vbNullChar & _
          Join(arrSearch, vbNullChar) & vbNullChar), _
          vbNullChar & FindValue & vbNullChar) > 0

NotArray:
    End Function

    
    ''' <summary>
    ''' Builds a NUL-delimited list from a0.strvname, then appends the first NUL-separated field of
    ''' each a0.vtxt entry from a0.nv+1 to a0.nnv. It searches that list for NUL &amp;
    ''' UCase(varname) &amp; NUL. Prefixing d to the list lets the first entry match even without a
    ''' leading NUL. Each appended name carries its own trailing NUL.
    ''' </summary>
    Public Function IsVNameExist(ByVal varname As String) As Boolean
        'To check whether the varname if already exist
        Dim varlist, newvarlist As String
        Dim i As Integer
        Dim substrs() As String
        Const d As Char = vbNullChar

        On Error Resume Next

        varlist = a0.strvname
        For i = a0.nv + 1 To a0.nnv
            substrs = Split(a0.vtxt(i), vbNullChar)
            varlist = varlist & substrs(0).Trim & vbNullChar
        Next
        Dim newvar As String
        newvar = d & UCase(varname) & d
        If InStr(1, d & varlist, newvar) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Replaces delim with NUL and searches for NUL &amp; findStr &amp; NUL, so an item matches
    ''' only when delimiters surround it on both sides. For example, ",a,b," finds "a", but "a,b"
    ''' does not, because nothing precedes its first item.
    ''' </summary>
    Public Function IsInListStr(ByVal findStr As Object, ByVal searchStr As Object, ByVal delim As Object) As Boolean
        Dim listItem, newfindStr As Object
        Dim newListStr As String
        newListStr = Replace(searchStr, delim, vbNullChar)
        newfindStr = vbNullChar & findStr & vbNullChar
        IsInListStr = InStr(1, newListStr, newfindStr) > 0
    End Function

    ''' <summary>
    ''' Reaches searchObj.items late-bound, so any object exposing items.count and indexed items
    ''' works. Each item's ToString is compared with findStr ignoring case, and the loop stops at
    ''' the first match. An empty findStr or an empty list returns False without looping.
    ''' </summary>
    Public Function isInListBox(ByVal findStr As Object, ByRef searchObj As Object) As Boolean
        Dim byindex As Integer
        Dim i, maxindex As Object
        byindex = 0
        If (searchObj.items.count > 0 And findStr > "") Then
            For i = 0 To searchObj.items.count - 1
                If StrComp(findStr, searchObj.items(i).ToString, vbTextCompare) = 0 Then
                    byindex = 1
                    Exit For
                End If
            Next
        End If
        Return byindex > 0
    End Function

End Module
