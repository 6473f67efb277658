<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class t2_ureg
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
        Me.txttitle = New System.Windows.Forms.TextBox()
        Me.lbltitle = New System.Windows.Forms.Label()
        Me.cbxpopslt = New System.Windows.Forms.ComboBox()
        Me.lblpopslt = New System.Windows.Forms.Label()
        Me.lstyvar = New System.Windows.Forms.ListView()
        Me.varid = New System.Windows.Forms.ColumnHeader()
        Me.varname = New System.Windows.Forms.ColumnHeader()
        Me.Variable = New System.Windows.Forms.ColumnHeader()
        Me.type = New System.Windows.Forms.ColumnHeader()
        Me.dist = New System.Windows.Forms.ColumnHeader()
        Me.Link = New System.Windows.Forms.ColumnHeader()
        Me.lblyvar = New System.Windows.Forms.Label()
        Me.lblxvar = New System.Windows.Forms.Label()
        Me.lstxvar = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.cbxcolprn = New System.Windows.Forms.ComboBox()
        Me.cbxdec = New System.Windows.Forms.ComboBox()
        Me.lbldec = New System.Windows.Forms.Label()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnrefresh = New System.Windows.Forms.Button()
        Me.btnrun = New System.Windows.Forms.Button()
        Me.lblcolprn = New System.Windows.Forms.Label()
        Me.cbxcolvar = New System.Windows.Forms.ComboBox()
        Me.lblcolvar = New System.Windows.Forms.Label()
        Me.lblbyvar = New System.Windows.Forms.Label()
        Me.cbxbyvar = New System.Windows.Forms.ComboBox()
        Me.cbxgeetype = New System.Windows.Forms.ComboBox()
        Me.lblgeetype = New System.Windows.Forms.Label()
        Me.cbxgeesubj = New System.Windows.Forms.ComboBox()
        Me.lblgeesubj = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblcovf = New System.Windows.Forms.Label()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.lstcovf = New System.Windows.Forms.ListView()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(159, 46)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(336, 20)
        Me.txttitle.TabIndex = 197
        Me.txttitle.Text = "Univariate analysis"
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(4, 49)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(92, 13)
        Me.lbltitle.TabIndex = 196
        Me.lbltitle.Text = "I. Enter table title: "
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(159, 74)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(337, 21)
        Me.cbxpopslt.TabIndex = 194
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(4, 78)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(104, 13)
        Me.lblpopslt.TabIndex = 195
        Me.lblpopslt.Text = "II. Select population:"
        '
        'lstyvar
        '
        Me.lstyvar.AllowDrop = True
        Me.lstyvar.AutoArrange = False
        Me.lstyvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.varid, Me.varname, Me.Variable, Me.type, Me.dist, Me.Link})
        Me.lstyvar.FullRowSelect = True
        Me.lstyvar.Location = New System.Drawing.Point(7, 117)
        Me.lstyvar.Name = "lstyvar"
        Me.lstyvar.Size = New System.Drawing.Size(488, 91)
        Me.lstyvar.TabIndex = 198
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
        Me.lblyvar.Location = New System.Drawing.Point(4, 101)
        Me.lblyvar.Name = "lblyvar"
        Me.lblyvar.Size = New System.Drawing.Size(166, 13)
        Me.lblyvar.TabIndex = 200
        Me.lblyvar.Text = "III. Select outcome variables (Y):  "
        '
        'lblxvar
        '
        Me.lblxvar.AutoSize = True
        Me.lblxvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblxvar.Location = New System.Drawing.Point(4, 211)
        Me.lblxvar.Name = "lblxvar"
        Me.lblxvar.Size = New System.Drawing.Size(132, 13)
        Me.lblxvar.TabIndex = 202
        Me.lblxvar.Text = "IV. Select risk factors (X):  "
        '
        'lstxvar
        '
        Me.lstxvar.AllowDrop = True
        Me.lstxvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstxvar.FullRowSelect = True
        Me.lstxvar.Location = New System.Drawing.Point(7, 227)
        Me.lstxvar.Name = "lstxvar"
        Me.lstxvar.Size = New System.Drawing.Size(238, 237)
        Me.lstxvar.TabIndex = 209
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
        Me.ColumnHeader3.Width = 206
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "type"
        Me.ColumnHeader6.Width = 0
        '
        'cbxcolprn
        '
        Me.cbxcolprn.BackColor = System.Drawing.SystemColors.Control
        Me.cbxcolprn.FormattingEnabled = True
        Me.cbxcolprn.Items.AddRange(New Object() {"β (95%CI) * / OR (95%CI) * ", "β (95%CI) Pvalue / OR (95%CI) Pvalue", "β (se) * /  OR (95%CI) * ", "β (se) Pvalue / OR (95%CI) Pvalue", "β+se * /  OR (95%CI) * ", "adjust mean (95%CI) *", "mean + sd", "mean (sd) median Q1-Q3", "mean (sd) median min-max", "n(%) mean +sd", "n(%) mean (sd) median Q1-Q3", "n(%) mean (sd) median min-max", "n(%) mean sd median min Q1 Q3 max"})
        Me.cbxcolprn.Location = New System.Drawing.Point(258, 443)
        Me.cbxcolprn.Name = "cbxcolprn"
        Me.cbxcolprn.Size = New System.Drawing.Size(237, 21)
        Me.cbxcolprn.TabIndex = 217
        '
        'cbxdec
        '
        Me.cbxdec.BackColor = System.Drawing.SystemColors.Control
        Me.cbxdec.FormattingEnabled = True
        Me.cbxdec.Items.AddRange(New Object() {"0.1", "0.01", "0.001", "0.0001", "1"})
        Me.cbxdec.Location = New System.Drawing.Point(108, 562)
        Me.cbxdec.Name = "cbxdec"
        Me.cbxdec.Size = New System.Drawing.Size(137, 21)
        Me.cbxdec.TabIndex = 216
        Me.cbxdec.TabStop = False
        '
        'lbldec
        '
        Me.lbldec.AutoSize = True
        Me.lbldec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbldec.Location = New System.Drawing.Point(6, 565)
        Me.lbldec.Name = "lbldec"
        Me.lbldec.Size = New System.Drawing.Size(90, 13)
        Me.lbldec.TabIndex = 215
        Me.lbldec.Text = "X. Set decimal to:"
        '
        'btnsave
        '
        Me.btnsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.Location = New System.Drawing.Point(393, 548)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(102, 36)
        Me.btnsave.TabIndex = 212
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnrefresh
        '
        Me.btnrefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrefresh.Location = New System.Drawing.Point(271, 548)
        Me.btnrefresh.Name = "btnrefresh"
        Me.btnrefresh.Size = New System.Drawing.Size(102, 36)
        Me.btnrefresh.TabIndex = 214
        Me.btnrefresh.Text = "Refresh"
        Me.btnrefresh.UseVisualStyleBackColor = True
        '
        'btnrun
        '
        Me.btnrun.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrun.Location = New System.Drawing.Point(271, 508)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(224, 36)
        Me.btnrun.TabIndex = 213
        Me.btnrun.Text = "View Table"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'lblcolprn
        '
        Me.lblcolprn.AutoSize = True
        Me.lblcolprn.Location = New System.Drawing.Point(258, 427)
        Me.lblcolprn.Name = "lblcolprn"
        Me.lblcolprn.Size = New System.Drawing.Size(127, 13)
        Me.lblcolprn.TabIndex = 211
        Me.lblcolprn.Text = "VIII. Select output format:"
        '
        'cbxcolvar
        '
        Me.cbxcolvar.AllowDrop = True
        Me.cbxcolvar.FormattingEnabled = True
        Me.cbxcolvar.Location = New System.Drawing.Point(258, 333)
        Me.cbxcolvar.Name = "cbxcolvar"
        Me.cbxcolvar.Size = New System.Drawing.Size(237, 21)
        Me.cbxcolvar.TabIndex = 222
        '
        'lblcolvar
        '
        Me.lblcolvar.AutoSize = True
        Me.lblcolvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolvar.Location = New System.Drawing.Point(258, 317)
        Me.lblcolvar.Name = "lblcolvar"
        Me.lblcolvar.Size = New System.Drawing.Size(175, 13)
        Me.lblcolvar.TabIndex = 221
        Me.lblcolvar.Text = "VI. Select column stratified variable:"
        '
        'lblbyvar
        '
        Me.lblbyvar.AutoSize = True
        Me.lblbyvar.Location = New System.Drawing.Point(258, 371)
        Me.lblbyvar.Name = "lblbyvar"
        Me.lblbyvar.Size = New System.Drawing.Size(161, 13)
        Me.lblbyvar.TabIndex = 226
        Me.lblbyvar.Text = "VII. Select row stratified variable:"
        '
        'cbxbyvar
        '
        Me.cbxbyvar.AllowDrop = True
        Me.cbxbyvar.BackColor = System.Drawing.SystemColors.Control
        Me.cbxbyvar.FormattingEnabled = True
        Me.cbxbyvar.Location = New System.Drawing.Point(258, 388)
        Me.cbxbyvar.Name = "cbxbyvar"
        Me.cbxbyvar.Size = New System.Drawing.Size(237, 21)
        Me.cbxbyvar.TabIndex = 225
        '
        'cbxgeetype
        '
        Me.cbxgeetype.BackColor = System.Drawing.SystemColors.Control
        Me.cbxgeetype.FormattingEnabled = True
        Me.cbxgeetype.Items.AddRange(New Object() {"IND:     Independence", "UN:       Unstructured", "CS:       Exchangeable", "AR(1):  AR1"})
        Me.cbxgeetype.Location = New System.Drawing.Point(77, 530)
        Me.cbxgeetype.Name = "cbxgeetype"
        Me.cbxgeetype.Size = New System.Drawing.Size(168, 21)
        Me.cbxgeetype.TabIndex = 230
        Me.cbxgeetype.TabStop = False
        '
        'lblgeetype
        '
        Me.lblgeetype.AutoSize = True
        Me.lblgeetype.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblgeetype.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblgeetype.Location = New System.Drawing.Point(26, 533)
        Me.lblgeetype.Name = "lblgeetype"
        Me.lblgeetype.Size = New System.Drawing.Size(35, 15)
        Me.lblgeetype.TabIndex = 229
        Me.lblgeetype.Text = "type="
        '
        'cbxgeesubj
        '
        Me.cbxgeesubj.AllowDrop = True
        Me.cbxgeesubj.FormattingEnabled = True
        Me.cbxgeesubj.Location = New System.Drawing.Point(77, 504)
        Me.cbxgeesubj.Name = "cbxgeesubj"
        Me.cbxgeesubj.Size = New System.Drawing.Size(168, 21)
        Me.cbxgeesubj.TabIndex = 228
        Me.cbxgeesubj.TabStop = False
        '
        'lblgeesubj
        '
        Me.lblgeesubj.AutoSize = True
        Me.lblgeesubj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblgeesubj.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblgeesubj.Location = New System.Drawing.Point(12, 506)
        Me.lblgeesubj.Name = "lblgeesubj"
        Me.lblgeesubj.Size = New System.Drawing.Size(49, 15)
        Me.lblgeesubj.TabIndex = 227
        Me.lblgeesubj.Text = "subject="
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(5, 478)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 231
        Me.Label1.Text = "IX. For using GEE:"
        '
        'lblcovf
        '
        Me.lblcovf.AutoSize = True
        Me.lblcovf.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcovf.Location = New System.Drawing.Point(258, 211)
        Me.lblcovf.Name = "lblcovf"
        Me.lblcovf.Size = New System.Drawing.Size(140, 13)
        Me.lblcovf.TabIndex = 220
        Me.lblcovf.Text = "V. Select adjusting variables"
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
        'lstcovf
        '
        Me.lstcovf.AllowDrop = True
        Me.lstcovf.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader12})
        Me.lstcovf.FullRowSelect = True
        Me.lstcovf.Location = New System.Drawing.Point(258, 227)
        Me.lstcovf.Name = "lstcovf"
        Me.lstcovf.Size = New System.Drawing.Size(237, 77)
        Me.lstcovf.TabIndex = 219
        Me.lstcovf.UseCompatibleStateImageBehavior = False
        Me.lstcovf.View = System.Windows.Forms.View.Details
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(469, 12)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(26, 23)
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
        Me.Label5.Location = New System.Drawing.Point(5, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(226, 16)
        Me.Label5.TabIndex = 393
        Me.Label5.Text = "Univariate Regression Analysis"
        '
        't2_ureg
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.ClientSize = New System.Drawing.Size(535, 595)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbxgeetype)
        Me.Controls.Add(Me.lblgeetype)
        Me.Controls.Add(Me.cbxgeesubj)
        Me.Controls.Add(Me.lblgeesubj)
        Me.Controls.Add(Me.lblbyvar)
        Me.Controls.Add(Me.cbxbyvar)
        Me.Controls.Add(Me.cbxcolvar)
        Me.Controls.Add(Me.lblcolvar)
        Me.Controls.Add(Me.lstcovf)
        Me.Controls.Add(Me.lblcovf)
        Me.Controls.Add(Me.cbxcolprn)
        Me.Controls.Add(Me.cbxdec)
        Me.Controls.Add(Me.lbldec)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.btnrefresh)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.lblcolprn)
        Me.Controls.Add(Me.lstxvar)
        Me.Controls.Add(Me.lstyvar)
        Me.Controls.Add(Me.lblyvar)
        Me.Controls.Add(Me.lblxvar)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lblpopslt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "t2_ureg"
        Me.ShowIcon = False
        Me.Text = "Univariate Analysis"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents lstyvar As System.Windows.Forms.ListView
    Friend WithEvents varid As System.Windows.Forms.ColumnHeader
    Friend WithEvents varname As System.Windows.Forms.ColumnHeader
    Friend WithEvents Variable As System.Windows.Forms.ColumnHeader
    Friend WithEvents type As System.Windows.Forms.ColumnHeader
    Friend WithEvents dist As System.Windows.Forms.ColumnHeader
    Friend WithEvents Link As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblyvar As System.Windows.Forms.Label
    Friend WithEvents lblxvar As System.Windows.Forms.Label
    Friend WithEvents lstxvar As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cbxcolprn As System.Windows.Forms.ComboBox
    Friend WithEvents cbxdec As System.Windows.Forms.ComboBox
    Friend WithEvents lbldec As System.Windows.Forms.Label
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnrefresh As System.Windows.Forms.Button
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents lblcolprn As System.Windows.Forms.Label
    Friend WithEvents cbxcolvar As System.Windows.Forms.ComboBox
    Friend WithEvents lblcolvar As System.Windows.Forms.Label
    Friend WithEvents lblbyvar As System.Windows.Forms.Label
    Friend WithEvents cbxbyvar As System.Windows.Forms.ComboBox
    Friend WithEvents cbxgeetype As System.Windows.Forms.ComboBox
    Friend WithEvents lblgeetype As System.Windows.Forms.Label
    Friend WithEvents cbxgeesubj As System.Windows.Forms.ComboBox
    Friend WithEvents lblgeesubj As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblcovf As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstcovf As System.Windows.Forms.ListView
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
