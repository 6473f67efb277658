' Stand-in for psftp (PuTTY's SFTP client) as EvsaTra runs it for the UNIX SAS server:
'   psftp.exe -pw <password> <user>@<host> -P 22 -b <batch file>
' A folder on this machine is the remote side. It carries out the batch's commands: cd <remote folder>,
' lcd <local folder>, put <local file> (into the remote folder), mget <pattern> (remote files into the
' local folder), quit. User, host and password are not checked. It stops at the first failing command
' with exit code 1, as psftp -b does.
Imports System.IO

Module Psftp
    Function Main(args As String()) As Integer
        Dim batch = ""
        For i = 0 To args.Length - 2
            If args(i) = "-b" Then batch = Here(args(i + 1))
        Next
        If batch = "" Then Console.WriteLine("psftp stand-in (EvsaTra stubs/psftp): give a batch file with -b") : Return 1
        Dim remote = Directory.GetCurrentDirectory(), local = remote
        For Each line In File.ReadAllLines(batch)
            Dim cmd = line.Trim().Split(" "c)(0).ToLower()
            Dim arg = Here(line.Trim().Substring(cmd.Length).Trim().Trim(""""c))
            Console.WriteLine("psftp> " & line.Trim())
            Try
                Select Case cmd
                    Case "cd" : If Not Directory.Exists(arg) Then Throw New DirectoryNotFoundException(arg)
                        remote = arg
                    Case "lcd" : If Not Directory.Exists(arg) Then Throw New DirectoryNotFoundException(arg)
                        local = arg
                    Case "put" : File.Copy(Path.Combine(local, arg), Path.Combine(remote, Path.GetFileName(arg)), True)
                    Case "mget"
                        Dim found = Directory.GetFiles(remote, arg)
                        If found.Length = 0 Then Throw New FileNotFoundException("no file matches " & arg)
                        For Each f In found
                            File.Copy(f, Path.Combine(local, Path.GetFileName(f)), True)
                        Next
                    Case "quit" : Return 0
                    Case ""
                    Case Else : Throw New NotSupportedException("unknown command " & cmd)
                End Select
            Catch ex As Exception
                Console.WriteLine(ex.Message)
                Return 1
            End Try
        Next
        Return 0
    End Function

    ' The program passes Windows paths; here the folder separator is the machine's own.
    Function Here(p As String) As String
        Return p.Replace("\"c, Path.DirectorySeparatorChar)
    End Function
End Module
