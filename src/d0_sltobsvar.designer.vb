<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class d0_sltobsvar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(d0_sltobsvar))
        Me.chkallobs = New System.Windows.Forms.CheckBox()
        Me.cbxid = New System.Windows.Forms.ComboBox()
        Me.lblid = New System.Windows.Forms.Label()
        Me.chksltobs = New System.Windows.Forms.CheckBox()
        Me.chksltvar = New System.Windows.Forms.CheckBox()
        Me.chkallvar = New System.Windows.Forms.CheckBox()
        Me.txtoutput = New System.Windows.Forms.TextBox()
        Me.lbloutput = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.txttitle = New System.Windows.Forms.Label()
        Me.rbntxt = New System.Windows.Forms.RadioButton()
        Me.rbnhtml = New System.Windows.Forms.RadioButton()
        Me.rbnssd = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbloutputext = New System.Windows.Forms.Label()
        Me.rbnepd = New System.Windows.Forms.RadioButton()
        Me.btnview = New System.Windows.Forms.Button()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkallobs
        '
        Me.chkallobs.AutoSize = True
        Me.chkallobs.Checked = True
        Me.chkallobs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkallobs.Location = New System.Drawing.Point(17, 65)
        Me.chkallobs.Name = "chkallobs"
        Me.chkallobs.Size = New System.Drawing.Size(83, 19)
        Me.chkallobs.TabIndex = 0
        Me.chkallobs.Text = "all records"
        Me.chkallobs.UseVisualStyleBackColor = True
        '
        'cbxid
        '
        Me.cbxid.AllowDrop = True
        Me.cbxid.FormattingEnabled = True
        Me.cbxid.Location = New System.Drawing.Point(326, 171)
        Me.cbxid.Name = "cbxid"
        Me.cbxid.Size = New System.Drawing.Size(231, 21)
        Me.cbxid.TabIndex = 198
        Me.cbxid.TabStop = False
        '
        'lblid
        '
        Me.lblid.AutoSize = True
        Me.lblid.Location = New System.Drawing.Point(326, 155)
        Me.lblid.Name = "lblid"
        Me.lblid.Size = New System.Drawing.Size(190, 15)
        Me.lblid.TabIndex = 199
        Me.lblid.Text = "ID (subject identification variable):"
        '
        'chksltobs
        '
        Me.chksltobs.AutoSize = True
        Me.chksltobs.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chksltobs.Location = New System.Drawing.Point(132, 65)
        Me.chksltobs.Name = "chksltobs"
        Me.chksltobs.Size = New System.Drawing.Size(127, 19)
        Me.chksltobs.TabIndex = 200
        Me.chksltobs.Text = "Select/sort records"
        Me.chksltobs.UseVisualStyleBackColor = True
        '
        'chksltvar
        '
        Me.chksltvar.AutoSize = True
        Me.chksltvar.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.chksltvar.Location = New System.Drawing.Point(132, 108)
        Me.chksltvar.Name = "chksltvar"
        Me.chksltvar.Size = New System.Drawing.Size(135, 19)
        Me.chksltvar.TabIndex = 202
        Me.chksltvar.Text = "Select/sort variables"
        Me.chksltvar.UseVisualStyleBackColor = True
        '
        'chkallvar
        '
        Me.chkallvar.AutoSize = True
        Me.chkallvar.Checked = True
        Me.chkallvar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkallvar.Location = New System.Drawing.Point(17, 108)
        Me.chkallvar.Name = "chkallvar"
        Me.chkallvar.Size = New System.Drawing.Size(91, 19)
        Me.chkallvar.TabIndex = 201
        Me.chkallvar.Text = "all variables"
        Me.chkallvar.UseVisualStyleBackColor = True
        '
        'txtoutput
        '
        Me.txtoutput.Location = New System.Drawing.Point(326, 230)
        Me.txtoutput.Name = "txtoutput"
        Me.txtoutput.Size = New System.Drawing.Size(231, 20)
        Me.txtoutput.TabIndex = 203
        '
        'lbloutput
        '
        Me.lbloutput.AutoSize = True
        Me.lbloutput.Location = New System.Drawing.Point(326, 214)
        Me.lbloutput.Name = "lbloutput"
        Me.lbloutput.Size = New System.Drawing.Size(100, 15)
        Me.lbloutput.TabIndex = 204
        Me.lbloutput.Text = "Output file name:"
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(326, 282)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(115, 37)
        Me.btnOK.TabIndex = 206
        Me.btnOK.Text = "Export"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(470, 282)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(115, 37)
        Me.btncancel.TabIndex = 207
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'txttitle
        '
        Me.txttitle.AutoSize = True
        Me.txttitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttitle.Location = New System.Drawing.Point(14, 24)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(182, 15)
        Me.txttitle.TabIndex = 208
        Me.txttitle.Text = "Select record and variables"
        '
        'rbntxt
        '
        Me.rbntxt.AutoSize = True
        Me.rbntxt.Location = New System.Drawing.Point(17, 221)
        Me.rbntxt.Name = "rbntxt"
        Me.rbntxt.Size = New System.Drawing.Size(188, 19)
        Me.rbntxt.TabIndex = 209
        Me.rbntxt.TabStop = True
        Me.rbntxt.Text = "Export to tab delimited text file"
        Me.rbntxt.UseVisualStyleBackColor = True
        '
        'rbnhtml
        '
        Me.rbnhtml.AutoSize = True
        Me.rbnhtml.Location = New System.Drawing.Point(17, 275)
        Me.rbnhtml.Name = "rbnhtml"
        Me.rbnhtml.Size = New System.Drawing.Size(140, 19)
        Me.rbnhtml.TabIndex = 210
        Me.rbnhtml.TabStop = True
        Me.rbnhtml.Text = "Export to HTML table"
        Me.rbnhtml.UseVisualStyleBackColor = True
        '
        'rbnssd
        '
        Me.rbnssd.AutoSize = True
        Me.rbnssd.Location = New System.Drawing.Point(17, 302)
        Me.rbnssd.Name = "rbnssd"
        Me.rbnssd.Size = New System.Drawing.Size(168, 19)
        Me.rbnssd.TabIndex = 211
        Me.rbnssd.TabStop = True
        Me.rbnssd.Text = "Export to new SAS dataset"
        Me.rbnssd.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 181)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 15)
        Me.Label1.TabIndex = 212
        Me.Label1.Text = "Export"
        '
        'lbloutputext
        '
        Me.lbloutputext.AutoSize = True
        Me.lbloutputext.Location = New System.Drawing.Point(563, 233)
        Me.lbloutputext.Name = "lbloutputext"
        Me.lbloutputext.Size = New System.Drawing.Size(25, 15)
        Me.lbloutputext.TabIndex = 213
        Me.lbloutputext.Text = ".xls"
        '
        'rbnepd
        '
        Me.rbnepd.AutoSize = True
        Me.rbnepd.Location = New System.Drawing.Point(17, 248)
        Me.rbnepd.Name = "rbnepd"
        Me.rbnepd.Size = New System.Drawing.Size(210, 19)
        Me.rbnepd.TabIndex = 226
        Me.rbnepd.TabStop = True
        Me.rbnepd.Text = "Export to Empower data file (.epd)"
        Me.rbnepd.UseVisualStyleBackColor = True
        '
        'btnview
        '
        Me.btnview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnview.Location = New System.Drawing.Point(326, 65)
        Me.btnview.Name = "btnview"
        Me.btnview.Size = New System.Drawing.Size(259, 37)
        Me.btnview.TabIndex = 227
        Me.btnview.Text = "View"
        Me.btnview.UseVisualStyleBackColor = True
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(555, 11)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(30, 26)
        Me.btnaboutme.TabIndex = 372
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'd0_sltobsvar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(615, 360)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.btnview)
        Me.Controls.Add(Me.rbnepd)
        Me.Controls.Add(Me.lbloutputext)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rbnssd)
        Me.Controls.Add(Me.rbnhtml)
        Me.Controls.Add(Me.rbntxt)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lbloutput)
        Me.Controls.Add(Me.txtoutput)
        Me.Controls.Add(Me.chksltvar)
        Me.Controls.Add(Me.chkallvar)
        Me.Controls.Add(Me.chksltobs)
        Me.Controls.Add(Me.lblid)
        Me.Controls.Add(Me.cbxid)
        Me.Controls.Add(Me.chkallobs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "d0_sltobsvar"
        Me.Text = "d0_slt"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkallobs As System.Windows.Forms.CheckBox
    Friend WithEvents cbxid As System.Windows.Forms.ComboBox
    Friend WithEvents lblid As System.Windows.Forms.Label
    Friend WithEvents chksltobs As System.Windows.Forms.CheckBox
    Friend WithEvents chksltvar As System.Windows.Forms.CheckBox
    Friend WithEvents chkallvar As System.Windows.Forms.CheckBox
    Friend WithEvents txtoutput As System.Windows.Forms.TextBox
    Friend WithEvents lbloutput As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents txttitle As System.Windows.Forms.Label
    Friend WithEvents rbntxt As System.Windows.Forms.RadioButton
    Friend WithEvents rbnhtml As System.Windows.Forms.RadioButton
    Friend WithEvents rbnssd As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbloutputext As System.Windows.Forms.Label
    Friend WithEvents rbnepd As System.Windows.Forms.RadioButton
    Friend WithEvents btnview As System.Windows.Forms.Button
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
End Class
