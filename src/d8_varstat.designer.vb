<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class d8_varstat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(d8_varstat))
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.chkn = New System.Windows.Forms.CheckBox()
        Me.chkp95 = New System.Windows.Forms.CheckBox()
        Me.chkp90 = New System.Windows.Forms.CheckBox()
        Me.chkp75 = New System.Windows.Forms.CheckBox()
        Me.chkp50 = New System.Windows.Forms.CheckBox()
        Me.chkp25 = New System.Windows.Forms.CheckBox()
        Me.chkp5 = New System.Windows.Forms.CheckBox()
        Me.chkp10 = New System.Windows.Forms.CheckBox()
        Me.chkmax = New System.Windows.Forms.CheckBox()
        Me.chkmin = New System.Windows.Forms.CheckBox()
        Me.chksum = New System.Windows.Forms.CheckBox()
        Me.chkstd = New System.Windows.Forms.CheckBox()
        Me.chkmean = New System.Windows.Forms.CheckBox()
        Me.lblslope = New System.Windows.Forms.LinkLabel()
        Me.lstyvar = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblvary = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn5y = New System.Windows.Forms.Button()
        Me.btn2y = New System.Windows.Forms.Button()
        Me.lstvars = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btncancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstxvar = New System.Windows.Forms.ListView()
        Me.lblvarx = New System.Windows.Forms.Label()
        Me.btn2x = New System.Windows.Forms.Button()
        Me.btn5x = New System.Windows.Forms.Button()
        Me.chkicc = New System.Windows.Forms.CheckBox()
        Me.chkslope = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtvpref = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkprofile = New System.Windows.Forms.CheckBox()
        Me.lsttime = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lbladdtimemsg = New System.Windows.Forms.LinkLabel()
        Me.lbladdtime = New System.Windows.Forms.Label()
        Me.cbxtime = New System.Windows.Forms.ComboBox()
        Me.lbloutvars = New System.Windows.Forms.Label()
        Me.txtoutdata = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(757, 6)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(27, 23)
        Me.btnaboutme.TabIndex = 533
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'chkn
        '
        Me.chkn.AutoSize = True
        Me.chkn.Location = New System.Drawing.Point(13, 21)
        Me.chkn.Name = "chkn"
        Me.chkn.Size = New System.Drawing.Size(34, 17)
        Me.chkn.TabIndex = 531
        Me.chkn.Text = "N"
        Me.chkn.UseVisualStyleBackColor = True
        '
        'chkp95
        '
        Me.chkp95.AutoSize = True
        Me.chkp95.Location = New System.Drawing.Point(196, 69)
        Me.chkp95.Name = "chkp95"
        Me.chkp95.Size = New System.Drawing.Size(45, 17)
        Me.chkp95.TabIndex = 530
        Me.chkp95.Text = "P95"
        Me.chkp95.UseVisualStyleBackColor = True
        '
        'chkp90
        '
        Me.chkp90.AutoSize = True
        Me.chkp90.Location = New System.Drawing.Point(137, 69)
        Me.chkp90.Name = "chkp90"
        Me.chkp90.Size = New System.Drawing.Size(45, 17)
        Me.chkp90.TabIndex = 529
        Me.chkp90.Text = "P90"
        Me.chkp90.UseVisualStyleBackColor = True
        '
        'chkp75
        '
        Me.chkp75.AutoSize = True
        Me.chkp75.Location = New System.Drawing.Point(69, 67)
        Me.chkp75.Name = "chkp75"
        Me.chkp75.Size = New System.Drawing.Size(45, 17)
        Me.chkp75.TabIndex = 528
        Me.chkp75.Text = "P75"
        Me.chkp75.UseVisualStyleBackColor = True
        '
        'chkp50
        '
        Me.chkp50.AutoSize = True
        Me.chkp50.Location = New System.Drawing.Point(13, 67)
        Me.chkp50.Name = "chkp50"
        Me.chkp50.Size = New System.Drawing.Size(45, 17)
        Me.chkp50.TabIndex = 527
        Me.chkp50.Text = "P50"
        Me.chkp50.UseVisualStyleBackColor = True
        '
        'chkp25
        '
        Me.chkp25.AutoSize = True
        Me.chkp25.Location = New System.Drawing.Point(196, 44)
        Me.chkp25.Name = "chkp25"
        Me.chkp25.Size = New System.Drawing.Size(45, 17)
        Me.chkp25.TabIndex = 526
        Me.chkp25.Text = "P25"
        Me.chkp25.UseVisualStyleBackColor = True
        '
        'chkp5
        '
        Me.chkp5.AutoSize = True
        Me.chkp5.Location = New System.Drawing.Point(69, 44)
        Me.chkp5.Name = "chkp5"
        Me.chkp5.Size = New System.Drawing.Size(39, 17)
        Me.chkp5.TabIndex = 525
        Me.chkp5.Text = "P5"
        Me.chkp5.UseVisualStyleBackColor = True
        '
        'chkp10
        '
        Me.chkp10.AutoSize = True
        Me.chkp10.Location = New System.Drawing.Point(136, 44)
        Me.chkp10.Name = "chkp10"
        Me.chkp10.Size = New System.Drawing.Size(45, 17)
        Me.chkp10.TabIndex = 524
        Me.chkp10.Text = "P10"
        Me.chkp10.UseVisualStyleBackColor = True
        '
        'chkmax
        '
        Me.chkmax.AutoSize = True
        Me.chkmax.Location = New System.Drawing.Point(13, 90)
        Me.chkmax.Name = "chkmax"
        Me.chkmax.Size = New System.Drawing.Size(46, 17)
        Me.chkmax.TabIndex = 523
        Me.chkmax.Text = "Max"
        Me.chkmax.UseVisualStyleBackColor = True
        '
        'chkmin
        '
        Me.chkmin.AutoSize = True
        Me.chkmin.Location = New System.Drawing.Point(13, 44)
        Me.chkmin.Name = "chkmin"
        Me.chkmin.Size = New System.Drawing.Size(43, 17)
        Me.chkmin.TabIndex = 522
        Me.chkmin.Text = "Min"
        Me.chkmin.UseVisualStyleBackColor = True
        '
        'chksum
        '
        Me.chksum.AutoSize = True
        Me.chksum.Location = New System.Drawing.Point(196, 21)
        Me.chksum.Name = "chksum"
        Me.chksum.Size = New System.Drawing.Size(47, 17)
        Me.chksum.TabIndex = 521
        Me.chksum.Text = "Sum"
        Me.chksum.UseVisualStyleBackColor = True
        '
        'chkstd
        '
        Me.chkstd.AutoSize = True
        Me.chkstd.Location = New System.Drawing.Point(136, 21)
        Me.chkstd.Name = "chkstd"
        Me.chkstd.Size = New System.Drawing.Size(42, 17)
        Me.chkstd.TabIndex = 520
        Me.chkstd.Text = "Std"
        Me.chkstd.UseVisualStyleBackColor = True
        '
        'chkmean
        '
        Me.chkmean.AutoSize = True
        Me.chkmean.Location = New System.Drawing.Point(69, 21)
        Me.chkmean.Name = "chkmean"
        Me.chkmean.Size = New System.Drawing.Size(53, 17)
        Me.chkmean.TabIndex = 519
        Me.chkmean.Text = "Mean"
        Me.chkmean.UseVisualStyleBackColor = True
        '
        'lblslope
        '
        Me.lblslope.AutoSize = True
        Me.lblslope.Location = New System.Drawing.Point(98, 21)
        Me.lblslope.Name = "lblslope"
        Me.lblslope.Size = New System.Drawing.Size(68, 13)
        Me.lblslope.TabIndex = 516
        Me.lblslope.TabStop = True
        Me.lblslope.Text = "What is this?"
        '
        'lstyvar
        '
        Me.lstyvar.AllowDrop = True
        Me.lstyvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lstyvar.FullRowSelect = True
        Me.lstyvar.HideSelection = False
        Me.lstyvar.Location = New System.Drawing.Point(331, 155)
        Me.lstyvar.Name = "lstyvar"
        Me.lstyvar.Size = New System.Drawing.Size(149, 345)
        Me.lstyvar.TabIndex = 503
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
        Me.ColumnHeader5.Text = "Name"
        Me.ColumnHeader5.Width = 123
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
        'lblvary
        '
        Me.lblvary.AutoSize = True
        Me.lblvary.Location = New System.Drawing.Point(328, 133)
        Me.lblvary.Name = "lblvary"
        Me.lblvary.Size = New System.Drawing.Size(50, 13)
        Me.lblvary.TabIndex = 501
        Me.lblvary.Text = "Variables"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 500
        Me.Label1.Text = "Variables"
        '
        'btn5y
        '
        Me.btn5y.Location = New System.Drawing.Point(305, 245)
        Me.btn5y.Name = "btn5y"
        Me.btn5y.Size = New System.Drawing.Size(22, 23)
        Me.btn5y.TabIndex = 499
        Me.btn5y.Text = "<"
        Me.btn5y.UseVisualStyleBackColor = True
        '
        'btn2y
        '
        Me.btn2y.Location = New System.Drawing.Point(305, 216)
        Me.btn2y.Name = "btn2y"
        Me.btn2y.Size = New System.Drawing.Size(22, 23)
        Me.btn2y.TabIndex = 498
        Me.btn2y.Text = ">"
        Me.btn2y.UseVisualStyleBackColor = True
        '
        'lstvars
        '
        Me.lstvars.AllowDrop = True
        Me.lstvars.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstvars.FullRowSelect = True
        Me.lstvars.HideSelection = False
        Me.lstvars.Location = New System.Drawing.Point(12, 30)
        Me.lstvars.Name = "lstvars"
        Me.lstvars.Size = New System.Drawing.Size(285, 539)
        Me.lstvars.TabIndex = 497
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
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(660, 540)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(92, 29)
        Me.btncancel.TabIndex = 535
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(562, 540)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(92, 29)
        Me.btnOK.TabIndex = 534
        Me.btnOK.Text = "Save"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "varid"
        Me.ColumnHeader17.Width = 0
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Name"
        Me.ColumnHeader18.Width = 118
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
        'lstxvar
        '
        Me.lstxvar.AllowDrop = True
        Me.lstxvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20})
        Me.lstxvar.FullRowSelect = True
        Me.lstxvar.HideSelection = False
        Me.lstxvar.Location = New System.Drawing.Point(512, 155)
        Me.lstxvar.Name = "lstxvar"
        Me.lstxvar.Size = New System.Drawing.Size(142, 345)
        Me.lstxvar.TabIndex = 506
        Me.lstxvar.TabStop = False
        Me.lstxvar.UseCompatibleStateImageBehavior = False
        Me.lstxvar.View = System.Windows.Forms.View.Details
        '
        'lblvarx
        '
        Me.lblvarx.AutoSize = True
        Me.lblvarx.Location = New System.Drawing.Point(509, 132)
        Me.lblvarx.Name = "lblvarx"
        Me.lblvarx.Size = New System.Drawing.Size(61, 13)
        Me.lblvarx.TabIndex = 507
        Me.lblvarx.Text = "Variable (X)"
        '
        'btn2x
        '
        Me.btn2x.Location = New System.Drawing.Point(486, 216)
        Me.btn2x.Name = "btn2x"
        Me.btn2x.Size = New System.Drawing.Size(22, 23)
        Me.btn2x.TabIndex = 508
        Me.btn2x.Text = ">"
        Me.btn2x.UseVisualStyleBackColor = True
        '
        'btn5x
        '
        Me.btn5x.Location = New System.Drawing.Point(486, 245)
        Me.btn5x.Name = "btn5x"
        Me.btn5x.Size = New System.Drawing.Size(22, 23)
        Me.btn5x.TabIndex = 509
        Me.btn5x.Text = "<"
        Me.btn5x.UseVisualStyleBackColor = True
        '
        'chkicc
        '
        Me.chkicc.AutoSize = True
        Me.chkicc.Location = New System.Drawing.Point(9, 58)
        Me.chkicc.Name = "chkicc"
        Me.chkicc.Size = New System.Drawing.Size(95, 17)
        Me.chkicc.TabIndex = 540
        Me.chkicc.Text = "ANOVA/t-test*"
        Me.chkicc.UseVisualStyleBackColor = True
        '
        'chkslope
        '
        Me.chkslope.AutoSize = True
        Me.chkslope.Location = New System.Drawing.Point(9, 35)
        Me.chkslope.Name = "chkslope"
        Me.chkslope.Size = New System.Drawing.Size(83, 17)
        Me.chkslope.TabIndex = 541
        Me.chkslope.Text = "Regression*"
        Me.chkslope.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(328, 517)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 13)
        Me.Label2.TabIndex = 542
        Me.Label2.Text = "Prefix of output variables:"
        '
        'txtvpref
        '
        Me.txtvpref.Location = New System.Drawing.Point(486, 514)
        Me.txtvpref.Name = "txtvpref"
        Me.txtvpref.Size = New System.Drawing.Size(42, 20)
        Me.txtvpref.TabIndex = 543
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkp95)
        Me.GroupBox1.Controls.Add(Me.chkmean)
        Me.GroupBox1.Controls.Add(Me.chkstd)
        Me.GroupBox1.Controls.Add(Me.chksum)
        Me.GroupBox1.Controls.Add(Me.chkn)
        Me.GroupBox1.Controls.Add(Me.chkmin)
        Me.GroupBox1.Controls.Add(Me.chkp10)
        Me.GroupBox1.Controls.Add(Me.chkp5)
        Me.GroupBox1.Controls.Add(Me.chkp25)
        Me.GroupBox1.Controls.Add(Me.chkp50)
        Me.GroupBox1.Controls.Add(Me.chkp75)
        Me.GroupBox1.Controls.Add(Me.chkmax)
        Me.GroupBox1.Controls.Add(Me.chkp90)
        Me.GroupBox1.Location = New System.Drawing.Point(306, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(267, 111)
        Me.GroupBox1.TabIndex = 544
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Basic statistics"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkprofile)
        Me.GroupBox2.Controls.Add(Me.chkicc)
        Me.GroupBox2.Controls.Add(Me.chkslope)
        Me.GroupBox2.Controls.Add(Me.lblslope)
        Me.GroupBox2.Location = New System.Drawing.Point(579, 11)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(172, 111)
        Me.GroupBox2.TabIndex = 545
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Complex statistics"
        '
        'chkprofile
        '
        Me.chkprofile.AutoSize = True
        Me.chkprofile.Location = New System.Drawing.Point(9, 83)
        Me.chkprofile.Name = "chkprofile"
        Me.chkprofile.Size = New System.Drawing.Size(116, 17)
        Me.chkprofile.TabIndex = 542
        Me.chkprofile.Text = "Profile comparison*"
        Me.chkprofile.UseVisualStyleBackColor = True
        '
        'lsttime
        '
        Me.lsttime.AllowDrop = True
        Me.lsttime.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9})
        Me.lsttime.FullRowSelect = True
        Me.lsttime.HideSelection = False
        Me.lsttime.Location = New System.Drawing.Point(660, 155)
        Me.lsttime.Name = "lsttime"
        Me.lsttime.Size = New System.Drawing.Size(91, 345)
        Me.lsttime.TabIndex = 547
        Me.lsttime.TabStop = False
        Me.lsttime.UseCompatibleStateImageBehavior = False
        Me.lsttime.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Time"
        Me.ColumnHeader9.Width = 54
        '
        'lbladdtimemsg
        '
        Me.lbladdtimemsg.AutoSize = True
        Me.lbladdtimemsg.Location = New System.Drawing.Point(751, 133)
        Me.lbladdtimemsg.Name = "lbladdtimemsg"
        Me.lbladdtimemsg.Size = New System.Drawing.Size(13, 13)
        Me.lbladdtimemsg.TabIndex = 543
        Me.lbladdtimemsg.TabStop = True
        Me.lbladdtimemsg.Text = "?"
        '
        'lbladdtime
        '
        Me.lbladdtime.AutoSize = True
        Me.lbladdtime.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbladdtime.Location = New System.Drawing.Point(657, 133)
        Me.lbladdtime.Name = "lbladdtime"
        Me.lbladdtime.Size = New System.Drawing.Size(26, 13)
        Me.lbladdtime.TabIndex = 548
        Me.lbladdtime.Text = "Add"
        '
        'cbxtime
        '
        Me.cbxtime.FormattingEnabled = True
        Me.cbxtime.Items.AddRange(New Object() {"Time", "Test ID"})
        Me.cbxtime.Location = New System.Drawing.Point(686, 128)
        Me.cbxtime.Name = "cbxtime"
        Me.cbxtime.Size = New System.Drawing.Size(59, 21)
        Me.cbxtime.TabIndex = 549
        Me.cbxtime.Text = "Time"
        '
        'lbloutvars
        '
        Me.lbloutvars.AutoSize = True
        Me.lbloutvars.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbloutvars.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbloutvars.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbloutvars.Location = New System.Drawing.Point(562, 514)
        Me.lbloutvars.Name = "lbloutvars"
        Me.lbloutvars.Size = New System.Drawing.Size(117, 15)
        Me.lbloutvars.TabIndex = 550
        Me.lbloutvars.Text = "Select output variables"
        '
        'txtoutdata
        '
        Me.txtoutdata.Location = New System.Drawing.Point(424, 545)
        Me.txtoutdata.Name = "txtoutdata"
        Me.txtoutdata.ReadOnly = True
        Me.txtoutdata.Size = New System.Drawing.Size(104, 20)
        Me.txtoutdata.TabIndex = 552
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(328, 548)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 551
        Me.Label3.Text = "Save statistics to:"
        '
        'd8_varstat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 582)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtoutdata)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbloutvars)
        Me.Controls.Add(Me.cbxtime)
        Me.Controls.Add(Me.lbladdtime)
        Me.Controls.Add(Me.lbladdtimemsg)
        Me.Controls.Add(Me.lsttime)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtvpref)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.btn5x)
        Me.Controls.Add(Me.btn2x)
        Me.Controls.Add(Me.lblvarx)
        Me.Controls.Add(Me.lstxvar)
        Me.Controls.Add(Me.lstyvar)
        Me.Controls.Add(Me.lblvary)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn5y)
        Me.Controls.Add(Me.btn2y)
        Me.Controls.Add(Me.lstvars)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "d8_varstat"
        Me.Text = "Calculate statistics within each record"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents chkn As System.Windows.Forms.CheckBox
    Friend WithEvents chkp95 As System.Windows.Forms.CheckBox
    Friend WithEvents chkp90 As System.Windows.Forms.CheckBox
    Friend WithEvents chkp75 As System.Windows.Forms.CheckBox
    Friend WithEvents chkp50 As System.Windows.Forms.CheckBox
    Friend WithEvents chkp25 As System.Windows.Forms.CheckBox
    Friend WithEvents chkp5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkp10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkmax As System.Windows.Forms.CheckBox
    Friend WithEvents chkmin As System.Windows.Forms.CheckBox
    Friend WithEvents chksum As System.Windows.Forms.CheckBox
    Friend WithEvents chkstd As System.Windows.Forms.CheckBox
    Friend WithEvents chkmean As System.Windows.Forms.CheckBox
    Friend WithEvents lblslope As System.Windows.Forms.LinkLabel
    Friend WithEvents lstyvar As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblvary As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn5y As System.Windows.Forms.Button
    Friend WithEvents btn2y As System.Windows.Forms.Button
    Friend WithEvents lstvars As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstxvar As System.Windows.Forms.ListView
    Friend WithEvents lblvarx As System.Windows.Forms.Label
    Friend WithEvents btn2x As System.Windows.Forms.Button
    Friend WithEvents btn5x As System.Windows.Forms.Button
    Friend WithEvents chkicc As System.Windows.Forms.CheckBox
    Friend WithEvents chkslope As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtvpref As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkprofile As System.Windows.Forms.CheckBox
    Friend WithEvents lsttime As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lbladdtimemsg As System.Windows.Forms.LinkLabel
    Friend WithEvents lbladdtime As System.Windows.Forms.Label
    Friend WithEvents cbxtime As System.Windows.Forms.ComboBox
    Friend WithEvents lbloutvars As System.Windows.Forms.Label
    Friend WithEvents txtoutdata As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
