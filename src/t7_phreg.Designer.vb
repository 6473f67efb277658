<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class t7_phreg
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
        Me.btnsave = New System.Windows.Forms.Button
        Me.cbxdec = New System.Windows.Forms.ComboBox
        Me.btnrefresh = New System.Windows.Forms.Button
        Me.lbldec = New System.Windows.Forms.Label
        Me.btnrun = New System.Windows.Forms.Button
        Me.cbxcolprn = New System.Windows.Forms.ComboBox
        Me.lblcolprn = New System.Windows.Forms.Label
        Me.grprows = New System.Windows.Forms.GroupBox
        Me.lblrow1 = New System.Windows.Forms.Label
        Me.cbxrow3 = New System.Windows.Forms.ComboBox
        Me.cbxrow2 = New System.Windows.Forms.ComboBox
        Me.cbxrow1 = New System.Windows.Forms.ComboBox
        Me.lblrow3 = New System.Windows.Forms.Label
        Me.lblrow2 = New System.Windows.Forms.Label
        Me.cbxbyvar = New System.Windows.Forms.ComboBox
        Me.lblbyvar = New System.Windows.Forms.Label
        Me.grpcolumns = New System.Windows.Forms.GroupBox
        Me.chkmcol = New System.Windows.Forms.CheckBox
        Me.chkxcol = New System.Windows.Forms.CheckBox
        Me.chkycol = New System.Windows.Forms.CheckBox
        Me.chkcolvar = New System.Windows.Forms.CheckBox
        Me.cbxcolvar = New System.Windows.Forms.ComboBox
        Me.lbladj3 = New System.Windows.Forms.Label
        Me.lbladj2 = New System.Windows.Forms.Label
        Me.lbladj1 = New System.Windows.Forms.Label
        Me.txtmdlname3 = New System.Windows.Forms.TextBox
        Me.lstadj3 = New System.Windows.Forms.ListView
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.txtmdlname2 = New System.Windows.Forms.TextBox
        Me.lstadj2 = New System.Windows.Forms.ListView
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.txtmdlname1 = New System.Windows.Forms.TextBox
        Me.lstadj1 = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.chkmltx = New System.Windows.Forms.CheckBox
        Me.lstxvar = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lstyvar = New System.Windows.Forms.ListView
        Me.varid = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.varname = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Variable = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.type = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.dist = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lblyvar = New System.Windows.Forms.Label
        Me.lblxvar = New System.Windows.Forms.Label
        Me.txttitle = New System.Windows.Forms.TextBox
        Me.lbltitle = New System.Windows.Forms.Label
        Me.cbxpopslt = New System.Windows.Forms.ComboBox
        Me.lblpopslt = New System.Windows.Forms.Label
        Me.lblcolvar = New System.Windows.Forms.Label
        Me.btnaboutme = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grprows.SuspendLayout()
        Me.grpcolumns.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnsave
        '
        Me.btnsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.Location = New System.Drawing.Point(418, 644)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(123, 35)
        Me.btnsave.TabIndex = 368
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'cbxdec
        '
        Me.cbxdec.BackColor = System.Drawing.SystemColors.Control
        Me.cbxdec.FormattingEnabled = True
        Me.cbxdec.Items.AddRange(New Object() {"0.1", "0.01", "0.001", "0.0001", "1"})
        Me.cbxdec.Location = New System.Drawing.Point(366, 576)
        Me.cbxdec.Name = "cbxdec"
        Me.cbxdec.Size = New System.Drawing.Size(174, 21)
        Me.cbxdec.TabIndex = 339
        Me.cbxdec.TabStop = False
        '
        'btnrefresh
        '
        Me.btnrefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrefresh.Location = New System.Drawing.Point(283, 644)
        Me.btnrefresh.Name = "btnrefresh"
        Me.btnrefresh.Size = New System.Drawing.Size(119, 35)
        Me.btnrefresh.TabIndex = 370
        Me.btnrefresh.Text = "Refresh"
        Me.btnrefresh.UseVisualStyleBackColor = True
        '
        'lbldec
        '
        Me.lbldec.AutoSize = True
        Me.lbldec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbldec.Location = New System.Drawing.Point(274, 580)
        Me.lbldec.Name = "lbldec"
        Me.lbldec.Size = New System.Drawing.Size(77, 13)
        Me.lbldec.TabIndex = 338
        Me.lbldec.Text = "Set decimal to:"
        '
        'btnrun
        '
        Me.btnrun.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrun.Location = New System.Drawing.Point(283, 603)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(257, 35)
        Me.btnrun.TabIndex = 369
        Me.btnrun.Text = "View Table"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'cbxcolprn
        '
        Me.cbxcolprn.BackColor = System.Drawing.SystemColors.Control
        Me.cbxcolprn.FormattingEnabled = True
        Me.cbxcolprn.Items.AddRange(New Object() {"HR(95%CI)* ", "HR(95%CI) Pvalue"})
        Me.cbxcolprn.Location = New System.Drawing.Point(277, 552)
        Me.cbxcolprn.Name = "cbxcolprn"
        Me.cbxcolprn.Size = New System.Drawing.Size(263, 21)
        Me.cbxcolprn.TabIndex = 346
        '
        'lblcolprn
        '
        Me.lblcolprn.AutoSize = True
        Me.lblcolprn.Location = New System.Drawing.Point(274, 537)
        Me.lblcolprn.Name = "lblcolprn"
        Me.lblcolprn.Size = New System.Drawing.Size(105, 13)
        Me.lblcolprn.TabIndex = 345
        Me.lblcolprn.Text = "Select output format:"
        '
        'grprows
        '
        Me.grprows.Controls.Add(Me.lblrow1)
        Me.grprows.Controls.Add(Me.cbxrow3)
        Me.grprows.Controls.Add(Me.cbxrow2)
        Me.grprows.Controls.Add(Me.cbxrow1)
        Me.grprows.Controls.Add(Me.lblrow3)
        Me.grprows.Controls.Add(Me.lblrow2)
        Me.grprows.Location = New System.Drawing.Point(277, 427)
        Me.grprows.Name = "grprows"
        Me.grprows.Size = New System.Drawing.Size(264, 107)
        Me.grprows.TabIndex = 366
        Me.grprows.TabStop = False
        Me.grprows.Text = "Design rows"
        '
        'lblrow1
        '
        Me.lblrow1.AutoSize = True
        Me.lblrow1.ForeColor = System.Drawing.Color.Black
        Me.lblrow1.Location = New System.Drawing.Point(3, 21)
        Me.lblrow1.Name = "lblrow1"
        Me.lblrow1.Size = New System.Drawing.Size(83, 13)
        Me.lblrow1.TabIndex = 336
        Me.lblrow1.Text = "Rows sorted by:"
        '
        'cbxrow3
        '
        Me.cbxrow3.BackColor = System.Drawing.SystemColors.Control
        Me.cbxrow3.FormattingEnabled = True
        Me.cbxrow3.Location = New System.Drawing.Point(102, 70)
        Me.cbxrow3.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxrow3.Name = "cbxrow3"
        Me.cbxrow3.Size = New System.Drawing.Size(157, 21)
        Me.cbxrow3.TabIndex = 334
        '
        'cbxrow2
        '
        Me.cbxrow2.BackColor = System.Drawing.SystemColors.Control
        Me.cbxrow2.FormattingEnabled = True
        Me.cbxrow2.Location = New System.Drawing.Point(102, 44)
        Me.cbxrow2.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxrow2.Name = "cbxrow2"
        Me.cbxrow2.Size = New System.Drawing.Size(157, 21)
        Me.cbxrow2.TabIndex = 333
        '
        'cbxrow1
        '
        Me.cbxrow1.BackColor = System.Drawing.SystemColors.Control
        Me.cbxrow1.FormattingEnabled = True
        Me.cbxrow1.Location = New System.Drawing.Point(102, 18)
        Me.cbxrow1.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxrow1.Name = "cbxrow1"
        Me.cbxrow1.Size = New System.Drawing.Size(157, 21)
        Me.cbxrow1.TabIndex = 332
        '
        'lblrow3
        '
        Me.lblrow3.AutoSize = True
        Me.lblrow3.ForeColor = System.Drawing.Color.Black
        Me.lblrow3.Location = New System.Drawing.Point(44, 73)
        Me.lblrow3.Name = "lblrow3"
        Me.lblrow3.Size = New System.Drawing.Size(45, 13)
        Me.lblrow3.TabIndex = 331
        Me.lblrow3.Text = "then by:"
        '
        'lblrow2
        '
        Me.lblrow2.AutoSize = True
        Me.lblrow2.ForeColor = System.Drawing.Color.Black
        Me.lblrow2.Location = New System.Drawing.Point(44, 48)
        Me.lblrow2.Name = "lblrow2"
        Me.lblrow2.Size = New System.Drawing.Size(45, 13)
        Me.lblrow2.TabIndex = 330
        Me.lblrow2.Text = "then by:"
        '
        'cbxbyvar
        '
        Me.cbxbyvar.AllowDrop = True
        Me.cbxbyvar.BackColor = System.Drawing.SystemColors.Window
        Me.cbxbyvar.FormattingEnabled = True
        Me.cbxbyvar.Items.AddRange(New Object() {"β(95%CI)* / OR(95%CI)* ", "β(95%CI)Pvalue / OR(95%CI)Pvalue"})
        Me.cbxbyvar.Location = New System.Drawing.Point(283, 306)
        Me.cbxbyvar.Name = "cbxbyvar"
        Me.cbxbyvar.Size = New System.Drawing.Size(258, 21)
        Me.cbxbyvar.TabIndex = 329
        '
        'lblbyvar
        '
        Me.lblbyvar.AutoSize = True
        Me.lblbyvar.Location = New System.Drawing.Point(280, 290)
        Me.lblbyvar.Name = "lblbyvar"
        Me.lblbyvar.Size = New System.Drawing.Size(122, 13)
        Me.lblbyvar.TabIndex = 328
        Me.lblbyvar.Text = "Select stratified variable:"
        '
        'grpcolumns
        '
        Me.grpcolumns.Controls.Add(Me.chkmcol)
        Me.grpcolumns.Controls.Add(Me.chkxcol)
        Me.grpcolumns.Controls.Add(Me.chkycol)
        Me.grpcolumns.Controls.Add(Me.chkcolvar)
        Me.grpcolumns.Location = New System.Drawing.Point(277, 344)
        Me.grpcolumns.Name = "grpcolumns"
        Me.grpcolumns.Size = New System.Drawing.Size(264, 76)
        Me.grpcolumns.TabIndex = 365
        Me.grpcolumns.TabStop = False
        Me.grpcolumns.Text = "Design columns"
        '
        'chkmcol
        '
        Me.chkmcol.AutoSize = True
        Me.chkmcol.Location = New System.Drawing.Point(141, 18)
        Me.chkmcol.Name = "chkmcol"
        Me.chkmcol.Size = New System.Drawing.Size(74, 17)
        Me.chkmcol.TabIndex = 335
        Me.chkmcol.Text = "By models"
        Me.chkmcol.UseVisualStyleBackColor = True
        '
        'chkxcol
        '
        Me.chkxcol.AutoSize = True
        Me.chkxcol.Location = New System.Drawing.Point(141, 45)
        Me.chkxcol.Name = "chkxcol"
        Me.chkxcol.Size = New System.Drawing.Size(92, 17)
        Me.chkxcol.TabIndex = 334
        Me.chkxcol.Text = "By risk factors"
        Me.chkxcol.UseVisualStyleBackColor = True
        '
        'chkycol
        '
        Me.chkycol.AutoSize = True
        Me.chkycol.Location = New System.Drawing.Point(6, 45)
        Me.chkycol.Name = "chkycol"
        Me.chkycol.Size = New System.Drawing.Size(87, 17)
        Me.chkycol.TabIndex = 333
        Me.chkycol.Text = "By outcomes"
        Me.chkycol.UseVisualStyleBackColor = True
        '
        'chkcolvar
        '
        Me.chkcolvar.AutoSize = True
        Me.chkcolvar.Location = New System.Drawing.Point(6, 22)
        Me.chkcolvar.Name = "chkcolvar"
        Me.chkcolvar.Size = New System.Drawing.Size(115, 17)
        Me.chkcolvar.TabIndex = 332
        Me.chkcolvar.Text = "By stratified groups"
        Me.chkcolvar.UseVisualStyleBackColor = True
        '
        'cbxcolvar
        '
        Me.cbxcolvar.AllowDrop = True
        Me.cbxcolvar.FormattingEnabled = True
        Me.cbxcolvar.Location = New System.Drawing.Point(283, 266)
        Me.cbxcolvar.Name = "cbxcolvar"
        Me.cbxcolvar.Size = New System.Drawing.Size(258, 21)
        Me.cbxcolvar.TabIndex = 331
        '
        'lbladj3
        '
        Me.lbladj3.AutoSize = True
        Me.lbladj3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbladj3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbladj3.Location = New System.Drawing.Point(27, 580)
        Me.lbladj3.Name = "lbladj3"
        Me.lbladj3.Size = New System.Drawing.Size(48, 13)
        Me.lbladj3.TabIndex = 349
        Me.lbladj3.Text = "Model 3:"
        '
        'lbladj2
        '
        Me.lbladj2.AutoSize = True
        Me.lbladj2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbladj2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbladj2.Location = New System.Drawing.Point(27, 473)
        Me.lbladj2.Name = "lbladj2"
        Me.lbladj2.Size = New System.Drawing.Size(48, 13)
        Me.lbladj2.TabIndex = 348
        Me.lbladj2.Text = "Model 2:"
        '
        'lbladj1
        '
        Me.lbladj1.AutoSize = True
        Me.lbladj1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbladj1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbladj1.Location = New System.Drawing.Point(27, 374)
        Me.lbladj1.Name = "lbladj1"
        Me.lbladj1.Size = New System.Drawing.Size(48, 13)
        Me.lbladj1.TabIndex = 347
        Me.lbladj1.Text = "Model 1:"
        '
        'txtmdlname3
        '
        Me.txtmdlname3.BackColor = System.Drawing.SystemColors.Control
        Me.txtmdlname3.Location = New System.Drawing.Point(96, 577)
        Me.txtmdlname3.Margin = New System.Windows.Forms.Padding(2)
        Me.txtmdlname3.Name = "txtmdlname3"
        Me.txtmdlname3.Size = New System.Drawing.Size(166, 20)
        Me.txtmdlname3.TabIndex = 277
        '
        'lstadj3
        '
        Me.lstadj3.AllowDrop = True
        Me.lstadj3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.lstadj3.FullRowSelect = True
        Me.lstadj3.Location = New System.Drawing.Point(24, 602)
        Me.lstadj3.Name = "lstadj3"
        Me.lstadj3.Size = New System.Drawing.Size(238, 77)
        Me.lstadj3.TabIndex = 276
        Me.lstadj3.TabStop = False
        Me.lstadj3.UseCompatibleStateImageBehavior = False
        Me.lstadj3.View = System.Windows.Forms.View.Details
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
        Me.ColumnHeader15.Text = "Adjusting Variables"
        Me.ColumnHeader15.Width = 194
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "type"
        Me.ColumnHeader16.Width = 0
        '
        'txtmdlname2
        '
        Me.txtmdlname2.BackColor = System.Drawing.SystemColors.Control
        Me.txtmdlname2.Location = New System.Drawing.Point(96, 470)
        Me.txtmdlname2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtmdlname2.Name = "txtmdlname2"
        Me.txtmdlname2.Size = New System.Drawing.Size(166, 20)
        Me.txtmdlname2.TabIndex = 274
        '
        'lstadj2
        '
        Me.lstadj2.AllowDrop = True
        Me.lstadj2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lstadj2.FullRowSelect = True
        Me.lstadj2.Location = New System.Drawing.Point(24, 495)
        Me.lstadj2.Name = "lstadj2"
        Me.lstadj2.Size = New System.Drawing.Size(238, 77)
        Me.lstadj2.TabIndex = 273
        Me.lstadj2.TabStop = False
        Me.lstadj2.UseCompatibleStateImageBehavior = False
        Me.lstadj2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "varid"
        Me.ColumnHeader9.Width = 0
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Varname"
        Me.ColumnHeader10.Width = 0
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Adjusting Variables"
        Me.ColumnHeader11.Width = 194
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "type"
        Me.ColumnHeader12.Width = 0
        '
        'txtmdlname1
        '
        Me.txtmdlname1.BackColor = System.Drawing.SystemColors.Control
        Me.txtmdlname1.Location = New System.Drawing.Point(96, 371)
        Me.txtmdlname1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtmdlname1.Name = "txtmdlname1"
        Me.txtmdlname1.Size = New System.Drawing.Size(166, 20)
        Me.txtmdlname1.TabIndex = 271
        '
        'lstadj1
        '
        Me.lstadj1.AllowDrop = True
        Me.lstadj1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lstadj1.FullRowSelect = True
        Me.lstadj1.Location = New System.Drawing.Point(24, 396)
        Me.lstadj1.Name = "lstadj1"
        Me.lstadj1.Size = New System.Drawing.Size(238, 69)
        Me.lstadj1.TabIndex = 270
        Me.lstadj1.TabStop = False
        Me.lstadj1.UseCompatibleStateImageBehavior = False
        Me.lstadj1.View = System.Windows.Forms.View.Details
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
        Me.ColumnHeader7.Text = "Adjusting Variables"
        Me.ColumnHeader7.Width = 194
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "type"
        Me.ColumnHeader8.Width = 0
        '
        'chkmltx
        '
        Me.chkmltx.AutoSize = True
        Me.chkmltx.ForeColor = System.Drawing.Color.Red
        Me.chkmltx.Location = New System.Drawing.Point(283, 220)
        Me.chkmltx.Name = "chkmltx"
        Me.chkmltx.Size = New System.Drawing.Size(133, 17)
        Me.chkmltx.TabIndex = 363
        Me.chkmltx.Text = "Put all Xs in one model"
        Me.chkmltx.UseVisualStyleBackColor = True
        '
        'lstxvar
        '
        Me.lstxvar.AllowDrop = True
        Me.lstxvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstxvar.FullRowSelect = True
        Me.lstxvar.Location = New System.Drawing.Point(25, 234)
        Me.lstxvar.Name = "lstxvar"
        Me.lstxvar.Size = New System.Drawing.Size(238, 93)
        Me.lstxvar.TabIndex = 362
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
        'lstyvar
        '
        Me.lstyvar.AllowDrop = True
        Me.lstyvar.AutoArrange = False
        Me.lstyvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.varid, Me.varname, Me.Variable, Me.type, Me.dist})
        Me.lstyvar.FullRowSelect = True
        Me.lstyvar.Location = New System.Drawing.Point(25, 111)
        Me.lstyvar.Name = "lstyvar"
        Me.lstyvar.Size = New System.Drawing.Size(516, 103)
        Me.lstyvar.TabIndex = 359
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
        Me.dist.Text = "Ties"
        Me.dist.Width = 173
        '
        'lblyvar
        '
        Me.lblyvar.AutoSize = True
        Me.lblyvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblyvar.Location = New System.Drawing.Point(7, 94)
        Me.lblyvar.Name = "lblyvar"
        Me.lblyvar.Size = New System.Drawing.Size(166, 13)
        Me.lblyvar.TabIndex = 360
        Me.lblyvar.Text = "III. Select outcome variables (Y):  "
        '
        'lblxvar
        '
        Me.lblxvar.AutoSize = True
        Me.lblxvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblxvar.Location = New System.Drawing.Point(7, 217)
        Me.lblxvar.Name = "lblxvar"
        Me.lblxvar.Size = New System.Drawing.Size(132, 13)
        Me.lblxvar.TabIndex = 361
        Me.lblxvar.Text = "IV. Select risk factors (X):  "
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(159, 39)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(382, 20)
        Me.txttitle.TabIndex = 358
        Me.txttitle.Text = "Cox Model Regression"
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(7, 42)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(92, 13)
        Me.lbltitle.TabIndex = 357
        Me.lbltitle.Text = "I. Enter table title: "
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(159, 65)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(382, 21)
        Me.cbxpopslt.TabIndex = 355
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(7, 68)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(104, 13)
        Me.lblpopslt.TabIndex = 356
        Me.lblpopslt.Text = "II. Select population:"
        '
        'lblcolvar
        '
        Me.lblcolvar.AutoSize = True
        Me.lblcolvar.ForeColor = System.Drawing.Color.Red
        Me.lblcolvar.Location = New System.Drawing.Point(280, 250)
        Me.lblcolvar.Name = "lblcolvar"
        Me.lblcolvar.Size = New System.Drawing.Size(156, 13)
        Me.lblcolvar.TabIndex = 368
        Me.lblcolvar.Text = "V. Select time variable (TIME=):"
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(512, 9)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(28, 23)
        Me.btnaboutme.TabIndex = 369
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
        Me.Label5.Size = New System.Drawing.Size(204, 16)
        Me.Label5.TabIndex = 398
        Me.Label5.Text = "Cox Model Survival Analysis"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(7, 344)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 399
        Me.Label1.Text = "V. Design models:"
        '
        't7_phreg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(564, 697)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbxdec)
        Me.Controls.Add(Me.lbladj3)
        Me.Controls.Add(Me.btnrefresh)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbldec)
        Me.Controls.Add(Me.lbladj2)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.cbxcolprn)
        Me.Controls.Add(Me.lbladj1)
        Me.Controls.Add(Me.lblcolprn)
        Me.Controls.Add(Me.lblcolvar)
        Me.Controls.Add(Me.txtmdlname3)
        Me.Controls.Add(Me.lstadj3)
        Me.Controls.Add(Me.txtmdlname2)
        Me.Controls.Add(Me.grprows)
        Me.Controls.Add(Me.lstadj2)
        Me.Controls.Add(Me.cbxcolvar)
        Me.Controls.Add(Me.txtmdlname1)
        Me.Controls.Add(Me.grpcolumns)
        Me.Controls.Add(Me.lstadj1)
        Me.Controls.Add(Me.cbxbyvar)
        Me.Controls.Add(Me.lblbyvar)
        Me.Controls.Add(Me.chkmltx)
        Me.Controls.Add(Me.lstxvar)
        Me.Controls.Add(Me.lstyvar)
        Me.Controls.Add(Me.lblyvar)
        Me.Controls.Add(Me.lblxvar)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lblpopslt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "t7_phreg"
        Me.ShowIcon = False
        Me.Text = "Cox Model Survival Analysis"
        Me.grprows.ResumeLayout(False)
        Me.grprows.PerformLayout()
        Me.grpcolumns.ResumeLayout(False)
        Me.grpcolumns.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxdec As System.Windows.Forms.ComboBox
    Friend WithEvents lbldec As System.Windows.Forms.Label
    Friend WithEvents cbxcolprn As System.Windows.Forms.ComboBox
    Friend WithEvents lblcolprn As System.Windows.Forms.Label
    Friend WithEvents grprows As System.Windows.Forms.GroupBox
    Friend WithEvents lblrow1 As System.Windows.Forms.Label
    Friend WithEvents cbxrow3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxrow2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxrow1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblrow3 As System.Windows.Forms.Label
    Friend WithEvents lblrow2 As System.Windows.Forms.Label
    Friend WithEvents cbxbyvar As System.Windows.Forms.ComboBox
    Friend WithEvents lblbyvar As System.Windows.Forms.Label
    Friend WithEvents grpcolumns As System.Windows.Forms.GroupBox
    Friend WithEvents chkmcol As System.Windows.Forms.CheckBox
    Friend WithEvents chkxcol As System.Windows.Forms.CheckBox
    Friend WithEvents chkycol As System.Windows.Forms.CheckBox
    Friend WithEvents chkcolvar As System.Windows.Forms.CheckBox
    Friend WithEvents cbxcolvar As System.Windows.Forms.ComboBox
    Friend WithEvents lbladj3 As System.Windows.Forms.Label
    Friend WithEvents lbladj2 As System.Windows.Forms.Label
    Friend WithEvents lbladj1 As System.Windows.Forms.Label
    Friend WithEvents txtmdlname3 As System.Windows.Forms.TextBox
    Friend WithEvents lstadj3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtmdlname2 As System.Windows.Forms.TextBox
    Friend WithEvents lstadj2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtmdlname1 As System.Windows.Forms.TextBox
    Friend WithEvents lstadj1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkmltx As System.Windows.Forms.CheckBox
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
    Friend WithEvents lblyvar As System.Windows.Forms.Label
    Friend WithEvents lblxvar As System.Windows.Forms.Label
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnrefresh As System.Windows.Forms.Button
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents lblcolvar As System.Windows.Forms.Label
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
