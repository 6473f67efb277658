<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class var_recode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(var_recode))
        Me.lstoldcode = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstnewcode = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.lbloldname = New System.Windows.Forms.Label()
        Me.lblnewname = New System.Windows.Forms.Label()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.txtmsg = New System.Windows.Forms.TextBox()
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.cbxstat = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lstall = New System.Windows.Forms.ListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkgrpstat = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lstoldcode
        '
        Me.lstoldcode.FormattingEnabled = True
        Me.lstoldcode.Location = New System.Drawing.Point(7, 61)
        Me.lstoldcode.Name = "lstoldcode"
        Me.lstoldcode.Size = New System.Drawing.Size(168, 199)
        Me.lstoldcode.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Original Coding"
        '
        'lstnewcode
        '
        Me.lstnewcode.FormattingEnabled = True
        Me.lstnewcode.Location = New System.Drawing.Point(181, 61)
        Me.lstnewcode.Name = "lstnewcode"
        Me.lstnewcode.Size = New System.Drawing.Size(168, 199)
        Me.lstnewcode.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(178, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "New Coding"
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(316, 317)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(98, 41)
        Me.btnsave.TabIndex = 6
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'lbloldname
        '
        Me.lbloldname.AutoSize = True
        Me.lbloldname.Location = New System.Drawing.Point(4, 34)
        Me.lbloldname.Name = "lbloldname"
        Me.lbloldname.Size = New System.Drawing.Size(54, 13)
        Me.lbloldname.TabIndex = 7
        Me.lbloldname.Text = "Var Name"
        '
        'lblnewname
        '
        Me.lblnewname.AutoSize = True
        Me.lblnewname.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblnewname.Location = New System.Drawing.Point(178, 34)
        Me.lblnewname.Name = "lblnewname"
        Me.lblnewname.Size = New System.Drawing.Size(76, 13)
        Me.lblnewname.TabIndex = 8
        Me.lblnewname.Text = "New var name"
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(431, 317)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(98, 41)
        Me.btnexit.TabIndex = 9
        Me.btnexit.Text = "Cancel"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'txtmsg
        '
        Me.txtmsg.BackColor = System.Drawing.SystemColors.Control
        Me.txtmsg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtmsg.Location = New System.Drawing.Point(7, 266)
        Me.txtmsg.Multiline = True
        Me.txtmsg.Name = "txtmsg"
        Me.txtmsg.Size = New System.Drawing.Size(522, 45)
        Me.txtmsg.TabIndex = 10
        '
        'cms
        '
        Me.cms.Name = "cms"
        Me.cms.Size = New System.Drawing.Size(61, 4)
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(502, 6)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(27, 23)
        Me.btnaboutme.TabIndex = 407
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'cbxstat
        '
        Me.cbxstat.FormattingEnabled = True
        Me.cbxstat.Items.AddRange(New Object() {"Median", "Mean"})
        Me.cbxstat.Location = New System.Drawing.Point(446, 41)
        Me.cbxstat.Name = "cbxstat"
        Me.cbxstat.Size = New System.Drawing.Size(83, 21)
        Me.cbxstat.TabIndex = 409
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(355, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 410
        Me.Label4.Text = "of variable:"
        '
        'lstall
        '
        Me.lstall.FormattingEnabled = True
        Me.lstall.Location = New System.Drawing.Point(358, 98)
        Me.lstall.Margin = New System.Windows.Forms.Padding(2)
        Me.lstall.Name = "lstall"
        Me.lstall.Size = New System.Drawing.Size(171, 147)
        Me.lstall.TabIndex = 411
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(355, 247)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 412
        Me.Label5.Text = "as new coding"
        '
        'chkgrpstat
        '
        Me.chkgrpstat.AutoSize = True
        Me.chkgrpstat.Location = New System.Drawing.Point(358, 43)
        Me.chkgrpstat.Name = "chkgrpstat"
        Me.chkgrpstat.Size = New System.Drawing.Size(82, 17)
        Me.chkgrpstat.TabIndex = 413
        Me.chkgrpstat.Text = "Apply group"
        Me.chkgrpstat.UseVisualStyleBackColor = True
        '
        'var_recode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 368)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkgrpstat)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lstall)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbxstat)
        Me.Controls.Add(Me.txtmsg)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.lblnewname)
        Me.Controls.Add(Me.lbloldname)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstnewcode)
        Me.Controls.Add(Me.lstoldcode)
        Me.Controls.Add(Me.btnsave)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "var_recode"
        Me.Text = "Recode Categorical Variable"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstoldcode As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstnewcode As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents lbloldname As System.Windows.Forms.Label
    Friend WithEvents lblnewname As System.Windows.Forms.Label
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents txtmsg As System.Windows.Forms.TextBox
    Friend WithEvents cms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents cbxstat As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lstall As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkgrpstat As System.Windows.Forms.CheckBox
End Class
