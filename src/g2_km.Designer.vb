<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class g2_km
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
        Me.lblcolvar = New System.Windows.Forms.Label
        Me.cbxcolvar = New System.Windows.Forms.ComboBox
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
        Me.lblyvar = New System.Windows.Forms.Label
        Me.lblxvar = New System.Windows.Forms.Label
        Me.txttitle = New System.Windows.Forms.TextBox
        Me.lbltitle = New System.Windows.Forms.Label
        Me.cbxpopslt = New System.Windows.Forms.ComboBox
        Me.lblpopslt = New System.Windows.Forms.Label
        Me.btnsave = New System.Windows.Forms.Button
        Me.btnrefresh = New System.Windows.Forms.Button
        Me.btnrun = New System.Windows.Forms.Button
        Me.txtylbl = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnaboutme = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblcolvar
        '
        Me.lblcolvar.AutoSize = True
        Me.lblcolvar.ForeColor = System.Drawing.Color.Red
        Me.lblcolvar.Location = New System.Drawing.Point(269, 109)
        Me.lblcolvar.Name = "lblcolvar"
        Me.lblcolvar.Size = New System.Drawing.Size(156, 13)
        Me.lblcolvar.TabIndex = 379
        Me.lblcolvar.Text = "V. Select time variable (TIME=):"
        '
        'cbxcolvar
        '
        Me.cbxcolvar.AllowDrop = True
        Me.cbxcolvar.FormattingEnabled = True
        Me.cbxcolvar.Location = New System.Drawing.Point(272, 125)
        Me.cbxcolvar.Name = "cbxcolvar"
        Me.cbxcolvar.Size = New System.Drawing.Size(219, 21)
        Me.cbxcolvar.TabIndex = 369
        '
        'chkmltx
        '
        Me.chkmltx.AutoSize = True
        Me.chkmltx.ForeColor = System.Drawing.Color.Red
        Me.chkmltx.Location = New System.Drawing.Point(21, 347)
        Me.chkmltx.Name = "chkmltx"
        Me.chkmltx.Size = New System.Drawing.Size(133, 17)
        Me.chkmltx.TabIndex = 378
        Me.chkmltx.Text = "Put all Xs in one model"
        Me.chkmltx.UseVisualStyleBackColor = True
        '
        'lstxvar
        '
        Me.lstxvar.AllowDrop = True
        Me.lstxvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstxvar.FullRowSelect = True
        Me.lstxvar.Location = New System.Drawing.Point(21, 248)
        Me.lstxvar.Name = "lstxvar"
        Me.lstxvar.Size = New System.Drawing.Size(222, 93)
        Me.lstxvar.TabIndex = 377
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
        Me.lstyvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.varid, Me.varname, Me.Variable, Me.type})
        Me.lstyvar.FullRowSelect = True
        Me.lstyvar.Location = New System.Drawing.Point(21, 125)
        Me.lstyvar.Name = "lstyvar"
        Me.lstyvar.Size = New System.Drawing.Size(222, 103)
        Me.lstyvar.TabIndex = 374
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
        Me.Variable.Width = 210
        '
        'type
        '
        Me.type.Text = "Type"
        Me.type.Width = 0
        '
        'lblyvar
        '
        Me.lblyvar.AutoSize = True
        Me.lblyvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblyvar.Location = New System.Drawing.Point(3, 109)
        Me.lblyvar.Name = "lblyvar"
        Me.lblyvar.Size = New System.Drawing.Size(166, 13)
        Me.lblyvar.TabIndex = 375
        Me.lblyvar.Text = "III. Select outcome variables (Y):  "
        '
        'lblxvar
        '
        Me.lblxvar.AutoSize = True
        Me.lblxvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblxvar.Location = New System.Drawing.Point(3, 231)
        Me.lblxvar.Name = "lblxvar"
        Me.lblxvar.Size = New System.Drawing.Size(151, 13)
        Me.lblxvar.TabIndex = 376
        Me.lblxvar.Text = "IV. Select risk factors (strata):  "
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(153, 42)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(338, 20)
        Me.txttitle.TabIndex = 373
        Me.txttitle.Text = "Kaplan Meier Survival Curve"
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(3, 45)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(66, 13)
        Me.lbltitle.TabIndex = 372
        Me.lbltitle.Text = "I. Enter title: "
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(153, 76)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(338, 21)
        Me.cbxpopslt.TabIndex = 370
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(3, 79)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(104, 13)
        Me.lblpopslt.TabIndex = 371
        Me.lblpopslt.Text = "II. Select population:"
        '
        'btnsave
        '
        Me.btnsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.Location = New System.Drawing.Point(384, 302)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(107, 39)
        Me.btnsave.TabIndex = 380
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnrefresh
        '
        Me.btnrefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrefresh.Location = New System.Drawing.Point(272, 303)
        Me.btnrefresh.Name = "btnrefresh"
        Me.btnrefresh.Size = New System.Drawing.Size(107, 38)
        Me.btnrefresh.TabIndex = 382
        Me.btnrefresh.Text = "Refresh"
        Me.btnrefresh.UseVisualStyleBackColor = True
        '
        'btnrun
        '
        Me.btnrun.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrun.Location = New System.Drawing.Point(272, 248)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(219, 37)
        Me.btnrun.TabIndex = 381
        Me.btnrun.Text = "View Graph"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'txtylbl
        '
        Me.txtylbl.BackColor = System.Drawing.SystemColors.Control
        Me.txtylbl.Location = New System.Drawing.Point(272, 194)
        Me.txtylbl.Margin = New System.Windows.Forms.Padding(2)
        Me.txtylbl.Name = "txtylbl"
        Me.txtylbl.Size = New System.Drawing.Size(219, 20)
        Me.txtylbl.TabIndex = 384
        Me.txtylbl.Text = "Survival Rate (%)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(269, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 387
        Me.Label2.Text = "Label for Y axis"
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(464, 6)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(27, 23)
        Me.btnaboutme.TabIndex = 388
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
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(208, 16)
        Me.Label1.TabIndex = 389
        Me.Label1.Text = "Kaplan Meier Survive Curve"
        '
        'g2_km
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(529, 369)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtylbl)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.btnrefresh)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.lblcolvar)
        Me.Controls.Add(Me.cbxcolvar)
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
        Me.Name = "g2_km"
        Me.ShowIcon = False
        Me.Text = "Kaplan Meier Survive Curve"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblcolvar As System.Windows.Forms.Label
    Friend WithEvents cbxcolvar As System.Windows.Forms.ComboBox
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
    Friend WithEvents lblyvar As System.Windows.Forms.Label
    Friend WithEvents lblxvar As System.Windows.Forms.Label
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnrefresh As System.Windows.Forms.Button
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents txtylbl As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
