<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cond_compare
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cbxvar1 = New System.Windows.Forms.ComboBox()
        Me.cbxop = New System.Windows.Forms.ComboBox()
        Me.cbxvar2 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtcond = New System.Windows.Forms.TextBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cbxvar1
        '
        Me.cbxvar1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxvar1.Location = New System.Drawing.Point(12, 12)
        Me.cbxvar1.Name = "cbxvar1"
        Me.cbxvar1.Size = New System.Drawing.Size(140, 21)
        Me.cbxvar1.TabIndex = 0
        '
        'cbxop
        '
        Me.cbxop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxop.Items.AddRange(New Object() {"=", "^=", ">", ">=", "<", "<="})
        Me.cbxop.Location = New System.Drawing.Point(158, 12)
        Me.cbxop.Name = "cbxop"
        Me.cbxop.Size = New System.Drawing.Size(44, 21)
        Me.cbxop.TabIndex = 1
        '
        'cbxvar2
        '
        Me.cbxvar2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxvar2.Location = New System.Drawing.Point(208, 12)
        Me.cbxvar2.Name = "cbxvar2"
        Me.cbxvar2.Size = New System.Drawing.Size(140, 21)
        Me.cbxvar2.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Condition:"
        '
        'txtcond
        '
        Me.txtcond.Location = New System.Drawing.Point(12, 60)
        Me.txtcond.Multiline = True
        Me.txtcond.Name = "txtcond"
        Me.txtcond.ReadOnly = True
        Me.txtcond.Size = New System.Drawing.Size(336, 46)
        Me.txtcond.TabIndex = 4
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(200, 116)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 5
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(281, 116)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 6
        Me.Cancel_Button.Text = "Cancel"
        '
        'cond_compare
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 151)
        Me.Controls.Add(Me.cbxvar1)
        Me.Controls.Add(Me.cbxop)
        Me.Controls.Add(Me.cbxvar2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtcond)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "cond_compare"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Condition by variables comparison"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxvar1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxop As System.Windows.Forms.ComboBox
    Friend WithEvents cbxvar2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcond As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
