<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class var_bindcovar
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
        Me.lstcov1 = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lstcov2 = New System.Windows.Forms.ListBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bound covariates 1 (_covname1):"
        '
        'lstcov1
        '
        Me.lstcov1.FormattingEnabled = True
        Me.lstcov1.Location = New System.Drawing.Point(13, 30)
        Me.lstcov1.Name = "lstcov1"
        Me.lstcov1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstcov1.Size = New System.Drawing.Size(160, 212)
        Me.lstcov1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(186, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Bound covariates 2 (_covname2):"
        '
        'lstcov2
        '
        Me.lstcov2.FormattingEnabled = True
        Me.lstcov2.Location = New System.Drawing.Point(189, 30)
        Me.lstcov2.Name = "lstcov2"
        Me.lstcov2.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstcov2.Size = New System.Drawing.Size(160, 212)
        Me.lstcov2.TabIndex = 3
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(149, 254)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(98, 32)
        Me.btnsave.TabIndex = 4
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(251, 254)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(98, 32)
        Me.btnexit.TabIndex = 5
        Me.btnexit.Text = "Cancel"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'var_bindcovar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(362, 298)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.lstcov2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstcov1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "var_bindcovar"
        Me.Text = "Bind covariates"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstcov1 As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstcov2 As System.Windows.Forms.ListBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
End Class
