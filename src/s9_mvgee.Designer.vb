<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class s9_mvgee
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

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chklogistic = New System.Windows.Forms.CheckBox()
        Me.chklinear = New System.Windows.Forms.CheckBox()
        Me.btnrun = New System.Windows.Forms.Button()
        Me.lbllink = New System.Windows.Forms.Label()
        Me.cbxlink = New System.Windows.Forms.ComboBox()
        Me.lbldist = New System.Windows.Forms.Label()
        Me.cbxdist = New System.Windows.Forms.ComboBox()
        Me.lblbyvar = New System.Windows.Forms.Label()
        Me.cbxbyvar = New System.Windows.Forms.ComboBox()
        Me.cbxxvar = New System.Windows.Forms.ComboBox()
        Me.lblyvar = New System.Windows.Forms.Label()
        Me.txttitle = New System.Windows.Forms.TextBox()
        Me.lbltitle = New System.Windows.Forms.Label()
        Me.cbxpopslt = New System.Windows.Forms.ComboBox()
        Me.lblpopslt = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstcovf = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblcovf = New System.Windows.Forms.Label()
        Me.lstyvar = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblxvar = New System.Windows.Forms.Label()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(254, 208)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 13)
        Me.Label2.TabIndex = 388
        Me.Label2.Text = "Other reg..., please select:"
        '
        'chklogistic
        '
        Me.chklogistic.AutoSize = True
        Me.chklogistic.Location = New System.Drawing.Point(257, 169)
        Me.chklogistic.Name = "chklogistic"
        Me.chklogistic.Size = New System.Drawing.Size(113, 17)
        Me.chklogistic.TabIndex = 387
        Me.chklogistic.Text = "Logistic regression"
        Me.chklogistic.UseVisualStyleBackColor = True
        '
        'chklinear
        '
        Me.chklinear.AutoSize = True
        Me.chklinear.Location = New System.Drawing.Point(257, 145)
        Me.chklinear.Name = "chklinear"
        Me.chklinear.Size = New System.Drawing.Size(106, 17)
        Me.chklinear.TabIndex = 386
        Me.chklinear.Text = "Linear regression"
        Me.chklinear.UseVisualStyleBackColor = True
        '
        'btnrun
        '
        Me.btnrun.Location = New System.Drawing.Point(255, 414)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(227, 45)
        Me.btnrun.TabIndex = 385
        Me.btnrun.Text = "Run"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'lbllink
        '
        Me.lbllink.AutoSize = True
        Me.lbllink.Location = New System.Drawing.Point(254, 285)
        Me.lbllink.Name = "lbllink"
        Me.lbllink.Size = New System.Drawing.Size(68, 13)
        Me.lbllink.TabIndex = 384
        Me.lbllink.Text = "Link function"
        '
        'cbxlink
        '
        Me.cbxlink.FormattingEnabled = True
        Me.cbxlink.Items.AddRange(New Object() {"identity", "logit", "log", "clogit: cumulative logit", "CLL:  complementary log-log", "CCLL:  cumulative complementary log-log", "probit:  probit", "cprobit: cumulative probit", "power(-1)", "power(-2)", "power(x)"})
        Me.cbxlink.Location = New System.Drawing.Point(257, 301)
        Me.cbxlink.Name = "cbxlink"
        Me.cbxlink.Size = New System.Drawing.Size(225, 21)
        Me.cbxlink.TabIndex = 383
        '
        'lbldist
        '
        Me.lbldist.AutoSize = True
        Me.lbldist.Location = New System.Drawing.Point(254, 236)
        Me.lbldist.Name = "lbldist"
        Me.lbldist.Size = New System.Drawing.Size(59, 13)
        Me.lbldist.TabIndex = 382
        Me.lbldist.Text = "Distribution"
        '
        'cbxdist
        '
        Me.cbxdist.FormattingEnabled = True
        Me.cbxdist.Items.AddRange(New Object() {"normal: (identity)", "binomial: (logit)", "poisson: (log)", "Gamma: inverse (power(-1))", "geometric: (log)", "igaussian:  inverse gaussian (inverse squared (power(-2))", "negbin:  negative binomial (log)", "multinomial:  multinomial (cumulative logit)", "zip:  zero-inflated poisson (log/logit)", "zinb:  zero-inflated negative binomial (log/logit)"})
        Me.cbxdist.Location = New System.Drawing.Point(257, 252)
        Me.cbxdist.Name = "cbxdist"
        Me.cbxdist.Size = New System.Drawing.Size(225, 21)
        Me.cbxdist.TabIndex = 381
        '
        'lblbyvar
        '
        Me.lblbyvar.AutoSize = True
        Me.lblbyvar.Location = New System.Drawing.Point(254, 362)
        Me.lblbyvar.Name = "lblbyvar"
        Me.lblbyvar.Size = New System.Drawing.Size(119, 13)
        Me.lblbyvar.TabIndex = 380
        Me.lblbyvar.Text = "Select stratified variable"
        '
        'cbxbyvar
        '
        Me.cbxbyvar.AllowDrop = True
        Me.cbxbyvar.FormattingEnabled = True
        Me.cbxbyvar.Items.AddRange(New Object() {"Anderson-Darling test for normality", "Cramer-von Mises test for normality", "Lilliefors (Kolmogorov-Smirnov) test for normality", "Pearson chi-square test for normality", "Shapiro-Francia test for normality"})
        Me.cbxbyvar.Location = New System.Drawing.Point(255, 378)
        Me.cbxbyvar.Name = "cbxbyvar"
        Me.cbxbyvar.Size = New System.Drawing.Size(227, 21)
        Me.cbxbyvar.TabIndex = 379
        '
        'cbxxvar
        '
        Me.cbxxvar.AllowDrop = True
        Me.cbxxvar.FormattingEnabled = True
        Me.cbxxvar.Items.AddRange(New Object() {"Anderson-Darling test for normality", "Cramer-von Mises test for normality", "Lilliefors (Kolmogorov-Smirnov) test for normality", "Pearson chi-square test for normality", "Shapiro-Francia test for normality"})
        Me.cbxxvar.Location = New System.Drawing.Point(12, 301)
        Me.cbxxvar.Name = "cbxxvar"
        Me.cbxxvar.Size = New System.Drawing.Size(225, 21)
        Me.cbxxvar.TabIndex = 377
        '
        'lblyvar
        '
        Me.lblyvar.AutoSize = True
        Me.lblyvar.Location = New System.Drawing.Point(12, 129)
        Me.lblyvar.Name = "lblyvar"
        Me.lblyvar.Size = New System.Drawing.Size(131, 13)
        Me.lblyvar.TabIndex = 378
        Me.lblyvar.Text = "Select dependent variable"
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(12, 54)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(470, 20)
        Me.txttitle.TabIndex = 372
        Me.txttitle.Text = "Multivariate regression using GEE"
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
        Me.cbxpopslt.Size = New System.Drawing.Size(470, 21)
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 13)
        Me.Label1.TabIndex = 374
        Me.Label1.Text = "Multivariate Regression Using Generalized Estimated Equation"
        '
        'lstcovf
        '
        Me.lstcovf.AllowDrop = True
        Me.lstcovf.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstcovf.FullRowSelect = True
        Me.lstcovf.Location = New System.Drawing.Point(12, 352)
        Me.lstcovf.Name = "lstcovf"
        Me.lstcovf.Size = New System.Drawing.Size(225, 107)
        Me.lstcovf.TabIndex = 371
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
        Me.lblcovf.Location = New System.Drawing.Point(9, 335)
        Me.lblcovf.Name = "lblcovf"
        Me.lblcovf.Size = New System.Drawing.Size(177, 13)
        Me.lblcovf.TabIndex = 370
        Me.lblcovf.Text = "Select other independent variables: "
        '
        'lstyvar
        '
        Me.lstyvar.AllowDrop = True
        Me.lstyvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lstyvar.FullRowSelect = True
        Me.lstyvar.Location = New System.Drawing.Point(12, 145)
        Me.lstyvar.Name = "lstyvar"
        Me.lstyvar.Size = New System.Drawing.Size(225, 128)
        Me.lstyvar.TabIndex = 393
        Me.lstyvar.TabStop = False
        Me.lstyvar.UseCompatibleStateImageBehavior = False
        Me.lstyvar.View = System.Windows.Forms.View.Details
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
        Me.ColumnHeader7.Width = 194
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "type"
        Me.ColumnHeader8.Width = 0
        '
        'lblxvar
        '
        Me.lblxvar.AutoSize = True
        Me.lblxvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblxvar.Location = New System.Drawing.Point(12, 285)
        Me.lblxvar.Name = "lblxvar"
        Me.lblxvar.Size = New System.Drawing.Size(92, 13)
        Me.lblxvar.TabIndex = 394
        Me.lblxvar.Text = "Select risk factor: "
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(456, 12)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(26, 23)
        Me.btnaboutme.TabIndex = 395
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        '
        's9_mvgee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 464)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.lblxvar)
        Me.Controls.Add(Me.lstyvar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chklogistic)
        Me.Controls.Add(Me.chklinear)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.lbllink)
        Me.Controls.Add(Me.cbxlink)
        Me.Controls.Add(Me.lbldist)
        Me.Controls.Add(Me.cbxdist)
        Me.Controls.Add(Me.lblbyvar)
        Me.Controls.Add(Me.cbxbyvar)
        Me.Controls.Add(Me.cbxxvar)
        Me.Controls.Add(Me.lblyvar)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lblpopslt)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstcovf)
        Me.Controls.Add(Me.lblcovf)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "s9_mvgee"
        Me.Text = "s9_mvgee"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chklogistic As System.Windows.Forms.CheckBox
    Friend WithEvents chklinear As System.Windows.Forms.CheckBox
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents lbllink As System.Windows.Forms.Label
    Friend WithEvents cbxlink As System.Windows.Forms.ComboBox
    Friend WithEvents lbldist As System.Windows.Forms.Label
    Friend WithEvents cbxdist As System.Windows.Forms.ComboBox
    Friend WithEvents lblbyvar As System.Windows.Forms.Label
    Friend WithEvents cbxbyvar As System.Windows.Forms.ComboBox
    Friend WithEvents cbxxvar As System.Windows.Forms.ComboBox
    Friend WithEvents lblyvar As System.Windows.Forms.Label
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstcovf As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblcovf As System.Windows.Forms.Label
    Friend WithEvents lstyvar As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblxvar As System.Windows.Forms.Label
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
