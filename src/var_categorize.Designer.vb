<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class var_categorize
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbloldname = New System.Windows.Forms.Label()
        Me.grpgroups = New System.Windows.Forms.GroupBox()
        Me.rbnd2 = New System.Windows.Forms.RadioButton()
        Me.rbnt3 = New System.Windows.Forms.RadioButton()
        Me.rbnq4 = New System.Windows.Forms.RadioButton()
        Me.rbnq5 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnewname = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtlabel = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxbyvar = New System.Windows.Forms.ComboBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.grpgroups.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Variable:"
        '
        'lbloldname
        '
        Me.lbloldname.AutoSize = True
        Me.lbloldname.ForeColor = System.Drawing.Color.Blue
        Me.lbloldname.Location = New System.Drawing.Point(110, 12)
        Me.lbloldname.Name = "lbloldname"
        Me.lbloldname.Size = New System.Drawing.Size(0, 13)
        Me.lbloldname.TabIndex = 1
        '
        'grpgroups
        '
        Me.grpgroups.Controls.Add(Me.rbnd2)
        Me.grpgroups.Controls.Add(Me.rbnt3)
        Me.grpgroups.Controls.Add(Me.rbnq4)
        Me.grpgroups.Controls.Add(Me.rbnq5)
        Me.grpgroups.Location = New System.Drawing.Point(10, 36)
        Me.grpgroups.Name = "grpgroups"
        Me.grpgroups.Size = New System.Drawing.Size(330, 118)
        Me.grpgroups.TabIndex = 2
        Me.grpgroups.TabStop = False
        Me.grpgroups.Text = "Cut into groups of equal size"
        '
        'rbnd2
        '
        Me.rbnd2.AutoSize = True
        Me.rbnd2.Location = New System.Drawing.Point(12, 20)
        Me.rbnd2.Name = "rbnd2"
        Me.rbnd2.Size = New System.Drawing.Size(150, 17)
        Me.rbnd2.TabIndex = 0
        Me.rbnd2.Tag = "_D2:median split"
        Me.rbnd2.Text = "2 groups (median split)"
        Me.rbnd2.UseVisualStyleBackColor = True
        '
        'rbnt3
        '
        Me.rbnt3.AutoSize = True
        Me.rbnt3.Location = New System.Drawing.Point(12, 43)
        Me.rbnt3.Name = "rbnt3"
        Me.rbnt3.Size = New System.Drawing.Size(150, 17)
        Me.rbnt3.TabIndex = 1
        Me.rbnt3.Tag = "_T3:tertiles"
        Me.rbnt3.Text = "3 groups (tertiles)"
        Me.rbnt3.UseVisualStyleBackColor = True
        '
        'rbnq4
        '
        Me.rbnq4.AutoSize = True
        Me.rbnq4.Location = New System.Drawing.Point(12, 66)
        Me.rbnq4.Name = "rbnq4"
        Me.rbnq4.Size = New System.Drawing.Size(150, 17)
        Me.rbnq4.TabIndex = 2
        Me.rbnq4.Tag = "_Q4:quartiles"
        Me.rbnq4.Text = "4 groups (quartiles)"
        Me.rbnq4.UseVisualStyleBackColor = True
        '
        'rbnq5
        '
        Me.rbnq5.AutoSize = True
        Me.rbnq5.Location = New System.Drawing.Point(12, 89)
        Me.rbnq5.Name = "rbnq5"
        Me.rbnq5.Size = New System.Drawing.Size(150, 17)
        Me.rbnq5.TabIndex = 3
        Me.rbnq5.Tag = "_Q5:quintiles"
        Me.rbnq5.Text = "5 groups (quintiles)"
        Me.rbnq5.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 166)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "New name:"
        '
        'txtnewname
        '
        Me.txtnewname.Location = New System.Drawing.Point(110, 163)
        Me.txtnewname.Name = "txtnewname"
        Me.txtnewname.Size = New System.Drawing.Size(230, 20)
        Me.txtnewname.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 193)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Label:"
        '
        'txtlabel
        '
        Me.txtlabel.Location = New System.Drawing.Point(110, 190)
        Me.txtlabel.Name = "txtlabel"
        Me.txtlabel.Size = New System.Drawing.Size(230, 20)
        Me.txtlabel.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 220)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Within strata of:"
        '
        'cbxbyvar
        '
        Me.cbxbyvar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxbyvar.FormattingEnabled = True
        Me.cbxbyvar.Location = New System.Drawing.Point(110, 217)
        Me.cbxbyvar.Name = "cbxbyvar"
        Me.cbxbyvar.Size = New System.Drawing.Size(230, 21)
        Me.cbxbyvar.TabIndex = 8
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(140, 252)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(98, 32)
        Me.btnsave.TabIndex = 9
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(242, 252)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(98, 32)
        Me.btnexit.TabIndex = 10
        Me.btnexit.Text = "Cancel"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'var_categorize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(352, 296)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.cbxbyvar)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtlabel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtnewname)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grpgroups)
        Me.Controls.Add(Me.lbloldname)
        Me.Controls.Add(Me.Label1)
        Me.Name = "var_categorize"
        Me.Text = "Categorize"
        Me.grpgroups.ResumeLayout(False)
        Me.grpgroups.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbloldname As System.Windows.Forms.Label
    Friend WithEvents grpgroups As System.Windows.Forms.GroupBox
    Friend WithEvents rbnd2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbnt3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbnq4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbnq5 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnewname As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtlabel As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxbyvar As System.Windows.Forms.ComboBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
End Class
