<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class a0
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(a0))
        Me.btnstart = New System.Windows.Forms.Button()
        Me.chkrunpcsas = New System.Windows.Forms.CheckBox()
        Me.txtsasfname = New System.Windows.Forms.TextBox()
        Me.btnbrowse = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.chkunixsas = New System.Windows.Forms.CheckBox()
        Me.wblogin = New System.Windows.Forms.WebBrowser()
        Me.btnSetupUnix = New System.Windows.Forms.Button()
        Me.wbterm = New System.Windows.Forms.WebBrowser()
        Me.wb = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'btnstart
        '
        Me.btnstart.BackColor = System.Drawing.Color.Linen
        Me.btnstart.Enabled = False
        Me.btnstart.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnstart.Location = New System.Drawing.Point(402, 401)
        Me.btnstart.Margin = New System.Windows.Forms.Padding(4)
        Me.btnstart.Name = "btnstart"
        Me.btnstart.Size = New System.Drawing.Size(311, 68)
        Me.btnstart.TabIndex = 0
        Me.btnstart.Text = "Start"
        Me.btnstart.UseVisualStyleBackColor = False
        '
        'chkrunpcsas
        '
        Me.chkrunpcsas.AutoSize = True
        Me.chkrunpcsas.Location = New System.Drawing.Point(20, 315)
        Me.chkrunpcsas.Margin = New System.Windows.Forms.Padding(4)
        Me.chkrunpcsas.Name = "chkrunpcsas"
        Me.chkrunpcsas.Size = New System.Drawing.Size(285, 21)
        Me.chkrunpcsas.TabIndex = 11
        Me.chkrunpcsas.Text = "Run SAS in this PC. The SAS.EXE file is:"
        Me.chkrunpcsas.UseVisualStyleBackColor = True
        '
        'txtsasfname
        '
        Me.txtsasfname.Location = New System.Drawing.Point(20, 344)
        Me.txtsasfname.Margin = New System.Windows.Forms.Padding(4)
        Me.txtsasfname.Name = "txtsasfname"
        Me.txtsasfname.Size = New System.Drawing.Size(601, 22)
        Me.txtsasfname.TabIndex = 12
        '
        'btnbrowse
        '
        Me.btnbrowse.BackColor = System.Drawing.SystemColors.Control
        Me.btnbrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnbrowse.ForeColor = System.Drawing.Color.Black
        Me.btnbrowse.Location = New System.Drawing.Point(629, 339)
        Me.btnbrowse.Margin = New System.Windows.Forms.Padding(4)
        Me.btnbrowse.Name = "btnbrowse"
        Me.btnbrowse.Size = New System.Drawing.Size(84, 31)
        Me.btnbrowse.TabIndex = 13
        Me.btnbrowse.Text = "Browse"
        Me.btnbrowse.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'chkunixsas
        '
        Me.chkunixsas.AutoSize = True
        Me.chkunixsas.Location = New System.Drawing.Point(20, 401)
        Me.chkunixsas.Margin = New System.Windows.Forms.Padding(4)
        Me.chkunixsas.Name = "chkunixsas"
        Me.chkunixsas.Size = New System.Drawing.Size(179, 21)
        Me.chkunixsas.TabIndex = 16
        Me.chkunixsas.Text = "Run SAS in Unix Server"
        Me.chkunixsas.UseVisualStyleBackColor = True
        '
        'wblogin
        '
        Me.wblogin.Location = New System.Drawing.Point(207, 374)
        Me.wblogin.Margin = New System.Windows.Forms.Padding(4)
        Me.wblogin.MinimumSize = New System.Drawing.Size(27, 25)
        Me.wblogin.Name = "wblogin"
        Me.wblogin.ScrollBarsEnabled = False
        Me.wblogin.Size = New System.Drawing.Size(27, 25)
        Me.wblogin.TabIndex = 17
        Me.wblogin.Visible = False
        '
        'btnSetupUnix
        '
        Me.btnSetupUnix.Location = New System.Drawing.Point(20, 430)
        Me.btnSetupUnix.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSetupUnix.Name = "btnSetupUnix"
        Me.btnSetupUnix.Size = New System.Drawing.Size(284, 31)
        Me.btnSetupUnix.TabIndex = 22
        Me.btnSetupUnix.Text = "Setup SFTP/Putty Connections"
        Me.btnSetupUnix.UseVisualStyleBackColor = True
        '
        'wbterm
        '
        Me.wbterm.Location = New System.Drawing.Point(3, 6)
        Me.wbterm.Margin = New System.Windows.Forms.Padding(4)
        Me.wbterm.MinimumSize = New System.Drawing.Size(27, 25)
        Me.wbterm.Name = "wbterm"
        Me.wbterm.ScrollBarsEnabled = False
        Me.wbterm.Size = New System.Drawing.Size(735, 301)
        Me.wbterm.TabIndex = 94
        '
        'wb
        '
        Me.wb.Location = New System.Drawing.Point(130, 476)
        Me.wb.Margin = New System.Windows.Forms.Padding(4)
        Me.wb.MinimumSize = New System.Drawing.Size(27, 25)
        Me.wb.Name = "wb"
        Me.wb.ScrollBarsEnabled = False
        Me.wb.Size = New System.Drawing.Size(224, 25)
        Me.wb.TabIndex = 95
        Me.wb.Visible = False
        '
        'a0
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(742, 509)
        Me.Controls.Add(Me.wb)
        Me.Controls.Add(Me.wbterm)
        Me.Controls.Add(Me.btnSetupUnix)
        Me.Controls.Add(Me.wblogin)
        Me.Controls.Add(Me.chkunixsas)
        Me.Controls.Add(Me.btnbrowse)
        Me.Controls.Add(Me.txtsasfname)
        Me.Controls.Add(Me.chkrunpcsas)
        Me.Controls.Add(Me.btnstart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "a0"
        Me.Text = "Welcome to EvsaTra: Simple & Powerful Statistical Analyzer!"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnstart As System.Windows.Forms.Button
    Friend WithEvents chkrunpcsas As System.Windows.Forms.CheckBox
    Friend WithEvents txtsasfname As System.Windows.Forms.TextBox
    Friend WithEvents btnbrowse As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkunixsas As System.Windows.Forms.CheckBox
    Friend WithEvents wblogin As System.Windows.Forms.WebBrowser
    Friend WithEvents btnSetupUnix As System.Windows.Forms.Button
    Friend WithEvents wbterm As System.Windows.Forms.WebBrowser
    Friend WithEvents wb As System.Windows.Forms.WebBrowser
End Class
