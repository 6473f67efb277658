<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class s5_mixpfl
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
        Me.btnrun = New System.Windows.Forms.Button()
        Me.cbxsubj = New System.Windows.Forms.ComboBox()
        Me.lblsubj = New System.Windows.Forms.Label()
        Me.cbxtimevar = New System.Windows.Forms.ComboBox()
        Me.chkrdmintercept = New System.Windows.Forms.CheckBox()
        Me.lbltimevar = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbxyvar = New System.Windows.Forms.ComboBox()
        Me.lblyvar = New System.Windows.Forms.Label()
        Me.txttitle = New System.Windows.Forms.TextBox()
        Me.lbltitle = New System.Windows.Forms.Label()
        Me.cbxpopslt = New System.Windows.Forms.ComboBox()
        Me.lblpopslt = New System.Windows.Forms.Label()
        Me.lstcovf = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblcovf = New System.Windows.Forms.Label()
        Me.cbxxvar = New System.Windows.Forms.ComboBox()
        Me.lblxvar = New System.Windows.Forms.Label()
        Me.lblbyvar = New System.Windows.Forms.Label()
        Me.cbxbyvar = New System.Windows.Forms.ComboBox()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnrun
        '
        Me.btnrun.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrun.Location = New System.Drawing.Point(320, 366)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(115, 37)
        Me.btnrun.TabIndex = 215
        Me.btnrun.Text = "Run"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'cbxsubj
        '
        Me.cbxsubj.AllowDrop = True
        Me.cbxsubj.FormattingEnabled = True
        Me.cbxsubj.Location = New System.Drawing.Point(257, 200)
        Me.cbxsubj.Name = "cbxsubj"
        Me.cbxsubj.Size = New System.Drawing.Size(178, 21)
        Me.cbxsubj.TabIndex = 225
        Me.cbxsubj.TabStop = False
        '
        'lblsubj
        '
        Me.lblsubj.AutoSize = True
        Me.lblsubj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblsubj.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblsubj.Location = New System.Drawing.Point(229, 182)
        Me.lblsubj.Name = "lblsubj"
        Me.lblsubj.Size = New System.Drawing.Size(173, 17)
        Me.lblsubj.TabIndex = 224
        Me.lblsubj.Text = "Repeated: subject (group) ID="
        '
        'cbxtimevar
        '
        Me.cbxtimevar.AllowDrop = True
        Me.cbxtimevar.BackColor = System.Drawing.SystemColors.Window
        Me.cbxtimevar.FormattingEnabled = True
        Me.cbxtimevar.Location = New System.Drawing.Point(257, 274)
        Me.cbxtimevar.Name = "cbxtimevar"
        Me.cbxtimevar.Size = New System.Drawing.Size(178, 21)
        Me.cbxtimevar.TabIndex = 214
        '
        'chkrdmintercept
        '
        Me.chkrdmintercept.AutoSize = True
        Me.chkrdmintercept.Location = New System.Drawing.Point(257, 227)
        Me.chkrdmintercept.Name = "chkrdmintercept"
        Me.chkrdmintercept.Size = New System.Drawing.Size(124, 19)
        Me.chkrdmintercept.TabIndex = 361
        Me.chkrdmintercept.Text = "Random intercept"
        Me.chkrdmintercept.UseVisualStyleBackColor = True
        '
        'lbltimevar
        '
        Me.lbltimevar.AutoSize = True
        Me.lbltimevar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltimevar.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbltimevar.Location = New System.Drawing.Point(257, 256)
        Me.lbltimevar.Name = "lbltimevar"
        Me.lbltimevar.Size = New System.Drawing.Size(93, 17)
        Me.lbltimevar.TabIndex = 363
        Me.lbltimevar.Text = "Time variable ="
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label5.Location = New System.Drawing.Point(9, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(421, 17)
        Me.Label5.TabIndex = 429
        Me.Label5.Text = "Mixed Models: repeated measurement profile comparison"
        '
        'cbxyvar
        '
        Me.cbxyvar.AllowDrop = True
        Me.cbxyvar.FormattingEnabled = True
        Me.cbxyvar.Items.AddRange(New Object() {"Anderson-Darling test for normality", "Cramer-von Mises test for normality", "Lilliefors (Kolmogorov-Smirnov) test for normality", "Pearson chi-square test for normality", "Shapiro-Francia test for normality"})
        Me.cbxyvar.Location = New System.Drawing.Point(9, 148)
        Me.cbxyvar.Name = "cbxyvar"
        Me.cbxyvar.Size = New System.Drawing.Size(209, 21)
        Me.cbxyvar.TabIndex = 436
        '
        'lblyvar
        '
        Me.lblyvar.AutoSize = True
        Me.lblyvar.Location = New System.Drawing.Point(9, 132)
        Me.lblyvar.Name = "lblyvar"
        Me.lblyvar.Size = New System.Drawing.Size(149, 15)
        Me.lblyvar.TabIndex = 437
        Me.lblyvar.Text = "Select dependent variable"
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(9, 57)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(426, 20)
        Me.txttitle.TabIndex = 432
        Me.txttitle.Text = "Mixed model profile analysis"
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(9, 42)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(83, 13)
        Me.lbltitle.TabIndex = 435
        Me.lbltitle.Text = "Enter table title: "
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(9, 103)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(426, 21)
        Me.cbxpopslt.TabIndex = 433
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(9, 88)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(92, 13)
        Me.lblpopslt.TabIndex = 434
        Me.lblpopslt.Text = "Select population:"
        '
        'lstcovf
        '
        Me.lstcovf.AllowDrop = True
        Me.lstcovf.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstcovf.FullRowSelect = True
        Me.lstcovf.Location = New System.Drawing.Point(9, 198)
        Me.lstcovf.Name = "lstcovf"
        Me.lstcovf.Size = New System.Drawing.Size(209, 205)
        Me.lstcovf.TabIndex = 431
        Me.lstcovf.TabStop = False
        Me.lstcovf.UseCompatibleStateImageBehavior = False
        Me.lstcovf.View = System.Windows.Forms.View.Details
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
        Me.ColumnHeader3.Width = 194
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "type"
        Me.ColumnHeader6.Width = 0
        '
        'lblcovf
        '
        Me.lblcovf.AutoSize = True
        Me.lblcovf.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcovf.Location = New System.Drawing.Point(6, 182)
        Me.lblcovf.Name = "lblcovf"
        Me.lblcovf.Size = New System.Drawing.Size(154, 13)
        Me.lblcovf.TabIndex = 430
        Me.lblcovf.Text = "Select independent covariates:"
        '
        'cbxxvar
        '
        Me.cbxxvar.AllowDrop = True
        Me.cbxxvar.FormattingEnabled = True
        Me.cbxxvar.Items.AddRange(New Object() {"Anderson-Darling test for normality", "Cramer-von Mises test for normality", "Lilliefors (Kolmogorov-Smirnov) test for normality", "Pearson chi-square test for normality", "Shapiro-Francia test for normality"})
        Me.cbxxvar.Location = New System.Drawing.Point(226, 148)
        Me.cbxxvar.Name = "cbxxvar"
        Me.cbxxvar.Size = New System.Drawing.Size(209, 21)
        Me.cbxxvar.TabIndex = 438
        '
        'lblxvar
        '
        Me.lblxvar.AutoSize = True
        Me.lblxvar.Location = New System.Drawing.Point(226, 132)
        Me.lblxvar.Name = "lblxvar"
        Me.lblxvar.Size = New System.Drawing.Size(188, 15)
        Me.lblxvar.TabIndex = 439
        Me.lblxvar.Text = "Select group variable (risk factor):"
        '
        'lblbyvar
        '
        Me.lblbyvar.AutoSize = True
        Me.lblbyvar.Location = New System.Drawing.Point(226, 312)
        Me.lblbyvar.Name = "lblbyvar"
        Me.lblbyvar.Size = New System.Drawing.Size(136, 15)
        Me.lblbyvar.TabIndex = 441
        Me.lblbyvar.Text = "Select stratified variable"
        '
        'cbxbyvar
        '
        Me.cbxbyvar.AllowDrop = True
        Me.cbxbyvar.FormattingEnabled = True
        Me.cbxbyvar.Items.AddRange(New Object() {"Anderson-Darling test for normality", "Cramer-von Mises test for normality", "Lilliefors (Kolmogorov-Smirnov) test for normality", "Pearson chi-square test for normality", "Shapiro-Francia test for normality"})
        Me.cbxbyvar.Location = New System.Drawing.Point(226, 328)
        Me.cbxbyvar.Name = "cbxbyvar"
        Me.cbxbyvar.Size = New System.Drawing.Size(209, 21)
        Me.cbxbyvar.TabIndex = 440
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(437, 12)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(28, 23)
        Me.btnaboutme.TabIndex = 442
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        's5_mixpfl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(477, 425)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.lblbyvar)
        Me.Controls.Add(Me.cbxbyvar)
        Me.Controls.Add(Me.cbxxvar)
        Me.Controls.Add(Me.lblxvar)
        Me.Controls.Add(Me.cbxyvar)
        Me.Controls.Add(Me.lblyvar)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lblpopslt)
        Me.Controls.Add(Me.lstcovf)
        Me.Controls.Add(Me.lblcovf)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbltimevar)
        Me.Controls.Add(Me.chkrdmintercept)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.cbxtimevar)
        Me.Controls.Add(Me.cbxsubj)
        Me.Controls.Add(Me.lblsubj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "s5_mixpfl"
        Me.Text = "s5_mixpfl"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents cbxsubj As System.Windows.Forms.ComboBox
    Friend WithEvents lblsubj As System.Windows.Forms.Label
    Friend WithEvents cbxtimevar As System.Windows.Forms.ComboBox
    Friend WithEvents chkrdmintercept As System.Windows.Forms.CheckBox
    Friend WithEvents lbltimevar As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbxyvar As System.Windows.Forms.ComboBox
    Friend WithEvents lblyvar As System.Windows.Forms.Label
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents lstcovf As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblcovf As System.Windows.Forms.Label
    Friend WithEvents cbxxvar As System.Windows.Forms.ComboBox
    Friend WithEvents lblxvar As System.Windows.Forms.Label
    Friend WithEvents lblbyvar As System.Windows.Forms.Label
    Friend WithEvents cbxbyvar As System.Windows.Forms.ComboBox
    Friend WithEvents btnaboutme As System.Windows.Forms.Button

End Class
