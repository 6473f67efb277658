' Stand-in for WinSCP 4.25 (menu UX_winscp425): a plain stand-in that says what it is and exits.
Module WinScp
    Sub Main()
        Console.WriteLine("winscp425 stand-in (EvsaTra stubs/winscp425): no WinSCP here; the UNIX SAS server is a folder on this machine (stubs/README.md).")
    End Sub
End Module
