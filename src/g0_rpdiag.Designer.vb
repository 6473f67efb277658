<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class g0_rpdiag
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
        Me.txttitle = New System.Windows.Forms.TextBox
        Me.lbltitle = New System.Windows.Forms.Label
        Me.lstcovf = New System.Windows.Forms.ListView
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.lblcovf = New System.Windows.Forms.Label
        Me.lstxvar = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.lstyvar = New System.Windows.Forms.ListView
        Me.varid = New System.Windows.Forms.ColumnHeader
        Me.varname = New System.Windows.Forms.ColumnHeader
        Me.Variable = New System.Windows.Forms.ColumnHeader
        Me.type = New System.Windows.Forms.ColumnHeader
        Me.dist = New System.Windows.Forms.ColumnHeader
        Me.Link = New System.Windows.Forms.ColumnHeader
        Me.lblyvar = New System.Windows.Forms.Label
        Me.lblxvar = New System.Windows.Forms.Label
        Me.btnsave = New System.Windows.Forms.Button
        Me.btnrefresh = New System.Windows.Forms.Button
        Me.btnrun = New System.Windows.Forms.Button
        Me.btnaboutme = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbxpopslt = New System.Windows.Forms.ComboBox
        Me.lblpopslt = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(168, 50)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(296, 20)
        Me.txttitle.TabIndex = 363
        Me.txttitle.Text = "Residual vs Predicted Plot"
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(9, 53)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(98, 13)
        Me.lbltitle.TabIndex = 362
        Me.lbltitle.Text = "I. Enter Graph title: "
        '
        'lstcovf
        '
        Me.lstcovf.AllowDrop = True
        Me.lstcovf.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader12})
        Me.lstcovf.FullRowSelect = True
        Me.lstcovf.Location = New System.Drawing.Point(241, 249)
        Me.lstcovf.Name = "lstcovf"
        Me.lstcovf.Size = New System.Drawing.Size(223, 87)
        Me.lstcovf.TabIndex = 360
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
        Me.ColumnHeader9.Width = 193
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
        Me.lblcovf.Location = New System.Drawing.Point(238, 233)
        Me.lblcovf.Name = "lblcovf"
        Me.lblcovf.Size = New System.Drawing.Size(151, 13)
        Me.lblcovf.TabIndex = 361
        Me.lblcovf.Text = "V. Select Adjustment Variables"
        '
        'lstxvar
        '
        Me.lstxvar.AllowDrop = True
        Me.lstxvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstxvar.FullRowSelect = True
        Me.lstxvar.Location = New System.Drawing.Point(12, 249)
        Me.lstxvar.Name = "lstxvar"
        Me.lstxvar.Size = New System.Drawing.Size(223, 87)
        Me.lstxvar.TabIndex = 356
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
        Me.ColumnHeader3.Width = 195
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
        Me.lstyvar.Location = New System.Drawing.Point(12, 130)
        Me.lstyvar.Name = "lstyvar"
        Me.lstyvar.Size = New System.Drawing.Size(452, 100)
        Me.lstyvar.TabIndex = 355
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
        Me.lblyvar.Location = New System.Drawing.Point(9, 114)
        Me.lblyvar.Name = "lblyvar"
        Me.lblyvar.Size = New System.Drawing.Size(166, 13)
        Me.lblyvar.TabIndex = 357
        Me.lblyvar.Text = "III. Select outcome variables (Y):  "
        '
        'lblxvar
        '
        Me.lblxvar.AutoSize = True
        Me.lblxvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblxvar.Location = New System.Drawing.Point(9, 233)
        Me.lblxvar.Name = "lblxvar"
        Me.lblxvar.Size = New System.Drawing.Size(132, 13)
        Me.lblxvar.TabIndex = 358
        Me.lblxvar.Text = "IV. Select risk factors (X):  "
        '
        'btnsave
        '
        Me.btnsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.Location = New System.Drawing.Point(323, 355)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(141, 35)
        Me.btnsave.TabIndex = 364
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnrefresh
        '
        Me.btnrefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrefresh.Location = New System.Drawing.Point(168, 356)
        Me.btnrefresh.Name = "btnrefresh"
        Me.btnrefresh.Size = New System.Drawing.Size(141, 35)
        Me.btnrefresh.TabIndex = 366
        Me.btnrefresh.Text = "Refresh"
        Me.btnrefresh.UseVisualStyleBackColor = True
        '
        'btnrun
        '
        Me.btnrun.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrun.Location = New System.Drawing.Point(12, 356)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(141, 35)
        Me.btnrun.TabIndex = 365
        Me.btnrun.Text = "View Graph"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(437, 6)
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(330, 16)
        Me.Label1.TabIndex = 371
        Me.Label1.Text = "Model Diagnosis: Residual versus Fitted Plot"
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(168, 77)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(296, 21)
        Me.cbxpopslt.TabIndex = 372
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(12, 80)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(104, 13)
        Me.lblpopslt.TabIndex = 373
        Me.lblpopslt.Text = "II. Select population:"
        '
        'g0_rpdiag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(501, 413)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lblpopslt)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.btnrefresh)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.lstcovf)
        Me.Controls.Add(Me.lblcovf)
        Me.Controls.Add(Me.lstxvar)
        Me.Controls.Add(Me.lstyvar)
        Me.Controls.Add(Me.lblyvar)
        Me.Controls.Add(Me.lblxvar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "g0_rpdiag"
        Me.ShowIcon = False
        Me.Text = "Model Diagnosis: Residual versus Predicted Plot"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents lbltitle As System.Windows.Forms.Label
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
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnrefresh As System.Windows.Forms.Button
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lblpopslt As System.Windows.Forms.Label

End Class
