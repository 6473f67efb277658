<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class g1_gam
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
        Me.chkmltx = New System.Windows.Forms.CheckBox()
        Me.txttitle = New System.Windows.Forms.TextBox()
        Me.lbltitle = New System.Windows.Forms.Label()
        Me.lstcovf = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnrefresh = New System.Windows.Forms.Button()
        Me.btnrun = New System.Windows.Forms.Button()
        Me.lblcovf = New System.Windows.Forms.Label()
        Me.cbxpopslt = New System.Windows.Forms.ComboBox()
        Me.lstxvar = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstyvar = New System.Windows.Forms.ListView()
        Me.varid = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.varname = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Variable = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.type = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dist = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Link = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblpopslt = New System.Windows.Forms.Label()
        Me.lblbyvar = New System.Windows.Forms.Label()
        Me.lblyvar = New System.Windows.Forms.Label()
        Me.cbxbyvar = New System.Windows.Forms.ComboBox()
        Me.lblxvar = New System.Windows.Forms.Label()
        Me.chksctpoint = New System.Windows.Forms.CheckBox()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'chkmltx
        '
        Me.chkmltx.AutoSize = True
        Me.chkmltx.ForeColor = System.Drawing.Color.Red
        Me.chkmltx.Location = New System.Drawing.Point(304, 240)
        Me.chkmltx.Name = "chkmltx"
        Me.chkmltx.Size = New System.Drawing.Size(152, 19)
        Me.chkmltx.TabIndex = 381
        Me.chkmltx.Text = "Put all Xs in one model"
        Me.chkmltx.UseVisualStyleBackColor = True
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(161, 45)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(334, 20)
        Me.txttitle.TabIndex = 380
        Me.txttitle.Text = "Spline smoothing plot"
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(13, 48)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(86, 13)
        Me.lbltitle.TabIndex = 379
        Me.lbltitle.Text = "I. Enter plot title: "
        '
        'lstcovf
        '
        Me.lstcovf.AllowDrop = True
        Me.lstcovf.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader12})
        Me.lstcovf.FullRowSelect = True
        Me.lstcovf.Location = New System.Drawing.Point(16, 345)
        Me.lstcovf.Name = "lstcovf"
        Me.lstcovf.Size = New System.Drawing.Size(273, 119)
        Me.lstcovf.TabIndex = 363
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
        Me.ColumnHeader9.Width = 219
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "type"
        Me.ColumnHeader12.Width = 0
        '
        'btnsave
        '
        Me.btnsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.Location = New System.Drawing.Point(409, 428)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(86, 36)
        Me.btnsave.TabIndex = 365
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnrefresh
        '
        Me.btnrefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrefresh.Location = New System.Drawing.Point(304, 428)
        Me.btnrefresh.Name = "btnrefresh"
        Me.btnrefresh.Size = New System.Drawing.Size(86, 36)
        Me.btnrefresh.TabIndex = 369
        Me.btnrefresh.Text = "Refresh"
        Me.btnrefresh.UseVisualStyleBackColor = True
        '
        'btnrun
        '
        Me.btnrun.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrun.Location = New System.Drawing.Point(304, 377)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(191, 36)
        Me.btnrun.TabIndex = 366
        Me.btnrun.Text = "View Graph"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'lblcovf
        '
        Me.lblcovf.AutoSize = True
        Me.lblcovf.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcovf.Location = New System.Drawing.Point(13, 329)
        Me.lblcovf.Name = "lblcovf"
        Me.lblcovf.Size = New System.Drawing.Size(149, 13)
        Me.lblcovf.TabIndex = 367
        Me.lblcovf.Text = "V. Select adjustment variables"
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Items.AddRange(New Object() {"All observations"})
        Me.cbxpopslt.Location = New System.Drawing.Point(161, 72)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(334, 21)
        Me.cbxpopslt.TabIndex = 355
        '
        'lstxvar
        '
        Me.lstxvar.AllowDrop = True
        Me.lstxvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6, Me.ColumnHeader4})
        Me.lstxvar.FullRowSelect = True
        Me.lstxvar.Location = New System.Drawing.Point(16, 240)
        Me.lstxvar.Name = "lstxvar"
        Me.lstxvar.Size = New System.Drawing.Size(273, 87)
        Me.lstxvar.TabIndex = 357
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
        Me.ColumnHeader3.Width = 215
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "type"
        Me.ColumnHeader6.Width = 0
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "DF."
        Me.ColumnHeader4.Width = 50
        '
        'lstyvar
        '
        Me.lstyvar.AllowDrop = True
        Me.lstyvar.AutoArrange = False
        Me.lstyvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.varid, Me.varname, Me.Variable, Me.type, Me.dist, Me.Link})
        Me.lstyvar.FullRowSelect = True
        Me.lstyvar.Location = New System.Drawing.Point(16, 121)
        Me.lstyvar.Name = "lstyvar"
        Me.lstyvar.Size = New System.Drawing.Size(479, 100)
        Me.lstyvar.TabIndex = 356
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
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(13, 75)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(104, 13)
        Me.lblpopslt.TabIndex = 362
        Me.lblpopslt.Text = "II. Select population:"
        '
        'lblbyvar
        '
        Me.lblbyvar.AutoSize = True
        Me.lblbyvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbyvar.Location = New System.Drawing.Point(301, 271)
        Me.lblbyvar.Name = "lblbyvar"
        Me.lblbyvar.Size = New System.Drawing.Size(130, 13)
        Me.lblbyvar.TabIndex = 361
        Me.lblbyvar.Text = "Select stratified variable(s)"
        '
        'lblyvar
        '
        Me.lblyvar.AutoSize = True
        Me.lblyvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblyvar.Location = New System.Drawing.Point(13, 105)
        Me.lblyvar.Name = "lblyvar"
        Me.lblyvar.Size = New System.Drawing.Size(166, 13)
        Me.lblyvar.TabIndex = 358
        Me.lblyvar.Text = "III. Select outcome variables (Y):  "
        '
        'cbxbyvar
        '
        Me.cbxbyvar.AllowDrop = True
        Me.cbxbyvar.FormattingEnabled = True
        Me.cbxbyvar.Location = New System.Drawing.Point(304, 287)
        Me.cbxbyvar.Name = "cbxbyvar"
        Me.cbxbyvar.Size = New System.Drawing.Size(191, 21)
        Me.cbxbyvar.TabIndex = 359
        '
        'lblxvar
        '
        Me.lblxvar.AutoSize = True
        Me.lblxvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblxvar.Location = New System.Drawing.Point(13, 224)
        Me.lblxvar.Name = "lblxvar"
        Me.lblxvar.Size = New System.Drawing.Size(132, 13)
        Me.lblxvar.TabIndex = 360
        Me.lblxvar.Text = "IV. Select risk factors (X):  "
        '
        'chksctpoint
        '
        Me.chksctpoint.AutoSize = True
        Me.chksctpoint.ForeColor = System.Drawing.Color.Red
        Me.chksctpoint.Location = New System.Drawing.Point(304, 325)
        Me.chksctpoint.Name = "chksctpoint"
        Me.chksctpoint.Size = New System.Drawing.Size(167, 19)
        Me.chksctpoint.TabIndex = 382
        Me.chksctpoint.Text = "Scatter plot original points"
        Me.chksctpoint.UseVisualStyleBackColor = True
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(465, 6)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(30, 23)
        Me.btnaboutme.TabIndex = 383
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
        Me.Label1.Location = New System.Drawing.Point(13, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 17)
        Me.Label1.TabIndex = 384
        Me.Label1.Text = "Spline Smoothing Plot"
        '
        'g1_gam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(540, 470)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.chksctpoint)
        Me.Controls.Add(Me.chkmltx)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.lstcovf)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.btnrefresh)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.lblcovf)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lstxvar)
        Me.Controls.Add(Me.lstyvar)
        Me.Controls.Add(Me.lblpopslt)
        Me.Controls.Add(Me.lblbyvar)
        Me.Controls.Add(Me.lblyvar)
        Me.Controls.Add(Me.cbxbyvar)
        Me.Controls.Add(Me.lblxvar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "g1_gam"
        Me.ShowIcon = False
        Me.Text = "Spline Smoothing Plot"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkmltx As System.Windows.Forms.CheckBox
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents lstcovf As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnrefresh As System.Windows.Forms.Button
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents lblcovf As System.Windows.Forms.Label
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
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
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents lblbyvar As System.Windows.Forms.Label
    Friend WithEvents lblyvar As System.Windows.Forms.Label
    Friend WithEvents cbxbyvar As System.Windows.Forms.ComboBox
    Friend WithEvents lblxvar As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chksctpoint As System.Windows.Forms.CheckBox
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
