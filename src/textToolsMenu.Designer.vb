<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class textTools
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(textTools))
        Me.btntrim = New System.Windows.Forms.Button
        Me.btnmatch = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.lnkfollowme = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'btntrim
        '
        Me.btntrim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btntrim.Location = New System.Drawing.Point(12, 21)
        Me.btntrim.Name = "btntrim"
        Me.btntrim.Size = New System.Drawing.Size(187, 67)
        Me.btntrim.TabIndex = 0
        Me.btntrim.Text = "Trim a text file"
        Me.btntrim.UseVisualStyleBackColor = True
        '
        'btnmatch
        '
        Me.btnmatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnmatch.Location = New System.Drawing.Point(12, 203)
        Me.btnmatch.Name = "btnmatch"
        Me.btnmatch.Size = New System.Drawing.Size(187, 67)
        Me.btnmatch.TabIndex = 1
        Me.btnmatch.Text = "Trim, match and combine two text files"
        Me.btnmatch.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(234, 21)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(389, 169)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(234, 203)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(389, 169)
        Me.TextBox2.TabIndex = 4
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'lnkfollowme
        '
        Me.lnkfollowme.AutoSize = True
        Me.lnkfollowme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkfollowme.Location = New System.Drawing.Point(12, 394)
        Me.lnkfollowme.Name = "lnkfollowme"
        Me.lnkfollowme.Size = New System.Drawing.Size(123, 16)
        Me.lnkfollowme.TabIndex = 5
        Me.lnkfollowme.TabStop = True
        Me.lnkfollowme.Text = "Follow me exercise"
        '
        'textTools
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(643, 427)
        Me.Controls.Add(Me.lnkfollowme)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnmatch)
        Me.Controls.Add(Me.btntrim)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "textTools"
        Me.Text = "EvsaTratats: Trim, match, combine, and convert text file(s)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btntrim As System.Windows.Forms.Button
    Friend WithEvents btnmatch As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents lnkfollowme As System.Windows.Forms.LinkLabel
End Class
