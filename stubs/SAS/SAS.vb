' Stand-in for SAS (PC), the program EvsaTra runs as
'   SAS.exe -NOSPLASH -cleanup -icon -log <dir> -print <dir> -sysin <file.sas>
' It runs nothing: it writes the log that SAS would write (into the -log folder as <program name>.log,
' or to the -log file, .log added to a name without extension; without -log into the current folder)
' echoing the submitted program under a first line that says so, and exits 0.
Imports System.IO

Module SAS
    Function Main(args As String()) As Integer
        Dim sysin = "", logpath = ""
        For i = 0 To args.Length - 2
            If args(i).ToLower() = "-sysin" Then sysin = Here(args(i + 1))
            If args(i).ToLower() = "-log" Then logpath = Here(args(i + 1))
        Next
        Dim name = Path.GetFileNameWithoutExtension(sysin)
        If logpath = "" Then logpath = Directory.GetCurrentDirectory()
        If Directory.Exists(logpath) Then
            logpath = Path.Combine(logpath, name & ".log")
        ElseIf Path.GetExtension(logpath) = "" Then
            logpath &= ".log"
        End If
        Dim lines = File.ReadAllLines(sysin)
        Using w As New StreamWriter(logpath, False)
            w.WriteLine("NOTE: SAS stand-in (EvsaTra stubs/SAS): the program below was not run, nothing was computed.")
            w.WriteLine("NOTE: program " & sysin)
            For n = 1 To lines.Length
                w.WriteLine(n.ToString().PadRight(10) & lines(n - 1))
            Next
        End Using
        Return 0
    End Function

    ' The program passes Windows paths; here the folder separator is the machine's own.
    Function Here(p As String) As String
        Return p.Replace("\"c, Path.DirectorySeparatorChar)
    End Function
End Module
