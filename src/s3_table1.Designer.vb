<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class s3_table1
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
        Me.cbxcolvar = New System.Windows.Forms.ComboBox()
        Me.txttitle = New System.Windows.Forms.TextBox()
        Me.lbltitle = New System.Windows.Forms.Label()
        Me.cbxpopslt = New System.Windows.Forms.ComboBox()
        Me.lblpopslt = New System.Windows.Forms.Label()
        Me.btnrun = New System.Windows.Forms.Button()
        Me.lblcolvar = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstp = New System.Windows.Forms.ListView()
        Me.Category = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Frequency = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.chkchisq = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'cbxcolvar
        '
        Me.cbxcolvar.AllowDrop = True
        Me.cbxcolvar.FormattingEnabled = True
        Me.cbxcolvar.Items.AddRange(New Object() {"Anderson-Darling test for normality", "Cramer-von Mises test for normality", "Lilliefors (Kolmogorov-Smirnov) test for normality", "Pearson chi-square test for normality", "Shapiro-Francia test for normality"})
        Me.cbxcolvar.Location = New System.Drawing.Point(12, 141)
        Me.cbxcolvar.Name = "cbxcolvar"
        Me.cbxcolvar.Size = New System.Drawing.Size(225, 21)
        Me.cbxcolvar.TabIndex = 253
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(12, 54)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(353, 20)
        Me.txttitle.TabIndex = 250
        Me.txttitle.Text = "Frequency table"
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(12, 39)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(83, 13)
        Me.lbltitle.TabIndex = 260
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
        Me.cbxpopslt.TabIndex = 251
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(12, 85)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(92, 13)
        Me.lblpopslt.TabIndex = 259
        Me.lblpopslt.Text = "Select population:"
        '
        'btnrun
        '
        Me.btnrun.Location = New System.Drawing.Point(271, 195)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(97, 39)
        Me.btnrun.TabIndex = 255
        Me.btnrun.Text = "Run"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'lblcolvar
        '
        Me.lblcolvar.AutoSize = True
        Me.lblcolvar.Location = New System.Drawing.Point(12, 124)
        Me.lblcolvar.Name = "lblcolvar"
        Me.lblcolvar.Size = New System.Drawing.Size(77, 13)
        Me.lblcolvar.TabIndex = 258
        Me.lblcolvar.Text = "Select variable"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(211, 13)
        Me.Label1.TabIndex = 256
        Me.Label1.Text = "Frequency table and chi-square test"
        '
        'lstp
        '
        Me.lstp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Category, Me.Frequency})
        Me.lstp.FullRowSelect = True
        Me.lstp.GridLines = True
        Me.lstp.Location = New System.Drawing.Point(12, 195)
        Me.lstp.MultiSelect = False
        Me.lstp.Name = "lstp"
        Me.lstp.Size = New System.Drawing.Size(225, 133)
        Me.lstp.TabIndex = 262
        Me.lstp.TabStop = False
        Me.lstp.UseCompatibleStateImageBehavior = False
        Me.lstp.View = System.Windows.Forms.View.Details
        '
        'Category
        '
        Me.Category.Text = "Category"
        Me.Category.Width = 143
        '
        'Frequency
        '
        Me.Frequency.Text = "Frequency"
        Me.Frequency.Width = 70
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(338, 9)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(27, 23)
        Me.btnaboutme.TabIndex = 392
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'chkchisq
        '
        Me.chkchisq.AutoSize = True
        Me.chkchisq.Location = New System.Drawing.Point(12, 172)
        Me.chkchisq.Name = "chkchisq"
        Me.chkchisq.Size = New System.Drawing.Size(182, 17)
        Me.chkchisq.TabIndex = 393
        Me.chkchisq.Text = "Compare to theoretical frequency"
        Me.chkchisq.UseVisualStyleBackColor = True
        '
        's3_table1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 340)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkchisq)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.lstp)
        Me.Controls.Add(Me.cbxcolvar)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lblpopslt)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.lblcolvar)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "s3_table1"
        Me.Text = "s3_table1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxcolvar As System.Windows.Forms.ComboBox
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents lblcolvar As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstp As System.Windows.Forms.ListView
    Friend WithEvents Category As System.Windows.Forms.ColumnHeader
    Friend WithEvents Frequency As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents chkchisq As System.Windows.Forms.CheckBox
End Class
