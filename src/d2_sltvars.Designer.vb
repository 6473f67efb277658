<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class d2_sltvars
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(d2_sltvars))
        Me.lstkeep = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblselected = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btndrop = New System.Windows.Forms.Button()
        Me.btnslt = New System.Windows.Forms.Button()
        Me.btnsltall = New System.Windows.Forms.Button()
        Me.btndropall = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lstdrop = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btncancel = New System.Windows.Forms.Button()
        Me.chkvarorder = New System.Windows.Forms.CheckBox()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstkeep
        '
        Me.lstkeep.AllowDrop = True
        Me.lstkeep.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstkeep.FullRowSelect = True
        Me.lstkeep.Location = New System.Drawing.Point(13, 70)
        Me.lstkeep.Name = "lstkeep"
        Me.lstkeep.Size = New System.Drawing.Size(294, 435)
        Me.lstkeep.TabIndex = 378
        Me.lstkeep.TabStop = False
        Me.lstkeep.UseCompatibleStateImageBehavior = False
        Me.lstkeep.View = System.Windows.Forms.View.Details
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
        Me.ColumnHeader3.Width = 163
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "type"
        Me.ColumnHeader6.Width = 0
        '
        'lblselected
        '
        Me.lblselected.AutoSize = True
        Me.lblselected.Location = New System.Drawing.Point(10, 50)
        Me.lblselected.Name = "lblselected"
        Me.lblselected.Size = New System.Drawing.Size(94, 13)
        Me.lblselected.TabIndex = 380
        Me.lblselected.Text = "Selected variables"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(372, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 381
        Me.Label2.Text = "Dropped variables"
        '
        'btndrop
        '
        Me.btndrop.Location = New System.Drawing.Point(313, 103)
        Me.btndrop.Name = "btndrop"
        Me.btndrop.Size = New System.Drawing.Size(56, 32)
        Me.btndrop.TabIndex = 382
        Me.btndrop.Text = ">"
        Me.btndrop.UseVisualStyleBackColor = True
        '
        'btnslt
        '
        Me.btnslt.Location = New System.Drawing.Point(313, 178)
        Me.btnslt.Name = "btnslt"
        Me.btnslt.Size = New System.Drawing.Size(56, 32)
        Me.btnslt.TabIndex = 383
        Me.btnslt.Text = "<"
        Me.btnslt.UseVisualStyleBackColor = True
        '
        'btnsltall
        '
        Me.btnsltall.Location = New System.Drawing.Point(313, 342)
        Me.btnsltall.Name = "btnsltall"
        Me.btnsltall.Size = New System.Drawing.Size(56, 32)
        Me.btnsltall.TabIndex = 385
        Me.btnsltall.Text = "<<"
        Me.btnsltall.UseVisualStyleBackColor = True
        '
        'btndropall
        '
        Me.btndropall.Location = New System.Drawing.Point(313, 267)
        Me.btndropall.Name = "btndropall"
        Me.btndropall.Size = New System.Drawing.Size(56, 32)
        Me.btndropall.TabIndex = 384
        Me.btndropall.Text = ">>"
        Me.btndropall.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(488, 12)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(83, 34)
        Me.btnOK.TabIndex = 386
        Me.btnOK.Text = "Save"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lstdrop
        '
        Me.lstdrop.AllowDrop = True
        Me.lstdrop.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lstdrop.FullRowSelect = True
        Me.lstdrop.Location = New System.Drawing.Point(375, 70)
        Me.lstdrop.Name = "lstdrop"
        Me.lstdrop.Size = New System.Drawing.Size(285, 435)
        Me.lstdrop.TabIndex = 387
        Me.lstdrop.TabStop = False
        Me.lstdrop.UseCompatibleStateImageBehavior = False
        Me.lstdrop.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "varid"
        Me.ColumnHeader4.Width = 0
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Name"
        Me.ColumnHeader5.Width = 106
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Label"
        Me.ColumnHeader7.Width = 155
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "type"
        Me.ColumnHeader8.Width = 0
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(577, 12)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(83, 34)
        Me.btncancel.TabIndex = 388
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'chkvarorder
        '
        Me.chkvarorder.AutoSize = True
        Me.chkvarorder.Location = New System.Drawing.Point(13, 22)
        Me.chkvarorder.Name = "chkvarorder"
        Me.chkvarorder.Size = New System.Drawing.Size(206, 17)
        Me.chkvarorder.TabIndex = 389
        Me.chkvarorder.Text = "Keep variables as order in selected list"
        Me.chkvarorder.UseVisualStyleBackColor = True
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(375, 12)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(30, 26)
        Me.btnaboutme.TabIndex = 401
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'd2_sltvars
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(669, 517)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.chkvarorder)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.lstdrop)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnsltall)
        Me.Controls.Add(Me.btndropall)
        Me.Controls.Add(Me.btnslt)
        Me.Controls.Add(Me.btndrop)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblselected)
        Me.Controls.Add(Me.lstkeep)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "d2_sltvars"
        Me.Text = "Sort and select variables"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstkeep As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblselected As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btndrop As System.Windows.Forms.Button
    Friend WithEvents btnslt As System.Windows.Forms.Button
    Friend WithEvents btnsltall As System.Windows.Forms.Button
    Friend WithEvents btndropall As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lstdrop As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents chkvarorder As System.Windows.Forms.CheckBox
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
End Class
