<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class var_adjusting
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
        Me.cbxyvar = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lstxvar = New System.Windows.Forms.ListBox()
        Me.chkresid = New System.Windows.Forms.CheckBox()
        Me.txtresid = New System.Windows.Forms.TextBox()
        Me.chkpred = New System.Windows.Forms.CheckBox()
        Me.txtpred = New System.Windows.Forms.TextBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Variable to adjust:"
        '
        'cbxyvar
        '
        Me.cbxyvar.FormattingEnabled = True
        Me.cbxyvar.Location = New System.Drawing.Point(150, 9)
        Me.cbxyvar.Name = "cbxyvar"
        Me.cbxyvar.Size = New System.Drawing.Size(180, 21)
        Me.cbxyvar.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(220, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Adjusted for (click to select one or more):"
        '
        'lstxvar
        '
        Me.lstxvar.FormattingEnabled = True
        Me.lstxvar.Location = New System.Drawing.Point(13, 58)
        Me.lstxvar.Name = "lstxvar"
        Me.lstxvar.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstxvar.Size = New System.Drawing.Size(317, 160)
        Me.lstxvar.TabIndex = 3
        '
        'chkresid
        '
        Me.chkresid.AutoSize = True
        Me.chkresid.Location = New System.Drawing.Point(13, 230)
        Me.chkresid.Name = "chkresid"
        Me.chkresid.Size = New System.Drawing.Size(120, 17)
        Me.chkresid.TabIndex = 4
        Me.chkresid.Text = "Residual, named:"
        Me.chkresid.UseVisualStyleBackColor = True
        '
        'txtresid
        '
        Me.txtresid.Location = New System.Drawing.Point(150, 228)
        Me.txtresid.Name = "txtresid"
        Me.txtresid.Size = New System.Drawing.Size(180, 20)
        Me.txtresid.TabIndex = 5
        '
        'chkpred
        '
        Me.chkpred.AutoSize = True
        Me.chkpred.Location = New System.Drawing.Point(13, 256)
        Me.chkpred.Name = "chkpred"
        Me.chkpred.Size = New System.Drawing.Size(135, 17)
        Me.chkpred.TabIndex = 6
        Me.chkpred.Text = "Predicted value, named:"
        Me.chkpred.UseVisualStyleBackColor = True
        '
        'txtpred
        '
        Me.txtpred.Location = New System.Drawing.Point(150, 254)
        Me.txtpred.Name = "txtpred"
        Me.txtpred.Size = New System.Drawing.Size(180, 20)
        Me.txtpred.TabIndex = 7
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(130, 286)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(98, 32)
        Me.btnsave.TabIndex = 8
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(232, 286)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(98, 32)
        Me.btnexit.TabIndex = 9
        Me.btnexit.Text = "Cancel"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'var_adjusting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 330)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.txtpred)
        Me.Controls.Add(Me.chkpred)
        Me.Controls.Add(Me.txtresid)
        Me.Controls.Add(Me.chkresid)
        Me.Controls.Add(Me.lstxvar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbxyvar)
        Me.Controls.Add(Me.Label1)
        Me.Name = "var_adjusting"
        Me.Text = "Residual & predicted"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxyvar As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstxvar As System.Windows.Forms.ListBox
    Friend WithEvents chkresid As System.Windows.Forms.CheckBox
    Friend WithEvents txtresid As System.Windows.Forms.TextBox
    Friend WithEvents chkpred As System.Windows.Forms.CheckBox
    Friend WithEvents txtpred As System.Windows.Forms.TextBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
End Class
