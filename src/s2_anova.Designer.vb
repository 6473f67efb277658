<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class s2_anova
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
        Me.lblbyvar = New System.Windows.Forms.Label()
        Me.cbxcolvar = New System.Windows.Forms.ComboBox()
        Me.txttitle = New System.Windows.Forms.TextBox()
        Me.lbltitle = New System.Windows.Forms.Label()
        Me.cbxpopslt = New System.Windows.Forms.ComboBox()
        Me.lblpopslt = New System.Windows.Forms.Label()
        Me.lstxvar = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnrun = New System.Windows.Forms.Button()
        Me.lblcolvar = New System.Windows.Forms.Label()
        Me.cbxbyvar = New System.Windows.Forms.ComboBox()
        Me.lblxvar = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblbyvar
        '
        Me.lblbyvar.AutoSize = True
        Me.lblbyvar.Location = New System.Drawing.Point(12, 302)
        Me.lblbyvar.Name = "lblbyvar"
        Me.lblbyvar.Size = New System.Drawing.Size(116, 13)
        Me.lblbyvar.TabIndex = 248
        Me.lblbyvar.Text = "Select group variable 2"
        '
        'cbxcolvar
        '
        Me.cbxcolvar.AllowDrop = True
        Me.cbxcolvar.FormattingEnabled = True
        Me.cbxcolvar.Items.AddRange(New Object() {"Anderson-Darling test for normality", "Cramer-von Mises test for normality", "Lilliefors (Kolmogorov-Smirnov) test for normality", "Pearson chi-square test for normality", "Shapiro-Francia test for normality"})
        Me.cbxcolvar.Location = New System.Drawing.Point(12, 278)
        Me.cbxcolvar.Name = "cbxcolvar"
        Me.cbxcolvar.Size = New System.Drawing.Size(195, 21)
        Me.cbxcolvar.TabIndex = 238
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(12, 54)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(353, 20)
        Me.txttitle.TabIndex = 235
        Me.txttitle.Text = "ANOVA compare multiple means"
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(12, 39)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(83, 13)
        Me.lbltitle.TabIndex = 247
        Me.lbltitle.Text = "Enter table title: "
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(12, 100)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(353, 21)
        Me.cbxpopslt.TabIndex = 236
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(12, 85)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(92, 13)
        Me.lblpopslt.TabIndex = 246
        Me.lblpopslt.Text = "Select population:"
        '
        'lstxvar
        '
        Me.lstxvar.AllowDrop = True
        Me.lstxvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstxvar.FullRowSelect = True
        Me.lstxvar.Location = New System.Drawing.Point(12, 146)
        Me.lstxvar.Name = "lstxvar"
        Me.lstxvar.Size = New System.Drawing.Size(353, 109)
        Me.lstxvar.TabIndex = 237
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
        'btnrun
        '
        Me.btnrun.Location = New System.Drawing.Point(230, 278)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(135, 61)
        Me.btnrun.TabIndex = 242
        Me.btnrun.Text = "Run"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'lblcolvar
        '
        Me.lblcolvar.AutoSize = True
        Me.lblcolvar.Location = New System.Drawing.Point(12, 261)
        Me.lblcolvar.Name = "lblcolvar"
        Me.lblcolvar.Size = New System.Drawing.Size(107, 13)
        Me.lblcolvar.TabIndex = 245
        Me.lblcolvar.Text = "Select group variable"
        '
        'cbxbyvar
        '
        Me.cbxbyvar.AllowDrop = True
        Me.cbxbyvar.FormattingEnabled = True
        Me.cbxbyvar.Items.AddRange(New Object() {"Anderson-Darling test for normality", "Cramer-von Mises test for normality", "Lilliefors (Kolmogorov-Smirnov) test for normality", "Pearson chi-square test for normality", "Shapiro-Francia test for normality"})
        Me.cbxbyvar.Location = New System.Drawing.Point(12, 318)
        Me.cbxbyvar.Name = "cbxbyvar"
        Me.cbxbyvar.Size = New System.Drawing.Size(195, 21)
        Me.cbxbyvar.TabIndex = 241
        '
        'lblxvar
        '
        Me.lblxvar.AutoSize = True
        Me.lblxvar.Location = New System.Drawing.Point(12, 130)
        Me.lblxvar.Name = "lblxvar"
        Me.lblxvar.Size = New System.Drawing.Size(101, 13)
        Me.lblxvar.TabIndex = 244
        Me.lblxvar.Text = "Selected Variable(s)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(175, 13)
        Me.Label1.TabIndex = 243
        Me.Label1.Text = "Analysis of variance (ANOVA)"
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(338, 9)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(27, 23)
        Me.btnaboutme.TabIndex = 390
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        's2_anova
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 367)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.lblbyvar)
        Me.Controls.Add(Me.cbxcolvar)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lblpopslt)
        Me.Controls.Add(Me.lstxvar)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.lblcolvar)
        Me.Controls.Add(Me.cbxbyvar)
        Me.Controls.Add(Me.lblxvar)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "s2_anova"
        Me.Text = "s2_anova"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblbyvar As System.Windows.Forms.Label
    Friend WithEvents cbxcolvar As System.Windows.Forms.ComboBox
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents lstxvar As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents lblcolvar As System.Windows.Forms.Label
    Friend WithEvents cbxbyvar As System.Windows.Forms.ComboBox
    Friend WithEvents lblxvar As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
End Class
