' Stand-in for putty as EvsaTra runs it for the UNIX SAS server:
'   putty.exe -ssh -l <user> <host> -pw <password> -P 22 -m <batch file>
' A folder on this machine is the remote side. It carries out the batch: cd <remote folder>, then each
' "<sas command> <program>" line runs the SAS stand-in (stubs/SAS, built into this program) on <program>
' in that folder, which leaves <program name>.log there as SAS on UNIX would; quit ends. User, host and
' password are not checked. Without -m (menu UX_putty) it says what it is and exits.
Imports System.IO

Module Putty
    Function Main(args As String()) As Integer
        Dim batch = ""
        For i = 0 To args.Length - 2
            If args(i) = "-m" Then batch = SAS.Here(args(i + 1))
        Next
        If batch = "" Then Console.WriteLine("putty stand-in (EvsaTra stubs/putty): the UNIX SAS server is a folder on this machine (stubs/README.md).") : Return 0
        For Each line In File.ReadAllLines(batch)
            Dim words = line.Trim().Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            If words.Length = 0 Then Continue For
            If words(0) = "quit" Then Exit For
            If words(0) = "cd" Then
                Directory.SetCurrentDirectory(SAS.Here(line.Trim().Substring(2).Trim().Trim(""""c)))
            Else
                SAS.Main({"-sysin", words(words.Length - 1)})
            End If
        Next
        Return 0
    End Function
End Module
