<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class winput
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
        Me.lblstop = New System.Windows.Forms.Label()
        Me.cbxstop = New System.Windows.Forms.ComboBox()
        Me.lblstart = New System.Windows.Forms.Label()
        Me.cbxstart = New System.Windows.Forms.ComboBox()
        Me.lbltimevar = New System.Windows.Forms.Label()
        Me.cbxtimevar = New System.Windows.Forms.ComboBox()
        Me.chkcox = New System.Windows.Forms.CheckBox()
        Me.lbltable = New System.Windows.Forms.Label()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.lblbyvar = New System.Windows.Forms.Label()
        Me.cbxpar2 = New System.Windows.Forms.ComboBox()
        Me.lblpar2 = New System.Windows.Forms.Label()
        Me.lstcovf = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblcovf = New System.Windows.Forms.Label()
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
        Me.lblyvar = New System.Windows.Forms.Label()
        Me.lblxvar = New System.Windows.Forms.Label()
        Me.txttitle = New System.Windows.Forms.TextBox()
        Me.lbltitle = New System.Windows.Forms.Label()
        Me.cbxpopslt = New System.Windows.Forms.ComboBox()
        Me.lblpopslt = New System.Windows.Forms.Label()
        Me.lblgee = New System.Windows.Forms.Label()
        Me.cbxgeetype = New System.Windows.Forms.ComboBox()
        Me.lblgeetype = New System.Windows.Forms.Label()
        Me.cbxgeesubj = New System.Windows.Forms.ComboBox()
        Me.lblgeesubj = New System.Windows.Forms.Label()
        Me.cbxdec = New System.Windows.Forms.ComboBox()
        Me.lbldec = New System.Windows.Forms.Label()
        Me.cbxbyvar = New System.Windows.Forms.ComboBox()
        Me.cbxcolprn = New System.Windows.Forms.ComboBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnrefresh = New System.Windows.Forms.Button()
        Me.btnrun = New System.Windows.Forms.Button()
        Me.lblcolprn = New System.Windows.Forms.Label()
        Me.cbxpar1 = New System.Windows.Forms.ComboBox()
        Me.lblpar1 = New System.Windows.Forms.Label()
        Me.chkpar1 = New System.Windows.Forms.CheckBox()
        Me.lblcolvar = New System.Windows.Forms.Label()
        Me.cbxcolvar = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'lblstop
        '
        Me.lblstop.AutoSize = True
        Me.lblstop.ForeColor = System.Drawing.Color.Black
        Me.lblstop.Location = New System.Drawing.Point(389, 388)
        Me.lblstop.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblstop.Name = "lblstop"
        Me.lblstop.Size = New System.Drawing.Size(67, 17)
        Me.lblstop.TabIndex = 492
        Me.lblstop.Text = "Stop time"
        '
        'cbxstop
        '
        Me.cbxstop.AllowDrop = True
        Me.cbxstop.FormattingEnabled = True
        Me.cbxstop.Location = New System.Drawing.Point(493, 384)
        Me.cbxstop.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbxstop.Name = "cbxstop"
        Me.cbxstop.Size = New System.Drawing.Size(197, 24)
        Me.cbxstop.TabIndex = 491
        '
        'lblstart
        '
        Me.lblstart.AutoSize = True
        Me.lblstart.ForeColor = System.Drawing.Color.Black
        Me.lblstart.Location = New System.Drawing.Point(373, 357)
        Me.lblstart.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblstart.Name = "lblstart"
        Me.lblstart.Size = New System.Drawing.Size(86, 17)
        Me.lblstart.TabIndex = 490
        Me.lblstart.Text = "Or start time"
        '
        'cbxstart
        '
        Me.cbxstart.AllowDrop = True
        Me.cbxstart.FormattingEnabled = True
        Me.cbxstart.Location = New System.Drawing.Point(493, 353)
        Me.cbxstart.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbxstart.Name = "cbxstart"
        Me.cbxstart.Size = New System.Drawing.Size(197, 24)
        Me.cbxstart.TabIndex = 489
        '
        'lbltimevar
        '
        Me.lbltimevar.AutoSize = True
        Me.lbltimevar.ForeColor = System.Drawing.Color.Black
        Me.lbltimevar.Location = New System.Drawing.Point(360, 320)
        Me.lbltimevar.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbltimevar.Name = "lbltimevar"
        Me.lbltimevar.Size = New System.Drawing.Size(93, 17)
        Me.lbltimevar.TabIndex = 488
        Me.lbltimevar.Text = "Time variable"
        '
        'cbxtimevar
        '
        Me.cbxtimevar.AllowDrop = True
        Me.cbxtimevar.FormattingEnabled = True
        Me.cbxtimevar.Location = New System.Drawing.Point(493, 316)
        Me.cbxtimevar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbxtimevar.Name = "cbxtimevar"
        Me.cbxtimevar.Size = New System.Drawing.Size(196, 24)
        Me.cbxtimevar.TabIndex = 487
        '
        'chkcox
        '
        Me.chkcox.AutoSize = True
        Me.chkcox.Location = New System.Drawing.Point(367, 288)
        Me.chkcox.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkcox.Name = "chkcox"
        Me.chkcox.Size = New System.Drawing.Size(190, 21)
        Me.chkcox.TabIndex = 486
        Me.chkcox.Text = "Use Cox model (Event=1)"
        Me.chkcox.UseVisualStyleBackColor = True
        '
        'lbltable
        '
        Me.lbltable.AutoSize = True
        Me.lbltable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltable.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbltable.Location = New System.Drawing.Point(13, 12)
        Me.lbltable.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbltable.Name = "lbltable"
        Me.lbltable.Size = New System.Drawing.Size(80, 20)
        Me.lbltable.TabIndex = 485
        Me.lbltable.Text = "Analysis"
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(653, 7)
        Me.btnaboutme.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(39, 28)
        Me.btnaboutme.TabIndex = 484
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'lblbyvar
        '
        Me.lblbyvar.AutoSize = True
        Me.lblbyvar.Location = New System.Drawing.Point(357, 455)
        Me.lblbyvar.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblbyvar.Name = "lblbyvar"
        Me.lblbyvar.Size = New System.Drawing.Size(163, 17)
        Me.lblbyvar.TabIndex = 483
        Me.lblbyvar.Text = "Select stratified variable:"
        '
        'cbxpar2
        '
        Me.cbxpar2.AllowDrop = True
        Me.cbxpar2.FormattingEnabled = True
        Me.cbxpar2.Location = New System.Drawing.Point(367, 603)
        Me.cbxpar2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbxpar2.Name = "cbxpar2"
        Me.cbxpar2.Size = New System.Drawing.Size(325, 24)
        Me.cbxpar2.TabIndex = 482
        '
        'lblpar2
        '
        Me.lblpar2.AutoSize = True
        Me.lblpar2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpar2.Location = New System.Drawing.Point(360, 578)
        Me.lblpar2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblpar2.Name = "lblpar2"
        Me.lblpar2.Size = New System.Drawing.Size(120, 17)
        Me.lblpar2.TabIndex = 481
        Me.lblpar2.Text = "Select parameter:"
        '
        'lstcovf
        '
        Me.lstcovf.AllowDrop = True
        Me.lstcovf.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader12})
        Me.lstcovf.FullRowSelect = True
        Me.lstcovf.Location = New System.Drawing.Point(20, 480)
        Me.lstcovf.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lstcovf.Name = "lstcovf"
        Me.lstcovf.Size = New System.Drawing.Size(325, 134)
        Me.lstcovf.TabIndex = 479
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
        Me.ColumnHeader9.Width = 216
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "type"
        Me.ColumnHeader12.Width = 0
        '
        'lblcovf
        '
        Me.lblcovf.AutoSize = True
        Me.lblcovf.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcovf.Location = New System.Drawing.Point(15, 455)
        Me.lblcovf.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblcovf.Name = "lblcovf"
        Me.lblcovf.Size = New System.Drawing.Size(173, 17)
        Me.lblcovf.TabIndex = 480
        Me.lblcovf.Text = "Select adjusting variables:"
        '
        'lstxvar
        '
        Me.lstxvar.AllowDrop = True
        Me.lstxvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstxvar.FullRowSelect = True
        Me.lstxvar.Location = New System.Drawing.Point(17, 308)
        Me.lstxvar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lstxvar.Name = "lstxvar"
        Me.lstxvar.Size = New System.Drawing.Size(325, 134)
        Me.lstxvar.TabIndex = 478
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
        Me.ColumnHeader3.Width = 199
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
        Me.lstyvar.Location = New System.Drawing.Point(20, 160)
        Me.lstyvar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lstyvar.Name = "lstyvar"
        Me.lstyvar.Size = New System.Drawing.Size(672, 110)
        Me.lstyvar.TabIndex = 475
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
        Me.Link.Width = 126
        '
        'lblyvar
        '
        Me.lblyvar.AutoSize = True
        Me.lblyvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblyvar.Location = New System.Drawing.Point(13, 135)
        Me.lblyvar.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblyvar.Name = "lblyvar"
        Me.lblyvar.Size = New System.Drawing.Size(193, 17)
        Me.lblyvar.TabIndex = 476
        Me.lblyvar.Text = "Select outcome variables (Y):"
        '
        'lblxvar
        '
        Me.lblxvar.AutoSize = True
        Me.lblxvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblxvar.Location = New System.Drawing.Point(13, 283)
        Me.lblxvar.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblxvar.Name = "lblxvar"
        Me.lblxvar.Size = New System.Drawing.Size(147, 17)
        Me.lblxvar.TabIndex = 477
        Me.lblxvar.Text = "Select risk factors (X):"
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(200, 52)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(492, 22)
        Me.txttitle.TabIndex = 474
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(13, 55)
        Me.lbltitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(72, 17)
        Me.lbltitle.TabIndex = 473
        Me.lbltitle.Text = "Enter title:"
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(200, 89)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(492, 24)
        Me.cbxpopslt.TabIndex = 471
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(13, 92)
        Me.lblpopslt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(121, 17)
        Me.lblpopslt.TabIndex = 472
        Me.lblpopslt.Text = "Select population:"
        '
        'lblgee
        '
        Me.lblgee.AutoSize = True
        Me.lblgee.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblgee.Location = New System.Drawing.Point(16, 628)
        Me.lblgee.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblgee.Name = "lblgee"
        Me.lblgee.Size = New System.Drawing.Size(81, 17)
        Me.lblgee.TabIndex = 499
        Me.lblgee.Text = "Using GEE:"
        '
        'cbxgeetype
        '
        Me.cbxgeetype.BackColor = System.Drawing.SystemColors.Control
        Me.cbxgeetype.FormattingEnabled = True
        Me.cbxgeetype.Items.AddRange(New Object() {"Independence", "Unstructured", "Exchangeable", "AR1"})
        Me.cbxgeetype.Location = New System.Drawing.Point(173, 686)
        Me.cbxgeetype.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbxgeetype.Name = "cbxgeetype"
        Me.cbxgeetype.Size = New System.Drawing.Size(161, 24)
        Me.cbxgeetype.TabIndex = 498
        Me.cbxgeetype.TabStop = False
        '
        'lblgeetype
        '
        Me.lblgeetype.AutoSize = True
        Me.lblgeetype.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblgeetype.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblgeetype.Location = New System.Drawing.Point(20, 689)
        Me.lblgeetype.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblgeetype.Name = "lblgeetype"
        Me.lblgeetype.Size = New System.Drawing.Size(50, 19)
        Me.lblgeetype.TabIndex = 497
        Me.lblgeetype.Text = "Type="
        '
        'cbxgeesubj
        '
        Me.cbxgeesubj.AllowDrop = True
        Me.cbxgeesubj.FormattingEnabled = True
        Me.cbxgeesubj.Location = New System.Drawing.Point(173, 649)
        Me.cbxgeesubj.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbxgeesubj.Name = "cbxgeesubj"
        Me.cbxgeesubj.Size = New System.Drawing.Size(161, 24)
        Me.cbxgeesubj.TabIndex = 496
        Me.cbxgeesubj.TabStop = False
        '
        'lblgeesubj
        '
        Me.lblgeesubj.AutoSize = True
        Me.lblgeesubj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblgeesubj.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblgeesubj.Location = New System.Drawing.Point(20, 652)
        Me.lblgeesubj.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblgeesubj.Name = "lblgeesubj"
        Me.lblgeesubj.Size = New System.Drawing.Size(65, 19)
        Me.lblgeesubj.TabIndex = 495
        Me.lblgeesubj.Text = "Subject="
        '
        'cbxdec
        '
        Me.cbxdec.BackColor = System.Drawing.SystemColors.Control
        Me.cbxdec.FormattingEnabled = True
        Me.cbxdec.Items.AddRange(New Object() {"0.1", "0.01", "0.001", "0.0001", "1"})
        Me.cbxdec.Location = New System.Drawing.Point(173, 722)
        Me.cbxdec.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbxdec.Name = "cbxdec"
        Me.cbxdec.Size = New System.Drawing.Size(161, 24)
        Me.cbxdec.TabIndex = 494
        Me.cbxdec.TabStop = False
        '
        'lbldec
        '
        Me.lbldec.AutoSize = True
        Me.lbldec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbldec.Location = New System.Drawing.Point(17, 726)
        Me.lbldec.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbldec.Name = "lbldec"
        Me.lbldec.Size = New System.Drawing.Size(101, 17)
        Me.lbldec.TabIndex = 493
        Me.lbldec.Text = "Set decimal to:"
        '
        'cbxbyvar
        '
        Me.cbxbyvar.AllowDrop = True
        Me.cbxbyvar.BackColor = System.Drawing.SystemColors.Window
        Me.cbxbyvar.FormattingEnabled = True
        Me.cbxbyvar.Location = New System.Drawing.Point(367, 480)
        Me.cbxbyvar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbxbyvar.Name = "cbxbyvar"
        Me.cbxbyvar.Size = New System.Drawing.Size(325, 24)
        Me.cbxbyvar.TabIndex = 505
        '
        'cbxcolprn
        '
        Me.cbxcolprn.BackColor = System.Drawing.SystemColors.Control
        Me.cbxcolprn.FormattingEnabled = True
        Me.cbxcolprn.Items.AddRange(New Object() {"β (95%CI) * / OR (95%CI) * ", "β (95%CI) Pvalue / OR (95%CI) Pvalue", "β (se) * /  OR (95%CI) * ", "β (se) Pvalue / OR (95%CI) Pvalue", "β+se * /  OR (95%CI) * ", "adjust mean (95%CI) * ", "mean + sd", "mean (sd) median Q1-Q3", "mean (sd) median min-max", "n(%) mean +sd", "n(%) mean (sd) median Q1-Q3", "n(%) mean (sd) median min-max", "n(%) mean sd median min Q1 Q3 max"})
        Me.cbxcolprn.Location = New System.Drawing.Point(367, 665)
        Me.cbxcolprn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbxcolprn.Name = "cbxcolprn"
        Me.cbxcolprn.Size = New System.Drawing.Size(325, 24)
        Me.cbxcolprn.TabIndex = 504
        '
        'btnsave
        '
        Me.btnsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.Location = New System.Drawing.Point(460, 763)
        Me.btnsave.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(87, 47)
        Me.btnsave.TabIndex = 501
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnrefresh
        '
        Me.btnrefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrefresh.Location = New System.Drawing.Point(367, 763)
        Me.btnrefresh.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnrefresh.Name = "btnrefresh"
        Me.btnrefresh.Size = New System.Drawing.Size(87, 47)
        Me.btnrefresh.TabIndex = 503
        Me.btnrefresh.Text = "Refresh"
        Me.btnrefresh.UseVisualStyleBackColor = True
        '
        'btnrun
        '
        Me.btnrun.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrun.Location = New System.Drawing.Point(553, 763)
        Me.btnrun.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(140, 47)
        Me.btnrun.TabIndex = 502
        Me.btnrun.Text = "View table"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'lblcolprn
        '
        Me.lblcolprn.AutoSize = True
        Me.lblcolprn.Location = New System.Drawing.Point(360, 640)
        Me.lblcolprn.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblcolprn.Name = "lblcolprn"
        Me.lblcolprn.Size = New System.Drawing.Size(139, 17)
        Me.lblcolprn.TabIndex = 500
        Me.lblcolprn.Text = "Select output format:"
        '
        'cbxpar1
        '
        Me.cbxpar1.AllowDrop = True
        Me.cbxpar1.FormattingEnabled = True
        Me.cbxpar1.Location = New System.Drawing.Point(367, 542)
        Me.cbxpar1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbxpar1.Name = "cbxpar1"
        Me.cbxpar1.Size = New System.Drawing.Size(325, 24)
        Me.cbxpar1.TabIndex = 507
        '
        'lblpar1
        '
        Me.lblpar1.AutoSize = True
        Me.lblpar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpar1.Location = New System.Drawing.Point(360, 517)
        Me.lblpar1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblpar1.Name = "lblpar1"
        Me.lblpar1.Size = New System.Drawing.Size(120, 17)
        Me.lblpar1.TabIndex = 506
        Me.lblpar1.Text = "Select parameter:"
        '
        'chkpar1
        '
        Me.chkpar1.AutoSize = True
        Me.chkpar1.Location = New System.Drawing.Point(367, 422)
        Me.chkpar1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkpar1.Name = "chkpar1"
        Me.chkpar1.Size = New System.Drawing.Size(158, 21)
        Me.chkpar1.TabIndex = 508
        Me.chkpar1.Text = "checkbox parameter"
        Me.chkpar1.UseVisualStyleBackColor = True
        '
        'lblcolvar
        '
        Me.lblcolvar.AutoSize = True
        Me.lblcolvar.Location = New System.Drawing.Point(360, 697)
        Me.lblcolvar.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblcolvar.Name = "lblcolvar"
        Me.lblcolvar.Size = New System.Drawing.Size(105, 17)
        Me.lblcolvar.TabIndex = 512
        Me.lblcolvar.Text = "Select variable:"
        Me.lblcolvar.Visible = False
        '
        'cbxcolvar
        '
        Me.cbxcolvar.AllowDrop = True
        Me.cbxcolvar.FormattingEnabled = True
        Me.cbxcolvar.Location = New System.Drawing.Point(367, 716)
        Me.cbxcolvar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbxcolvar.Name = "cbxcolvar"
        Me.cbxcolvar.Size = New System.Drawing.Size(325, 24)
        Me.cbxcolvar.TabIndex = 511
        Me.cbxcolvar.Visible = False
        '
        'winput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(753, 811)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblcolvar)
        Me.Controls.Add(Me.cbxcolvar)
        Me.Controls.Add(Me.chkpar1)
        Me.Controls.Add(Me.cbxpar1)
        Me.Controls.Add(Me.lblpar1)
        Me.Controls.Add(Me.cbxbyvar)
        Me.Controls.Add(Me.cbxcolprn)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.btnrefresh)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.lblcolprn)
        Me.Controls.Add(Me.lblgee)
        Me.Controls.Add(Me.cbxgeetype)
        Me.Controls.Add(Me.lblgeetype)
        Me.Controls.Add(Me.cbxgeesubj)
        Me.Controls.Add(Me.lblgeesubj)
        Me.Controls.Add(Me.cbxdec)
        Me.Controls.Add(Me.lbldec)
        Me.Controls.Add(Me.lblstop)
        Me.Controls.Add(Me.cbxstop)
        Me.Controls.Add(Me.lblstart)
        Me.Controls.Add(Me.cbxstart)
        Me.Controls.Add(Me.lbltimevar)
        Me.Controls.Add(Me.cbxtimevar)
        Me.Controls.Add(Me.chkcox)
        Me.Controls.Add(Me.lbltable)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.lblbyvar)
        Me.Controls.Add(Me.cbxpar2)
        Me.Controls.Add(Me.lblpar2)
        Me.Controls.Add(Me.lstcovf)
        Me.Controls.Add(Me.lblcovf)
        Me.Controls.Add(Me.lstxvar)
        Me.Controls.Add(Me.lstyvar)
        Me.Controls.Add(Me.lblyvar)
        Me.Controls.Add(Me.lblxvar)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lblpopslt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "winput"
        Me.Text = "w_input"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblstop As System.Windows.Forms.Label
    Friend WithEvents cbxstop As System.Windows.Forms.ComboBox
    Friend WithEvents lblstart As System.Windows.Forms.Label
    Friend WithEvents cbxstart As System.Windows.Forms.ComboBox
    Friend WithEvents lbltimevar As System.Windows.Forms.Label
    Friend WithEvents cbxtimevar As System.Windows.Forms.ComboBox
    Friend WithEvents chkcox As System.Windows.Forms.CheckBox
    Friend WithEvents lbltable As System.Windows.Forms.Label
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents lblbyvar As System.Windows.Forms.Label
    Friend WithEvents cbxpar2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblpar2 As System.Windows.Forms.Label
    Friend WithEvents lstcovf As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblcovf As System.Windows.Forms.Label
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
    Friend WithEvents lblyvar As System.Windows.Forms.Label
    Friend WithEvents lblxvar As System.Windows.Forms.Label
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents lblgee As System.Windows.Forms.Label
    Friend WithEvents cbxgeetype As System.Windows.Forms.ComboBox
    Friend WithEvents lblgeetype As System.Windows.Forms.Label
    Friend WithEvents cbxgeesubj As System.Windows.Forms.ComboBox
    Friend WithEvents lblgeesubj As System.Windows.Forms.Label
    Friend WithEvents cbxdec As System.Windows.Forms.ComboBox
    Friend WithEvents lbldec As System.Windows.Forms.Label
    Friend WithEvents cbxbyvar As System.Windows.Forms.ComboBox
    Friend WithEvents cbxcolprn As System.Windows.Forms.ComboBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnrefresh As System.Windows.Forms.Button
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents lblcolprn As System.Windows.Forms.Label
    Friend WithEvents cbxpar1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblpar1 As System.Windows.Forms.Label
    Friend WithEvents chkpar1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblcolvar As System.Windows.Forms.Label
    Friend WithEvents cbxcolvar As System.Windows.Forms.ComboBox
End Class
