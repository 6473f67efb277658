<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class d1_sortsltobs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(d1_sortsltobs))
        Me.lstvar = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btn2sort = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxpopslt = New System.Windows.Forms.ComboBox()
        Me.lblpopslt = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lstsortvar = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btndel = New System.Windows.Forms.Button()
        Me.chksltall = New System.Windows.Forms.CheckBox()
        Me.chksltpart = New System.Windows.Forms.CheckBox()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.txt1stobs = New System.Windows.Forms.ComboBox()
        Me.txtlastobs = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'lstvar
        '
        Me.lstvar.AllowDrop = True
        Me.lstvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lstvar.FullRowSelect = True
        Me.lstvar.Location = New System.Drawing.Point(237, 112)
        Me.lstvar.Name = "lstvar"
        Me.lstvar.Size = New System.Drawing.Size(285, 181)
        Me.lstvar.TabIndex = 379
        Me.lstvar.TabStop = False
        Me.lstvar.UseCompatibleStateImageBehavior = False
        Me.lstvar.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Order"
        Me.ColumnHeader4.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Name"
        Me.ColumnHeader2.Width = 106
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Label"
        Me.ColumnHeader3.Width = 163
        '
        'btn2sort
        '
        Me.btn2sort.Location = New System.Drawing.Point(199, 170)
        Me.btn2sort.Name = "btn2sort"
        Me.btn2sort.Size = New System.Drawing.Size(33, 27)
        Me.btn2sort.TabIndex = 380
        Me.btn2sort.Text = "<"
        Me.btn2sort.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 137)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 382
        Me.Label1.Text = "Order records by:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(238, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 383
        Me.Label2.Text = "Variables:"
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(12, 24)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(510, 21)
        Me.cbxpopslt.TabIndex = 384
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(9, 9)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(138, 13)
        Me.lblpopslt.TabIndex = 385
        Me.lblpopslt.Text = "Select records by condition:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 313)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 387
        Me.Label4.Text = "First "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(199, 312)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 389
        Me.Label5.Text = "records "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(199, 342)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 392
        Me.Label6.Text = "records "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 342)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 390
        Me.Label7.Text = "Last"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(336, 329)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(94, 39)
        Me.btnOK.TabIndex = 393
        Me.btnOK.Text = "Save"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lstsortvar
        '
        Me.lstsortvar.AllowDrop = True
        Me.lstsortvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader5, Me.ColumnHeader7})
        Me.lstsortvar.FullRowSelect = True
        Me.lstsortvar.Location = New System.Drawing.Point(12, 153)
        Me.lstsortvar.Name = "lstsortvar"
        Me.lstsortvar.Size = New System.Drawing.Size(181, 103)
        Me.lstsortvar.TabIndex = 394
        Me.lstsortvar.TabStop = False
        Me.lstsortvar.UseCompatibleStateImageBehavior = False
        Me.lstsortvar.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Order"
        Me.ColumnHeader1.Width = 67
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Name"
        Me.ColumnHeader5.Width = 98
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Label"
        Me.ColumnHeader7.Width = 0
        '
        'btndel
        '
        Me.btndel.Location = New System.Drawing.Point(199, 203)
        Me.btndel.Name = "btndel"
        Me.btndel.Size = New System.Drawing.Size(33, 27)
        Me.btndel.TabIndex = 395
        Me.btndel.Text = ">"
        Me.btndel.UseVisualStyleBackColor = True
        '
        'chksltall
        '
        Me.chksltall.AutoSize = True
        Me.chksltall.Location = New System.Drawing.Point(12, 59)
        Me.chksltall.Name = "chksltall"
        Me.chksltall.Size = New System.Drawing.Size(284, 17)
        Me.chksltall.TabIndex = 396
        Me.chksltall.Text = "Select all records that met the above conditions (if any)"
        Me.chksltall.UseVisualStyleBackColor = True
        '
        'chksltpart
        '
        Me.chksltpart.AutoSize = True
        Me.chksltpart.Location = New System.Drawing.Point(12, 82)
        Me.chksltpart.Name = "chksltpart"
        Me.chksltpart.Size = New System.Drawing.Size(171, 17)
        Me.chksltpart.TabIndex = 397
        Me.chksltpart.Text = "Select part of records by order:"
        Me.chksltpart.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(436, 329)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(81, 39)
        Me.btncancel.TabIndex = 398
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 286)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 399
        Me.Label3.Text = "Select:"
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(492, 59)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(30, 26)
        Me.btnaboutme.TabIndex = 400
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'txt1stobs
        '
        Me.txt1stobs.FormattingEnabled = True
        Me.txt1stobs.Location = New System.Drawing.Point(42, 310)
        Me.txt1stobs.Name = "txt1stobs"
        Me.txt1stobs.Size = New System.Drawing.Size(151, 21)
        Me.txt1stobs.TabIndex = 401
        '
        'txtlastobs
        '
        Me.txtlastobs.FormattingEnabled = True
        Me.txtlastobs.Location = New System.Drawing.Point(42, 339)
        Me.txtlastobs.Name = "txtlastobs"
        Me.txtlastobs.Size = New System.Drawing.Size(151, 21)
        Me.txtlastobs.TabIndex = 402
        '
        'd1_sortsltobs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(535, 404)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtlastobs)
        Me.Controls.Add(Me.txt1stobs)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.chksltpart)
        Me.Controls.Add(Me.chksltall)
        Me.Controls.Add(Me.btndel)
        Me.Controls.Add(Me.lstsortvar)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lblpopslt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn2sort)
        Me.Controls.Add(Me.lstvar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "d1_sortsltobs"
        Me.Text = "Sort and Select Records"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstvar As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btn2sort As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lstsortvar As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents chksltall As System.Windows.Forms.CheckBox
    Friend WithEvents chksltpart As System.Windows.Forms.CheckBox
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents txt1stobs As System.Windows.Forms.ComboBox
    Friend WithEvents txtlastobs As System.Windows.Forms.ComboBox
End Class
