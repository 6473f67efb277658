<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class var_standardized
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(var_standardized))
        Me.lstall = New System.Windows.Forms.ListBox()
        Me.lstslt = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lstname = New System.Windows.Forms.ListBox()
        Me.lblsuffix = New System.Windows.Forms.Label()
        Me.btnadd = New System.Windows.Forms.Button()
        Me.btndel = New System.Windows.Forms.Button()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.lblstvar = New System.Windows.Forms.ComboBox()
        Me.lblst = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnbrowse = New System.Windows.Forms.Button()
        Me.txtrefdata = New System.Windows.Forms.TextBox()
        Me.chkreftype = New System.Windows.Forms.CheckBox()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lstall
        '
        Me.lstall.FormattingEnabled = True
        Me.lstall.Location = New System.Drawing.Point(11, 57)
        Me.lstall.Margin = New System.Windows.Forms.Padding(2)
        Me.lstall.Name = "lstall"
        Me.lstall.Size = New System.Drawing.Size(144, 199)
        Me.lstall.TabIndex = 0
        '
        'lstslt
        '
        Me.lstslt.FormattingEnabled = True
        Me.lstslt.Location = New System.Drawing.Point(191, 57)
        Me.lstslt.Margin = New System.Windows.Forms.Padding(2)
        Me.lstslt.Name = "lstslt"
        Me.lstslt.Size = New System.Drawing.Size(143, 199)
        Me.lstslt.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 33)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "All continuous variables"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(335, 33)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "New name:      suffix:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(188, 33)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Selected variables"
        '
        'lstname
        '
        Me.lstname.FormattingEnabled = True
        Me.lstname.Location = New System.Drawing.Point(338, 57)
        Me.lstname.Margin = New System.Windows.Forms.Padding(2)
        Me.lstname.Name = "lstname"
        Me.lstname.Size = New System.Drawing.Size(143, 199)
        Me.lstname.TabIndex = 5
        '
        'lblsuffix
        '
        Me.lblsuffix.AutoSize = True
        Me.lblsuffix.ForeColor = System.Drawing.Color.Red
        Me.lblsuffix.Location = New System.Drawing.Point(448, 33)
        Me.lblsuffix.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblsuffix.Name = "lblsuffix"
        Me.lblsuffix.Size = New System.Drawing.Size(20, 13)
        Me.lblsuffix.TabIndex = 6
        Me.lblsuffix.Text = "_Z"
        '
        'btnadd
        '
        Me.btnadd.Location = New System.Drawing.Point(159, 103)
        Me.btnadd.Margin = New System.Windows.Forms.Padding(2)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(28, 36)
        Me.btnadd.TabIndex = 7
        Me.btnadd.Text = ">>"
        Me.btnadd.UseVisualStyleBackColor = True
        '
        'btndel
        '
        Me.btndel.Location = New System.Drawing.Point(159, 159)
        Me.btndel.Margin = New System.Windows.Forms.Padding(2)
        Me.btndel.Name = "btndel"
        Me.btndel.Size = New System.Drawing.Size(28, 35)
        Me.btndel.TabIndex = 8
        Me.btndel.Text = "<<"
        Me.btndel.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(283, 354)
        Me.btnsave.Margin = New System.Windows.Forms.Padding(2)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(98, 39)
        Me.btnsave.TabIndex = 9
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(385, 354)
        Me.btnexit.Margin = New System.Windows.Forms.Padding(2)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(98, 39)
        Me.btnexit.TabIndex = 10
        Me.btnexit.Text = "Cancel"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'lblstvar
        '
        Me.lblstvar.FormattingEnabled = True
        Me.lblstvar.Location = New System.Drawing.Point(92, 372)
        Me.lblstvar.Name = "lblstvar"
        Me.lblstvar.Size = New System.Drawing.Size(171, 21)
        Me.lblstvar.TabIndex = 80
        '
        'lblst
        '
        Me.lblst.AutoSize = True
        Me.lblst.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblst.Location = New System.Drawing.Point(10, 375)
        Me.lblst.Name = "lblst"
        Me.lblst.Size = New System.Drawing.Size(65, 13)
        Me.lblst.TabIndex = 79
        Me.lblst.Text = "Stratified by:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(10, 354)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(225, 13)
        Me.Label4.TabIndex = 78
        Me.Label4.Text = "If standardize the variable within each stratum:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(8, 270)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(431, 13)
        Me.Label6.TabIndex = 81
        Me.Label6.Text = "If MEAN STD from a reference population, or from a separate dataset, specify the " & _
    "dataset:"
        '
        'btnbrowse
        '
        Me.btnbrowse.Location = New System.Drawing.Point(398, 293)
        Me.btnbrowse.Name = "btnbrowse"
        Me.btnbrowse.Size = New System.Drawing.Size(83, 23)
        Me.btnbrowse.TabIndex = 84
        Me.btnbrowse.Text = "Browse"
        Me.btnbrowse.UseVisualStyleBackColor = True
        '
        'txtrefdata
        '
        Me.txtrefdata.Location = New System.Drawing.Point(11, 296)
        Me.txtrefdata.Name = "txtrefdata"
        Me.txtrefdata.Size = New System.Drawing.Size(383, 20)
        Me.txtrefdata.TabIndex = 85
        '
        'chkreftype
        '
        Me.chkreftype.AutoSize = True
        Me.chkreftype.Location = New System.Drawing.Point(11, 322)
        Me.chkreftype.Name = "chkreftype"
        Me.chkreftype.Size = New System.Drawing.Size(439, 17)
        Me.chkreftype.TabIndex = 86
        Me.chkreftype.Text = "Above dataset contains MEAN STD for each variable (click here for format requirem" & _
    "ent)"
        Me.chkreftype.UseVisualStyleBackColor = True
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(489, 3)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(27, 23)
        Me.btnaboutme.TabIndex = 406
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        '
        'var_standardized
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(528, 413)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.chkreftype)
        Me.Controls.Add(Me.txtrefdata)
        Me.Controls.Add(Me.btnbrowse)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblstvar)
        Me.Controls.Add(Me.lblst)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.btndel)
        Me.Controls.Add(Me.btnadd)
        Me.Controls.Add(Me.lblsuffix)
        Me.Controls.Add(Me.lstname)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstslt)
        Me.Controls.Add(Me.lstall)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "var_standardized"
        Me.Text = "Calculate Z-Score"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstall As System.Windows.Forms.ListBox
    Friend WithEvents lstslt As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstname As System.Windows.Forms.ListBox
    Friend WithEvents lblsuffix As System.Windows.Forms.Label
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents lblstvar As System.Windows.Forms.ComboBox
    Friend WithEvents lblst As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnbrowse As System.Windows.Forms.Button
    Friend WithEvents txtrefdata As System.Windows.Forms.TextBox
    Friend WithEvents chkreftype As System.Windows.Forms.CheckBox
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
