<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class d7_mltid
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
        Me.lbloutdata = New System.Windows.Forms.Label()
        Me.txtoutdata = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnallxkeep = New System.Windows.Forms.Button()
        Me.btnall2keep = New System.Windows.Forms.Button()
        Me.btnxkeep = New System.Windows.Forms.Button()
        Me.btn2keep = New System.Windows.Forms.Button()
        Me.lstkeep = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstvars = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btncancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnxid = New System.Windows.Forms.Button()
        Me.btn2id = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lstid = New System.Windows.Forms.ListView()
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lbloutput = New System.Windows.Forms.Label()
        Me.chkdel = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbxaction = New System.Windows.Forms.ComboBox()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbloutsuffix = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbloutdata
        '
        Me.lbloutdata.AutoSize = True
        Me.lbloutdata.Location = New System.Drawing.Point(538, 211)
        Me.lbloutdata.Name = "lbloutdata"
        Me.lbloutdata.Size = New System.Drawing.Size(109, 13)
        Me.lbloutdata.TabIndex = 421
        Me.lbloutdata.Text = "Output dataset name:"
        '
        'txtoutdata
        '
        Me.txtoutdata.Location = New System.Drawing.Point(538, 227)
        Me.txtoutdata.Name = "txtoutdata"
        Me.txtoutdata.Size = New System.Drawing.Size(109, 20)
        Me.txtoutdata.TabIndex = 420
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 13)
        Me.Label4.TabIndex = 415
        Me.Label4.Text = "Check duplicated IDs and records"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(265, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 414
        Me.Label3.Text = "All variables list"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 139)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(208, 13)
        Me.Label1.TabIndex = 412
        Me.Label1.Text = "Variables used for check duplicate records"
        '
        'btnallxkeep
        '
        Me.btnallxkeep.Location = New System.Drawing.Point(218, 342)
        Me.btnallxkeep.Name = "btnallxkeep"
        Me.btnallxkeep.Size = New System.Drawing.Size(30, 23)
        Me.btnallxkeep.TabIndex = 411
        Me.btnallxkeep.Text = ">>"
        Me.btnallxkeep.UseVisualStyleBackColor = True
        '
        'btnall2keep
        '
        Me.btnall2keep.Location = New System.Drawing.Point(218, 300)
        Me.btnall2keep.Name = "btnall2keep"
        Me.btnall2keep.Size = New System.Drawing.Size(30, 23)
        Me.btnall2keep.TabIndex = 410
        Me.btnall2keep.Text = "<<"
        Me.btnall2keep.UseVisualStyleBackColor = True
        '
        'btnxkeep
        '
        Me.btnxkeep.Location = New System.Drawing.Point(218, 210)
        Me.btnxkeep.Name = "btnxkeep"
        Me.btnxkeep.Size = New System.Drawing.Size(30, 23)
        Me.btnxkeep.TabIndex = 409
        Me.btnxkeep.Text = ">"
        Me.btnxkeep.UseVisualStyleBackColor = True
        '
        'btn2keep
        '
        Me.btn2keep.Location = New System.Drawing.Point(218, 181)
        Me.btn2keep.Name = "btn2keep"
        Me.btn2keep.Size = New System.Drawing.Size(30, 23)
        Me.btn2keep.TabIndex = 408
        Me.btn2keep.Text = "<"
        Me.btn2keep.UseVisualStyleBackColor = True
        '
        'lstkeep
        '
        Me.lstkeep.AllowDrop = True
        Me.lstkeep.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lstkeep.FullRowSelect = True
        Me.lstkeep.Location = New System.Drawing.Point(11, 155)
        Me.lstkeep.Name = "lstkeep"
        Me.lstkeep.Size = New System.Drawing.Size(201, 282)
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
        Me.lstvars.Location = New System.Drawing.Point(254, 55)
        Me.lstvars.Name = "lstvars"
        Me.lstvars.Size = New System.Drawing.Size(278, 382)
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
        Me.ColumnHeader3.Width = 150
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "type"
        Me.ColumnHeader6.Width = 0
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(565, 396)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(139, 41)
        Me.btncancel.TabIndex = 427
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(565, 333)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(139, 41)
        Me.btnOK.TabIndex = 426
        Me.btnOK.Text = "Run"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnxid
        '
        Me.btnxid.Location = New System.Drawing.Point(218, 84)
        Me.btnxid.Name = "btnxid"
        Me.btnxid.Size = New System.Drawing.Size(30, 23)
        Me.btnxid.TabIndex = 439
        Me.btnxid.Text = ">"
        Me.btnxid.UseVisualStyleBackColor = True
        '
        'btn2id
        '
        Me.btn2id.Location = New System.Drawing.Point(218, 55)
        Me.btn2id.Name = "btn2id"
        Me.btn2id.Size = New System.Drawing.Size(30, 23)
        Me.btn2id.TabIndex = 438
        Me.btn2id.Text = "<"
        Me.btn2id.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 437
        Me.Label2.Text = "ID variable(s)"
        '
        'lstid
        '
        Me.lstid.AllowDrop = True
        Me.lstid.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16})
        Me.lstid.FullRowSelect = True
        Me.lstid.Location = New System.Drawing.Point(11, 55)
        Me.lstid.Name = "lstid"
        Me.lstid.Size = New System.Drawing.Size(201, 62)
        Me.lstid.TabIndex = 436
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
        'lbloutput
        '
        Me.lbloutput.AutoSize = True
        Me.lbloutput.Location = New System.Drawing.Point(535, 127)
        Me.lbloutput.Name = "lbloutput"
        Me.lbloutput.Size = New System.Drawing.Size(100, 13)
        Me.lbloutput.TabIndex = 440
        Me.lbloutput.Text = "Output data options"
        '
        'chkdel
        '
        Me.chkdel.AutoSize = True
        Me.chkdel.Location = New System.Drawing.Point(551, 155)
        Me.chkdel.Name = "chkdel"
        Me.chkdel.Size = New System.Drawing.Size(128, 17)
        Me.chkdel.TabIndex = 443
        Me.chkdel.Text = "Delete duplicated IDs"
        Me.chkdel.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(535, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 444
        Me.Label6.Text = "Action:"
        '
        'cbxaction
        '
        Me.cbxaction.FormattingEnabled = True
        Me.cbxaction.Items.AddRange(New Object() {"Report summary only", "Report summary & records", "Report & output new data"})
        Me.cbxaction.Location = New System.Drawing.Point(538, 55)
        Me.cbxaction.Name = "cbxaction"
        Me.cbxaction.Size = New System.Drawing.Size(166, 21)
        Me.cbxaction.TabIndex = 445
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(671, 4)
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
        'lbloutsuffix
        '
        Me.lbloutsuffix.AutoSize = True
        Me.lbloutsuffix.Location = New System.Drawing.Point(651, 230)
        Me.lbloutsuffix.Name = "lbloutsuffix"
        Me.lbloutsuffix.Size = New System.Drawing.Size(53, 13)
        Me.lbloutsuffix.TabIndex = 498
        Me.lbloutsuffix.Text = ".sas7bdat"
        '
        'd7_mltid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(728, 465)
        Me.Controls.Add(Me.lbloutsuffix)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.cbxaction)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chkdel)
        Me.Controls.Add(Me.lbloutput)
        Me.Controls.Add(Me.btnxid)
        Me.Controls.Add(Me.btn2id)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstid)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lbloutdata)
        Me.Controls.Add(Me.txtoutdata)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnallxkeep)
        Me.Controls.Add(Me.btnall2keep)
        Me.Controls.Add(Me.btnxkeep)
        Me.Controls.Add(Me.btn2keep)
        Me.Controls.Add(Me.lstkeep)
        Me.Controls.Add(Me.lstvars)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "d7_mltid"
        Me.Text = "d7_mltid"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbloutdata As System.Windows.Forms.Label
    Friend WithEvents txtoutdata As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnallxkeep As System.Windows.Forms.Button
    Friend WithEvents btnall2keep As System.Windows.Forms.Button
    Friend WithEvents btnxkeep As System.Windows.Forms.Button
    Friend WithEvents btn2keep As System.Windows.Forms.Button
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
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnxid As System.Windows.Forms.Button
    Friend WithEvents btn2id As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstid As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lbloutput As System.Windows.Forms.Label
    Friend WithEvents chkdel As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbxaction As System.Windows.Forms.ComboBox
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbloutsuffix As System.Windows.Forms.Label
End Class
