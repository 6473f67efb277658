<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class t3_sreg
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
        Me.txttitle = New System.Windows.Forms.TextBox
        Me.lbltitle = New System.Windows.Forms.Label
        Me.cbxpopslt = New System.Windows.Forms.ComboBox
        Me.lblpopslt = New System.Windows.Forms.Label
        Me.lstcovf = New System.Windows.Forms.ListView
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.lblcovf = New System.Windows.Forms.Label
        Me.lstcovp = New System.Windows.Forms.ListView
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.lblcovp = New System.Windows.Forms.Label
        Me.cbxcolvar = New System.Windows.Forms.ComboBox
        Me.lblcolvar = New System.Windows.Forms.Label
        Me.cbxcolprn = New System.Windows.Forms.ComboBox
        Me.lblcolprn = New System.Windows.Forms.Label
        Me.cbxcolumn = New System.Windows.Forms.ComboBox
        Me.lblcolumn = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbxgeetype = New System.Windows.Forms.ComboBox
        Me.lblgeetype = New System.Windows.Forms.Label
        Me.cbxgeesubj = New System.Windows.Forms.ComboBox
        Me.lblgeesubj = New System.Windows.Forms.Label
        Me.cbxdec = New System.Windows.Forms.ComboBox
        Me.lbldec = New System.Windows.Forms.Label
        Me.btnsave = New System.Windows.Forms.Button
        Me.btnrefresh = New System.Windows.Forms.Button
        Me.btnrun = New System.Windows.Forms.Button
        Me.btnaboutme = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label5 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lstxvar
        '
        Me.lstxvar.AllowDrop = True
        Me.lstxvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstxvar.FullRowSelect = True
        Me.lstxvar.Location = New System.Drawing.Point(22, 214)
        Me.lstxvar.Name = "lstxvar"
        Me.lstxvar.Size = New System.Drawing.Size(222, 77)
        Me.lstxvar.TabIndex = 217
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
        Me.lstyvar.Location = New System.Drawing.Point(22, 104)
        Me.lstyvar.Name = "lstyvar"
        Me.lstyvar.Size = New System.Drawing.Size(463, 91)
        Me.lstyvar.TabIndex = 214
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
        Me.lblyvar.Location = New System.Drawing.Point(4, 88)
        Me.lblyvar.Name = "lblyvar"
        Me.lblyvar.Size = New System.Drawing.Size(166, 13)
        Me.lblyvar.TabIndex = 215
        Me.lblyvar.Text = "III. Select outcome variables (Y):  "
        '
        'lblxvar
        '
        Me.lblxvar.AutoSize = True
        Me.lblxvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblxvar.Location = New System.Drawing.Point(4, 198)
        Me.lblxvar.Name = "lblxvar"
        Me.lblxvar.Size = New System.Drawing.Size(132, 13)
        Me.lblxvar.TabIndex = 216
        Me.lblxvar.Text = "IV. Select risk factors (X):  "
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(162, 40)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(323, 20)
        Me.txttitle.TabIndex = 213
        Me.txttitle.Text = "Stratified analysis"
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(4, 43)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(92, 13)
        Me.lbltitle.TabIndex = 212
        Me.lbltitle.Text = "I. Enter table title: "
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(162, 64)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(324, 21)
        Me.cbxpopslt.TabIndex = 210
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(4, 67)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(104, 13)
        Me.lblpopslt.TabIndex = 211
        Me.lblpopslt.Text = "II. Select population:"
        '
        'lstcovf
        '
        Me.lstcovf.AllowDrop = True
        Me.lstcovf.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader12})
        Me.lstcovf.FullRowSelect = True
        Me.lstcovf.Location = New System.Drawing.Point(264, 214)
        Me.lstcovf.Name = "lstcovf"
        Me.lstcovf.Size = New System.Drawing.Size(222, 77)
        Me.lstcovf.TabIndex = 221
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
        Me.ColumnHeader9.Width = 192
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
        Me.lblcovf.Location = New System.Drawing.Point(246, 198)
        Me.lblcovf.Name = "lblcovf"
        Me.lblcovf.Size = New System.Drawing.Size(140, 13)
        Me.lblcovf.TabIndex = 222
        Me.lblcovf.Text = "V. Select adjusting variables"
        '
        'lstcovp
        '
        Me.lstcovp.AllowDrop = True
        Me.lstcovp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader10, Me.ColumnHeader11})
        Me.lstcovp.FullRowSelect = True
        Me.lstcovp.Location = New System.Drawing.Point(22, 310)
        Me.lstcovp.Name = "lstcovp"
        Me.lstcovp.Size = New System.Drawing.Size(222, 210)
        Me.lstcovp.TabIndex = 224
        Me.lstcovp.TabStop = False
        Me.lstcovp.UseCompatibleStateImageBehavior = False
        Me.lstcovp.View = System.Windows.Forms.View.Details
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
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Variable"
        Me.ColumnHeader10.Width = 195
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "type"
        Me.ColumnHeader11.Width = 0
        '
        'lblcovp
        '
        Me.lblcovp.AutoSize = True
        Me.lblcovp.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcovp.Location = New System.Drawing.Point(4, 294)
        Me.lblcovp.Name = "lblcovp"
        Me.lblcovp.Size = New System.Drawing.Size(176, 13)
        Me.lblcovp.TabIndex = 223
        Me.lblcovp.Text = "VI. Select stratify variables (Rows):  "
        '
        'cbxcolvar
        '
        Me.cbxcolvar.AllowDrop = True
        Me.cbxcolvar.FormattingEnabled = True
        Me.cbxcolvar.Location = New System.Drawing.Point(264, 312)
        Me.cbxcolvar.Name = "cbxcolvar"
        Me.cbxcolvar.Size = New System.Drawing.Size(222, 21)
        Me.cbxcolvar.TabIndex = 230
        '
        'lblcolvar
        '
        Me.lblcolvar.AutoSize = True
        Me.lblcolvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolvar.Location = New System.Drawing.Point(250, 296)
        Me.lblcolvar.Name = "lblcolvar"
        Me.lblcolvar.Size = New System.Drawing.Size(175, 13)
        Me.lblcolvar.TabIndex = 229
        Me.lblcolvar.Text = "VI. Select column stratified variable:"
        '
        'cbxcolprn
        '
        Me.cbxcolprn.BackColor = System.Drawing.SystemColors.Control
        Me.cbxcolprn.FormattingEnabled = True
        Me.cbxcolprn.Items.AddRange(New Object() {"β (95%CI) * / OR (95%CI) * ", "β (95%CI) Pvalue / OR (95%CI) Pvalue", "β (se) * /  OR (95%CI) * ", "β (se) Pvalue / OR (95%CI) Pvalue", "β+se * /  OR (95%CI) * "})
        Me.cbxcolprn.Location = New System.Drawing.Point(264, 427)
        Me.cbxcolprn.Name = "cbxcolprn"
        Me.cbxcolprn.Size = New System.Drawing.Size(222, 21)
        Me.cbxcolprn.TabIndex = 228
        '
        'lblcolprn
        '
        Me.lblcolprn.AutoSize = True
        Me.lblcolprn.Location = New System.Drawing.Point(250, 411)
        Me.lblcolprn.Name = "lblcolprn"
        Me.lblcolprn.Size = New System.Drawing.Size(127, 13)
        Me.lblcolprn.TabIndex = 227
        Me.lblcolprn.Text = "VIII. Select output format:"
        '
        'cbxcolumn
        '
        Me.cbxcolumn.BackColor = System.Drawing.SystemColors.Control
        Me.cbxcolumn.FormattingEnabled = True
        Me.cbxcolumn.Items.AddRange(New Object() {"G: Stratified groups", "Y: Outcomes", "X: Exposures (as continuous)", "C: Categorical exposure group"})
        Me.cbxcolumn.Location = New System.Drawing.Point(264, 371)
        Me.cbxcolumn.Name = "cbxcolumn"
        Me.cbxcolumn.Size = New System.Drawing.Size(222, 21)
        Me.cbxcolumn.TabIndex = 234
        '
        'lblcolumn
        '
        Me.lblcolumn.AutoSize = True
        Me.lblcolumn.Location = New System.Drawing.Point(250, 355)
        Me.lblcolumn.Name = "lblcolumn"
        Me.lblcolumn.Size = New System.Drawing.Size(101, 13)
        Me.lblcolumn.TabIndex = 233
        Me.lblcolumn.Text = "VII. Select columns:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(4, 534)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 245
        Me.Label3.Text = "X. For using GEE:"
        '
        'cbxgeetype
        '
        Me.cbxgeetype.BackColor = System.Drawing.SystemColors.Control
        Me.cbxgeetype.FormattingEnabled = True
        Me.cbxgeetype.Items.AddRange(New Object() {"IND:     Independence", "UN:       Unstructured", "CS:       Exchangeable", "AR(1):  AR1"})
        Me.cbxgeetype.Location = New System.Drawing.Point(121, 575)
        Me.cbxgeetype.Name = "cbxgeetype"
        Me.cbxgeetype.Size = New System.Drawing.Size(123, 21)
        Me.cbxgeetype.TabIndex = 244
        Me.cbxgeetype.TabStop = False
        '
        'lblgeetype
        '
        Me.lblgeetype.AutoSize = True
        Me.lblgeetype.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblgeetype.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblgeetype.Location = New System.Drawing.Point(70, 578)
        Me.lblgeetype.Name = "lblgeetype"
        Me.lblgeetype.Size = New System.Drawing.Size(35, 15)
        Me.lblgeetype.TabIndex = 243
        Me.lblgeetype.Text = "type="
        '
        'cbxgeesubj
        '
        Me.cbxgeesubj.AllowDrop = True
        Me.cbxgeesubj.FormattingEnabled = True
        Me.cbxgeesubj.Location = New System.Drawing.Point(121, 548)
        Me.cbxgeesubj.Name = "cbxgeesubj"
        Me.cbxgeesubj.Size = New System.Drawing.Size(122, 21)
        Me.cbxgeesubj.TabIndex = 242
        Me.cbxgeesubj.TabStop = False
        '
        'lblgeesubj
        '
        Me.lblgeesubj.AutoSize = True
        Me.lblgeesubj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblgeesubj.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblgeesubj.Location = New System.Drawing.Point(56, 551)
        Me.lblgeesubj.Name = "lblgeesubj"
        Me.lblgeesubj.Size = New System.Drawing.Size(49, 15)
        Me.lblgeesubj.TabIndex = 241
        Me.lblgeesubj.Text = "subject="
        '
        'cbxdec
        '
        Me.cbxdec.BackColor = System.Drawing.SystemColors.Control
        Me.cbxdec.FormattingEnabled = True
        Me.cbxdec.Items.AddRange(New Object() {"0.1", "0.01", "0.001", "0.0001", "1"})
        Me.cbxdec.Location = New System.Drawing.Point(368, 475)
        Me.cbxdec.Name = "cbxdec"
        Me.cbxdec.Size = New System.Drawing.Size(118, 21)
        Me.cbxdec.TabIndex = 239
        Me.cbxdec.TabStop = False
        '
        'lbldec
        '
        Me.lbldec.AutoSize = True
        Me.lbldec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbldec.Location = New System.Drawing.Point(250, 478)
        Me.lbldec.Name = "lbldec"
        Me.lbldec.Size = New System.Drawing.Size(93, 13)
        Me.lbldec.TabIndex = 238
        Me.lbldec.Text = "IX. Set decimal to:"
        '
        'btnsave
        '
        Me.btnsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.Location = New System.Drawing.Point(382, 568)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(104, 28)
        Me.btnsave.TabIndex = 235
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnrefresh
        '
        Me.btnrefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrefresh.Location = New System.Drawing.Point(271, 568)
        Me.btnrefresh.Name = "btnrefresh"
        Me.btnrefresh.Size = New System.Drawing.Size(105, 28)
        Me.btnrefresh.TabIndex = 237
        Me.btnrefresh.Text = "Refresh"
        Me.btnrefresh.UseVisualStyleBackColor = True
        '
        'btnrun
        '
        Me.btnrun.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrun.Location = New System.Drawing.Point(271, 534)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(214, 28)
        Me.btnrun.TabIndex = 236
        Me.btnrun.Text = "View Table"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(458, 6)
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
        Me.Label5.Size = New System.Drawing.Size(217, 16)
        Me.Label5.TabIndex = 394
        Me.Label5.Text = "Stratified Regression Analysis"
        '
        't3_sreg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(528, 611)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbxgeetype)
        Me.Controls.Add(Me.lblgeetype)
        Me.Controls.Add(Me.cbxgeesubj)
        Me.Controls.Add(Me.lblgeesubj)
        Me.Controls.Add(Me.cbxdec)
        Me.Controls.Add(Me.lbldec)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.btnrefresh)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.cbxcolumn)
        Me.Controls.Add(Me.lblcolumn)
        Me.Controls.Add(Me.cbxcolvar)
        Me.Controls.Add(Me.lblcolvar)
        Me.Controls.Add(Me.cbxcolprn)
        Me.Controls.Add(Me.lblcolprn)
        Me.Controls.Add(Me.lstcovp)
        Me.Controls.Add(Me.lblcovp)
        Me.Controls.Add(Me.lstcovf)
        Me.Controls.Add(Me.lblcovf)
        Me.Controls.Add(Me.lstxvar)
        Me.Controls.Add(Me.lstyvar)
        Me.Controls.Add(Me.lblyvar)
        Me.Controls.Add(Me.lblxvar)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lblpopslt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "t3_sreg"
        Me.ShowIcon = False
        Me.Text = "Stratified Analysis"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
    Friend WithEvents lstcovf As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblcovf As System.Windows.Forms.Label
    Friend WithEvents lstcovp As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblcovp As System.Windows.Forms.Label
    Friend WithEvents cbxcolvar As System.Windows.Forms.ComboBox
    Friend WithEvents lblcolvar As System.Windows.Forms.Label
    Friend WithEvents cbxcolprn As System.Windows.Forms.ComboBox
    Friend WithEvents lblcolprn As System.Windows.Forms.Label
    Friend WithEvents cbxcolumn As System.Windows.Forms.ComboBox
    Friend WithEvents lblcolumn As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxgeetype As System.Windows.Forms.ComboBox
    Friend WithEvents lblgeetype As System.Windows.Forms.Label
    Friend WithEvents cbxgeesubj As System.Windows.Forms.ComboBox
    Friend WithEvents lblgeesubj As System.Windows.Forms.Label
    Friend WithEvents cbxdec As System.Windows.Forms.ComboBox
    Friend WithEvents lbldec As System.Windows.Forms.Label
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnrefresh As System.Windows.Forms.Button
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
