<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class t4_mreg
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
        Me.cbxcolvar = New System.Windows.Forms.ComboBox
        Me.cbxbyvar = New System.Windows.Forms.ComboBox
        Me.lblbyvar = New System.Windows.Forms.Label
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
        Me.Link = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lblyvar = New System.Windows.Forms.Label
        Me.lblxvar = New System.Windows.Forms.Label
        Me.txttitle = New System.Windows.Forms.TextBox
        Me.lbltitle = New System.Windows.Forms.Label
        Me.cbxpopslt = New System.Windows.Forms.ComboBox
        Me.lblpopslt = New System.Windows.Forms.Label
        Me.cbxcolprn = New System.Windows.Forms.ComboBox
        Me.lblcolprn = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cbxgeetype = New System.Windows.Forms.ComboBox
        Me.lblgeetype = New System.Windows.Forms.Label
        Me.cbxgeesubj = New System.Windows.Forms.ComboBox
        Me.lblgeesubj = New System.Windows.Forms.Label
        Me.cbxdec = New System.Windows.Forms.ComboBox
        Me.lbldec = New System.Windows.Forms.Label
        Me.chkmltx = New System.Windows.Forms.CheckBox
        Me.lbladj3 = New System.Windows.Forms.Label
        Me.lbladj2 = New System.Windows.Forms.Label
        Me.lbladj1 = New System.Windows.Forms.Label
        Me.cbxmdlobs = New System.Windows.Forms.ComboBox
        Me.lblmdlobs = New System.Windows.Forms.Label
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
        Me.grpcolumns = New System.Windows.Forms.GroupBox
        Me.chkccol = New System.Windows.Forms.CheckBox
        Me.chkmcol = New System.Windows.Forms.CheckBox
        Me.chkxcol = New System.Windows.Forms.CheckBox
        Me.chkycol = New System.Windows.Forms.CheckBox
        Me.chkcolvar = New System.Windows.Forms.CheckBox
        Me.grprows = New System.Windows.Forms.GroupBox
        Me.lblrow1 = New System.Windows.Forms.Label
        Me.cbxrow3 = New System.Windows.Forms.ComboBox
        Me.cbxrow2 = New System.Windows.Forms.ComboBox
        Me.cbxrow1 = New System.Windows.Forms.ComboBox
        Me.lblrow3 = New System.Windows.Forms.Label
        Me.lblrow2 = New System.Windows.Forms.Label
        Me.btnsave = New System.Windows.Forms.Button
        Me.btnrefresh = New System.Windows.Forms.Button
        Me.btnrun = New System.Windows.Forms.Button
        Me.btnaboutme = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpcolumns.SuspendLayout()
        Me.grprows.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbxcolvar
        '
        Me.cbxcolvar.AllowDrop = True
        Me.cbxcolvar.FormattingEnabled = True
        Me.cbxcolvar.Location = New System.Drawing.Point(28, 45)
        Me.cbxcolvar.Name = "cbxcolvar"
        Me.cbxcolvar.Size = New System.Drawing.Size(234, 21)
        Me.cbxcolvar.TabIndex = 331
        '
        'cbxbyvar
        '
        Me.cbxbyvar.AllowDrop = True
        Me.cbxbyvar.BackColor = System.Drawing.SystemColors.Window
        Me.cbxbyvar.FormattingEnabled = True
        Me.cbxbyvar.Items.AddRange(New Object() {"β(95%CI)* / OR(95%CI)* ", "β(95%CI)Pvalue / OR(95%CI)Pvalue"})
        Me.cbxbyvar.Location = New System.Drawing.Point(21, 40)
        Me.cbxbyvar.Name = "cbxbyvar"
        Me.cbxbyvar.Size = New System.Drawing.Size(241, 21)
        Me.cbxbyvar.TabIndex = 329
        '
        'lblbyvar
        '
        Me.lblbyvar.AutoSize = True
        Me.lblbyvar.Location = New System.Drawing.Point(3, 24)
        Me.lblbyvar.Name = "lblbyvar"
        Me.lblbyvar.Size = New System.Drawing.Size(142, 13)
        Me.lblbyvar.TabIndex = 328
        Me.lblbyvar.Text = "Select row stratified variable:"
        '
        'lstxvar
        '
        Me.lstxvar.AllowDrop = True
        Me.lstxvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstxvar.FullRowSelect = True
        Me.lstxvar.Location = New System.Drawing.Point(22, 237)
        Me.lstxvar.Name = "lstxvar"
        Me.lstxvar.Size = New System.Drawing.Size(236, 93)
        Me.lstxvar.TabIndex = 327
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
        Me.lstyvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.varid, Me.varname, Me.Variable, Me.type, Me.dist, Me.Link})
        Me.lstyvar.FullRowSelect = True
        Me.lstyvar.Location = New System.Drawing.Point(22, 112)
        Me.lstyvar.Name = "lstyvar"
        Me.lstyvar.Size = New System.Drawing.Size(523, 103)
        Me.lstyvar.TabIndex = 324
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
        'lblyvar
        '
        Me.lblyvar.AutoSize = True
        Me.lblyvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblyvar.Location = New System.Drawing.Point(4, 96)
        Me.lblyvar.Name = "lblyvar"
        Me.lblyvar.Size = New System.Drawing.Size(166, 13)
        Me.lblyvar.TabIndex = 325
        Me.lblyvar.Text = "III. Select outcome variables (Y):  "
        '
        'lblxvar
        '
        Me.lblxvar.AutoSize = True
        Me.lblxvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblxvar.Location = New System.Drawing.Point(4, 220)
        Me.lblxvar.Name = "lblxvar"
        Me.lblxvar.Size = New System.Drawing.Size(132, 13)
        Me.lblxvar.TabIndex = 326
        Me.lblxvar.Text = "IV. Select risk factors (X):  "
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(160, 48)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(385, 20)
        Me.txttitle.TabIndex = 323
        Me.txttitle.Text = "Multiple regression"
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(4, 51)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(92, 13)
        Me.lbltitle.TabIndex = 322
        Me.lbltitle.Text = "I. Enter table title: "
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(160, 72)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(385, 21)
        Me.cbxpopslt.TabIndex = 320
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(4, 75)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(104, 13)
        Me.lblpopslt.TabIndex = 321
        Me.lblpopslt.Text = "II. Select population:"
        '
        'cbxcolprn
        '
        Me.cbxcolprn.BackColor = System.Drawing.SystemColors.Control
        Me.cbxcolprn.FormattingEnabled = True
        Me.cbxcolprn.Items.AddRange(New Object() {"β (95%CI) * / OR (95%CI) * ", "β (95%CI) Pvalue / OR (95%CI) Pvalue", "β (se) * /  OR (95%CI) * ", "β (se) Pvalue / OR (95%CI) Pvalue", "β+se * /  OR (95%CI) * "})
        Me.cbxcolprn.Location = New System.Drawing.Point(273, 523)
        Me.cbxcolprn.Name = "cbxcolprn"
        Me.cbxcolprn.Size = New System.Drawing.Size(262, 21)
        Me.cbxcolprn.TabIndex = 346
        '
        'lblcolprn
        '
        Me.lblcolprn.AutoSize = True
        Me.lblcolprn.Location = New System.Drawing.Point(270, 507)
        Me.lblcolprn.Name = "lblcolprn"
        Me.lblcolprn.Size = New System.Drawing.Size(105, 13)
        Me.lblcolprn.TabIndex = 345
        Me.lblcolprn.Text = "Select output format:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(270, 572)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 344
        Me.Label7.Text = "For using GEE:"
        '
        'cbxgeetype
        '
        Me.cbxgeetype.BackColor = System.Drawing.SystemColors.Control
        Me.cbxgeetype.FormattingEnabled = True
        Me.cbxgeetype.Items.AddRange(New Object() {"IND:     Independence", "UN:       Unstructured", "CS:       Exchangeable", "AR(1):  AR1"})
        Me.cbxgeetype.Location = New System.Drawing.Point(364, 616)
        Me.cbxgeetype.Name = "cbxgeetype"
        Me.cbxgeetype.Size = New System.Drawing.Size(171, 21)
        Me.cbxgeetype.TabIndex = 343
        Me.cbxgeetype.TabStop = False
        '
        'lblgeetype
        '
        Me.lblgeetype.AutoSize = True
        Me.lblgeetype.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblgeetype.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblgeetype.Location = New System.Drawing.Point(313, 619)
        Me.lblgeetype.Name = "lblgeetype"
        Me.lblgeetype.Size = New System.Drawing.Size(35, 15)
        Me.lblgeetype.TabIndex = 342
        Me.lblgeetype.Text = "type="
        '
        'cbxgeesubj
        '
        Me.cbxgeesubj.AllowDrop = True
        Me.cbxgeesubj.FormattingEnabled = True
        Me.cbxgeesubj.Location = New System.Drawing.Point(364, 591)
        Me.cbxgeesubj.Name = "cbxgeesubj"
        Me.cbxgeesubj.Size = New System.Drawing.Size(171, 21)
        Me.cbxgeesubj.TabIndex = 341
        Me.cbxgeesubj.TabStop = False
        '
        'lblgeesubj
        '
        Me.lblgeesubj.AutoSize = True
        Me.lblgeesubj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblgeesubj.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblgeesubj.Location = New System.Drawing.Point(299, 594)
        Me.lblgeesubj.Name = "lblgeesubj"
        Me.lblgeesubj.Size = New System.Drawing.Size(49, 15)
        Me.lblgeesubj.TabIndex = 340
        Me.lblgeesubj.Text = "subject="
        '
        'cbxdec
        '
        Me.cbxdec.BackColor = System.Drawing.SystemColors.Control
        Me.cbxdec.FormattingEnabled = True
        Me.cbxdec.Items.AddRange(New Object() {"0.1", "0.01", "0.001", "0.0001", "1"})
        Me.cbxdec.Location = New System.Drawing.Point(375, 547)
        Me.cbxdec.Name = "cbxdec"
        Me.cbxdec.Size = New System.Drawing.Size(160, 21)
        Me.cbxdec.TabIndex = 339
        Me.cbxdec.TabStop = False
        '
        'lbldec
        '
        Me.lbldec.AutoSize = True
        Me.lbldec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbldec.Location = New System.Drawing.Point(270, 550)
        Me.lbldec.Name = "lbldec"
        Me.lbldec.Size = New System.Drawing.Size(77, 13)
        Me.lbldec.TabIndex = 338
        Me.lbldec.Text = "Set decimal to:"
        '
        'chkmltx
        '
        Me.chkmltx.AutoSize = True
        Me.chkmltx.ForeColor = System.Drawing.Color.Red
        Me.chkmltx.Location = New System.Drawing.Point(22, 336)
        Me.chkmltx.Name = "chkmltx"
        Me.chkmltx.Size = New System.Drawing.Size(133, 17)
        Me.chkmltx.TabIndex = 347
        Me.chkmltx.Text = "Put all Xs in one model"
        Me.chkmltx.UseVisualStyleBackColor = True
        '
        'lbladj3
        '
        Me.lbladj3.AutoSize = True
        Me.lbladj3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbladj3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbladj3.Location = New System.Drawing.Point(25, 593)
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
        Me.lbladj2.Location = New System.Drawing.Point(25, 486)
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
        Me.lbladj1.Location = New System.Drawing.Point(25, 387)
        Me.lbladj1.Name = "lbladj1"
        Me.lbladj1.Size = New System.Drawing.Size(48, 13)
        Me.lbladj1.TabIndex = 347
        Me.lbladj1.Text = "Model 1:"
        '
        'cbxmdlobs
        '
        Me.cbxmdlobs.AllowDrop = True
        Me.cbxmdlobs.BackColor = System.Drawing.SystemColors.Control
        Me.cbxmdlobs.FormattingEnabled = True
        Me.cbxmdlobs.Items.AddRange(New Object() {"1: Each model use it's available observations", "2: All model use observations with completed data", "3: Model I use observations with completed data", "4: Model II use observations with completed data", "5: Model III use observations with completed data"})
        Me.cbxmdlobs.Location = New System.Drawing.Point(22, 713)
        Me.cbxmdlobs.Name = "cbxmdlobs"
        Me.cbxmdlobs.Size = New System.Drawing.Size(236, 21)
        Me.cbxmdlobs.TabIndex = 279
        '
        'lblmdlobs
        '
        Me.lblmdlobs.AutoSize = True
        Me.lblmdlobs.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmdlobs.Location = New System.Drawing.Point(19, 697)
        Me.lblmdlobs.Name = "lblmdlobs"
        Me.lblmdlobs.Size = New System.Drawing.Size(146, 13)
        Me.lblmdlobs.TabIndex = 278
        Me.lblmdlobs.Text = "Set each model's observation"
        '
        'txtmdlname3
        '
        Me.txtmdlname3.BackColor = System.Drawing.SystemColors.Control
        Me.txtmdlname3.Location = New System.Drawing.Point(94, 590)
        Me.txtmdlname3.Margin = New System.Windows.Forms.Padding(2)
        Me.txtmdlname3.Name = "txtmdlname3"
        Me.txtmdlname3.Size = New System.Drawing.Size(164, 20)
        Me.txtmdlname3.TabIndex = 277
        '
        'lstadj3
        '
        Me.lstadj3.AllowDrop = True
        Me.lstadj3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.lstadj3.FullRowSelect = True
        Me.lstadj3.Location = New System.Drawing.Point(22, 615)
        Me.lstadj3.Name = "lstadj3"
        Me.lstadj3.Size = New System.Drawing.Size(236, 77)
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
        Me.txtmdlname2.Location = New System.Drawing.Point(94, 483)
        Me.txtmdlname2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtmdlname2.Name = "txtmdlname2"
        Me.txtmdlname2.Size = New System.Drawing.Size(164, 20)
        Me.txtmdlname2.TabIndex = 274
        '
        'lstadj2
        '
        Me.lstadj2.AllowDrop = True
        Me.lstadj2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lstadj2.FullRowSelect = True
        Me.lstadj2.Location = New System.Drawing.Point(22, 508)
        Me.lstadj2.Name = "lstadj2"
        Me.lstadj2.Size = New System.Drawing.Size(236, 77)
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
        Me.txtmdlname1.Location = New System.Drawing.Point(94, 384)
        Me.txtmdlname1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtmdlname1.Name = "txtmdlname1"
        Me.txtmdlname1.Size = New System.Drawing.Size(164, 20)
        Me.txtmdlname1.TabIndex = 271
        '
        'lstadj1
        '
        Me.lstadj1.AllowDrop = True
        Me.lstadj1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lstadj1.FullRowSelect = True
        Me.lstadj1.Location = New System.Drawing.Point(22, 409)
        Me.lstadj1.Name = "lstadj1"
        Me.lstadj1.Size = New System.Drawing.Size(236, 69)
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
        'grpcolumns
        '
        Me.grpcolumns.Controls.Add(Me.chkccol)
        Me.grpcolumns.Controls.Add(Me.chkmcol)
        Me.grpcolumns.Controls.Add(Me.chkxcol)
        Me.grpcolumns.Controls.Add(Me.chkycol)
        Me.grpcolumns.Controls.Add(Me.chkcolvar)
        Me.grpcolumns.Controls.Add(Me.cbxcolvar)
        Me.grpcolumns.Location = New System.Drawing.Point(273, 223)
        Me.grpcolumns.Name = "grpcolumns"
        Me.grpcolumns.Size = New System.Drawing.Size(287, 120)
        Me.grpcolumns.TabIndex = 349
        Me.grpcolumns.TabStop = False
        Me.grpcolumns.Text = "Design columns"
        '
        'chkccol
        '
        Me.chkccol.AutoSize = True
        Me.chkccol.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkccol.Location = New System.Drawing.Point(6, 95)
        Me.chkccol.Name = "chkccol"
        Me.chkccol.Size = New System.Drawing.Size(228, 20)
        Me.chkccol.TabIndex = 336
        Me.chkccol.Text = "Show N(%)/ Mean(SD) and Regression Output"
        Me.chkccol.UseVisualStyleBackColor = True
        '
        'chkmcol
        '
        Me.chkmcol.AutoSize = True
        Me.chkmcol.Location = New System.Drawing.Point(203, 72)
        Me.chkmcol.Name = "chkmcol"
        Me.chkmcol.Size = New System.Drawing.Size(73, 17)
        Me.chkmcol.TabIndex = 335
        Me.chkmcol.Text = "by models"
        Me.chkmcol.UseVisualStyleBackColor = True
        '
        'chkxcol
        '
        Me.chkxcol.AutoSize = True
        Me.chkxcol.Location = New System.Drawing.Point(105, 72)
        Me.chkxcol.Name = "chkxcol"
        Me.chkxcol.Size = New System.Drawing.Size(91, 17)
        Me.chkxcol.TabIndex = 334
        Me.chkxcol.Text = "by risk factors"
        Me.chkxcol.UseVisualStyleBackColor = True
        '
        'chkycol
        '
        Me.chkycol.AutoSize = True
        Me.chkycol.Location = New System.Drawing.Point(6, 72)
        Me.chkycol.Name = "chkycol"
        Me.chkycol.Size = New System.Drawing.Size(86, 17)
        Me.chkycol.TabIndex = 333
        Me.chkycol.Text = "by outcomes"
        Me.chkycol.UseVisualStyleBackColor = True
        '
        'chkcolvar
        '
        Me.chkcolvar.AutoSize = True
        Me.chkcolvar.Location = New System.Drawing.Point(6, 22)
        Me.chkcolvar.Name = "chkcolvar"
        Me.chkcolvar.Size = New System.Drawing.Size(234, 17)
        Me.chkcolvar.TabIndex = 332
        Me.chkcolvar.Text = "By stratified groups, select stratified variable:"
        Me.chkcolvar.UseVisualStyleBackColor = True
        '
        'grprows
        '
        Me.grprows.Controls.Add(Me.lblrow1)
        Me.grprows.Controls.Add(Me.cbxrow3)
        Me.grprows.Controls.Add(Me.cbxrow2)
        Me.grprows.Controls.Add(Me.cbxrow1)
        Me.grprows.Controls.Add(Me.lblrow3)
        Me.grprows.Controls.Add(Me.lblrow2)
        Me.grprows.Controls.Add(Me.cbxbyvar)
        Me.grprows.Controls.Add(Me.lblbyvar)
        Me.grprows.Location = New System.Drawing.Point(273, 346)
        Me.grprows.Name = "grprows"
        Me.grprows.Size = New System.Drawing.Size(287, 147)
        Me.grprows.TabIndex = 350
        Me.grprows.TabStop = False
        Me.grprows.Text = "Design rows"
        '
        'lblrow1
        '
        Me.lblrow1.AutoSize = True
        Me.lblrow1.ForeColor = System.Drawing.Color.Black
        Me.lblrow1.Location = New System.Drawing.Point(3, 69)
        Me.lblrow1.Name = "lblrow1"
        Me.lblrow1.Size = New System.Drawing.Size(83, 13)
        Me.lblrow1.TabIndex = 336
        Me.lblrow1.Text = "Rows sorted by:"
        '
        'cbxrow3
        '
        Me.cbxrow3.BackColor = System.Drawing.SystemColors.Control
        Me.cbxrow3.FormattingEnabled = True
        Me.cbxrow3.Location = New System.Drawing.Point(102, 118)
        Me.cbxrow3.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxrow3.Name = "cbxrow3"
        Me.cbxrow3.Size = New System.Drawing.Size(160, 21)
        Me.cbxrow3.TabIndex = 334
        '
        'cbxrow2
        '
        Me.cbxrow2.BackColor = System.Drawing.SystemColors.Control
        Me.cbxrow2.FormattingEnabled = True
        Me.cbxrow2.Location = New System.Drawing.Point(102, 92)
        Me.cbxrow2.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxrow2.Name = "cbxrow2"
        Me.cbxrow2.Size = New System.Drawing.Size(160, 21)
        Me.cbxrow2.TabIndex = 333
        '
        'cbxrow1
        '
        Me.cbxrow1.BackColor = System.Drawing.SystemColors.Control
        Me.cbxrow1.FormattingEnabled = True
        Me.cbxrow1.Location = New System.Drawing.Point(102, 66)
        Me.cbxrow1.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxrow1.Name = "cbxrow1"
        Me.cbxrow1.Size = New System.Drawing.Size(160, 21)
        Me.cbxrow1.TabIndex = 332
        '
        'lblrow3
        '
        Me.lblrow3.AutoSize = True
        Me.lblrow3.ForeColor = System.Drawing.Color.Black
        Me.lblrow3.Location = New System.Drawing.Point(44, 121)
        Me.lblrow3.Name = "lblrow3"
        Me.lblrow3.Size = New System.Drawing.Size(45, 13)
        Me.lblrow3.TabIndex = 331
        Me.lblrow3.Text = "then by:"
        '
        'lblrow2
        '
        Me.lblrow2.AutoSize = True
        Me.lblrow2.ForeColor = System.Drawing.Color.Black
        Me.lblrow2.Location = New System.Drawing.Point(44, 96)
        Me.lblrow2.Name = "lblrow2"
        Me.lblrow2.Size = New System.Drawing.Size(45, 13)
        Me.lblrow2.TabIndex = 330
        Me.lblrow2.Text = "then by:"
        '
        'btnsave
        '
        Me.btnsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.Location = New System.Drawing.Point(417, 700)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(118, 34)
        Me.btnsave.TabIndex = 351
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnrefresh
        '
        Me.btnrefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrefresh.Location = New System.Drawing.Point(279, 700)
        Me.btnrefresh.Name = "btnrefresh"
        Me.btnrefresh.Size = New System.Drawing.Size(123, 34)
        Me.btnrefresh.TabIndex = 353
        Me.btnrefresh.Text = "Refresh"
        Me.btnrefresh.UseVisualStyleBackColor = True
        '
        'btnrun
        '
        Me.btnrun.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrun.Location = New System.Drawing.Point(280, 658)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(255, 36)
        Me.btnrun.TabIndex = 352
        Me.btnrun.Text = "View Table"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(518, 9)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(27, 23)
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
        Me.Label5.Location = New System.Drawing.Point(4, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(209, 16)
        Me.Label5.TabIndex = 395
        Me.Label5.Text = "Multiple Regression Analysis"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(7, 360)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 396
        Me.Label1.Text = "V. Design models:"
        '
        't4_mreg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(577, 763)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbxdec)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblgeesubj)
        Me.Controls.Add(Me.lbladj3)
        Me.Controls.Add(Me.lbldec)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbxgeesubj)
        Me.Controls.Add(Me.lbladj2)
        Me.Controls.Add(Me.lblgeetype)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.cbxgeetype)
        Me.Controls.Add(Me.lbladj1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cbxmdlobs)
        Me.Controls.Add(Me.cbxcolprn)
        Me.Controls.Add(Me.lblcolprn)
        Me.Controls.Add(Me.lblmdlobs)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.txtmdlname3)
        Me.Controls.Add(Me.btnrefresh)
        Me.Controls.Add(Me.lstadj3)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.txtmdlname2)
        Me.Controls.Add(Me.grprows)
        Me.Controls.Add(Me.lstadj2)
        Me.Controls.Add(Me.grpcolumns)
        Me.Controls.Add(Me.txtmdlname1)
        Me.Controls.Add(Me.lstadj1)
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
        Me.Name = "t4_mreg"
        Me.ShowIcon = False
        Me.Text = "Multiple Regressions"
        Me.grpcolumns.ResumeLayout(False)
        Me.grpcolumns.PerformLayout()
        Me.grprows.ResumeLayout(False)
        Me.grprows.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxcolvar As System.Windows.Forms.ComboBox
    Friend WithEvents cbxbyvar As System.Windows.Forms.ComboBox
    Friend WithEvents lblbyvar As System.Windows.Forms.Label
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
    Friend WithEvents cbxcolprn As System.Windows.Forms.ComboBox
    Friend WithEvents lblcolprn As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbxgeetype As System.Windows.Forms.ComboBox
    Friend WithEvents lblgeetype As System.Windows.Forms.Label
    Friend WithEvents cbxgeesubj As System.Windows.Forms.ComboBox
    Friend WithEvents lblgeesubj As System.Windows.Forms.Label
    Friend WithEvents cbxdec As System.Windows.Forms.ComboBox
    Friend WithEvents lbldec As System.Windows.Forms.Label
    Friend WithEvents chkmltx As System.Windows.Forms.CheckBox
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
    Friend WithEvents grpcolumns As System.Windows.Forms.GroupBox
    Friend WithEvents chkcolvar As System.Windows.Forms.CheckBox
    Friend WithEvents chkmcol As System.Windows.Forms.CheckBox
    Friend WithEvents chkxcol As System.Windows.Forms.CheckBox
    Friend WithEvents chkycol As System.Windows.Forms.CheckBox
    Friend WithEvents chkccol As System.Windows.Forms.CheckBox
    Friend WithEvents grprows As System.Windows.Forms.GroupBox
    Friend WithEvents lblrow1 As System.Windows.Forms.Label
    Friend WithEvents cbxrow3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxrow2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxrow1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblrow3 As System.Windows.Forms.Label
    Friend WithEvents lblrow2 As System.Windows.Forms.Label
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnrefresh As System.Windows.Forms.Button
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents cbxmdlobs As System.Windows.Forms.ComboBox
    Friend WithEvents lblmdlobs As System.Windows.Forms.Label
    Friend WithEvents lbladj1 As System.Windows.Forms.Label
    Friend WithEvents lbladj3 As System.Windows.Forms.Label
    Friend WithEvents lbladj2 As System.Windows.Forms.Label
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
