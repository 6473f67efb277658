<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class s5_glm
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
        Me.lstxvar = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblxvar = New System.Windows.Forms.Label()
        Me.cbxyvar = New System.Windows.Forms.ComboBox()
        Me.lblyvar = New System.Windows.Forms.Label()
        Me.txttitle = New System.Windows.Forms.TextBox()
        Me.lbltitle = New System.Windows.Forms.Label()
        Me.cbxpopslt = New System.Windows.Forms.ComboBox()
        Me.lblpopslt = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblbyvar = New System.Windows.Forms.Label()
        Me.cbxbyvar = New System.Windows.Forms.ComboBox()
        Me.cbxdist = New System.Windows.Forms.ComboBox()
        Me.lbllink = New System.Windows.Forms.Label()
        Me.cbxlink = New System.Windows.Forms.ComboBox()
        Me.btnrun = New System.Windows.Forms.Button()
        Me.chklinear = New System.Windows.Forms.CheckBox()
        Me.chklogistic = New System.Windows.Forms.CheckBox()
        Me.lbldist = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbxgeetype = New System.Windows.Forms.ComboBox()
        Me.lblgeetype = New System.Windows.Forms.Label()
        Me.cbxgeesubj = New System.Windows.Forms.ComboBox()
        Me.lblgeesubj = New System.Windows.Forms.Label()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstxvar
        '
        Me.lstxvar.AllowDrop = True
        Me.lstxvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstxvar.FullRowSelect = True
        Me.lstxvar.Location = New System.Drawing.Point(12, 185)
        Me.lstxvar.Name = "lstxvar"
        Me.lstxvar.Size = New System.Drawing.Size(209, 262)
        Me.lstxvar.TabIndex = 329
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
        Me.ColumnHeader3.Width = 194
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
        Me.lblxvar.Location = New System.Drawing.Point(12, 169)
        Me.lblxvar.Name = "lblxvar"
        Me.lblxvar.Size = New System.Drawing.Size(150, 13)
        Me.lblxvar.TabIndex = 328
        Me.lblxvar.Text = "Select independent variables: "
        '
        'cbxyvar
        '
        Me.cbxyvar.AllowDrop = True
        Me.cbxyvar.FormattingEnabled = True
        Me.cbxyvar.Items.AddRange(New Object() {"Anderson-Darling test for normality", "Cramer-von Mises test for normality", "Lilliefors (Kolmogorov-Smirnov) test for normality", "Pearson chi-square test for normality", "Shapiro-Francia test for normality"})
        Me.cbxyvar.Location = New System.Drawing.Point(12, 145)
        Me.cbxyvar.Name = "cbxyvar"
        Me.cbxyvar.Size = New System.Drawing.Size(209, 21)
        Me.cbxyvar.TabIndex = 335
        '
        'lblyvar
        '
        Me.lblyvar.AutoSize = True
        Me.lblyvar.Location = New System.Drawing.Point(12, 129)
        Me.lblyvar.Name = "lblyvar"
        Me.lblyvar.Size = New System.Drawing.Size(131, 13)
        Me.lblyvar.TabIndex = 336
        Me.lblyvar.Text = "Select dependent variable"
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(12, 54)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(426, 20)
        Me.txttitle.TabIndex = 330
        Me.txttitle.Text = "Generalized linear regression"
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(12, 39)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(83, 13)
        Me.lbltitle.TabIndex = 334
        Me.lbltitle.Text = "Enter table title: "
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(12, 100)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(426, 21)
        Me.cbxpopslt.TabIndex = 331
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(12, 85)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(92, 13)
        Me.lblpopslt.TabIndex = 333
        Me.lblpopslt.Text = "Select population:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(299, 13)
        Me.Label1.TabIndex = 332
        Me.Label1.Text = "Generalized Linear Regression (Linear, Logistic, ...)"
        '
        'lblbyvar
        '
        Me.lblbyvar.AutoSize = True
        Me.lblbyvar.Location = New System.Drawing.Point(234, 257)
        Me.lblbyvar.Name = "lblbyvar"
        Me.lblbyvar.Size = New System.Drawing.Size(119, 13)
        Me.lblbyvar.TabIndex = 338
        Me.lblbyvar.Text = "Select stratified variable"
        '
        'cbxbyvar
        '
        Me.cbxbyvar.AllowDrop = True
        Me.cbxbyvar.FormattingEnabled = True
        Me.cbxbyvar.Items.AddRange(New Object() {"Anderson-Darling test for normality", "Cramer-von Mises test for normality", "Lilliefors (Kolmogorov-Smirnov) test for normality", "Pearson chi-square test for normality", "Shapiro-Francia test for normality"})
        Me.cbxbyvar.Location = New System.Drawing.Point(238, 273)
        Me.cbxbyvar.Name = "cbxbyvar"
        Me.cbxbyvar.Size = New System.Drawing.Size(200, 21)
        Me.cbxbyvar.TabIndex = 337
        '
        'cbxdist
        '
        Me.cbxdist.FormattingEnabled = True
        Me.cbxdist.Items.AddRange(New Object() {"normal: (identity)", "binomial: (logit)", "poisson: (log)", "Gamma: inverse (power(-1))", "geometric: (log)", "igaussian:  inverse gaussian (inverse squared (power(-2))", "negbin:  negative binomial (log)", "multinomial:  multinomial (cumulative logit)", "zip:  zero-inflated poisson (log/logit)", "zinb:  zero-inflated negative binomial (log/logit)"})
        Me.cbxdist.Location = New System.Drawing.Point(251, 187)
        Me.cbxdist.MaxDropDownItems = 10
        Me.cbxdist.Name = "cbxdist"
        Me.cbxdist.Size = New System.Drawing.Size(187, 21)
        Me.cbxdist.TabIndex = 339
        '
        'lbllink
        '
        Me.lbllink.AutoSize = True
        Me.lbllink.Location = New System.Drawing.Point(248, 211)
        Me.lbllink.Name = "lbllink"
        Me.lbllink.Size = New System.Drawing.Size(64, 13)
        Me.lbllink.TabIndex = 342
        Me.lbllink.Text = "link function"
        '
        'cbxlink
        '
        Me.cbxlink.FormattingEnabled = True
        Me.cbxlink.Items.AddRange(New Object() {"identity", "logit", "log", "clogit: cumulative logit", "CLL:  complementary log-log", "CCLL:  cumulative complementary log-log", "probit:  probit", "cprobit: cumulative probit", "power(-1)", "power(-2)", "power(x)"})
        Me.cbxlink.Location = New System.Drawing.Point(251, 227)
        Me.cbxlink.Name = "cbxlink"
        Me.cbxlink.Size = New System.Drawing.Size(187, 21)
        Me.cbxlink.TabIndex = 341
        '
        'btnrun
        '
        Me.btnrun.Location = New System.Drawing.Point(285, 404)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(153, 43)
        Me.btnrun.TabIndex = 343
        Me.btnrun.Text = "Run"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'chklinear
        '
        Me.chklinear.AutoSize = True
        Me.chklinear.Location = New System.Drawing.Point(238, 149)
        Me.chklinear.Name = "chklinear"
        Me.chklinear.Size = New System.Drawing.Size(55, 17)
        Me.chklinear.TabIndex = 344
        Me.chklinear.Text = "Linear"
        Me.chklinear.UseVisualStyleBackColor = True
        '
        'chklogistic
        '
        Me.chklogistic.AutoSize = True
        Me.chklogistic.Location = New System.Drawing.Point(344, 149)
        Me.chklogistic.Name = "chklogistic"
        Me.chklogistic.Size = New System.Drawing.Size(62, 17)
        Me.chklogistic.TabIndex = 345
        Me.chklogistic.Text = "Logistic"
        Me.chklogistic.UseVisualStyleBackColor = True
        '
        'lbldist
        '
        Me.lbldist.AutoSize = True
        Me.lbldist.Location = New System.Drawing.Point(235, 171)
        Me.lbldist.Name = "lbldist"
        Me.lbldist.Size = New System.Drawing.Size(113, 13)
        Me.lbldist.TabIndex = 346
        Me.lbldist.Text = "Or, specify distribution:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(234, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 13)
        Me.Label3.TabIndex = 347
        Me.Label3.Text = "Select regression function:"
        '
        'cbxgeetype
        '
        Me.cbxgeetype.BackColor = System.Drawing.SystemColors.Control
        Me.cbxgeetype.FormattingEnabled = True
        Me.cbxgeetype.Items.AddRange(New Object() {"IND: independent", "UN: unstructured", "CS: exchangeable", "AR: Autoregressive(1)", "MDEP(x): m-dependent"})
        Me.cbxgeetype.Location = New System.Drawing.Point(282, 370)
        Me.cbxgeetype.Name = "cbxgeetype"
        Me.cbxgeetype.Size = New System.Drawing.Size(156, 21)
        Me.cbxgeetype.TabIndex = 373
        Me.cbxgeetype.TabStop = False
        '
        'lblgeetype
        '
        Me.lblgeetype.AutoSize = True
        Me.lblgeetype.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblgeetype.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblgeetype.Location = New System.Drawing.Point(282, 352)
        Me.lblgeetype.Name = "lblgeetype"
        Me.lblgeetype.Size = New System.Drawing.Size(35, 15)
        Me.lblgeetype.TabIndex = 372
        Me.lblgeetype.Text = "type="
        '
        'cbxgeesubj
        '
        Me.cbxgeesubj.AllowDrop = True
        Me.cbxgeesubj.FormattingEnabled = True
        Me.cbxgeesubj.Location = New System.Drawing.Point(282, 327)
        Me.cbxgeesubj.Name = "cbxgeesubj"
        Me.cbxgeesubj.Size = New System.Drawing.Size(156, 21)
        Me.cbxgeesubj.TabIndex = 371
        Me.cbxgeesubj.TabStop = False
        '
        'lblgeesubj
        '
        Me.lblgeesubj.AutoSize = True
        Me.lblgeesubj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblgeesubj.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblgeesubj.Location = New System.Drawing.Point(237, 309)
        Me.lblgeesubj.Name = "lblgeesubj"
        Me.lblgeesubj.Size = New System.Drawing.Size(143, 15)
        Me.lblgeesubj.TabIndex = 370
        Me.lblgeesubj.Text = "For using GEE, subject (ID)="
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(411, 9)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(27, 23)
        Me.btnaboutme.TabIndex = 392
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        's5_glm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 452)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.cbxgeetype)
        Me.Controls.Add(Me.lblgeetype)
        Me.Controls.Add(Me.cbxgeesubj)
        Me.Controls.Add(Me.lblgeesubj)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbldist)
        Me.Controls.Add(Me.chklogistic)
        Me.Controls.Add(Me.chklinear)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.lbllink)
        Me.Controls.Add(Me.cbxlink)
        Me.Controls.Add(Me.cbxdist)
        Me.Controls.Add(Me.lblbyvar)
        Me.Controls.Add(Me.cbxbyvar)
        Me.Controls.Add(Me.cbxyvar)
        Me.Controls.Add(Me.lblyvar)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lblpopslt)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstxvar)
        Me.Controls.Add(Me.lblxvar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "s5_glm"
        Me.Text = "s4_reg1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstxvar As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblxvar As System.Windows.Forms.Label
    Friend WithEvents cbxyvar As System.Windows.Forms.ComboBox
    Friend WithEvents lblyvar As System.Windows.Forms.Label
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblbyvar As System.Windows.Forms.Label
    Friend WithEvents cbxbyvar As System.Windows.Forms.ComboBox
    Friend WithEvents cbxdist As System.Windows.Forms.ComboBox
    Friend WithEvents lbllink As System.Windows.Forms.Label
    Friend WithEvents cbxlink As System.Windows.Forms.ComboBox
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents chklinear As System.Windows.Forms.CheckBox
    Friend WithEvents chklogistic As System.Windows.Forms.CheckBox
    Friend WithEvents lbldist As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxgeetype As System.Windows.Forms.ComboBox
    Friend WithEvents lblgeetype As System.Windows.Forms.Label
    Friend WithEvents cbxgeesubj As System.Windows.Forms.ComboBox
    Friend WithEvents lblgeesubj As System.Windows.Forms.Label
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
End Class
