<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class d9_missrpt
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
        Me.btncancel = New System.Windows.Forms.Button
        Me.lstsltvar = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.btnOK = New System.Windows.Forms.Button
        Me.btndelall = New System.Windows.Forms.Button
        Me.btndelvar = New System.Windows.Forms.Button
        Me.btnsltvar = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstallvar = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.btnsltall = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtoutfile = New System.Windows.Forms.TextBox
        Me.cbxpopslt = New System.Windows.Forms.ComboBox
        Me.lblpopslt = New System.Windows.Forms.Label
        Me.btnaboutme = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(525, 445)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(134, 41)
        Me.btncancel.TabIndex = 399
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'lstsltvar
        '
        Me.lstsltvar.AllowDrop = True
        Me.lstsltvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lstsltvar.FullRowSelect = True
        Me.lstsltvar.Location = New System.Drawing.Point(374, 122)
        Me.lstsltvar.Name = "lstsltvar"
        Me.lstsltvar.Size = New System.Drawing.Size(285, 234)
        Me.lstsltvar.TabIndex = 398
        Me.lstsltvar.TabStop = False
        Me.lstsltvar.UseCompatibleStateImageBehavior = False
        Me.lstsltvar.View = System.Windows.Forms.View.Details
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
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(374, 445)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(134, 41)
        Me.btnOK.TabIndex = 397
        Me.btnOK.Text = "Report"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btndelall
        '
        Me.btndelall.Location = New System.Drawing.Point(321, 292)
        Me.btndelall.Name = "btndelall"
        Me.btndelall.Size = New System.Drawing.Size(39, 32)
        Me.btndelall.TabIndex = 396
        Me.btndelall.Text = "<<"
        Me.btndelall.UseVisualStyleBackColor = True
        '
        'btndelvar
        '
        Me.btndelvar.Location = New System.Drawing.Point(321, 191)
        Me.btndelvar.Name = "btndelvar"
        Me.btndelvar.Size = New System.Drawing.Size(39, 32)
        Me.btndelvar.TabIndex = 394
        Me.btndelvar.Text = "<"
        Me.btndelvar.UseVisualStyleBackColor = True
        '
        'btnsltvar
        '
        Me.btnsltvar.Location = New System.Drawing.Point(321, 153)
        Me.btnsltvar.Name = "btnsltvar"
        Me.btnsltvar.Size = New System.Drawing.Size(39, 32)
        Me.btnsltvar.TabIndex = 393
        Me.btnsltvar.Text = ">"
        Me.btnsltvar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(371, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 392
        Me.Label2.Text = "Selected variables"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 391
        Me.Label1.Text = "All variables"
        '
        'lstallvar
        '
        Me.lstallvar.AllowDrop = True
        Me.lstallvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstallvar.FullRowSelect = True
        Me.lstallvar.Location = New System.Drawing.Point(12, 122)
        Me.lstallvar.Name = "lstallvar"
        Me.lstallvar.Size = New System.Drawing.Size(294, 364)
        Me.lstallvar.TabIndex = 390
        Me.lstallvar.TabStop = False
        Me.lstallvar.UseCompatibleStateImageBehavior = False
        Me.lstallvar.View = System.Windows.Forms.View.Details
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
        'btnsltall
        '
        Me.btnsltall.Location = New System.Drawing.Point(321, 254)
        Me.btnsltall.Name = "btnsltall"
        Me.btnsltall.Size = New System.Drawing.Size(39, 32)
        Me.btnsltall.TabIndex = 395
        Me.btnsltall.Text = ">>"
        Me.btnsltall.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(361, 16)
        Me.Label3.TabIndex = 400
        Me.Label3.Text = "Report of the missing pattern for selected variables"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(632, 399)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 462
        Me.Label7.Text = ".htm"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(371, 380)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(137, 13)
        Me.Label8.TabIndex = 461
        Me.Label8.Text = "Output report file name"
        '
        'txtoutfile
        '
        Me.txtoutfile.Location = New System.Drawing.Point(374, 396)
        Me.txtoutfile.Name = "txtoutfile"
        Me.txtoutfile.Size = New System.Drawing.Size(252, 20)
        Me.txtoutfile.TabIndex = 460
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(127, 61)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(532, 21)
        Me.cbxpopslt.TabIndex = 463
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.Location = New System.Drawing.Point(12, 64)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(110, 13)
        Me.lblpopslt.TabIndex = 464
        Me.lblpopslt.Text = "Select population:"
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(632, 12)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(27, 23)
        Me.btnaboutme.TabIndex = 534
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'd9_missrpt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(681, 498)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lblpopslt)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtoutfile)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.lstsltvar)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btndelall)
        Me.Controls.Add(Me.btnsltall)
        Me.Controls.Add(Me.btndelvar)
        Me.Controls.Add(Me.btnsltvar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstallvar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "d9_missrpt"
        Me.Text = "d9_missrpt"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents lstsltvar As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btndelall As System.Windows.Forms.Button
    Friend WithEvents btndelvar As System.Windows.Forms.Button
    Friend WithEvents btnsltvar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstallvar As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnsltall As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtoutfile As System.Windows.Forms.TextBox
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
End Class
