<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vchg_yvar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(vchg_yvar))
        Me.txtmsg = New System.Windows.Forms.TextBox()
        Me.cbxdist = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxlink = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkforall = New System.Windows.Forms.CheckBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.lblhelp = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'txtmsg
        '
        Me.txtmsg.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.txtmsg.BackColor = System.Drawing.SystemColors.Control
        Me.txtmsg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtmsg.Location = New System.Drawing.Point(14, 11)
        Me.txtmsg.Multiline = True
        Me.txtmsg.Name = "txtmsg"
        Me.txtmsg.ReadOnly = True
        Me.txtmsg.ShortcutsEnabled = False
        Me.txtmsg.Size = New System.Drawing.Size(380, 35)
        Me.txtmsg.TabIndex = 1
        Me.txtmsg.TabStop = False
        Me.txtmsg.Text = "txtmsg"
        '
        'cbxdist
        '
        Me.cbxdist.FormattingEnabled = True
        Me.cbxdist.Items.AddRange(New Object() {"normal", "binomial", "poisson", "gamma", "multinomial", "igaussian", "negbin:  negative binomial"})
        Me.cbxdist.Location = New System.Drawing.Point(15, 75)
        Me.cbxdist.Name = "cbxdist"
        Me.cbxdist.Size = New System.Drawing.Size(169, 21)
        Me.cbxdist.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Distribution"
        Me.Label4.UseWaitCursor = True
        '
        'cbxlink
        '
        Me.cbxlink.FormattingEnabled = True
        Me.cbxlink.Items.AddRange(New Object() {"identity", "logit", "log", "cLogLog", "clogit", "probit", "CCLL", "power(-1)", "power(-2)"})
        Me.cbxlink.Location = New System.Drawing.Point(225, 75)
        Me.cbxlink.Name = "cbxlink"
        Me.cbxlink.Size = New System.Drawing.Size(169, 21)
        Me.cbxlink.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(222, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Link function"
        Me.Label1.UseWaitCursor = True
        '
        'chkforall
        '
        Me.chkforall.AutoSize = True
        Me.chkforall.Location = New System.Drawing.Point(15, 116)
        Me.chkforall.Name = "chkforall"
        Me.chkforall.Size = New System.Drawing.Size(214, 17)
        Me.chkforall.TabIndex = 26
        Me.chkforall.Text = "Make same change for other outcomes."
        Me.chkforall.UseVisualStyleBackColor = False
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(225, 148)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(78, 23)
        Me.btnsave.TabIndex = 27
        Me.btnsave.Text = "OK"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(316, 148)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(78, 23)
        Me.btncancel.TabIndex = 28
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'lblhelp
        '
        Me.lblhelp.AutoSize = True
        Me.lblhelp.Location = New System.Drawing.Point(124, 59)
        Me.lblhelp.Name = "lblhelp"
        Me.lblhelp.Size = New System.Drawing.Size(29, 13)
        Me.lblhelp.TabIndex = 31
        Me.lblhelp.TabStop = True
        Me.lblhelp.Text = "Help"
        '
        'vchg_yvar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(421, 199)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblhelp)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.chkforall)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbxdist)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbxlink)
        Me.Controls.Add(Me.txtmsg)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "vchg_yvar"
        Me.Text = "Change Y varaibles distribution"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtmsg As System.Windows.Forms.TextBox
    Friend WithEvents cbxdist As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxlink As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkforall As System.Windows.Forms.CheckBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents lblhelp As System.Windows.Forms.LinkLabel
End Class
