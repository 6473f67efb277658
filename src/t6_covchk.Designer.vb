<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class t6_covchk
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cbxpopslt = New System.Windows.Forms.ComboBox()
        Me.lstxvar = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstyvar = New System.Windows.Forms.ListView()
        Me.varid = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.varname = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Variable = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.type = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dist = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Link = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblpopslt = New System.Windows.Forms.Label()
        Me.lblbyvar = New System.Windows.Forms.Label()
        Me.lblyvar = New System.Windows.Forms.Label()
        Me.cbxbyvar = New System.Windows.Forms.ComboBox()
        Me.lblxvar = New System.Windows.Forms.Label()
        Me.lstcovp = New System.Windows.Forms.ListView()
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstcovf = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnrefresh = New System.Windows.Forms.Button()
        Me.btnrun = New System.Windows.Forms.Button()
        Me.lblcovp = New System.Windows.Forms.Label()
        Me.lblcovf = New System.Windows.Forms.Label()
        Me.lblsltopt = New System.Windows.Forms.Label()
        Me.lblgeesubj = New System.Windows.Forms.Label()
        Me.cbxgeesubj = New System.Windows.Forms.ComboBox()
        Me.lblgeetype = New System.Windows.Forms.Label()
        Me.cbxgeetype = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txttitle = New System.Windows.Forms.TextBox()
        Me.lbltitle = New System.Windows.Forms.Label()
        Me.chkmltx = New System.Windows.Forms.CheckBox()
        Me.cbxsltopt1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblsltopt2 = New System.Windows.Forms.Label()
        Me.cbxsltopt2 = New System.Windows.Forms.ComboBox()
        Me.rbn_or = New System.Windows.Forms.RadioButton()
        Me.rbn_and = New System.Windows.Forms.RadioButton()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(162, 66)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(369, 21)
        Me.cbxpopslt.TabIndex = 207
        '
        'lstxvar
        '
        Me.lstxvar.AllowDrop = True
        Me.lstxvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstxvar.FullRowSelect = True
        Me.lstxvar.Location = New System.Drawing.Point(16, 234)
        Me.lstxvar.Name = "lstxvar"
        Me.lstxvar.Size = New System.Drawing.Size(244, 87)
        Me.lstxvar.TabIndex = 209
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
        Me.ColumnHeader3.Width = 195
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "type"
        Me.ColumnHeader6.Width = 0
        '
        'lstyvar
        '
        Me.lstyvar.AllowDrop = True
        Me.lstyvar.AutoArrange = False
        Me.lstyvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.varid, Me.varname, Me.Variable, Me.type, Me.dist, Me.Link})
        Me.lstyvar.FullRowSelect = True
        Me.lstyvar.Location = New System.Drawing.Point(16, 115)
        Me.lstyvar.Name = "lstyvar"
        Me.lstyvar.Size = New System.Drawing.Size(516, 100)
        Me.lstyvar.TabIndex = 208
        Me.lstyvar.TabStop = False
        Me.lstyvar.UseCompatibleStateImageBehavior = False
        Me.lstyvar.View = System.Windows.Forms.View.Details
        '
        'varid
        '
        Me.varid.Text = "varid"
        Me.varid.Width = 0
        '
        'varname
        '
        Me.varname.Text = "Varname"
        Me.varname.Width = 0
        '
        'Variable
        '
        Me.Variable.Text = "Variable"
        Me.Variable.Width = 229
        '
        'type
        '
        Me.type.Text = "Type"
        Me.type.Width = 0
        '
        'dist
        '
        Me.dist.Text = "Distribution"
        Me.dist.Width = 88
        '
        'Link
        '
        Me.Link.Text = "Link function"
        Me.Link.Width = 90
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(7, 69)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(104, 13)
        Me.lblpopslt.TabIndex = 216
        Me.lblpopslt.Text = "II. Select population:"
        '
        'lblbyvar
        '
        Me.lblbyvar.AutoSize = True
        Me.lblbyvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbyvar.Location = New System.Drawing.Point(7, 564)
        Me.lblbyvar.Name = "lblbyvar"
        Me.lblbyvar.Size = New System.Drawing.Size(149, 13)
        Me.lblbyvar.TabIndex = 214
        Me.lblbyvar.Text = "VII. Select stratified variable(s)"
        '
        'lblyvar
        '
        Me.lblyvar.AutoSize = True
        Me.lblyvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblyvar.Location = New System.Drawing.Point(7, 99)
        Me.lblyvar.Name = "lblyvar"
        Me.lblyvar.Size = New System.Drawing.Size(166, 13)
        Me.lblyvar.TabIndex = 210
        Me.lblyvar.Text = "III. Select outcome variables (Y):  "
        '
        'cbxbyvar
        '
        Me.cbxbyvar.AllowDrop = True
        Me.cbxbyvar.FormattingEnabled = True
        Me.cbxbyvar.Location = New System.Drawing.Point(12, 580)
        Me.cbxbyvar.Name = "cbxbyvar"
        Me.cbxbyvar.Size = New System.Drawing.Size(248, 21)
        Me.cbxbyvar.TabIndex = 211
        '
        'lblxvar
        '
        Me.lblxvar.AutoSize = True
        Me.lblxvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblxvar.Location = New System.Drawing.Point(7, 218)
        Me.lblxvar.Name = "lblxvar"
        Me.lblxvar.Size = New System.Drawing.Size(132, 13)
        Me.lblxvar.TabIndex = 212
        Me.lblxvar.Text = "IV. Select risk factors (X):  "
        '
        'lstcovp
        '
        Me.lstcovp.AllowDrop = True
        Me.lstcovp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader18})
        Me.lstcovp.FullRowSelect = True
        Me.lstcovp.Location = New System.Drawing.Point(16, 363)
        Me.lstcovp.Name = "lstcovp"
        Me.lstcovp.Size = New System.Drawing.Size(244, 198)
        Me.lstcovp.TabIndex = 223
        Me.lstcovp.UseCompatibleStateImageBehavior = False
        Me.lstcovp.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "varid"
        Me.ColumnHeader13.Width = 0
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Varname"
        Me.ColumnHeader14.Width = 0
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Variable"
        Me.ColumnHeader15.Width = 191
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "type"
        Me.ColumnHeader18.Width = 0
        '
        'lstcovf
        '
        Me.lstcovf.AllowDrop = True
        Me.lstcovf.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader12})
        Me.lstcovf.FullRowSelect = True
        Me.lstcovf.Location = New System.Drawing.Point(283, 234)
        Me.lstcovf.Name = "lstcovf"
        Me.lstcovf.Size = New System.Drawing.Size(249, 87)
        Me.lstcovf.TabIndex = 222
        Me.lstcovf.UseCompatibleStateImageBehavior = False
        Me.lstcovf.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "varid"
        Me.ColumnHeader7.Width = 0
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Varname"
        Me.ColumnHeader8.Width = 0
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Variable"
        Me.ColumnHeader9.Width = 218
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "type"
        Me.ColumnHeader12.Width = 0
        '
        'btnsave
        '
        Me.btnsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.Location = New System.Drawing.Point(417, 573)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(114, 32)
        Me.btnsave.TabIndex = 224
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnrefresh
        '
        Me.btnrefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrefresh.Location = New System.Drawing.Point(297, 573)
        Me.btnrefresh.Name = "btnrefresh"
        Me.btnrefresh.Size = New System.Drawing.Size(114, 32)
        Me.btnrefresh.TabIndex = 229
        Me.btnrefresh.Text = "Refresh"
        Me.btnrefresh.UseVisualStyleBackColor = True
        '
        'btnrun
        '
        Me.btnrun.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrun.Location = New System.Drawing.Point(297, 535)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(235, 32)
        Me.btnrun.TabIndex = 225
        Me.btnrun.Text = "View Tables"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'lblcovp
        '
        Me.lblcovp.AutoSize = True
        Me.lblcovp.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcovp.Location = New System.Drawing.Point(7, 347)
        Me.lblcovp.Name = "lblcovp"
        Me.lblcovp.Size = New System.Drawing.Size(121, 13)
        Me.lblcovp.TabIndex = 228
        Me.lblcovp.Text = "VI. Covariates for check"
        '
        'lblcovf
        '
        Me.lblcovf.AutoSize = True
        Me.lblcovf.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcovf.Location = New System.Drawing.Point(280, 218)
        Me.lblcovf.Name = "lblcovf"
        Me.lblcovf.Size = New System.Drawing.Size(113, 13)
        Me.lblcovf.TabIndex = 226
        Me.lblcovf.Text = "V. Fixed covariates (A)"
        '
        'lblsltopt
        '
        Me.lblsltopt.AutoSize = True
        Me.lblsltopt.Location = New System.Drawing.Point(280, 394)
        Me.lblsltopt.Name = "lblsltopt"
        Me.lblsltopt.Size = New System.Drawing.Size(147, 13)
        Me.lblsltopt.TabIndex = 342
        Me.lblsltopt.Text = "IX. Covariate selection criteria"
        '
        'lblgeesubj
        '
        Me.lblgeesubj.AutoSize = True
        Me.lblgeesubj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblgeesubj.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblgeesubj.Location = New System.Drawing.Point(331, 348)
        Me.lblgeesubj.Name = "lblgeesubj"
        Me.lblgeesubj.Size = New System.Drawing.Size(49, 15)
        Me.lblgeesubj.TabIndex = 345
        Me.lblgeesubj.Text = "subject="
        '
        'cbxgeesubj
        '
        Me.cbxgeesubj.AllowDrop = True
        Me.cbxgeesubj.FormattingEnabled = True
        Me.cbxgeesubj.Location = New System.Drawing.Point(396, 345)
        Me.cbxgeesubj.Name = "cbxgeesubj"
        Me.cbxgeesubj.Size = New System.Drawing.Size(135, 21)
        Me.cbxgeesubj.TabIndex = 346
        Me.cbxgeesubj.TabStop = False
        '
        'lblgeetype
        '
        Me.lblgeetype.AutoSize = True
        Me.lblgeetype.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblgeetype.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblgeetype.Location = New System.Drawing.Point(345, 373)
        Me.lblgeetype.Name = "lblgeetype"
        Me.lblgeetype.Size = New System.Drawing.Size(35, 15)
        Me.lblgeetype.TabIndex = 347
        Me.lblgeetype.Text = "type="
        '
        'cbxgeetype
        '
        Me.cbxgeetype.BackColor = System.Drawing.SystemColors.Control
        Me.cbxgeetype.FormattingEnabled = True
        Me.cbxgeetype.Items.AddRange(New Object() {"IND:     Independence", "UN:       Unstructured", "CS:       Exchangeable", "AR(1):  AR1"})
        Me.cbxgeetype.Location = New System.Drawing.Point(396, 370)
        Me.cbxgeetype.Name = "cbxgeetype"
        Me.cbxgeetype.Size = New System.Drawing.Size(135, 21)
        Me.cbxgeetype.TabIndex = 348
        Me.cbxgeetype.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(280, 331)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 349
        Me.Label7.Text = "VIII. For using GEE:"
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(162, 39)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(369, 20)
        Me.txttitle.TabIndex = 353
        Me.txttitle.Text = "Checking covariate's p-value and changing on exposure's effect"
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(7, 42)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(92, 13)
        Me.lbltitle.TabIndex = 352
        Me.lbltitle.Text = "I. Enter table title: "
        '
        'chkmltx
        '
        Me.chkmltx.AutoSize = True
        Me.chkmltx.ForeColor = System.Drawing.Color.Red
        Me.chkmltx.Location = New System.Drawing.Point(16, 327)
        Me.chkmltx.Name = "chkmltx"
        Me.chkmltx.Size = New System.Drawing.Size(169, 17)
        Me.chkmltx.TabIndex = 354
        Me.chkmltx.Text = "Put all exposures in one model"
        Me.chkmltx.UseVisualStyleBackColor = True
        '
        'cbxsltopt1
        '
        Me.cbxsltopt1.BackColor = System.Drawing.SystemColors.Control
        Me.cbxsltopt1.FormattingEnabled = True
        Me.cbxsltopt1.Items.AddRange(New Object() {"", "< 0.30 in univariate model", "< 0.25 in univariate model", "< 0.20 in univariate model", "< 0.15 in univariate model", "< 0.10 in univariate model", "< 0.05 in univariate model", "< 0.01 in univariate model", "< 0.30 in basic model", "< 0.25 in basic model", "< 0.20 in basic model", "< 0.15 in basic model", "< 0.10 in basic model", "< 0.05 in basic model", "< 0.01 in basic model", "< 0.30 in full model", "< 0.25 in full model", "< 0.20 in full model", "< 0.15 in full model", "< 0.10 in full model", "< 0.05 in full model", "< 0.01 in full model"})
        Me.cbxsltopt1.Location = New System.Drawing.Point(297, 432)
        Me.cbxsltopt1.Name = "cbxsltopt1"
        Me.cbxsltopt1.Size = New System.Drawing.Size(235, 21)
        Me.cbxsltopt1.TabIndex = 355
        Me.cbxsltopt1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(294, 416)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 356
        Me.Label1.Text = "Covariate's p-value"
        '
        'lblsltopt2
        '
        Me.lblsltopt2.AutoSize = True
        Me.lblsltopt2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblsltopt2.Location = New System.Drawing.Point(294, 476)
        Me.lblsltopt2.Name = "lblsltopt2"
        Me.lblsltopt2.Size = New System.Drawing.Size(106, 13)
        Me.lblsltopt2.TabIndex = 358
        Me.lblsltopt2.Text = "Exposure's b change"
        '
        'cbxsltopt2
        '
        Me.cbxsltopt2.BackColor = System.Drawing.SystemColors.Control
        Me.cbxsltopt2.FormattingEnabled = True
        Me.cbxsltopt2.Items.AddRange(New Object() {"", ">=   5% in basic model", ">= 10% in basic model", ">= 15% in basic model", ">= 20% in basic model", ">=   5% in full model", ">= 10% in full model", ">= 15% in full model", ">= 20% in full model"})
        Me.cbxsltopt2.Location = New System.Drawing.Point(297, 492)
        Me.cbxsltopt2.Name = "cbxsltopt2"
        Me.cbxsltopt2.Size = New System.Drawing.Size(235, 21)
        Me.cbxsltopt2.TabIndex = 357
        Me.cbxsltopt2.TabStop = False
        '
        'rbn_or
        '
        Me.rbn_or.AutoSize = True
        Me.rbn_or.Location = New System.Drawing.Point(384, 455)
        Me.rbn_or.Name = "rbn_or"
        Me.rbn_or.Size = New System.Drawing.Size(34, 17)
        Me.rbn_or.TabIndex = 359
        Me.rbn_or.TabStop = True
        Me.rbn_or.Text = "or"
        Me.rbn_or.UseVisualStyleBackColor = True
        '
        'rbn_and
        '
        Me.rbn_and.AutoSize = True
        Me.rbn_and.Location = New System.Drawing.Point(458, 455)
        Me.rbn_and.Name = "rbn_and"
        Me.rbn_and.Size = New System.Drawing.Size(43, 17)
        Me.rbn_and.TabIndex = 360
        Me.rbn_and.TabStop = True
        Me.rbn_and.Text = "and"
        Me.rbn_and.UseVisualStyleBackColor = True
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(506, 6)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(26, 23)
        Me.btnaboutme.TabIndex = 370
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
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
        Me.Label5.Location = New System.Drawing.Point(7, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(262, 16)
        Me.Label5.TabIndex = 397
        Me.Label5.Text = "Covariates' Checking and Selection"
        '
        't6_covchk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(577, 624)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.rbn_and)
        Me.Controls.Add(Me.rbn_or)
        Me.Controls.Add(Me.lblsltopt2)
        Me.Controls.Add(Me.cbxsltopt2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbxsltopt1)
        Me.Controls.Add(Me.chkmltx)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.lblgeesubj)
        Me.Controls.Add(Me.cbxgeesubj)
        Me.Controls.Add(Me.lblgeetype)
        Me.Controls.Add(Me.cbxgeetype)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblsltopt)
        Me.Controls.Add(Me.lstcovp)
        Me.Controls.Add(Me.lstcovf)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.btnrefresh)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.lblcovp)
        Me.Controls.Add(Me.lblcovf)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lstxvar)
        Me.Controls.Add(Me.lstyvar)
        Me.Controls.Add(Me.lblpopslt)
        Me.Controls.Add(Me.lblbyvar)
        Me.Controls.Add(Me.lblyvar)
        Me.Controls.Add(Me.cbxbyvar)
        Me.Controls.Add(Me.lblxvar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "t6_covchk"
        Me.ShowIcon = False
        Me.Text = "Covariates' Checking and Selection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lstxvar As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstyvar As System.Windows.Forms.ListView
    Friend WithEvents varid As System.Windows.Forms.ColumnHeader
    Friend WithEvents varname As System.Windows.Forms.ColumnHeader
    Friend WithEvents Variable As System.Windows.Forms.ColumnHeader
    Friend WithEvents type As System.Windows.Forms.ColumnHeader
    Friend WithEvents dist As System.Windows.Forms.ColumnHeader
    Friend WithEvents Link As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents lblbyvar As System.Windows.Forms.Label
    Friend WithEvents lblyvar As System.Windows.Forms.Label
    Friend WithEvents cbxbyvar As System.Windows.Forms.ComboBox
    Friend WithEvents lblxvar As System.Windows.Forms.Label
    Friend WithEvents lstcovp As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstcovf As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnrefresh As System.Windows.Forms.Button
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents lblcovp As System.Windows.Forms.Label
    Friend WithEvents lblcovf As System.Windows.Forms.Label
    Friend WithEvents lblsltopt As System.Windows.Forms.Label
    Friend WithEvents lblgeesubj As System.Windows.Forms.Label
    Friend WithEvents cbxgeesubj As System.Windows.Forms.ComboBox
    Friend WithEvents lblgeetype As System.Windows.Forms.Label
    Friend WithEvents cbxgeetype As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents chkmltx As System.Windows.Forms.CheckBox
    Friend WithEvents cbxsltopt1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblsltopt2 As System.Windows.Forms.Label
    Friend WithEvents cbxsltopt2 As System.Windows.Forms.ComboBox
    Friend WithEvents rbn_or As System.Windows.Forms.RadioButton
    Friend WithEvents rbn_and As System.Windows.Forms.RadioButton
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
