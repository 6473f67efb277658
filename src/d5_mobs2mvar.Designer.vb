<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class d5_mobs2mvar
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
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnallxkeep = New System.Windows.Forms.Button
        Me.btnall2keep = New System.Windows.Forms.Button
        Me.btnxkeep = New System.Windows.Forms.Button
        Me.btn2keep = New System.Windows.Forms.Button
        Me.btnxtp = New System.Windows.Forms.Button
        Me.btn2tp = New System.Windows.Forms.Button
        Me.lstkeep = New System.Windows.Forms.ListView
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lstvars = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lstid = New System.Windows.Forms.ListView
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lstvisit = New System.Windows.Forms.ListView
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.btnxvisit = New System.Windows.Forms.Button
        Me.btn2visit = New System.Windows.Forms.Button
        Me.btnxid = New System.Windows.Forms.Button
        Me.btn2id = New System.Windows.Forms.Button
        Me.cbxkeep = New System.Windows.Forms.ComboBox
        Me.lblkeep = New System.Windows.Forms.Label
        Me.lstnewname = New System.Windows.Forms.ListView
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbxnewname = New System.Windows.Forms.ComboBox
        Me.btnaboutme = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lsttpvar
        '
        Me.lsttpvar.AllowDrop = True
        Me.lsttpvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lsttpvar.FullRowSelect = True
        Me.lsttpvar.Location = New System.Drawing.Point(338, 221)
        Me.lsttpvar.Name = "lsttpvar"
        Me.lsttpvar.Size = New System.Drawing.Size(145, 84)
        Me.lsttpvar.TabIndex = 427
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
        Me.Label7.Location = New System.Drawing.Point(654, 437)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 424
        Me.Label7.Text = ".sas7bdat"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(495, 418)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(109, 13)
        Me.Label8.TabIndex = 423
        Me.Label8.Text = "Output dataset name:"
        '
        'txtoutdata
        '
        Me.txtoutdata.Location = New System.Drawing.Point(498, 434)
        Me.txtoutdata.Name = "txtoutdata"
        Me.txtoutdata.Size = New System.Drawing.Size(150, 20)
        Me.txtoutdata.TabIndex = 422
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(608, 472)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(100, 39)
        Me.btncancel.TabIndex = 421
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(497, 472)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 39)
        Me.btnOK.TabIndex = 420
        Me.btnOK.Text = "Run"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(214, 13)
        Me.Label4.TabIndex = 415
        Me.Label4.Text = "Transpose  M records to M variables"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(335, 315)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 414
        Me.Label3.Text = "Variables to keep"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(335, 205)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 13)
        Me.Label2.TabIndex = 413
        Me.Label2.Text = "Variables for transpose"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 412
        Me.Label1.Text = "Variables"
        '
        'btnallxkeep
        '
        Me.btnallxkeep.Location = New System.Drawing.Point(302, 450)
        Me.btnallxkeep.Name = "btnallxkeep"
        Me.btnallxkeep.Size = New System.Drawing.Size(30, 23)
        Me.btnallxkeep.TabIndex = 411
        Me.btnallxkeep.Text = "<<"
        Me.btnallxkeep.UseVisualStyleBackColor = True
        '
        'btnall2keep
        '
        Me.btnall2keep.Location = New System.Drawing.Point(302, 416)
        Me.btnall2keep.Name = "btnall2keep"
        Me.btnall2keep.Size = New System.Drawing.Size(30, 23)
        Me.btnall2keep.TabIndex = 410
        Me.btnall2keep.Text = ">>"
        Me.btnall2keep.UseVisualStyleBackColor = True
        '
        'btnxkeep
        '
        Me.btnxkeep.Location = New System.Drawing.Point(302, 382)
        Me.btnxkeep.Name = "btnxkeep"
        Me.btnxkeep.Size = New System.Drawing.Size(30, 23)
        Me.btnxkeep.TabIndex = 409
        Me.btnxkeep.Text = "<"
        Me.btnxkeep.UseVisualStyleBackColor = True
        '
        'btn2keep
        '
        Me.btn2keep.Location = New System.Drawing.Point(302, 348)
        Me.btn2keep.Name = "btn2keep"
        Me.btn2keep.Size = New System.Drawing.Size(30, 23)
        Me.btn2keep.TabIndex = 408
        Me.btn2keep.Text = ">"
        Me.btn2keep.UseVisualStyleBackColor = True
        '
        'btnxtp
        '
        Me.btnxtp.Location = New System.Drawing.Point(302, 257)
        Me.btnxtp.Name = "btnxtp"
        Me.btnxtp.Size = New System.Drawing.Size(30, 23)
        Me.btnxtp.TabIndex = 407
        Me.btnxtp.Text = "<"
        Me.btnxtp.UseVisualStyleBackColor = True
        '
        'btn2tp
        '
        Me.btn2tp.Location = New System.Drawing.Point(302, 228)
        Me.btn2tp.Name = "btn2tp"
        Me.btn2tp.Size = New System.Drawing.Size(30, 23)
        Me.btn2tp.TabIndex = 406
        Me.btn2tp.Text = ">"
        Me.btn2tp.UseVisualStyleBackColor = True
        '
        'lstkeep
        '
        Me.lstkeep.AllowDrop = True
        Me.lstkeep.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lstkeep.FullRowSelect = True
        Me.lstkeep.Location = New System.Drawing.Point(338, 331)
        Me.lstkeep.Name = "lstkeep"
        Me.lstkeep.Size = New System.Drawing.Size(145, 180)
        Me.lstkeep.TabIndex = 405
        Me.lstkeep.TabStop = False
        Me.lstkeep.UseCompatibleStateImageBehavior = False
        Me.lstkeep.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "varid"
        Me.ColumnHeader9.Width = 0
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Name"
        Me.ColumnHeader10.Width = 125
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Label"
        Me.ColumnHeader11.Width = 0
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "type"
        Me.ColumnHeader12.Width = 0
        '
        'lstvars
        '
        Me.lstvars.AllowDrop = True
        Me.lstvars.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstvars.FullRowSelect = True
        Me.lstvars.Location = New System.Drawing.Point(11, 54)
        Me.lstvars.Name = "lstvars"
        Me.lstvars.Size = New System.Drawing.Size(285, 457)
        Me.lstvars.TabIndex = 404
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
        'lstid
        '
        Me.lstid.AllowDrop = True
        Me.lstid.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.lstid.FullRowSelect = True
        Me.lstid.Location = New System.Drawing.Point(338, 128)
        Me.lstid.Name = "lstid"
        Me.lstid.Size = New System.Drawing.Size(145, 62)
        Me.lstid.TabIndex = 428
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
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(335, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(126, 13)
        Me.Label9.TabIndex = 429
        Me.Label9.Text = "ID (subject identification):"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(335, 39)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 13)
        Me.Label10.TabIndex = 431
        Me.Label10.Text = "Variable for visit:"
        '
        'lstvisit
        '
        Me.lstvisit.AllowDrop = True
        Me.lstvisit.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20})
        Me.lstvisit.FullRowSelect = True
        Me.lstvisit.Location = New System.Drawing.Point(338, 55)
        Me.lstvisit.Name = "lstvisit"
        Me.lstvisit.Size = New System.Drawing.Size(145, 49)
        Me.lstvisit.TabIndex = 430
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
        'btnxvisit
        '
        Me.btnxvisit.Location = New System.Drawing.Point(302, 84)
        Me.btnxvisit.Name = "btnxvisit"
        Me.btnxvisit.Size = New System.Drawing.Size(30, 23)
        Me.btnxvisit.TabIndex = 433
        Me.btnxvisit.Text = "<"
        Me.btnxvisit.UseVisualStyleBackColor = True
        '
        'btn2visit
        '
        Me.btn2visit.BackColor = System.Drawing.SystemColors.Control
        Me.btn2visit.Location = New System.Drawing.Point(302, 55)
        Me.btn2visit.Name = "btn2visit"
        Me.btn2visit.Size = New System.Drawing.Size(30, 23)
        Me.btn2visit.TabIndex = 432
        Me.btn2visit.Text = ">"
        Me.btn2visit.UseVisualStyleBackColor = False
        '
        'btnxid
        '
        Me.btnxid.Location = New System.Drawing.Point(302, 154)
        Me.btnxid.Name = "btnxid"
        Me.btnxid.Size = New System.Drawing.Size(30, 23)
        Me.btnxid.TabIndex = 435
        Me.btnxid.Text = "<"
        Me.btnxid.UseVisualStyleBackColor = True
        '
        'btn2id
        '
        Me.btn2id.Location = New System.Drawing.Point(302, 128)
        Me.btn2id.Name = "btn2id"
        Me.btn2id.Size = New System.Drawing.Size(30, 23)
        Me.btn2id.TabIndex = 434
        Me.btn2id.Text = ">"
        Me.btn2id.UseVisualStyleBackColor = True
        '
        'cbxkeep
        '
        Me.cbxkeep.FormattingEnabled = True
        Me.cbxkeep.Location = New System.Drawing.Point(497, 382)
        Me.cbxkeep.Name = "cbxkeep"
        Me.cbxkeep.Size = New System.Drawing.Size(210, 21)
        Me.cbxkeep.TabIndex = 440
        '
        'lblkeep
        '
        Me.lblkeep.AutoSize = True
        Me.lblkeep.Location = New System.Drawing.Point(494, 365)
        Me.lblkeep.Name = "lblkeep"
        Me.lblkeep.Size = New System.Drawing.Size(110, 13)
        Me.lblkeep.TabIndex = 439
        Me.lblkeep.Text = "Which record to keep"
        '
        'lstnewname
        '
        Me.lstnewname.AllowDrop = True
        Me.lstnewname.BackColor = System.Drawing.SystemColors.Control
        Me.lstnewname.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23})
        Me.lstnewname.FullRowSelect = True
        Me.lstnewname.Location = New System.Drawing.Point(498, 82)
        Me.lstnewname.Name = "lstnewname"
        Me.lstnewname.Size = New System.Drawing.Size(210, 271)
        Me.lstnewname.TabIndex = 441
        Me.lstnewname.TabStop = False
        Me.lstnewname.UseCompatibleStateImageBehavior = False
        Me.lstnewname.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Visit"
        Me.ColumnHeader21.Width = 55
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Var name"
        Me.ColumnHeader22.Width = 139
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "vid"
        Me.ColumnHeader23.Width = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(495, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 13)
        Me.Label5.TabIndex = 417
        Me.Label5.Text = "Name new variables"
        '
        'cbxnewname
        '
        Me.cbxnewname.FormattingEnabled = True
        Me.cbxnewname.Items.AddRange(New Object() {"Use visit as suffix", "Use visit as prefix"})
        Me.cbxnewname.Location = New System.Drawing.Point(498, 55)
        Me.cbxnewname.Name = "cbxnewname"
        Me.cbxnewname.Size = New System.Drawing.Size(210, 21)
        Me.cbxnewname.TabIndex = 436
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(675, 9)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(33, 23)
        Me.btnaboutme.TabIndex = 497
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        '
        'd5_mobs2mvar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 514)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.lstnewname)
        Me.Controls.Add(Me.cbxkeep)
        Me.Controls.Add(Me.lblkeep)
        Me.Controls.Add(Me.cbxnewname)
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
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnallxkeep)
        Me.Controls.Add(Me.btnall2keep)
        Me.Controls.Add(Me.btnxkeep)
        Me.Controls.Add(Me.btn2keep)
        Me.Controls.Add(Me.btnxtp)
        Me.Controls.Add(Me.btn2tp)
        Me.Controls.Add(Me.lstkeep)
        Me.Controls.Add(Me.lstvars)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "d5_mobs2mvar"
        Me.Text = "Form1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnallxkeep As System.Windows.Forms.Button
    Friend WithEvents btnall2keep As System.Windows.Forms.Button
    Friend WithEvents btnxkeep As System.Windows.Forms.Button
    Friend WithEvents btn2keep As System.Windows.Forms.Button
    Friend WithEvents btnxtp As System.Windows.Forms.Button
    Friend WithEvents btn2tp As System.Windows.Forms.Button
    Friend WithEvents lstkeep As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstvars As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstid As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lstvisit As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnxvisit As System.Windows.Forms.Button
    Friend WithEvents btn2visit As System.Windows.Forms.Button
    Friend WithEvents btnxid As System.Windows.Forms.Button
    Friend WithEvents btn2id As System.Windows.Forms.Button
    Friend WithEvents cbxkeep As System.Windows.Forms.ComboBox
    Friend WithEvents lblkeep As System.Windows.Forms.Label
    Friend WithEvents lstnewname As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbxnewname As System.Windows.Forms.ComboBox
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
