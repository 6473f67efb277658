<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_inputlabel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_inputlabel))
        Me.cmdnext = New System.Windows.Forms.Button()
        Me.lblslt = New System.Windows.Forms.Label()
        Me.txtinput = New System.Windows.Forms.TextBox()
        Me.txthistory = New System.Windows.Forms.TextBox()
        Me.rbn3 = New System.Windows.Forms.RadioButton()
        Me.rbn4 = New System.Windows.Forms.RadioButton()
        Me.rbn1 = New System.Windows.Forms.RadioButton()
        Me.rbn2 = New System.Windows.Forms.RadioButton()
        Me.lblenter = New System.Windows.Forms.Label()
        Me.cmdexit = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.rbn5 = New System.Windows.Forms.RadioButton()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.rbn6 = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'cmdnext
        '
        Me.cmdnext.Location = New System.Drawing.Point(316, 177)
        Me.cmdnext.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdnext.Name = "cmdnext"
        Me.cmdnext.Size = New System.Drawing.Size(137, 25)
        Me.cmdnext.TabIndex = 0
        Me.cmdnext.Text = "Save -> Next >>"
        Me.cmdnext.UseVisualStyleBackColor = True
        '
        'lblslt
        '
        Me.lblslt.AutoSize = True
        Me.lblslt.Location = New System.Drawing.Point(14, 53)
        Me.lblslt.Name = "lblslt"
        Me.lblslt.Size = New System.Drawing.Size(90, 13)
        Me.lblslt.TabIndex = 1
        Me.lblslt.Text = "Select coding for:"
        '
        'txtinput
        '
        Me.txtinput.Location = New System.Drawing.Point(17, 25)
        Me.txtinput.Name = "txtinput"
        Me.txtinput.Size = New System.Drawing.Size(403, 20)
        Me.txtinput.TabIndex = 2
        '
        'txthistory
        '
        Me.txthistory.BackColor = System.Drawing.SystemColors.Control
        Me.txthistory.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txthistory.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txthistory.Location = New System.Drawing.Point(17, 207)
        Me.txthistory.Multiline = True
        Me.txthistory.Name = "txthistory"
        Me.txthistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txthistory.Size = New System.Drawing.Size(436, 168)
        Me.txthistory.TabIndex = 3
        Me.txthistory.WordWrap = False
        '
        'rbn3
        '
        Me.rbn3.AutoSize = True
        Me.rbn3.Location = New System.Drawing.Point(17, 124)
        Me.rbn3.Name = "rbn3"
        Me.rbn3.Size = New System.Drawing.Size(109, 17)
        Me.rbn3.TabIndex = 7
        Me.rbn3.TabStop = True
        Me.rbn3.Text = "1=Male 2=Female"
        Me.rbn3.UseVisualStyleBackColor = True
        '
        'rbn4
        '
        Me.rbn4.AutoSize = True
        Me.rbn4.Location = New System.Drawing.Point(218, 124)
        Me.rbn4.Name = "rbn4"
        Me.rbn4.Size = New System.Drawing.Size(109, 17)
        Me.rbn4.TabIndex = 8
        Me.rbn4.TabStop = True
        Me.rbn4.Text = "1=Female 2=Male"
        Me.rbn4.UseVisualStyleBackColor = True
        '
        'rbn1
        '
        Me.rbn1.AutoSize = True
        Me.rbn1.Location = New System.Drawing.Point(17, 101)
        Me.rbn1.Name = "rbn1"
        Me.rbn1.Size = New System.Drawing.Size(109, 17)
        Me.rbn1.TabIndex = 9
        Me.rbn1.TabStop = True
        Me.rbn1.Text = "0=Male 1=Female"
        Me.rbn1.UseVisualStyleBackColor = True
        '
        'rbn2
        '
        Me.rbn2.AutoSize = True
        Me.rbn2.Location = New System.Drawing.Point(218, 101)
        Me.rbn2.Name = "rbn2"
        Me.rbn2.Size = New System.Drawing.Size(109, 17)
        Me.rbn2.TabIndex = 10
        Me.rbn2.TabStop = True
        Me.rbn2.Text = "0=Female 1=Male"
        Me.rbn2.UseVisualStyleBackColor = True
        '
        'lblenter
        '
        Me.lblenter.AutoSize = True
        Me.lblenter.Location = New System.Drawing.Point(14, 9)
        Me.lblenter.Name = "lblenter"
        Me.lblenter.Size = New System.Drawing.Size(78, 13)
        Me.lblenter.TabIndex = 11
        Me.lblenter.Text = "Enter label for: "
        '
        'cmdexit
        '
        Me.cmdexit.Location = New System.Drawing.Point(167, 177)
        Me.cmdexit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdexit.Name = "cmdexit"
        Me.cmdexit.Size = New System.Drawing.Size(137, 25)
        Me.cmdexit.TabIndex = 12
        Me.cmdexit.Text = "Save -> Exit"
        Me.cmdexit.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(17, 177)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(137, 25)
        Me.cmdClear.TabIndex = 13
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'rbn5
        '
        Me.rbn5.AutoSize = True
        Me.rbn5.Location = New System.Drawing.Point(17, 147)
        Me.rbn5.Name = "rbn5"
        Me.rbn5.Size = New System.Drawing.Size(115, 17)
        Me.rbn5.TabIndex = 14
        Me.rbn5.TabStop = True
        Me.rbn5.Text = "treat as continuous"
        Me.rbn5.UseVisualStyleBackColor = True
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(436, 22)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(27, 23)
        Me.btnaboutme.TabIndex = 408
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'txtcode
        '
        Me.txtcode.Location = New System.Drawing.Point(37, 75)
        Me.txtcode.Name = "txtcode"
        Me.txtcode.Size = New System.Drawing.Size(385, 20)
        Me.txtcode.TabIndex = 425
        Me.txtcode.Text = "defined coding"
        '
        'rbn6
        '
        Me.rbn6.AutoSize = True
        Me.rbn6.Location = New System.Drawing.Point(17, 78)
        Me.rbn6.Name = "rbn6"
        Me.rbn6.Size = New System.Drawing.Size(14, 13)
        Me.rbn6.TabIndex = 424
        Me.rbn6.TabStop = True
        Me.rbn6.UseVisualStyleBackColor = True
        '
        'view_inputlabel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(475, 387)
        Me.Controls.Add(Me.txtcode)
        Me.Controls.Add(Me.rbn6)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.rbn5)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdexit)
        Me.Controls.Add(Me.lblenter)
        Me.Controls.Add(Me.rbn2)
        Me.Controls.Add(Me.rbn1)
        Me.Controls.Add(Me.rbn4)
        Me.Controls.Add(Me.rbn3)
        Me.Controls.Add(Me.txthistory)
        Me.Controls.Add(Me.txtinput)
        Me.Controls.Add(Me.lblslt)
        Me.Controls.Add(Me.cmdnext)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "view_inputlabel"
        Me.Text = "Input Labels"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdnext As System.Windows.Forms.Button
    Friend WithEvents lblslt As System.Windows.Forms.Label
    Friend WithEvents txtinput As System.Windows.Forms.TextBox
    Friend WithEvents txthistory As System.Windows.Forms.TextBox
    Friend WithEvents rbn3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2 As System.Windows.Forms.RadioButton
    Friend WithEvents lblenter As System.Windows.Forms.Label
    Friend WithEvents cmdexit As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents rbn5 As System.Windows.Forms.RadioButton
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents rbn6 As System.Windows.Forms.RadioButton
End Class
