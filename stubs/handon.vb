' Stand-in for wget.exe, unzip.exe and zip.exe (built three times, as stubs/wget, stubs/unzip, stubs/zip):
' hands on to Debian's program of its own name (/usr/bin/wget, unzip, zip) with the same arguments, in the
' same folder, and passes back its exit code.
Imports System.IO

Module HandOn
    Function Main(args As String()) As Integer
        Dim name = Path.GetFileNameWithoutExtension(Reflection.Assembly.GetEntryAssembly().Location)
        Dim quoted As New List(Of String)
        For Each a In args
            ' Quoted for the runtime's command-line parser: inside "..." a backslash escapes \ " $ `.
            quoted.Add("""" & a.Replace("\", "\\").Replace("""", "\""").Replace("$", "\$").Replace("`", "\`") & """")
        Next
        Dim info As New ProcessStartInfo("/usr/bin/" & name, String.Join(" ", quoted))
        info.UseShellExecute = False
        Dim p = Process.Start(info)
        p.WaitForExit()
        Return p.ExitCode
    End Function
End Module
