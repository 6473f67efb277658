<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class s6_cox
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblcolvar = New System.Windows.Forms.Label()
        Me.cbxcolvar = New System.Windows.Forms.ComboBox()
        Me.txttitle = New System.Windows.Forms.TextBox()
        Me.lbltitle = New System.Windows.Forms.Label()
        Me.cbxpopslt = New System.Windows.Forms.ComboBox()
        Me.lblpopslt = New System.Windows.Forms.Label()
        Me.btnrun = New System.Windows.Forms.Button()
        Me.lbldist = New System.Windows.Forms.Label()
        Me.cbxdist = New System.Windows.Forms.ComboBox()
        Me.lblbyvar = New System.Windows.Forms.Label()
        Me.cbxbyvar = New System.Windows.Forms.ComboBox()
        Me.cbxyvar = New System.Windows.Forms.ComboBox()
        Me.lblyvar = New System.Windows.Forms.Label()
        Me.lstxvar = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblxvar = New System.Windows.Forms.Label()
        Me.lblstart = New System.Windows.Forms.Label()
        Me.cbxstart = New System.Windows.Forms.ComboBox()
        Me.lblstop = New System.Windows.Forms.Label()
        Me.cbxstop = New System.Windows.Forms.ComboBox()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label5.Location = New System.Drawing.Point(15, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(212, 16)
        Me.Label5.TabIndex = 443
        Me.Label5.Text = "Cox Model Survival Analysis"
        '
        'lblcolvar
        '
        Me.lblcolvar.AutoSize = True
        Me.lblcolvar.ForeColor = System.Drawing.Color.Black
        Me.lblcolvar.Location = New System.Drawing.Point(225, 190)
        Me.lblcolvar.Name = "lblcolvar"
        Me.lblcolvar.Size = New System.Drawing.Size(102, 13)
        Me.lblcolvar.TabIndex = 441
        Me.lblcolvar.Text = "Select time variable:"
        '
        'cbxcolvar
        '
        Me.cbxcolvar.AllowDrop = True
        Me.cbxcolvar.FormattingEnabled = True
        Me.cbxcolvar.Location = New System.Drawing.Point(225, 206)
        Me.cbxcolvar.Name = "cbxcolvar"
        Me.cbxcolvar.Size = New System.Drawing.Size(178, 21)
        Me.cbxcolvar.TabIndex = 431
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(15, 53)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(388, 20)
        Me.txttitle.TabIndex = 444
        Me.txttitle.Text = "Cox model"
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(15, 38)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(83, 13)
        Me.lbltitle.TabIndex = 447
        Me.lbltitle.Text = "Enter table title: "
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(15, 99)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(388, 21)
        Me.cbxpopslt.TabIndex = 445
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(15, 84)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(92, 13)
        Me.lblpopslt.TabIndex = 446
        Me.lblpopslt.Text = "Select population:"
        '
        'btnrun
        '
        Me.btnrun.Location = New System.Drawing.Point(284, 385)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(119, 48)
        Me.btnrun.TabIndex = 458
        Me.btnrun.Text = "Run"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'lbldist
        '
        Me.lbldist.AutoSize = True
        Me.lbldist.Location = New System.Drawing.Point(222, 133)
        Me.lbldist.Name = "lbldist"
        Me.lbldist.Size = New System.Drawing.Size(68, 13)
        Me.lbldist.TabIndex = 455
        Me.lbldist.Text = "Ties method:"
        '
        'cbxdist
        '
        Me.cbxdist.FormattingEnabled = True
        Me.cbxdist.Items.AddRange(New Object() {"efron", "breslow", "exact", "discrete     "})
        Me.cbxdist.Location = New System.Drawing.Point(225, 149)
        Me.cbxdist.Name = "cbxdist"
        Me.cbxdist.Size = New System.Drawing.Size(178, 21)
        Me.cbxdist.TabIndex = 454
        '
        'lblbyvar
        '
        Me.lblbyvar.AutoSize = True
        Me.lblbyvar.Location = New System.Drawing.Point(15, 396)
        Me.lblbyvar.Name = "lblbyvar"
        Me.lblbyvar.Size = New System.Drawing.Size(119, 13)
        Me.lblbyvar.TabIndex = 453
        Me.lblbyvar.Text = "Select stratified variable"
        '
        'cbxbyvar
        '
        Me.cbxbyvar.AllowDrop = True
        Me.cbxbyvar.FormattingEnabled = True
        Me.cbxbyvar.Items.AddRange(New Object() {"Anderson-Darling test for normality", "Cramer-von Mises test for normality", "Lilliefors (Kolmogorov-Smirnov) test for normality", "Pearson chi-square test for normality", "Shapiro-Francia test for normality"})
        Me.cbxbyvar.Location = New System.Drawing.Point(15, 412)
        Me.cbxbyvar.Name = "cbxbyvar"
        Me.cbxbyvar.Size = New System.Drawing.Size(204, 21)
        Me.cbxbyvar.TabIndex = 452
        '
        'cbxyvar
        '
        Me.cbxyvar.AllowDrop = True
        Me.cbxyvar.FormattingEnabled = True
        Me.cbxyvar.Items.AddRange(New Object() {"Anderson-Darling test for normality", "Cramer-von Mises test for normality", "Lilliefors (Kolmogorov-Smirnov) test for normality", "Pearson chi-square test for normality", "Shapiro-Francia test for normality"})
        Me.cbxyvar.Location = New System.Drawing.Point(15, 149)
        Me.cbxyvar.Name = "cbxyvar"
        Me.cbxyvar.Size = New System.Drawing.Size(204, 21)
        Me.cbxyvar.TabIndex = 450
        '
        'lblyvar
        '
        Me.lblyvar.AutoSize = True
        Me.lblyvar.Location = New System.Drawing.Point(15, 133)
        Me.lblyvar.Name = "lblyvar"
        Me.lblyvar.Size = New System.Drawing.Size(131, 13)
        Me.lblyvar.TabIndex = 451
        Me.lblyvar.Text = "Select dependent variable"
        '
        'lstxvar
        '
        Me.lstxvar.AllowDrop = True
        Me.lstxvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstxvar.FullRowSelect = True
        Me.lstxvar.Location = New System.Drawing.Point(15, 206)
        Me.lstxvar.Name = "lstxvar"
        Me.lstxvar.Size = New System.Drawing.Size(204, 182)
        Me.lstxvar.TabIndex = 449
        Me.lstxvar.TabStop = False
        Me.lstxvar.UseCompatibleStateImageBehavior = False
        Me.lstxvar.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "varid"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Varname"
        Me.ColumnHeader2.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Variable"
        Me.ColumnHeader3.Width = 172
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "type"
        Me.ColumnHeader6.Width = 0
        '
        'lblxvar
        '
        Me.lblxvar.AutoSize = True
        Me.lblxvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblxvar.Location = New System.Drawing.Point(15, 190)
        Me.lblxvar.Name = "lblxvar"
        Me.lblxvar.Size = New System.Drawing.Size(150, 13)
        Me.lblxvar.TabIndex = 448
        Me.lblxvar.Text = "Select independent variables: "
        '
        'lblstart
        '
        Me.lblstart.AutoSize = True
        Me.lblstart.ForeColor = System.Drawing.Color.Black
        Me.lblstart.Location = New System.Drawing.Point(225, 248)
        Me.lblstart.Name = "lblstart"
        Me.lblstart.Size = New System.Drawing.Size(140, 13)
        Me.lblstart.TabIndex = 460
        Me.lblstart.Text = "Or, select start time variable:"
        '
        'cbxstart
        '
        Me.cbxstart.AllowDrop = True
        Me.cbxstart.FormattingEnabled = True
        Me.cbxstart.Location = New System.Drawing.Point(225, 264)
        Me.cbxstart.Name = "cbxstart"
        Me.cbxstart.Size = New System.Drawing.Size(178, 21)
        Me.cbxstart.TabIndex = 459
        '
        'lblstop
        '
        Me.lblstop.AutoSize = True
        Me.lblstop.ForeColor = System.Drawing.Color.Black
        Me.lblstop.Location = New System.Drawing.Point(225, 288)
        Me.lblstop.Name = "lblstop"
        Me.lblstop.Size = New System.Drawing.Size(113, 13)
        Me.lblstop.TabIndex = 462
        Me.lblstop.Text = "and stop time variable:"
        '
        'cbxstop
        '
        Me.cbxstop.AllowDrop = True
        Me.cbxstop.FormattingEnabled = True
        Me.cbxstop.Location = New System.Drawing.Point(225, 304)
        Me.cbxstop.Name = "cbxstop"
        Me.cbxstop.Size = New System.Drawing.Size(178, 21)
        Me.cbxstop.TabIndex = 461
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(376, 9)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(27, 23)
        Me.btnaboutme.TabIndex = 463
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        's6_cox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 453)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.lblstop)
        Me.Controls.Add(Me.cbxstop)
        Me.Controls.Add(Me.lblstart)
        Me.Controls.Add(Me.cbxstart)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.lbldist)
        Me.Controls.Add(Me.cbxdist)
        Me.Controls.Add(Me.lblbyvar)
        Me.Controls.Add(Me.cbxbyvar)
        Me.Controls.Add(Me.cbxyvar)
        Me.Controls.Add(Me.lblyvar)
        Me.Controls.Add(Me.lstxvar)
        Me.Controls.Add(Me.lblxvar)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lblpopslt)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblcolvar)
        Me.Controls.Add(Me.cbxcolvar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "s6_cox"
        Me.Text = "s4_reg3"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblcolvar As System.Windows.Forms.Label
    Friend WithEvents cbxcolvar As System.Windows.Forms.ComboBox
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents lbldist As System.Windows.Forms.Label
    Friend WithEvents cbxdist As System.Windows.Forms.ComboBox
    Friend WithEvents lblbyvar As System.Windows.Forms.Label
    Friend WithEvents cbxbyvar As System.Windows.Forms.ComboBox
    Friend WithEvents cbxyvar As System.Windows.Forms.ComboBox
    Friend WithEvents lblyvar As System.Windows.Forms.Label
    Friend WithEvents lstxvar As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblxvar As System.Windows.Forms.Label
    Friend WithEvents lblstart As System.Windows.Forms.Label
    Friend WithEvents cbxstart As System.Windows.Forms.ComboBox
    Friend WithEvents lblstop As System.Windows.Forms.Label
    Friend WithEvents cbxstop As System.Windows.Forms.ComboBox
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
End Class
