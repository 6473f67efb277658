<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cond_missing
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
        Me.lstvars = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.rbnnomiss = New System.Windows.Forms.RadioButton()
        Me.rbnanymiss = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtcond = New System.Windows.Forms.TextBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstvars
        '
        Me.lstvars.CheckBoxes = True
        Me.lstvars.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lstvars.FullRowSelect = True
        Me.lstvars.HideSelection = False
        Me.lstvars.Location = New System.Drawing.Point(12, 12)
        Me.lstvars.Name = "lstvars"
        Me.lstvars.Size = New System.Drawing.Size(336, 200)
        Me.lstvars.TabIndex = 0
        Me.lstvars.UseCompatibleStateImageBehavior = False
        Me.lstvars.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 110
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Label"
        Me.ColumnHeader2.Width = 200
        '
        'rbnnomiss
        '
        Me.rbnnomiss.AutoSize = True
        Me.rbnnomiss.Checked = True
        Me.rbnnomiss.Location = New System.Drawing.Point(12, 220)
        Me.rbnnomiss.Name = "rbnnomiss"
        Me.rbnnomiss.Size = New System.Drawing.Size(200, 17)
        Me.rbnnomiss.TabIndex = 1
        Me.rbnnomiss.TabStop = True
        Me.rbnnomiss.Text = "None of the checked variables missing"
        '
        'rbnanymiss
        '
        Me.rbnanymiss.AutoSize = True
        Me.rbnanymiss.Location = New System.Drawing.Point(12, 242)
        Me.rbnanymiss.Name = "rbnanymiss"
        Me.rbnanymiss.Size = New System.Drawing.Size(200, 17)
        Me.rbnanymiss.TabIndex = 2
        Me.rbnanymiss.Text = "Any of the checked variables missing"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 270)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Condition:"
        '
        'txtcond
        '
        Me.txtcond.Location = New System.Drawing.Point(12, 286)
        Me.txtcond.Multiline = True
        Me.txtcond.Name = "txtcond"
        Me.txtcond.ReadOnly = True
        Me.txtcond.Size = New System.Drawing.Size(336, 46)
        Me.txtcond.TabIndex = 4
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(200, 342)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 5
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(281, 342)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 6
        Me.Cancel_Button.Text = "Cancel"
        '
        'cond_missing
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 377)
        Me.Controls.Add(Me.lstvars)
        Me.Controls.Add(Me.rbnnomiss)
        Me.Controls.Add(Me.rbnanymiss)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtcond)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "cond_missing"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Condition by variable(s) missingness"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstvars As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents rbnnomiss As System.Windows.Forms.RadioButton
    Friend WithEvents rbnanymiss As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcond As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
