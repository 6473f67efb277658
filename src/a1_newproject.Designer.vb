<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class a1_newproject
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(a1_newproject))
        Me.txtssdname = New System.Windows.Forms.ComboBox()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.btnopen = New System.Windows.Forms.Button()
        Me.btnbrowsewkpath = New System.Windows.Forms.Button()
        Me.lblssdname = New System.Windows.Forms.Label()
        Me.txtwkpath = New System.Windows.Forms.TextBox()
        Me.lblwkpath = New System.Windows.Forms.Label()
        Me.txtprojdesp = New System.Windows.Forms.TextBox()
        Me.lblprojdesp = New System.Windows.Forms.Label()
        Me.txtprojname = New System.Windows.Forms.TextBox()
        Me.lblprojname = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblRrun = New System.Windows.Forms.Label()
        Me.btntxtformat = New System.Windows.Forms.Button()
        Me.btnuploadSASdstprogram = New System.Windows.Forms.Button()
        Me.btndownloaddstfile = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnbrowsedata = New System.Windows.Forms.Button()
        Me.btncreate = New System.Windows.Forms.Button()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.newprojinfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtssdname
        '
        Me.txtssdname.FormattingEnabled = True
        Me.txtssdname.Location = New System.Drawing.Point(19, 69)
        Me.txtssdname.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtssdname.Name = "txtssdname"
        Me.txtssdname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtssdname.Size = New System.Drawing.Size(772, 24)
        Me.txtssdname.TabIndex = 4
        '
        'btncancel
        '
        Me.btncancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncancel.Location = New System.Drawing.Point(737, 386)
        Me.btncancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(147, 52)
        Me.btncancel.TabIndex = 7
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'btnopen
        '
        Me.btnopen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnopen.Location = New System.Drawing.Point(564, 386)
        Me.btnopen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnopen.Name = "btnopen"
        Me.btnopen.Size = New System.Drawing.Size(165, 52)
        Me.btnopen.TabIndex = 6
        Me.btnopen.Text = "Open"
        Me.btnopen.UseVisualStyleBackColor = True
        '
        'btnbrowsewkpath
        '
        Me.btnbrowsewkpath.Location = New System.Drawing.Point(801, 202)
        Me.btnbrowsewkpath.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnbrowsewkpath.Name = "btnbrowsewkpath"
        Me.btnbrowsewkpath.Size = New System.Drawing.Size(83, 28)
        Me.btnbrowsewkpath.TabIndex = 3
        Me.btnbrowsewkpath.Text = "Browse"
        Me.btnbrowsewkpath.UseVisualStyleBackColor = True
        '
        'lblssdname
        '
        Me.lblssdname.AutoSize = True
        Me.lblssdname.Location = New System.Drawing.Point(15, 49)
        Me.lblssdname.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblssdname.Name = "lblssdname"
        Me.lblssdname.Size = New System.Drawing.Size(259, 17)
        Me.lblssdname.TabIndex = 20
        Me.lblssdname.Text = "Data file (.sas7bdat, .xls, .csv, .txt, .dat):"
        '
        'txtwkpath
        '
        Me.txtwkpath.Location = New System.Drawing.Point(19, 206)
        Me.txtwkpath.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtwkpath.Name = "txtwkpath"
        Me.txtwkpath.Size = New System.Drawing.Size(772, 22)
        Me.txtwkpath.TabIndex = 2
        '
        'lblwkpath
        '
        Me.lblwkpath.AutoSize = True
        Me.lblwkpath.Location = New System.Drawing.Point(15, 186)
        Me.lblwkpath.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblwkpath.Name = "lblwkpath"
        Me.lblwkpath.Size = New System.Drawing.Size(420, 17)
        Me.lblwkpath.TabIndex = 19
        Me.lblwkpath.Text = "Working directory  (the location where all outputs will be saved in)"
        '
        'txtprojdesp
        '
        Me.txtprojdesp.Location = New System.Drawing.Point(257, 276)
        Me.txtprojdesp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtprojdesp.Name = "txtprojdesp"
        Me.txtprojdesp.Size = New System.Drawing.Size(625, 22)
        Me.txtprojdesp.TabIndex = 1
        '
        'lblprojdesp
        '
        Me.lblprojdesp.AutoSize = True
        Me.lblprojdesp.Location = New System.Drawing.Point(253, 256)
        Me.lblprojdesp.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblprojdesp.Name = "lblprojdesp"
        Me.lblprojdesp.Size = New System.Drawing.Size(129, 17)
        Me.lblprojdesp.TabIndex = 17
        Me.lblprojdesp.Text = "Project description:"
        '
        'txtprojname
        '
        Me.txtprojname.Location = New System.Drawing.Point(19, 276)
        Me.txtprojname.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtprojname.Name = "txtprojname"
        Me.txtprojname.Size = New System.Drawing.Size(128, 22)
        Me.txtprojname.TabIndex = 0
        '
        'lblprojname
        '
        Me.lblprojname.AutoSize = True
        Me.lblprojname.Location = New System.Drawing.Point(15, 256)
        Me.lblprojname.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblprojname.Name = "lblprojname"
        Me.lblprojname.Size = New System.Drawing.Size(95, 17)
        Me.lblprojname.TabIndex = 14
        Me.lblprojname.Text = "Project name:"
        '
        'lblRrun
        '
        Me.lblRrun.AutoSize = True
        Me.lblRrun.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRrun.ForeColor = System.Drawing.Color.Red
        Me.lblRrun.Location = New System.Drawing.Point(703, 335)
        Me.lblRrun.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRrun.Name = "lblRrun"
        Me.lblRrun.Size = New System.Drawing.Size(168, 20)
        Me.lblRrun.TabIndex = 24
        Me.lblRrun.Text = "Running, please wait!"
        '
        'btntxtformat
        '
        Me.btntxtformat.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btntxtformat.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.btntxtformat.Location = New System.Drawing.Point(472, 122)
        Me.btntxtformat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btntxtformat.Name = "btntxtformat"
        Me.btntxtformat.Size = New System.Drawing.Size(276, 27)
        Me.btntxtformat.TabIndex = 33
        Me.btntxtformat.Text = ">> Format text file"
        Me.btntxtformat.UseVisualStyleBackColor = True
        '
        'btnuploadSASdstprogram
        '
        Me.btnuploadSASdstprogram.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnuploadSASdstprogram.Location = New System.Drawing.Point(19, 350)
        Me.btnuploadSASdstprogram.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnuploadSASdstprogram.Name = "btnuploadSASdstprogram"
        Me.btnuploadSASdstprogram.Size = New System.Drawing.Size(364, 41)
        Me.btnuploadSASdstprogram.TabIndex = 36
        Me.btnuploadSASdstprogram.Text = "Upload && run SAS code for creating .dst file"
        Me.btnuploadSASdstprogram.UseVisualStyleBackColor = True
        '
        'btndownloaddstfile
        '
        Me.btndownloaddstfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndownloaddstfile.Location = New System.Drawing.Point(19, 398)
        Me.btndownloaddstfile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btndownloaddstfile.Name = "btndownloaddstfile"
        Me.btndownloaddstfile.Size = New System.Drawing.Size(364, 41)
        Me.btndownloaddstfile.TabIndex = 37
        Me.btndownloaddstfile.Text = "Download and open the .dst file"
        Me.btndownloaddstfile.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(156, 279)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 17)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = ".ini"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnbrowsedata
        '
        Me.btnbrowsedata.Location = New System.Drawing.Point(801, 66)
        Me.btnbrowsedata.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnbrowsedata.Name = "btnbrowsedata"
        Me.btnbrowsedata.Size = New System.Drawing.Size(84, 28)
        Me.btnbrowsedata.TabIndex = 42
        Me.btnbrowsedata.Text = "Browse "
        Me.btnbrowsedata.UseVisualStyleBackColor = True
        '
        'btncreate
        '
        Me.btncreate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btncreate.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.btncreate.Location = New System.Drawing.Point(120, 121)
        Me.btncreate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btncreate.Name = "btncreate"
        Me.btncreate.Size = New System.Drawing.Size(276, 28)
        Me.btncreate.TabIndex = 43
        Me.btncreate.Text = "Create a dataset by Copy && Paste"
        Me.btncreate.UseVisualStyleBackColor = True
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(844, 15)
        Me.btnaboutme.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(40, 32)
        Me.btnaboutme.TabIndex = 371
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.newprojinfo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 525)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(917, 25)
        Me.StatusStrip1.TabIndex = 374
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'newprojinfo
        '
        Me.newprojinfo.Name = "newprojinfo"
        Me.newprojinfo.Size = New System.Drawing.Size(135, 20)
        Me.newprojinfo.Text = "Open new data file"
        '
        'a1_newproject
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(917, 550)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.btncreate)
        Me.Controls.Add(Me.btnbrowsedata)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btndownloaddstfile)
        Me.Controls.Add(Me.btnuploadSASdstprogram)
        Me.Controls.Add(Me.btntxtformat)
        Me.Controls.Add(Me.lblRrun)
        Me.Controls.Add(Me.txtssdname)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnopen)
        Me.Controls.Add(Me.btnbrowsewkpath)
        Me.Controls.Add(Me.lblssdname)
        Me.Controls.Add(Me.txtwkpath)
        Me.Controls.Add(Me.lblwkpath)
        Me.Controls.Add(Me.txtprojdesp)
        Me.Controls.Add(Me.lblprojdesp)
        Me.Controls.Add(Me.txtprojname)
        Me.Controls.Add(Me.lblprojname)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.Name = "a1_newproject"
        Me.Text = "Open a new data"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtssdname As System.Windows.Forms.ComboBox
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents btnopen As System.Windows.Forms.Button
    Friend WithEvents btnbrowsewkpath As System.Windows.Forms.Button
    Friend WithEvents lblssdname As System.Windows.Forms.Label
    Friend WithEvents txtwkpath As System.Windows.Forms.TextBox
    Friend WithEvents lblwkpath As System.Windows.Forms.Label
    Friend WithEvents txtprojdesp As System.Windows.Forms.TextBox
    Friend WithEvents lblprojdesp As System.Windows.Forms.Label
    Friend WithEvents txtprojname As System.Windows.Forms.TextBox
    Friend WithEvents lblprojname As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblRrun As System.Windows.Forms.Label
    Friend WithEvents btntxtformat As System.Windows.Forms.Button
    Friend WithEvents btnuploadSASdstprogram As System.Windows.Forms.Button
    Friend WithEvents btndownloaddstfile As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnbrowsedata As System.Windows.Forms.Button
    Friend WithEvents btncreate As System.Windows.Forms.Button
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents newprojinfo As System.Windows.Forms.ToolStripStatusLabel
End Class
