<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class var_ftransform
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(var_ftransform))
        Me.lblnewname = New System.Windows.Forms.Label()
        Me.lbloldname = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chklog = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chklog10 = New System.Windows.Forms.CheckBox()
        Me.chkexp = New System.Windows.Forms.CheckBox()
        Me.chkexp10 = New System.Windows.Forms.CheckBox()
        Me.chksqrt = New System.Windows.Forms.CheckBox()
        Me.chkinv = New System.Windows.Forms.CheckBox()
        Me.chkfloor = New System.Windows.Forms.CheckBox()
        Me.chkround = New System.Windows.Forms.CheckBox()
        Me.cbxround = New System.Windows.Forms.ComboBox()
        Me.chkx2 = New System.Windows.Forms.CheckBox()
        Me.chksin = New System.Windows.Forms.CheckBox()
        Me.chkcos = New System.Windows.Forms.CheckBox()
        Me.chktan = New System.Windows.Forms.CheckBox()
        Me.chkarcos = New System.Windows.Forms.CheckBox()
        Me.chkarsin = New System.Windows.Forms.CheckBox()
        Me.chkatan = New System.Windows.Forms.CheckBox()
        Me.chkceiling = New System.Windows.Forms.CheckBox()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.chkabs = New System.Windows.Forms.CheckBox()
        Me.chkexp2 = New System.Windows.Forms.CheckBox()
        Me.chklog2 = New System.Windows.Forms.CheckBox()
        Me.txtstrc = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtstrl = New System.Windows.Forms.TextBox()
        Me.chk2str = New System.Windows.Forms.CheckBox()
        Me.chk2num = New System.Windows.Forms.CheckBox()
        Me.chk2num2 = New System.Windows.Forms.CheckBox()
        Me.txtchr2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtchr1 = New System.Windows.Forms.TextBox()
        Me.chkreplace = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblnewname
        '
        Me.lblnewname.AutoSize = True
        Me.lblnewname.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblnewname.Location = New System.Drawing.Point(302, 32)
        Me.lblnewname.Name = "lblnewname"
        Me.lblnewname.Size = New System.Drawing.Size(76, 13)
        Me.lblnewname.TabIndex = 10
        Me.lblnewname.Text = "New var name"
        '
        'lbloldname
        '
        Me.lbloldname.AutoSize = True
        Me.lbloldname.Location = New System.Drawing.Point(12, 32)
        Me.lbloldname.Name = "lbloldname"
        Me.lbloldname.Size = New System.Drawing.Size(54, 13)
        Me.lbloldname.TabIndex = 9
        Me.lbloldname.Text = "Var Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Original variable name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(302, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Output new variable name:"
        '
        'chklog
        '
        Me.chklog.AutoSize = True
        Me.chklog.Location = New System.Drawing.Point(15, 88)
        Me.chklog.Name = "chklog"
        Me.chklog.Size = New System.Drawing.Size(34, 17)
        Me.chklog.TabIndex = 13
        Me.chklog.Text = "ln"
        Me.chklog.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Apply following functions:"
        '
        'chklog10
        '
        Me.chklog10.AutoSize = True
        Me.chklog10.Location = New System.Drawing.Point(15, 162)
        Me.chklog10.Name = "chklog10"
        Me.chklog10.Size = New System.Drawing.Size(52, 17)
        Me.chklog10.TabIndex = 15
        Me.chklog10.Text = "log10"
        Me.chklog10.UseVisualStyleBackColor = True
        '
        'chkexp
        '
        Me.chkexp.AutoSize = True
        Me.chkexp.Location = New System.Drawing.Point(152, 88)
        Me.chkexp.Name = "chkexp"
        Me.chkexp.Size = New System.Drawing.Size(43, 17)
        Me.chkexp.TabIndex = 16
        Me.chkexp.Text = "e^x"
        Me.chkexp.UseVisualStyleBackColor = True
        '
        'chkexp10
        '
        Me.chkexp10.AutoSize = True
        Me.chkexp10.Location = New System.Drawing.Point(152, 162)
        Me.chkexp10.Name = "chkexp10"
        Me.chkexp10.Size = New System.Drawing.Size(49, 17)
        Me.chkexp10.TabIndex = 17
        Me.chkexp10.Text = "10^x"
        Me.chkexp10.UseVisualStyleBackColor = True
        '
        'chksqrt
        '
        Me.chksqrt.AutoSize = True
        Me.chksqrt.Location = New System.Drawing.Point(15, 199)
        Me.chksqrt.Name = "chksqrt"
        Me.chksqrt.Size = New System.Drawing.Size(105, 17)
        Me.chksqrt.TabIndex = 18
        Me.chksqrt.Text = "sqrt (square root)"
        Me.chksqrt.UseVisualStyleBackColor = True
        '
        'chkinv
        '
        Me.chkinv.AutoSize = True
        Me.chkinv.Location = New System.Drawing.Point(15, 236)
        Me.chkinv.Name = "chkinv"
        Me.chkinv.Size = New System.Drawing.Size(42, 17)
        Me.chkinv.TabIndex = 19
        Me.chkinv.Text = "1/x"
        Me.chkinv.UseVisualStyleBackColor = True
        '
        'chkfloor
        '
        Me.chkfloor.AutoSize = True
        Me.chkfloor.Location = New System.Drawing.Point(15, 270)
        Me.chkfloor.Name = "chkfloor"
        Me.chkfloor.Size = New System.Drawing.Size(94, 17)
        Me.chkfloor.TabIndex = 20
        Me.chkfloor.Text = "floor (3.45 = 3)"
        Me.chkfloor.UseVisualStyleBackColor = True
        '
        'chkround
        '
        Me.chkround.AutoSize = True
        Me.chkround.Location = New System.Drawing.Point(305, 200)
        Me.chkround.Name = "chkround"
        Me.chkround.Size = New System.Drawing.Size(70, 17)
        Me.chkround.TabIndex = 21
        Me.chkround.Text = "Round to"
        Me.chkround.UseVisualStyleBackColor = True
        '
        'cbxround
        '
        Me.cbxround.FormattingEnabled = True
        Me.cbxround.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "0.0001"})
        Me.cbxround.Location = New System.Drawing.Point(381, 199)
        Me.cbxround.Name = "cbxround"
        Me.cbxround.Size = New System.Drawing.Size(139, 21)
        Me.cbxround.TabIndex = 22
        '
        'chkx2
        '
        Me.chkx2.AutoSize = True
        Me.chkx2.Location = New System.Drawing.Point(152, 199)
        Me.chkx2.Name = "chkx2"
        Me.chkx2.Size = New System.Drawing.Size(84, 17)
        Me.chkx2.TabIndex = 23
        Me.chkx2.Text = "square (x^2)"
        Me.chkx2.UseVisualStyleBackColor = True
        '
        'chksin
        '
        Me.chksin.AutoSize = True
        Me.chksin.Location = New System.Drawing.Point(305, 88)
        Me.chksin.Name = "chksin"
        Me.chksin.Size = New System.Drawing.Size(50, 17)
        Me.chksin.TabIndex = 24
        Me.chksin.Text = "sin(x)"
        Me.chksin.UseVisualStyleBackColor = True
        '
        'chkcos
        '
        Me.chkcos.AutoSize = True
        Me.chkcos.Location = New System.Drawing.Point(305, 125)
        Me.chkcos.Name = "chkcos"
        Me.chkcos.Size = New System.Drawing.Size(54, 17)
        Me.chkcos.TabIndex = 25
        Me.chkcos.Text = "cos(x)"
        Me.chkcos.UseVisualStyleBackColor = True
        '
        'chktan
        '
        Me.chktan.AutoSize = True
        Me.chktan.Location = New System.Drawing.Point(305, 162)
        Me.chktan.Name = "chktan"
        Me.chktan.Size = New System.Drawing.Size(52, 17)
        Me.chktan.TabIndex = 26
        Me.chktan.Text = "tan(x)"
        Me.chktan.UseVisualStyleBackColor = True
        '
        'chkarcos
        '
        Me.chkarcos.AutoSize = True
        Me.chkarcos.Location = New System.Drawing.Point(457, 125)
        Me.chkarcos.Name = "chkarcos"
        Me.chkarcos.Size = New System.Drawing.Size(63, 17)
        Me.chkarcos.TabIndex = 27
        Me.chkarcos.Text = "arcos(x)"
        Me.chkarcos.UseVisualStyleBackColor = True
        '
        'chkarsin
        '
        Me.chkarsin.AutoSize = True
        Me.chkarsin.Location = New System.Drawing.Point(457, 88)
        Me.chkarsin.Name = "chkarsin"
        Me.chkarsin.Size = New System.Drawing.Size(59, 17)
        Me.chkarsin.TabIndex = 28
        Me.chkarsin.Text = "arsin(x)"
        Me.chkarsin.UseVisualStyleBackColor = True
        '
        'chkatan
        '
        Me.chkatan.AutoSize = True
        Me.chkatan.Location = New System.Drawing.Point(457, 162)
        Me.chkatan.Name = "chkatan"
        Me.chkatan.Size = New System.Drawing.Size(58, 17)
        Me.chkatan.TabIndex = 29
        Me.chkatan.Text = "atan(x)"
        Me.chkatan.UseVisualStyleBackColor = True
        '
        'chkceiling
        '
        Me.chkceiling.AutoSize = True
        Me.chkceiling.Location = New System.Drawing.Point(152, 270)
        Me.chkceiling.Name = "chkceiling"
        Me.chkceiling.Size = New System.Drawing.Size(90, 17)
        Me.chkceiling.TabIndex = 30
        Me.chkceiling.Text = "ceil (3.45 = 4)"
        Me.chkceiling.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(421, 332)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(99, 32)
        Me.btncancel.TabIndex = 31
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(305, 332)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(99, 32)
        Me.btnsave.TabIndex = 32
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'chkabs
        '
        Me.chkabs.AutoSize = True
        Me.chkabs.Location = New System.Drawing.Point(152, 236)
        Me.chkabs.Name = "chkabs"
        Me.chkabs.Size = New System.Drawing.Size(54, 17)
        Me.chkabs.TabIndex = 33
        Me.chkabs.Text = "abs(x)"
        Me.chkabs.UseVisualStyleBackColor = True
        '
        'chkexp2
        '
        Me.chkexp2.AutoSize = True
        Me.chkexp2.Location = New System.Drawing.Point(152, 125)
        Me.chkexp2.Name = "chkexp2"
        Me.chkexp2.Size = New System.Drawing.Size(43, 17)
        Me.chkexp2.TabIndex = 35
        Me.chkexp2.Text = "2^x"
        Me.chkexp2.UseVisualStyleBackColor = True
        '
        'chklog2
        '
        Me.chklog2.AutoSize = True
        Me.chklog2.Location = New System.Drawing.Point(15, 125)
        Me.chklog2.Name = "chklog2"
        Me.chklog2.Size = New System.Drawing.Size(46, 17)
        Me.chklog2.TabIndex = 34
        Me.chklog2.Text = "log2"
        Me.chklog2.UseVisualStyleBackColor = True
        '
        'txtstrc
        '
        Me.txtstrc.Location = New System.Drawing.Point(469, 233)
        Me.txtstrc.Name = "txtstrc"
        Me.txtstrc.Size = New System.Drawing.Size(51, 20)
        Me.txtstrc.TabIndex = 43
        Me.txtstrc.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(438, 236)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "prefix:"
        '
        'txtstrl
        '
        Me.txtstrl.Location = New System.Drawing.Point(408, 233)
        Me.txtstrl.Name = "txtstrl"
        Me.txtstrl.Size = New System.Drawing.Size(24, 20)
        Me.txtstrl.TabIndex = 41
        Me.txtstrl.Text = "6"
        '
        'chk2str
        '
        Me.chk2str.AutoSize = True
        Me.chk2str.Location = New System.Drawing.Point(305, 236)
        Me.chk2str.Name = "chk2str"
        Me.chk2str.Size = New System.Drawing.Size(106, 17)
        Me.chk2str.TabIndex = 40
        Me.chk2str.Text = "to String, length="
        Me.chk2str.UseVisualStyleBackColor = True
        '
        'chk2num
        '
        Me.chk2num.AutoSize = True
        Me.chk2num.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk2num.Location = New System.Drawing.Point(15, 305)
        Me.chk2num.Name = "chk2num"
        Me.chk2num.Size = New System.Drawing.Size(172, 18)
        Me.chk2num.TabIndex = 44
        Me.chk2num.Text = """1,234,000"" to numeric"
        Me.chk2num.UseVisualStyleBackColor = True
        '
        'chk2num2
        '
        Me.chk2num2.AutoSize = True
        Me.chk2num2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk2num2.Location = New System.Drawing.Point(15, 340)
        Me.chk2num2.Name = "chk2num2"
        Me.chk2num2.Size = New System.Drawing.Size(140, 18)
        Me.chk2num2.TabIndex = 45
        Me.chk2num2.Text = """1234"" to numeric"
        Me.chk2num2.UseVisualStyleBackColor = True
        '
        'txtchr2
        '
        Me.txtchr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtchr2.Location = New System.Drawing.Point(425, 268)
        Me.txtchr2.Name = "txtchr2"
        Me.txtchr2.Size = New System.Drawing.Size(24, 22)
        Me.txtchr2.TabIndex = 49
        Me.txtchr2.Text = "/"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(393, 271)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "with"
        '
        'txtchr1
        '
        Me.txtchr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtchr1.Location = New System.Drawing.Point(363, 268)
        Me.txtchr1.Name = "txtchr1"
        Me.txtchr1.Size = New System.Drawing.Size(24, 22)
        Me.txtchr1.TabIndex = 47
        Me.txtchr1.Text = "-"
        '
        'chkreplace
        '
        Me.chkreplace.AutoSize = True
        Me.chkreplace.Location = New System.Drawing.Point(305, 270)
        Me.chkreplace.Name = "chkreplace"
        Me.chkreplace.Size = New System.Drawing.Size(61, 17)
        Me.chkreplace.TabIndex = 46
        Me.chkreplace.Text = "replace"
        Me.chkreplace.UseVisualStyleBackColor = True
        '
        'var_ftransform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(598, 403)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtchr2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtchr1)
        Me.Controls.Add(Me.chkreplace)
        Me.Controls.Add(Me.chk2num2)
        Me.Controls.Add(Me.chk2num)
        Me.Controls.Add(Me.txtstrc)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtstrl)
        Me.Controls.Add(Me.chk2str)
        Me.Controls.Add(Me.chkexp2)
        Me.Controls.Add(Me.chklog2)
        Me.Controls.Add(Me.chkabs)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.chkceiling)
        Me.Controls.Add(Me.chkatan)
        Me.Controls.Add(Me.chkarsin)
        Me.Controls.Add(Me.chkarcos)
        Me.Controls.Add(Me.chktan)
        Me.Controls.Add(Me.chkcos)
        Me.Controls.Add(Me.chksin)
        Me.Controls.Add(Me.chkx2)
        Me.Controls.Add(Me.cbxround)
        Me.Controls.Add(Me.chkround)
        Me.Controls.Add(Me.chkfloor)
        Me.Controls.Add(Me.chkinv)
        Me.Controls.Add(Me.chksqrt)
        Me.Controls.Add(Me.chkexp10)
        Me.Controls.Add(Me.chkexp)
        Me.Controls.Add(Me.chklog10)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chklog)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblnewname)
        Me.Controls.Add(Me.lbloldname)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "var_ftransform"
        Me.Text = "Variable transformation by function"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblnewname As System.Windows.Forms.Label
    Friend WithEvents lbloldname As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chklog As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chklog10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkexp As System.Windows.Forms.CheckBox
    Friend WithEvents chkexp10 As System.Windows.Forms.CheckBox
    Friend WithEvents chksqrt As System.Windows.Forms.CheckBox
    Friend WithEvents chkinv As System.Windows.Forms.CheckBox
    Friend WithEvents chkfloor As System.Windows.Forms.CheckBox
    Friend WithEvents chkround As System.Windows.Forms.CheckBox
    Friend WithEvents cbxround As System.Windows.Forms.ComboBox
    Friend WithEvents chkx2 As System.Windows.Forms.CheckBox
    Friend WithEvents chksin As System.Windows.Forms.CheckBox
    Friend WithEvents chkcos As System.Windows.Forms.CheckBox
    Friend WithEvents chktan As System.Windows.Forms.CheckBox
    Friend WithEvents chkarcos As System.Windows.Forms.CheckBox
    Friend WithEvents chkarsin As System.Windows.Forms.CheckBox
    Friend WithEvents chkatan As System.Windows.Forms.CheckBox
    Friend WithEvents chkceiling As System.Windows.Forms.CheckBox
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents chkabs As System.Windows.Forms.CheckBox
    Friend WithEvents chkexp2 As System.Windows.Forms.CheckBox
    Friend WithEvents chklog2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtstrc As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtstrl As System.Windows.Forms.TextBox
    Friend WithEvents chk2str As System.Windows.Forms.CheckBox
    Friend WithEvents chk2num As System.Windows.Forms.CheckBox
    Friend WithEvents chk2num2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtchr2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtchr1 As System.Windows.Forms.TextBox
    Friend WithEvents chkreplace As System.Windows.Forms.CheckBox
End Class
