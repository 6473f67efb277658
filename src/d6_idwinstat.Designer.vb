<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class d6_idwinstat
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
        Me.components = New System.ComponentModel.Container
        Me.btnxid = New System.Windows.Forms.Button
        Me.btn2id = New System.Windows.Forms.Button
        Me.btnxvisit = New System.Windows.Forms.Button
        Me.btn2visit = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.lstvisit = New System.Windows.Forms.ListView
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label9 = New System.Windows.Forms.Label
        Me.lstid = New System.Windows.Forms.ListView
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lsttpvar = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtoutdata = New System.Windows.Forms.TextBox
        Me.btncancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnxtp = New System.Windows.Forms.Button
        Me.btn2tp = New System.Windows.Forms.Button
        Me.lstvars = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lblwin = New System.Windows.Forms.Label
        Me.txtwin = New System.Windows.Forms.TextBox
        Me.cbxwin = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chk1obs = New System.Windows.Forms.CheckBox
        Me.lblslope = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkmean = New System.Windows.Forms.CheckBox
        Me.chkstd = New System.Windows.Forms.CheckBox
        Me.chksum = New System.Windows.Forms.CheckBox
        Me.chkmin = New System.Windows.Forms.CheckBox
        Me.chkmax = New System.Windows.Forms.CheckBox
        Me.chkp10 = New System.Windows.Forms.CheckBox
        Me.chkp5 = New System.Windows.Forms.CheckBox
        Me.chkp25 = New System.Windows.Forms.CheckBox
        Me.chkp50 = New System.Windows.Forms.CheckBox
        Me.chkp75 = New System.Windows.Forms.CheckBox
        Me.chkp90 = New System.Windows.Forms.CheckBox
        Me.chkp95 = New System.Windows.Forms.CheckBox
        Me.chkn = New System.Windows.Forms.CheckBox
        Me.chkslope = New System.Windows.Forms.CheckBox
        Me.btnaboutme = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'btnxid
        '
        Me.btnxid.Location = New System.Drawing.Point(302, 352)
        Me.btnxid.Name = "btnxid"
        Me.btnxid.Size = New System.Drawing.Size(30, 23)
        Me.btnxid.TabIndex = 468
        Me.btnxid.Text = "<"
        Me.btnxid.UseVisualStyleBackColor = True
        '
        'btn2id
        '
        Me.btn2id.Location = New System.Drawing.Point(302, 323)
        Me.btn2id.Name = "btn2id"
        Me.btn2id.Size = New System.Drawing.Size(30, 23)
        Me.btn2id.TabIndex = 467
        Me.btn2id.Text = ">"
        Me.btn2id.UseVisualStyleBackColor = True
        '
        'btnxvisit
        '
        Me.btnxvisit.Location = New System.Drawing.Point(302, 96)
        Me.btnxvisit.Name = "btnxvisit"
        Me.btnxvisit.Size = New System.Drawing.Size(30, 23)
        Me.btnxvisit.TabIndex = 466
        Me.btnxvisit.Text = "<"
        Me.btnxvisit.UseVisualStyleBackColor = True
        '
        'btn2visit
        '
        Me.btn2visit.Location = New System.Drawing.Point(302, 67)
        Me.btn2visit.Name = "btn2visit"
        Me.btn2visit.Size = New System.Drawing.Size(30, 23)
        Me.btn2visit.TabIndex = 465
        Me.btn2visit.Text = ">"
        Me.btn2visit.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(335, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(119, 13)
        Me.Label10.TabIndex = 464
        Me.Label10.Text = "Time variable (optional):"
        '
        'lstvisit
        '
        Me.lstvisit.AllowDrop = True
        Me.lstvisit.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20})
        Me.lstvisit.FullRowSelect = True
        Me.lstvisit.Location = New System.Drawing.Point(338, 67)
        Me.lstvisit.Name = "lstvisit"
        Me.lstvisit.Size = New System.Drawing.Size(145, 49)
        Me.lstvisit.TabIndex = 463
        Me.lstvisit.TabStop = False
        Me.lstvisit.UseCompatibleStateImageBehavior = False
        Me.lstvisit.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "varid"
        Me.ColumnHeader17.Width = 0
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Name"
        Me.ColumnHeader18.Width = 125
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Label"
        Me.ColumnHeader19.Width = 0
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "type"
        Me.ColumnHeader20.Width = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(335, 301)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(126, 13)
        Me.Label9.TabIndex = 462
        Me.Label9.Text = "ID (subject identification):"
        '
        'lstid
        '
        Me.lstid.AllowDrop = True
        Me.lstid.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.lstid.FullRowSelect = True
        Me.lstid.Location = New System.Drawing.Point(338, 317)
        Me.lstid.Name = "lstid"
        Me.lstid.Size = New System.Drawing.Size(145, 58)
        Me.lstid.TabIndex = 461
        Me.lstid.TabStop = False
        Me.lstid.UseCompatibleStateImageBehavior = False
        Me.lstid.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "varid"
        Me.ColumnHeader13.Width = 0
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Name"
        Me.ColumnHeader14.Width = 125
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Label"
        Me.ColumnHeader15.Width = 0
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "type"
        Me.ColumnHeader16.Width = 0
        '
        'lsttpvar
        '
        Me.lsttpvar.AllowDrop = True
        Me.lsttpvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lsttpvar.FullRowSelect = True
        Me.lsttpvar.Location = New System.Drawing.Point(338, 155)
        Me.lsttpvar.Name = "lsttpvar"
        Me.lsttpvar.Size = New System.Drawing.Size(145, 125)
        Me.lsttpvar.TabIndex = 460
        Me.lsttpvar.TabStop = False
        Me.lsttpvar.UseCompatibleStateImageBehavior = False
        Me.lsttpvar.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "varid"
        Me.ColumnHeader4.Width = 0
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Name"
        Me.ColumnHeader5.Width = 125
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Label"
        Me.ColumnHeader7.Width = 0
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "type"
        Me.ColumnHeader8.Width = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(489, 456)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 459
        Me.Label7.Text = ".sas7bdat"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(335, 437)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(109, 13)
        Me.Label8.TabIndex = 458
        Me.Label8.Text = "Output dataset name:"
        '
        'txtoutdata
        '
        Me.txtoutdata.Location = New System.Drawing.Point(338, 453)
        Me.txtoutdata.Name = "txtoutdata"
        Me.txtoutdata.Size = New System.Drawing.Size(145, 20)
        Me.txtoutdata.TabIndex = 457
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(548, 445)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(109, 34)
        Me.btncancel.TabIndex = 456
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(548, 391)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(109, 34)
        Me.btnOK.TabIndex = 455
        Me.btnOK.Text = "Run"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(317, 13)
        Me.Label4.TabIndex = 453
        Me.Label4.Text = "Calculate statistics over multiple (consecutive) records" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(335, 140)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 13)
        Me.Label2.TabIndex = 451
        Me.Label2.Text = "Variables for calculate"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 450
        Me.Label1.Text = "Variables"
        '
        'btnxtp
        '
        Me.btnxtp.Location = New System.Drawing.Point(302, 204)
        Me.btnxtp.Name = "btnxtp"
        Me.btnxtp.Size = New System.Drawing.Size(30, 23)
        Me.btnxtp.TabIndex = 445
        Me.btnxtp.Text = "<"
        Me.btnxtp.UseVisualStyleBackColor = True
        '
        'btn2tp
        '
        Me.btn2tp.Location = New System.Drawing.Point(302, 175)
        Me.btn2tp.Name = "btn2tp"
        Me.btn2tp.Size = New System.Drawing.Size(30, 23)
        Me.btn2tp.TabIndex = 444
        Me.btn2tp.Text = ">"
        Me.btn2tp.UseVisualStyleBackColor = True
        '
        'lstvars
        '
        Me.lstvars.AllowDrop = True
        Me.lstvars.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstvars.FullRowSelect = True
        Me.lstvars.Location = New System.Drawing.Point(11, 53)
        Me.lstvars.Name = "lstvars"
        Me.lstvars.Size = New System.Drawing.Size(285, 435)
        Me.lstvars.TabIndex = 442
        Me.lstvars.TabStop = False
        Me.lstvars.UseCompatibleStateImageBehavior = False
        Me.lstvars.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "varid"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Name"
        Me.ColumnHeader2.Width = 106
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Label"
        Me.ColumnHeader3.Width = 157
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "type"
        Me.ColumnHeader6.Width = 0
        '
        'lblwin
        '
        Me.lblwin.AutoSize = True
        Me.lblwin.Location = New System.Drawing.Point(506, 51)
        Me.lblwin.Name = "lblwin"
        Me.lblwin.Size = New System.Drawing.Size(157, 13)
        Me.lblwin.TabIndex = 474
        Me.lblwin.Text = "Statistics over moving windows:"
        '
        'txtwin
        '
        Me.txtwin.Location = New System.Drawing.Point(625, 95)
        Me.txtwin.Name = "txtwin"
        Me.txtwin.Size = New System.Drawing.Size(51, 20)
        Me.txtwin.TabIndex = 475
        '
        'cbxwin
        '
        Me.cbxwin.FormattingEnabled = True
        Me.cbxwin.Items.AddRange(New Object() {"Both side of time point", "Left side of time point", "Right side of time point", "  "})
        Me.cbxwin.Location = New System.Drawing.Point(495, 95)
        Me.cbxwin.Name = "cbxwin"
        Me.cbxwin.Size = New System.Drawing.Size(124, 21)
        Me.cbxwin.TabIndex = 476
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(495, 139)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 13)
        Me.Label6.TabIndex = 477
        Me.Label6.Text = "Calculate statistics:"
        '
        'chk1obs
        '
        Me.chk1obs.AutoSize = True
        Me.chk1obs.Checked = True
        Me.chk1obs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk1obs.Location = New System.Drawing.Point(338, 391)
        Me.chk1obs.Name = "chk1obs"
        Me.chk1obs.Size = New System.Drawing.Size(178, 17)
        Me.chk1obs.TabIndex = 478
        Me.chk1obs.Text = "Only output 1 record for each ID"
        Me.chk1obs.UseVisualStyleBackColor = True
        '
        'lblslope
        '
        Me.lblslope.AutoSize = True
        Me.lblslope.Location = New System.Drawing.Point(513, 333)
        Me.lblslope.Name = "lblslope"
        Me.lblslope.Size = New System.Drawing.Size(151, 13)
        Me.lblslope.TabIndex = 479
        Me.lblslope.TabStop = True
        Me.lblslope.Text = "Click here for details on Slope*"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(628, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 480
        Me.Label3.Text = "Width"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(495, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 481
        Me.Label5.Text = "Window Location"
        '
        'chkmean
        '
        Me.chkmean.AutoSize = True
        Me.chkmean.Location = New System.Drawing.Point(600, 163)
        Me.chkmean.Name = "chkmean"
        Me.chkmean.Size = New System.Drawing.Size(53, 17)
        Me.chkmean.TabIndex = 482
        Me.chkmean.Text = "Mean"
        Me.chkmean.UseVisualStyleBackColor = True
        '
        'chkstd
        '
        Me.chkstd.AutoSize = True
        Me.chkstd.Location = New System.Drawing.Point(600, 186)
        Me.chkstd.Name = "chkstd"
        Me.chkstd.Size = New System.Drawing.Size(42, 17)
        Me.chkstd.TabIndex = 483
        Me.chkstd.Text = "Std"
        Me.chkstd.UseVisualStyleBackColor = True
        '
        'chksum
        '
        Me.chksum.AutoSize = True
        Me.chksum.Location = New System.Drawing.Point(600, 209)
        Me.chksum.Name = "chksum"
        Me.chksum.Size = New System.Drawing.Size(47, 17)
        Me.chksum.TabIndex = 484
        Me.chksum.Text = "Sum"
        Me.chksum.UseVisualStyleBackColor = True
        '
        'chkmin
        '
        Me.chkmin.AutoSize = True
        Me.chkmin.Location = New System.Drawing.Point(600, 232)
        Me.chkmin.Name = "chkmin"
        Me.chkmin.Size = New System.Drawing.Size(43, 17)
        Me.chkmin.TabIndex = 485
        Me.chkmin.Text = "Min"
        Me.chkmin.UseVisualStyleBackColor = True
        '
        'chkmax
        '
        Me.chkmax.AutoSize = True
        Me.chkmax.Location = New System.Drawing.Point(600, 255)
        Me.chkmax.Name = "chkmax"
        Me.chkmax.Size = New System.Drawing.Size(46, 17)
        Me.chkmax.TabIndex = 486
        Me.chkmax.Text = "Max"
        Me.chkmax.UseVisualStyleBackColor = True
        '
        'chkp10
        '
        Me.chkp10.AutoSize = True
        Me.chkp10.Location = New System.Drawing.Point(516, 186)
        Me.chkp10.Name = "chkp10"
        Me.chkp10.Size = New System.Drawing.Size(45, 17)
        Me.chkp10.TabIndex = 487
        Me.chkp10.Text = "P10"
        Me.chkp10.UseVisualStyleBackColor = True
        '
        'chkp5
        '
        Me.chkp5.AutoSize = True
        Me.chkp5.Location = New System.Drawing.Point(516, 163)
        Me.chkp5.Name = "chkp5"
        Me.chkp5.Size = New System.Drawing.Size(39, 17)
        Me.chkp5.TabIndex = 488
        Me.chkp5.Text = "P5"
        Me.chkp5.UseVisualStyleBackColor = True
        '
        'chkp25
        '
        Me.chkp25.AutoSize = True
        Me.chkp25.Location = New System.Drawing.Point(516, 209)
        Me.chkp25.Name = "chkp25"
        Me.chkp25.Size = New System.Drawing.Size(45, 17)
        Me.chkp25.TabIndex = 489
        Me.chkp25.Text = "P25"
        Me.chkp25.UseVisualStyleBackColor = True
        '
        'chkp50
        '
        Me.chkp50.AutoSize = True
        Me.chkp50.Location = New System.Drawing.Point(516, 232)
        Me.chkp50.Name = "chkp50"
        Me.chkp50.Size = New System.Drawing.Size(45, 17)
        Me.chkp50.TabIndex = 490
        Me.chkp50.Text = "P50"
        Me.chkp50.UseVisualStyleBackColor = True
        '
        'chkp75
        '
        Me.chkp75.AutoSize = True
        Me.chkp75.Location = New System.Drawing.Point(516, 255)
        Me.chkp75.Name = "chkp75"
        Me.chkp75.Size = New System.Drawing.Size(45, 17)
        Me.chkp75.TabIndex = 491
        Me.chkp75.Text = "P75"
        Me.chkp75.UseVisualStyleBackColor = True
        '
        'chkp90
        '
        Me.chkp90.AutoSize = True
        Me.chkp90.Location = New System.Drawing.Point(516, 278)
        Me.chkp90.Name = "chkp90"
        Me.chkp90.Size = New System.Drawing.Size(45, 17)
        Me.chkp90.TabIndex = 492
        Me.chkp90.Text = "P90"
        Me.chkp90.UseVisualStyleBackColor = True
        '
        'chkp95
        '
        Me.chkp95.AutoSize = True
        Me.chkp95.Location = New System.Drawing.Point(516, 301)
        Me.chkp95.Name = "chkp95"
        Me.chkp95.Size = New System.Drawing.Size(45, 17)
        Me.chkp95.TabIndex = 493
        Me.chkp95.Text = "P95"
        Me.chkp95.UseVisualStyleBackColor = True
        '
        'chkn
        '
        Me.chkn.AutoSize = True
        Me.chkn.Location = New System.Drawing.Point(600, 278)
        Me.chkn.Name = "chkn"
        Me.chkn.Size = New System.Drawing.Size(34, 17)
        Me.chkn.TabIndex = 494
        Me.chkn.Text = "N"
        Me.chkn.UseVisualStyleBackColor = True
        '
        'chkslope
        '
        Me.chkslope.AutoSize = True
        Me.chkslope.Location = New System.Drawing.Point(600, 301)
        Me.chkslope.Name = "chkslope"
        Me.chkslope.Size = New System.Drawing.Size(57, 17)
        Me.chkslope.TabIndex = 495
        Me.chkslope.Text = "Slope*"
        Me.chkslope.UseVisualStyleBackColor = True
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(643, 12)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(33, 23)
        Me.btnaboutme.TabIndex = 496
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        '
        'd6_idwinstat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(691, 495)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.chkslope)
        Me.Controls.Add(Me.chkn)
        Me.Controls.Add(Me.chkp95)
        Me.Controls.Add(Me.chkp90)
        Me.Controls.Add(Me.chkp75)
        Me.Controls.Add(Me.chkp50)
        Me.Controls.Add(Me.chkp25)
        Me.Controls.Add(Me.chkp5)
        Me.Controls.Add(Me.chkp10)
        Me.Controls.Add(Me.chkmax)
        Me.Controls.Add(Me.chkmin)
        Me.Controls.Add(Me.chksum)
        Me.Controls.Add(Me.chkstd)
        Me.Controls.Add(Me.chkmean)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblslope)
        Me.Controls.Add(Me.chk1obs)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cbxwin)
        Me.Controls.Add(Me.txtwin)
        Me.Controls.Add(Me.lblwin)
        Me.Controls.Add(Me.btnxid)
        Me.Controls.Add(Me.btn2id)
        Me.Controls.Add(Me.btnxvisit)
        Me.Controls.Add(Me.btn2visit)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lstvisit)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lstid)
        Me.Controls.Add(Me.lsttpvar)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtoutdata)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnxtp)
        Me.Controls.Add(Me.btn2tp)
        Me.Controls.Add(Me.lstvars)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "d6_idwinstat"
        Me.Text = "d6_mrstat"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnxid As System.Windows.Forms.Button
    Friend WithEvents btn2id As System.Windows.Forms.Button
    Friend WithEvents btnxvisit As System.Windows.Forms.Button
    Friend WithEvents btn2visit As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lstvisit As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lstid As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lsttpvar As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtoutdata As System.Windows.Forms.TextBox
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnxtp As System.Windows.Forms.Button
    Friend WithEvents btn2tp As System.Windows.Forms.Button
    Friend WithEvents lstvars As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblwin As System.Windows.Forms.Label
    Friend WithEvents txtwin As System.Windows.Forms.TextBox
    Friend WithEvents cbxwin As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chk1obs As System.Windows.Forms.CheckBox
    Friend WithEvents lblslope As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkmean As System.Windows.Forms.CheckBox
    Friend WithEvents chkstd As System.Windows.Forms.CheckBox
    Friend WithEvents chksum As System.Windows.Forms.CheckBox
    Friend WithEvents chkmin As System.Windows.Forms.CheckBox
    Friend WithEvents chkmax As System.Windows.Forms.CheckBox
    Friend WithEvents chkp10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkp5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkp25 As System.Windows.Forms.CheckBox
    Friend WithEvents chkp50 As System.Windows.Forms.CheckBox
    Friend WithEvents chkp75 As System.Windows.Forms.CheckBox
    Friend WithEvents chkp90 As System.Windows.Forms.CheckBox
    Friend WithEvents chkp95 As System.Windows.Forms.CheckBox
    Friend WithEvents chkn As System.Windows.Forms.CheckBox
    Friend WithEvents chkslope As System.Windows.Forms.CheckBox
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
