<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class var_derive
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
        Me.txtnewname = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtlabel = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtformula = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lstall = New System.Windows.Forms.ListBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "New name:"
        '
        'txtnewname
        '
        Me.txtnewname.Location = New System.Drawing.Point(80, 9)
        Me.txtnewname.Name = "txtnewname"
        Me.txtnewname.Size = New System.Drawing.Size(250, 20)
        Me.txtnewname.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Label:"
        '
        'txtlabel
        '
        Me.txtlabel.Location = New System.Drawing.Point(80, 35)
        Me.txtlabel.Name = "txtlabel"
        Me.txtlabel.Size = New System.Drawing.Size(250, 20)
        Me.txtlabel.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(320, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Formula (SAS expression), e.g. SBP/AGE or (AGE>=50):"
        '
        'txtformula
        '
        Me.txtformula.Location = New System.Drawing.Point(13, 82)
        Me.txtformula.Name = "txtformula"
        Me.txtformula.Size = New System.Drawing.Size(317, 20)
        Me.txtformula.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Variables (double-click to add to the formula):"
        '
        'lstall
        '
        Me.lstall.FormattingEnabled = True
        Me.lstall.Location = New System.Drawing.Point(13, 128)
        Me.lstall.Name = "lstall"
        Me.lstall.Size = New System.Drawing.Size(317, 160)
        Me.lstall.TabIndex = 7
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(130, 296)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(98, 32)
        Me.btnsave.TabIndex = 8
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(232, 296)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(98, 32)
        Me.btnexit.TabIndex = 9
        Me.btnexit.Text = "Cancel"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'var_derive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 340)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.lstall)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtformula)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtlabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtnewname)
        Me.Controls.Add(Me.Label1)
        Me.Name = "var_derive"
        Me.Text = "Create new variable"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtnewname As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtlabel As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtformula As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lstall As System.Windows.Forms.ListBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
End Class
