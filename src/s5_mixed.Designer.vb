<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class s5_mixed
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
        Me.lbldist = New System.Windows.Forms.Label()
        Me.cbxdist = New System.Windows.Forms.ComboBox()
        Me.lblbyvar = New System.Windows.Forms.Label()
        Me.cbxbyvar = New System.Windows.Forms.ComboBox()
        Me.cbxyvar = New System.Windows.Forms.ComboBox()
        Me.lblyvar = New System.Windows.Forms.Label()
        Me.txttitle = New System.Windows.Forms.TextBox()
        Me.lbltitle = New System.Windows.Forms.Label()
        Me.cbxpopslt = New System.Windows.Forms.ComboBox()
        Me.lblpopslt = New System.Windows.Forms.Label()
        Me.lblcovf = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblgee = New System.Windows.Forms.TextBox()
        Me.cbxsubj = New System.Windows.Forms.ComboBox()
        Me.lblsubj = New System.Windows.Forms.Label()
        Me.lstcovf = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chkrdmintercept = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxcorr = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnrun
        '
        Me.btnrun.Location = New System.Drawing.Point(351, 399)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(190, 35)
        Me.btnrun.TabIndex = 385
        Me.btnrun.Text = "Run"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'lbldist
        '
        Me.lbldist.AutoSize = True
        Me.lbldist.Location = New System.Drawing.Point(312, 129)
        Me.lbldist.Name = "lbldist"
        Me.lbldist.Size = New System.Drawing.Size(49, 15)
        Me.lbldist.TabIndex = 382
        Me.lbldist.Text = "Method"
        '
        'cbxdist
        '
        Me.cbxdist.FormattingEnabled = True
        Me.cbxdist.Items.AddRange(New Object() {"REML: residual maximum likelihood", "ML: maximum likelihood"})
        Me.cbxdist.Location = New System.Drawing.Point(315, 145)
        Me.cbxdist.Name = "cbxdist"
        Me.cbxdist.Size = New System.Drawing.Size(226, 21)
        Me.cbxdist.TabIndex = 381
        '
        'lblbyvar
        '
        Me.lblbyvar.AutoSize = True
        Me.lblbyvar.Location = New System.Drawing.Point(313, 346)
        Me.lblbyvar.Name = "lblbyvar"
        Me.lblbyvar.Size = New System.Drawing.Size(136, 15)
        Me.lblbyvar.TabIndex = 380
        Me.lblbyvar.Text = "Select stratified variable"
        '
        'cbxbyvar
        '
        Me.cbxbyvar.AllowDrop = True
        Me.cbxbyvar.FormattingEnabled = True
        Me.cbxbyvar.Items.AddRange(New Object() {"Anderson-Darling test for normality", "Cramer-von Mises test for normality", "Lilliefors (Kolmogorov-Smirnov) test for normality", "Pearson chi-square test for normality", "Shapiro-Francia test for normality"})
        Me.cbxbyvar.Location = New System.Drawing.Point(315, 362)
        Me.cbxbyvar.Name = "cbxbyvar"
        Me.cbxbyvar.Size = New System.Drawing.Size(226, 21)
        Me.cbxbyvar.TabIndex = 379
        '
        'cbxyvar
        '
        Me.cbxyvar.AllowDrop = True
        Me.cbxyvar.FormattingEnabled = True
        Me.cbxyvar.Items.AddRange(New Object() {"Anderson-Darling test for normality", "Cramer-von Mises test for normality", "Lilliefors (Kolmogorov-Smirnov) test for normality", "Pearson chi-square test for normality", "Shapiro-Francia test for normality"})
        Me.cbxyvar.Location = New System.Drawing.Point(12, 145)
        Me.cbxyvar.Name = "cbxyvar"
        Me.cbxyvar.Size = New System.Drawing.Size(295, 21)
        Me.cbxyvar.TabIndex = 377
        '
        'lblyvar
        '
        Me.lblyvar.AutoSize = True
        Me.lblyvar.Location = New System.Drawing.Point(12, 129)
        Me.lblyvar.Name = "lblyvar"
        Me.lblyvar.Size = New System.Drawing.Size(149, 15)
        Me.lblyvar.TabIndex = 378
        Me.lblyvar.Text = "Select dependent variable"
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(12, 54)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(529, 20)
        Me.txttitle.TabIndex = 372
        Me.txttitle.Text = "Mixed model"
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(12, 39)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(83, 13)
        Me.lbltitle.TabIndex = 376
        Me.lbltitle.Text = "Enter table title: "
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(12, 100)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(529, 21)
        Me.cbxpopslt.TabIndex = 373
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(12, 85)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(92, 13)
        Me.lblpopslt.TabIndex = 375
        Me.lblpopslt.Text = "Select population:"
        '
        'lblcovf
        '
        Me.lblcovf.AutoSize = True
        Me.lblcovf.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcovf.Location = New System.Drawing.Point(9, 179)
        Me.lblcovf.Name = "lblcovf"
        Me.lblcovf.Size = New System.Drawing.Size(150, 13)
        Me.lblcovf.TabIndex = 370
        Me.lblcovf.Text = "Select independent variables: "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label5.Location = New System.Drawing.Point(9, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(205, 17)
        Me.Label5.TabIndex = 430
        Me.Label5.Text = "Mixed Model (single model)"
        '
        'lblgee
        '
        Me.lblgee.BackColor = System.Drawing.SystemColors.Control
        Me.lblgee.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblgee.Location = New System.Drawing.Point(317, 179)
        Me.lblgee.Margin = New System.Windows.Forms.Padding(2)
        Me.lblgee.Multiline = True
        Me.lblgee.Name = "lblgee"
        Me.lblgee.Size = New System.Drawing.Size(153, 19)
        Me.lblgee.TabIndex = 434
        Me.lblgee.Text = "Specify random effect:"
        '
        'cbxsubj
        '
        Me.cbxsubj.AllowDrop = True
        Me.cbxsubj.FormattingEnabled = True
        Me.cbxsubj.Location = New System.Drawing.Point(316, 258)
        Me.cbxsubj.Name = "cbxsubj"
        Me.cbxsubj.Size = New System.Drawing.Size(225, 21)
        Me.cbxsubj.TabIndex = 433
        Me.cbxsubj.TabStop = False
        '
        'lblsubj
        '
        Me.lblsubj.AutoSize = True
        Me.lblsubj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblsubj.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblsubj.Location = New System.Drawing.Point(316, 240)
        Me.lblsubj.Name = "lblsubj"
        Me.lblsubj.Size = New System.Drawing.Size(113, 17)
        Me.lblsubj.TabIndex = 432
        Me.lblsubj.Text = "subject (group) ID="
        '
        'lstcovf
        '
        Me.lstcovf.AllowDrop = True
        Me.lstcovf.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader1})
        Me.lstcovf.FullRowSelect = True
        Me.lstcovf.Location = New System.Drawing.Point(12, 195)
        Me.lstcovf.Name = "lstcovf"
        Me.lstcovf.Size = New System.Drawing.Size(295, 239)
        Me.lstcovf.TabIndex = 438
        Me.lstcovf.TabStop = False
        Me.lstcovf.UseCompatibleStateImageBehavior = False
        Me.lstcovf.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "varid"
        Me.ColumnHeader4.Width = 0
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Varname"
        Me.ColumnHeader5.Width = 0
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Variable"
        Me.ColumnHeader7.Width = 182
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "type"
        Me.ColumnHeader8.Width = 0
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Random*"
        Me.ColumnHeader1.Width = 85
        '
        'chkrdmintercept
        '
        Me.chkrdmintercept.AutoSize = True
        Me.chkrdmintercept.Location = New System.Drawing.Point(324, 203)
        Me.chkrdmintercept.Name = "chkrdmintercept"
        Me.chkrdmintercept.Size = New System.Drawing.Size(124, 19)
        Me.chkrdmintercept.TabIndex = 439
        Me.chkrdmintercept.Text = "Random intercept"
        Me.chkrdmintercept.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(314, 295)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(193, 15)
        Me.Label1.TabIndex = 441
        Me.Label1.Text = "Within group correlation structures"
        '
        'cbxcorr
        '
        Me.cbxcorr.AllowDrop = True
        Me.cbxcorr.FormattingEnabled = True
        Me.cbxcorr.Items.AddRange(New Object() {"UN: unstructured", "CS: compound symmetry", "AR(1): autoregressive", "VC: variance components"})
        Me.cbxcorr.Location = New System.Drawing.Point(316, 311)
        Me.cbxcorr.Name = "cbxcorr"
        Me.cbxcorr.Size = New System.Drawing.Size(225, 21)
        Me.cbxcorr.TabIndex = 440
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(513, 12)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(28, 23)
        Me.btnaboutme.TabIndex = 442
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        's5_mixed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(562, 452)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbxcorr)
        Me.Controls.Add(Me.chkrdmintercept)
        Me.Controls.Add(Me.lstcovf)
        Me.Controls.Add(Me.lblgee)
        Me.Controls.Add(Me.cbxsubj)
        Me.Controls.Add(Me.lblsubj)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.lbldist)
        Me.Controls.Add(Me.cbxdist)
        Me.Controls.Add(Me.lblbyvar)
        Me.Controls.Add(Me.cbxbyvar)
        Me.Controls.Add(Me.cbxyvar)
        Me.Controls.Add(Me.lblyvar)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lblpopslt)
        Me.Controls.Add(Me.lblcovf)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "s5_mixed"
        Me.Text = "s5_mixed"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents lbldist As System.Windows.Forms.Label
    Friend WithEvents cbxdist As System.Windows.Forms.ComboBox
    Friend WithEvents lblbyvar As System.Windows.Forms.Label
    Friend WithEvents cbxbyvar As System.Windows.Forms.ComboBox
    Friend WithEvents cbxyvar As System.Windows.Forms.ComboBox
    Friend WithEvents lblyvar As System.Windows.Forms.Label
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents lblcovf As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblgee As System.Windows.Forms.TextBox
    Friend WithEvents cbxsubj As System.Windows.Forms.ComboBox
    Friend WithEvents lblsubj As System.Windows.Forms.Label
    Friend WithEvents lstcovf As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkrdmintercept As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxcorr As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
End Class
