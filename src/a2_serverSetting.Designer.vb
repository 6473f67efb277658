<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class a2_serverSetting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(a2_serverSetting))
        Me.txtHostName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLoginName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSAScommand = New System.Windows.Forms.TextBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSFTPbatfile = New System.Windows.Forms.TextBox()
        Me.lbleditsftp = New System.Windows.Forms.Label()
        Me.lbleditputty = New System.Windows.Forms.Label()
        Me.txtPuttybatfile = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtsftpcommand = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtputtycommand = New System.Windows.Forms.TextBox()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.lbleditsftp2 = New System.Windows.Forms.Label()
        Me.txtSFTPbatfile2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.btndefault = New System.Windows.Forms.Button()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtHostName
        '
        Me.txtHostName.Location = New System.Drawing.Point(15, 61)
        Me.txtHostName.Name = "txtHostName"
        Me.txtHostName.Size = New System.Drawing.Size(332, 20)
        Me.txtHostName.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Host name or IP address"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(350, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Login user name"
        '
        'txtLoginName
        '
        Me.txtLoginName.Location = New System.Drawing.Point(353, 61)
        Me.txtLoginName.Name = "txtLoginName"
        Me.txtLoginName.Size = New System.Drawing.Size(173, 20)
        Me.txtLoginName.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(529, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Password"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(532, 61)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(173, 20)
        Me.txtPassword.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(478, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Default use SFTP (port=22), to use different setting, edit SFTP/Putty command lin" & _
    "e"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 258)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "SAS Command:"
        '
        'txtSAScommand
        '
        Me.txtSAScommand.Location = New System.Drawing.Point(139, 255)
        Me.txtSAScommand.Name = "txtSAScommand"
        Me.txtSAScommand.Size = New System.Drawing.Size(107, 20)
        Me.txtSAScommand.TabIndex = 9
        Me.txtSAScommand.Text = "qbs -q m"
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(353, 520)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(124, 35)
        Me.btnsave.TabIndex = 11
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(252, 258)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Eg: qbs -q m "
        '
        'txtSFTPbatfile
        '
        Me.txtSFTPbatfile.Location = New System.Drawing.Point(15, 175)
        Me.txtSFTPbatfile.Multiline = True
        Me.txtSFTPbatfile.Name = "txtSFTPbatfile"
        Me.txtSFTPbatfile.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSFTPbatfile.Size = New System.Drawing.Size(690, 52)
        Me.txtSFTPbatfile.TabIndex = 14
        '
        'lbleditsftp
        '
        Me.lbleditsftp.AutoSize = True
        Me.lbleditsftp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbleditsftp.Location = New System.Drawing.Point(12, 159)
        Me.lbleditsftp.Name = "lbleditsftp"
        Me.lbleditsftp.Size = New System.Drawing.Size(174, 13)
        Me.lbleditsftp.TabIndex = 15
        Me.lbleditsftp.Text = "View/edit SFTP batch file (Upload) "
        '
        'lbleditputty
        '
        Me.lbleditputty.AutoSize = True
        Me.lbleditputty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbleditputty.Location = New System.Drawing.Point(13, 348)
        Me.lbleditputty.Name = "lbleditputty"
        Me.lbleditputty.Size = New System.Drawing.Size(135, 13)
        Me.lbleditputty.TabIndex = 17
        Me.lbleditputty.Text = "View/edit PuTTY batch file"
        '
        'txtPuttybatfile
        '
        Me.txtPuttybatfile.Location = New System.Drawing.Point(16, 364)
        Me.txtPuttybatfile.Multiline = True
        Me.txtPuttybatfile.Name = "txtPuttybatfile"
        Me.txtPuttybatfile.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPuttybatfile.Size = New System.Drawing.Size(690, 52)
        Me.txtPuttybatfile.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(150, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "View/edit SFTP command line"
        '
        'txtsftpcommand
        '
        Me.txtsftpcommand.Location = New System.Drawing.Point(16, 115)
        Me.txtsftpcommand.Multiline = True
        Me.txtsftpcommand.Name = "txtsftpcommand"
        Me.txtsftpcommand.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtsftpcommand.Size = New System.Drawing.Size(690, 41)
        Me.txtsftpcommand.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 283)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(157, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "View/edit PuTTY command line"
        '
        'txtputtycommand
        '
        Me.txtputtycommand.Location = New System.Drawing.Point(15, 299)
        Me.txtputtycommand.Multiline = True
        Me.txtputtycommand.Name = "txtputtycommand"
        Me.txtputtycommand.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtputtycommand.Size = New System.Drawing.Size(690, 41)
        Me.txtputtycommand.TabIndex = 20
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(485, 520)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(107, 35)
        Me.btnexit.TabIndex = 24
        Me.btnexit.Text = "Refresh"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'lbleditsftp2
        '
        Me.lbleditsftp2.AutoSize = True
        Me.lbleditsftp2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbleditsftp2.Location = New System.Drawing.Point(13, 437)
        Me.lbleditsftp2.Name = "lbleditsftp2"
        Me.lbleditsftp2.Size = New System.Drawing.Size(188, 13)
        Me.lbleditsftp2.TabIndex = 28
        Me.lbleditsftp2.Text = "View/edit SFTP batch file (Download) "
        '
        'txtSFTPbatfile2
        '
        Me.txtSFTPbatfile2.Location = New System.Drawing.Point(16, 453)
        Me.txtSFTPbatfile2.Multiline = True
        Me.txtSFTPbatfile2.Name = "txtSFTPbatfile2"
        Me.txtSFTPbatfile2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSFTPbatfile2.Size = New System.Drawing.Size(690, 61)
        Me.txtSFTPbatfile2.TabIndex = 26
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label7.Location = New System.Drawing.Point(224, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(267, 13)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Step 1:  Use FTP to Upload the SAS program to Server"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label8.Location = New System.Drawing.Point(224, 230)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(305, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Step 2:  Use PuTTY Login to Server and Run the SAS program"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label11.Location = New System.Drawing.Point(224, 419)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(253, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Step 3:  Use FTP to Download the SAS Output Files"
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(598, 520)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(107, 35)
        Me.btnclose.TabIndex = 32
        Me.btnclose.Text = "Close"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'btndefault
        '
        Me.btndefault.Location = New System.Drawing.Point(16, 520)
        Me.btndefault.Name = "btndefault"
        Me.btndefault.Size = New System.Drawing.Size(107, 35)
        Me.btndefault.TabIndex = 33
        Me.btndefault.Text = "Default"
        Me.btndefault.UseVisualStyleBackColor = True
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(675, 9)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(30, 26)
        Me.btnaboutme.TabIndex = 372
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'a2_serverSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(730, 574)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.btndefault)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lbleditsftp2)
        Me.Controls.Add(Me.txtSFTPbatfile2)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtputtycommand)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtsftpcommand)
        Me.Controls.Add(Me.lbleditputty)
        Me.Controls.Add(Me.txtPuttybatfile)
        Me.Controls.Add(Me.lbleditsftp)
        Me.Controls.Add(Me.txtSFTPbatfile)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSAScommand)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLoginName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtHostName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "a2_serverSetting"
        Me.Text = "Set up SFTP/Putty and Server SAS call"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtHostName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLoginName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSAScommand As System.Windows.Forms.TextBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSFTPbatfile As System.Windows.Forms.TextBox
    Friend WithEvents lbleditsftp As System.Windows.Forms.Label
    Friend WithEvents lbleditputty As System.Windows.Forms.Label
    Friend WithEvents txtPuttybatfile As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtsftpcommand As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtputtycommand As System.Windows.Forms.TextBox
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents lbleditsftp2 As System.Windows.Forms.Label
    Friend WithEvents txtSFTPbatfile2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents btndefault As System.Windows.Forms.Button
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
End Class
