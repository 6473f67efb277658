<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class var_edit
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbleg = New System.Windows.Forms.Label()
        Me.txtnv1 = New System.Windows.Forms.TextBox()
        Me.txtcond1 = New System.Windows.Forms.TextBox()
        Me.txtnv2 = New System.Windows.Forms.TextBox()
        Me.txtcond2 = New System.Windows.Forms.TextBox()
        Me.txtnv3 = New System.Windows.Forms.TextBox()
        Me.txtcond3 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblnewname = New System.Windows.Forms.Label()
        Me.lbloldname = New System.Windows.Forms.Label()
        Me.chkna1 = New System.Windows.Forms.CheckBox()
        Me.chkna2 = New System.Windows.Forms.CheckBox()
        Me.chkna3 = New System.Windows.Forms.CheckBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(396, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 117
        Me.Label4.Text = "Correct value"
        '
        'lbleg
        '
        Me.lbleg.AutoSize = True
        Me.lbleg.ForeColor = System.Drawing.Color.Black
        Me.lbleg.Location = New System.Drawing.Point(12, 74)
        Me.lbleg.Name = "lbleg"
        Me.lbleg.Size = New System.Drawing.Size(191, 13)
        Me.lbleg.TabIndex = 115
        Me.lbleg.Text = "Condition for correction (eg.  age>100 )"
        '
        'txtnv1
        '
        Me.txtnv1.Location = New System.Drawing.Point(399, 102)
        Me.txtnv1.Name = "txtnv1"
        Me.txtnv1.Size = New System.Drawing.Size(137, 20)
        Me.txtnv1.TabIndex = 110
        '
        'txtcond1
        '
        Me.txtcond1.Location = New System.Drawing.Point(15, 102)
        Me.txtcond1.Name = "txtcond1"
        Me.txtcond1.Size = New System.Drawing.Size(270, 20)
        Me.txtcond1.TabIndex = 109
        '
        'txtnv2
        '
        Me.txtnv2.Location = New System.Drawing.Point(399, 138)
        Me.txtnv2.Name = "txtnv2"
        Me.txtnv2.Size = New System.Drawing.Size(137, 20)
        Me.txtnv2.TabIndex = 119
        '
        'txtcond2
        '
        Me.txtcond2.Location = New System.Drawing.Point(15, 138)
        Me.txtcond2.Name = "txtcond2"
        Me.txtcond2.Size = New System.Drawing.Size(270, 20)
        Me.txtcond2.TabIndex = 118
        '
        'txtnv3
        '
        Me.txtnv3.Location = New System.Drawing.Point(399, 176)
        Me.txtnv3.Name = "txtnv3"
        Me.txtnv3.Size = New System.Drawing.Size(137, 20)
        Me.txtnv3.TabIndex = 121
        '
        'txtcond3
        '
        Me.txtcond3.Location = New System.Drawing.Point(15, 176)
        Me.txtcond3.Name = "txtcond3"
        Me.txtcond3.Size = New System.Drawing.Size(270, 20)
        Me.txtcond3.TabIndex = 120
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(396, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 13)
        Me.Label2.TabIndex = 125
        Me.Label2.Text = "New variable name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 13)
        Me.Label1.TabIndex = 124
        Me.Label1.Text = "Original variable name"
        '
        'lblnewname
        '
        Me.lblnewname.AutoSize = True
        Me.lblnewname.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblnewname.Location = New System.Drawing.Point(396, 41)
        Me.lblnewname.Name = "lblnewname"
        Me.lblnewname.Size = New System.Drawing.Size(76, 13)
        Me.lblnewname.TabIndex = 123
        Me.lblnewname.Text = "New var name"
        '
        'lbloldname
        '
        Me.lbloldname.AutoSize = True
        Me.lbloldname.Location = New System.Drawing.Point(12, 41)
        Me.lbloldname.Name = "lbloldname"
        Me.lbloldname.Size = New System.Drawing.Size(54, 13)
        Me.lbloldname.TabIndex = 122
        Me.lbloldname.Text = "Var Name"
        '
        'chkna1
        '
        Me.chkna1.AutoSize = True
        Me.chkna1.Location = New System.Drawing.Point(292, 104)
        Me.chkna1.Name = "chkna1"
        Me.chkna1.Size = New System.Drawing.Size(98, 17)
        Me.chkna1.TabIndex = 126
        Me.chkna1.Text = "Include missing"
        Me.chkna1.UseVisualStyleBackColor = True
        '
        'chkna2
        '
        Me.chkna2.AutoSize = True
        Me.chkna2.Location = New System.Drawing.Point(291, 140)
        Me.chkna2.Name = "chkna2"
        Me.chkna2.Size = New System.Drawing.Size(98, 17)
        Me.chkna2.TabIndex = 127
        Me.chkna2.Text = "Include missing"
        Me.chkna2.UseVisualStyleBackColor = True
        '
        'chkna3
        '
        Me.chkna3.AutoSize = True
        Me.chkna3.Location = New System.Drawing.Point(291, 179)
        Me.chkna3.Name = "chkna3"
        Me.chkna3.Size = New System.Drawing.Size(98, 17)
        Me.chkna3.TabIndex = 128
        Me.chkna3.Text = "Include missing"
        Me.chkna3.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(148, 227)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(137, 32)
        Me.btnsave.TabIndex = 130
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(399, 227)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(137, 32)
        Me.btncancel.TabIndex = 129
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'var_edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 283)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.chkna3)
        Me.Controls.Add(Me.chkna2)
        Me.Controls.Add(Me.chkna1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblnewname)
        Me.Controls.Add(Me.lbloldname)
        Me.Controls.Add(Me.txtnv3)
        Me.Controls.Add(Me.txtcond3)
        Me.Controls.Add(Me.txtnv2)
        Me.Controls.Add(Me.txtcond2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbleg)
        Me.Controls.Add(Me.txtnv1)
        Me.Controls.Add(Me.txtcond1)
        Me.Name = "var_edit"
        Me.Text = "Errors Correction"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbleg As System.Windows.Forms.Label
    Friend WithEvents txtnv1 As System.Windows.Forms.TextBox
    Friend WithEvents txtcond1 As System.Windows.Forms.TextBox
    Friend WithEvents txtnv2 As System.Windows.Forms.TextBox
    Friend WithEvents txtcond2 As System.Windows.Forms.TextBox
    Friend WithEvents txtnv3 As System.Windows.Forms.TextBox
    Friend WithEvents txtcond3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblnewname As System.Windows.Forms.Label
    Friend WithEvents lbloldname As System.Windows.Forms.Label
    Friend WithEvents chkna1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkna2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkna3 As System.Windows.Forms.CheckBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
