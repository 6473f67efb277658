''' <summary>
''' Holds the connection settings (host, login, password, SFTP and remote-run command templates, and
''' the remote SAS command) and turns them into command lines and temporary batch files for
''' uploading a program, running it remotely and downloading its output. The getters replace
''' [hostname], [user] and [password] placeholders in the command templates, and the wrt* functions
''' replace [ssdpath], [sasprogram.sas], [sascommand], [workpath] and [outputfilename] in the batch
''' templates before writing them under the ApplicationData folder. formload fills the text boxes
''' from the config file, then puts the built-in template into any box still blank. btnsave writes
''' the boxes back in the same fixed line order. Closing the form only hides it, so the same
''' instance and its values stay in use.
''' </summary>
Public Class a2_serverSetting
    ''' <summary>
    ''' Returns "" when the password, host, login or upload batch template is blank, so callers can
    ''' test for "" before running anything. The upload template must be filled even though only the
    ''' command template is used here. For example, with user u1 and host srv, "[user]@[hostname]"
    ''' becomes "u1@srv".
    ''' </summary>
    Public Function getsftpcommand()

        If txtPassword.Text.Trim = "" Then
            Return ""
        End If

        If txtHostName.Text.Trim = "" Then
            Return ""
        End If
        If txtLoginName.Text.Trim = "" Then
            Return ""
        End If

        If txtSFTPbatfile.Text.Trim = "" Then
            Return ""
        End If
        Dim tmp As String = txtsftpcommand.Text.Trim

        tmp = tmp.Replace("[hostname]", txtHostName.Text.Trim)
        tmp = tmp.Replace("[user]", txtLoginName.Text.Trim)
        ' Only the password is quoted, because it is the one value that may hold spaces, quotes or
        ' backslashes.
        tmp = tmp.Replace("[password]", quoteArg(txtPassword.Text.Trim))
        Return tmp
    End Function

    ''' <summary>
    ''' Wraps s in double quotes so that it reaches the called program as one argument, escaping
    ''' embedded quotes and backslashes under the usual Windows argument-splitting rules.
    ''' </summary>
    Private Function quoteArg(ByVal s As String) As String
        ' Each run of backslashes before a quote is doubled and the quote is escaped, e.g. a"b
        ' becomes a\"b and a\"b becomes a\\\"b.
        s = System.Text.RegularExpressions.Regex.Replace(s, "(\\*)""", "$1$1\""")
        ' Trailing backslashes are doubled so that they cannot escape the closing quote added
        ' next, e.g. pa\ ends up as "pa\\".
        s = System.Text.RegularExpressions.Regex.Replace(s, "(\\+)$", "$1$1")
        Return Chr(34) + s + Chr(34)
    End Function

    ''' <summary>
    ''' Returns False without writing anything when a required setting is blank, and True once the
    ''' file has been written. No quotes are added to either argument.
    ''' </summary>
    Public Function wrtsftpuploadbatfile(ByVal sasfileFullName As String, ByVal unixpath As String)
        If txtPassword.Text.Trim = "" Then
            Return False
        End If

        If txtHostName.Text.Trim = "" Then
            Return False
        End If
        If txtLoginName.Text.Trim = "" Then
            Return False
        End If

        If txtSFTPbatfile.Text.Trim = "" Then
            Return False
        End If

        Dim tmp As String = txtSFTPbatfile.Text.Trim
        tmp = tmp.Replace("[ssdpath]", unixpath)
        tmp = tmp.Replace("[sasprogram.sas]", sasfileFullName)


        ' The download batch writer uses this same file name, and the default SFTP command passes
        ' it with -b, so a command runs whichever batch was written last. Each write must be
        ' followed by its run before the other writer is called. StreamWriter overwrites any
        ' existing file.
        Dim filename As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra\tmpsftp.bat"
        Dim sw As New System.IO.StreamWriter(filename)
        sw.WriteLine(tmp)
        sw.Close()
        Return True
    End Function

    ''' <summary>
    ''' Same checks and placeholder handling as getsftpcommand, but for the remote-run command, and
    ''' it requires the remote-run batch template to be filled.
    ''' </summary>
    Public Function getputtycommand()

        If txtPassword.Text.Trim = "" Then
            Return ""
        End If

        If txtHostName.Text.Trim = "" Then
            Return ""
        End If
        If txtLoginName.Text.Trim = "" Then
            Return ""
        End If

        If txtPuttybatfile.Text.Trim = "" Then
            Return ""
        End If
        Dim tmp As String = txtputtycommand.Text.Trim

        tmp = tmp.Replace("[hostname]", txtHostName.Text.Trim)
        tmp = tmp.Replace("[user]", txtLoginName.Text.Trim)
        tmp = tmp.Replace("[password]", quoteArg(txtPassword.Text.Trim))
        Return tmp
    End Function

    ''' <summary>
    ''' Also requires the SAS command. The batch is written to the file the default remote-run
    ''' command passes with -m.
    ''' </summary>
    Public Function wrtputtybatfile(ByVal sasfileName As String, ByVal unixpath As String)
        If txtPassword.Text.Trim = "" Then
            Return False
        End If

        If txtHostName.Text.Trim = "" Then
            Return False
        End If
        If txtLoginName.Text.Trim = "" Then
            Return False
        End If

        If txtPuttybatfile.Text.Trim = "" Then
            Return False
        End If

        If txtSAScommand.Text.Trim = "" Then
            Return False
        End If

        Dim tmp As String = txtPuttybatfile.Text.Trim
        tmp = tmp.Replace("[ssdpath]", unixpath)
        ' [sascommand] is replaced before [sasprogram.sas], so a SAS command that itself contains
        ' [sasprogram.sas] would also receive the file name.
        tmp = tmp.Replace("[sascommand]", txtSAScommand.Text.Trim)
        tmp = tmp.Replace("[sasprogram.sas]", sasfileName)

        Dim filename As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra\tmpputty.bat"
        Dim sw As New System.IO.StreamWriter(filename)
        sw.WriteLine(tmp)
        sw.Close()
        Return True
    End Function

    ''' <summary>
    ''' Fills the download template, in which the default runs lcd to the local work path and then
    ''' mget on the output file name.
    ''' </summary>
    Public Function wrtsftpdownloadbatfile(ByVal outputfileName As String, ByVal workpath As String, ByVal unixpath As String)
        If txtPassword.Text.Trim = "" Then
            Return False
        End If

        If txtHostName.Text.Trim = "" Then
            Return False
        End If
        If txtLoginName.Text.Trim = "" Then
            Return False
        End If

        If txtSFTPbatfile2.Text.Trim = "" Then
            Return False
        End If

        Dim tmp As String = txtSFTPbatfile2.Text.Trim
        tmp = tmp.Replace("[ssdpath]", unixpath)
        ' The local work path is quoted so that a Windows path with spaces stays one argument. The
        ' remote path and file name are inserted as given.
        tmp = tmp.Replace("[workpath]", Chr(34) + workpath + Chr(34))
        tmp = tmp.Replace("[outputfilename]", outputfileName)
        Dim filename As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra\tmpsftp.bat"
        Dim sw As New System.IO.StreamWriter(filename)
        sw.WriteLine(tmp)
        sw.Close()
        Return True
    End Function

    ''' <summary>
    ''' Saves only when every box is filled, showing a message for the first blank one it finds.
    ''' </summary>
    Private Sub btnsave_Click(sender As System.Object, e As System.EventArgs) Handles btnsave.Click

        If txtHostName.Text.Trim = "" Then
            MsgBox("Missing host name!")
            Exit Sub
        End If
        If txtLoginName.Text.Trim = "" Then
            MsgBox("Missing login name!")
            Exit Sub
        End If
        If txtPassword.Text.Trim = "" Then
            MsgBox("Missing password!")
            Exit Sub
        End If
        If txtsftpcommand.Text.Trim = "" Or txtSFTPbatfile.Text.Trim = "" Or txtSFTPbatfile2.Text.Trim = "" Then
            MsgBox("Missing sftp command or bat file text!")
            Exit Sub
        End If

        If txtputtycommand.Text.Trim = "" Or txtPuttybatfile.Text.Trim = "" Then
            MsgBox("Missing putty command or bat file text!")
            Exit Sub
        End If

        If txtSAScommand.Text.Trim = "" Then
            MsgBox("Missing SAS command in unix!")
            Exit Sub
        End If


        ' The order of lines here must match the order in which formload reads them back. Adding
        ' or moving a setting means changing both places.
        Dim filename As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra\EvsaTra.cfg"
        Dim sw As New System.IO.StreamWriter(filename)
        sw.WriteLine(txtHostName.Text.Trim)
        sw.WriteLine(txtLoginName.Text.Trim)

        ' The password is stored through transEmailPassword, and formload reads it back through
        ' reverseEmailPassword.
        sw.WriteLine(transEmailPassword(txtPassword.Text.Trim))

        sw.WriteLine(txtsftpcommand.Text.Trim)
        ' Line breaks inside a batch template are turned into Chr(0) so that each template takes
        ' up one line of the config file. formload turns them back into vbCrLf.
        sw.WriteLine(txtSFTPbatfile.Text.Trim.Replace(vbCrLf, Chr(0)))
        sw.WriteLine(txtputtycommand.Text.Trim)
        sw.WriteLine(txtPuttybatfile.Text.Trim.Replace(vbCrLf, Chr(0)))
        sw.WriteLine(txtSFTPbatfile2.Text.Trim.Replace(vbCrLf, Chr(0)))
        sw.WriteLine(txtSAScommand.Text.Trim)
        sw.Close()
        ' Marks the settings as available for the rest of the program and hides this form instead
        ' of closing it.
        a0.readServerSettingPassed = True
        Me.Hide()
        a0.TopMost = True
    End Sub

    ''' <summary>
    ''' The config file is read only while the host box is blank, so calling this again after a load
    ''' or an edit keeps the values on screen.
    ''' </summary>
    Public Sub formload()
        a0.TopMost = False
        ' Any error while reading is skipped and execution goes on with the next statement, so a
        ' short or damaged config file still leaves the default templates below to fill the blank
        ' boxes.
        On Error Resume Next
        If txtHostName.Text.Trim = "" Then
            Dim t As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra\EvsaTra.cfg"
            If System.IO.File.Exists(t) Then

                Dim fh As New System.IO.StreamReader(t)

                txtHostName.Text = fh.ReadLine
                txtLoginName.Text = fh.ReadLine

                txtPassword.Text = reverseEmailPassword(fh.ReadLine)

                txtsftpcommand.Text = fh.ReadLine
                txtSFTPbatfile.Text = Replace(fh.ReadLine, Chr(0), vbCrLf)
                txtputtycommand.Text = fh.ReadLine
                txtPuttybatfile.Text = Replace(fh.ReadLine, Chr(0), vbCrLf)
                txtSFTPbatfile2.Text = Replace(fh.ReadLine, Chr(0), vbCrLf)
                txtSAScommand.Text = fh.ReadLine

                a0.readServerSettingPassed = True
                fh.Close()

            End If


        End If

        ' Each default is applied only to a box that is still blank after loading. The default
        ' commands point at executables and batch files inside the ApplicationData folder.
        If txtsftpcommand.Text.Trim = "" Then
            Dim tmp As String = Chr(34) + Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra\psftp.exe" + Chr(34)
            tmp = tmp + " -pw [password] [user]@[hostname] -P 22 -b "
            tmp = tmp + Chr(34) + Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra\tmpsftp.bat" + Chr(34)

            txtsftpcommand.Text = tmp

        End If

        If txtSFTPbatfile.Text.Trim = "" Then
            Dim tmp As String = "cd [ssdpath]"
            tmp = tmp + vbCrLf + "put [sasprogram.sas]"
            tmp = tmp + vbCrLf + "quit"
            txtSFTPbatfile.Text = tmp
        End If

        If txtSFTPbatfile2.Text = "" Then
            Dim tmp As String = "cd [ssdpath]"
            tmp = tmp + vbCrLf + "lcd [workpath]"
            tmp = tmp + vbCrLf + "mget [outputfilename]"
            tmp = tmp + vbCrLf + "quit"
            txtSFTPbatfile2.Text = tmp
        End If
        If txtputtycommand.Text.Trim = "" Then
            Dim tmp As String = Chr(34) + Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra\putty.exe" + Chr(34)
            tmp = tmp + " -ssh -l [user] [hostname] -pw [password] -P 22 -m "
            tmp = tmp + Chr(34) + Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra\tmpputty.bat" + Chr(34)
            txtputtycommand.Text = tmp
        End If
        If txtSAScommand.Text.Trim = "" Then
            txtSAScommand.Text = "qbs -q m"
        End If


        If txtPuttybatfile.Text.Trim = "" Then
            Dim tmp As String = "cd [ssdpath]"
            tmp = tmp + vbCrLf + "[sascommand] [sasprogram.sas]"
            tmp = tmp + vbCrLf + "quit"
            txtPuttybatfile.Text = tmp

        End If

    End Sub

    Private Sub btnexit_Click(sender As System.Object, e As System.EventArgs) Handles btnexit.Click
        refreshForm(Me)
    End Sub

    Private Sub a2_serverSetting_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Call formload()
    End Sub

    Private Sub btnclose_Click(sender As System.Object, e As System.EventArgs) Handles btnclose.Click
        Me.Hide()
        a0.TopMost = True
    End Sub

    ''' <summary>
    ''' Closing is cancelled and the form is hidden instead, which keeps this instance and its
    ''' loaded values for later calls from the main form.
    ''' </summary>
    Private Sub form_close(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        e.Cancel = True
        Me.Hide()
        a0.TopMost = True

    End Sub



    ''' <summary>
    ''' Resets all command and batch templates and the SAS command to the built-in defaults, leaving
    ''' host, login and password unchanged. Nothing is saved until btnsave is clicked.
    ''' </summary>
    Private Sub btndefault_Click(sender As System.Object, e As System.EventArgs) Handles btndefault.Click

        Dim tmp As String = Chr(34) + Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra\psftp.exe" + Chr(34)
        tmp = tmp + " -pw [password] [user]@[hostname] -P 22 -b "
        tmp = tmp + Chr(34) + Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra\tmpsftp.bat" + Chr(34)

        txtsftpcommand.Text = tmp


        Dim tmp2 As String = "cd [ssdpath]"
        tmp2 = tmp2 + vbCrLf + "put [sasprogram.sas]"
        tmp2 = tmp2 + vbCrLf + "quit"
        txtSFTPbatfile.Text = tmp2

        tmp2 = "cd [ssdpath]"
        tmp2 = tmp2 + vbCrLf + "lcd [workpath]"
        tmp2 = tmp2 + vbCrLf + "mget [outputfilename]"
        tmp2 = tmp2 + vbCrLf + "quit"
        txtSFTPbatfile2.Text = tmp2

        tmp = Chr(34) + Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra\putty.exe" + Chr(34)
        tmp = tmp + " -ssh -l [user] [hostname] -pw [password] -P 22 -m "
        tmp = tmp + Chr(34) + Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\EvsaTra\tmpputty.bat" + Chr(34)
        txtputtycommand.Text = tmp

        txtSAScommand.Text = "qbs -q m"

        tmp = "cd [ssdpath]"
        tmp = tmp + vbCrLf + "[sascommand] [sasprogram.sas]"
        tmp = tmp + vbCrLf + "quit"
        txtPuttybatfile.Text = tmp


    End Sub

    Private Sub btnaboutme_Click(sender As System.Object, e As System.EventArgs) Handles btnaboutme.Click

        ' The form's name is passed as the help key.
        showHelp(Me.Name.ToString.Trim)
    End Sub
End Class
