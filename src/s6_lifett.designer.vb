<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class s6_lifett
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(s6_lifett))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnrun = New System.Windows.Forms.Button()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtl0 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtf1 = New System.Windows.Forms.TextBox()
        Me.txtf0 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnbrowsefile = New System.Windows.Forms.Button()
        Me.mortalityfile = New System.Windows.Forms.ComboBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.lstdata = New System.Windows.Forms.ListView()
        Me.lifett = New System.Windows.Forms.ListView()
        Me.Age = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Start = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Death = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Survival = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.DeathR = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PY = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TPY = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.epy = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnsave)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnrun)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnaboutme)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtl0)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtf1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtf0)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnbrowsefile)
        Me.SplitContainer1.Panel1.Controls.Add(Me.mortalityfile)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(810, 502)
        Me.SplitContainer1.SplitterDistance = 111
        Me.SplitContainer1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label4.Location = New System.Drawing.Point(11, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(687, 13)
        Me.Label4.TabIndex = 482
        Me.Label4.Text = "Assumptions: (1) Except in year 0 and 1, fraction of living is 0.5;  (2) Those s" & _
            "urviving beyond the last year in the table on average live 1 more year"
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(729, 78)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(68, 27)
        Me.btnsave.TabIndex = 480
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnrun
        '
        Me.btnrun.Location = New System.Drawing.Point(729, 45)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(68, 27)
        Me.btnrun.TabIndex = 479
        Me.btnrun.Text = "Run"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(771, 3)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(26, 23)
        Me.btnaboutme.TabIndex = 478
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(11, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(515, 13)
        Me.Label8.TabIndex = 477
        Me.Label8.Text = "Mortality data file (Tab, comma, or space delimited text file, and column 1 is ag" & _
            "e, row 1 is the column header)"
        '
        'txtl0
        '
        Me.txtl0.Location = New System.Drawing.Point(595, 32)
        Me.txtl0.Name = "txtl0"
        Me.txtl0.Size = New System.Drawing.Size(78, 20)
        Me.txtl0.TabIndex = 476
        Me.txtl0.Text = "100000"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(444, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(145, 13)
        Me.Label6.TabIndex = 475
        Me.Label6.Text = "Size of synthetic cohort:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(199, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 474
        Me.Label3.Text = "Year 0:"
        '
        'txtf1
        '
        Me.txtf1.Location = New System.Drawing.Point(355, 32)
        Me.txtf1.Name = "txtf1"
        Me.txtf1.Size = New System.Drawing.Size(44, 20)
        Me.txtf1.TabIndex = 473
        Me.txtf1.Text = "0.4"
        '
        'txtf0
        '
        Me.txtf0.Location = New System.Drawing.Point(246, 32)
        Me.txtf0.Name = "txtf0"
        Me.txtf0.Size = New System.Drawing.Size(41, 20)
        Me.txtf0.TabIndex = 472
        Me.txtf0.Text = "0.3"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(308, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 471
        Me.Label2.Text = "Year 1:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(189, 13)
        Me.Label1.TabIndex = 470
        Me.Label1.Text = "Fraction of living for the deaths:"
        '
        'btnbrowsefile
        '
        Me.btnbrowsefile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnbrowsefile.Location = New System.Drawing.Point(651, 78)
        Me.btnbrowsefile.Name = "btnbrowsefile"
        Me.btnbrowsefile.Size = New System.Drawing.Size(22, 23)
        Me.btnbrowsefile.TabIndex = 469
        Me.btnbrowsefile.Text = "..."
        Me.btnbrowsefile.UseVisualStyleBackColor = True
        '
        'mortalityfile
        '
        Me.mortalityfile.FormattingEnabled = True
        Me.mortalityfile.Location = New System.Drawing.Point(14, 80)
        Me.mortalityfile.Name = "mortalityfile"
        Me.mortalityfile.Size = New System.Drawing.Size(631, 21)
        Me.mortalityfile.TabIndex = 468
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.lstdata)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.lifett)
        Me.SplitContainer2.Size = New System.Drawing.Size(810, 387)
        Me.SplitContainer2.SplitterDistance = 229
        Me.SplitContainer2.TabIndex = 0
        '
        'lstdata
        '
        Me.lstdata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstdata.FullRowSelect = True
        Me.lstdata.GridLines = True
        Me.lstdata.Location = New System.Drawing.Point(0, 0)
        Me.lstdata.Name = "lstdata"
        Me.lstdata.Size = New System.Drawing.Size(229, 387)
        Me.lstdata.TabIndex = 0
        Me.lstdata.UseCompatibleStateImageBehavior = False
        Me.lstdata.View = System.Windows.Forms.View.Details
        '
        'lifett
        '
        Me.lifett.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Age, Me.Start, Me.Death, Me.Survival, Me.DeathR, Me.PY, Me.TPY, Me.epy})
        Me.lifett.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lifett.FullRowSelect = True
        Me.lifett.GridLines = True
        Me.lifett.Location = New System.Drawing.Point(0, 0)
        Me.lifett.Name = "lifett"
        Me.lifett.Size = New System.Drawing.Size(577, 387)
        Me.lifett.TabIndex = 1
        Me.lifett.UseCompatibleStateImageBehavior = False
        Me.lifett.View = System.Windows.Forms.View.Details
        '
        'Age
        '
        Me.Age.Text = "Age"
        Me.Age.Width = 40
        '
        'Start
        '
        Me.Start.Text = "Start"
        Me.Start.Width = 63
        '
        'Death
        '
        Me.Death.Text = "Death"
        Me.Death.Width = 47
        '
        'Survival
        '
        Me.Survival.Text = "Survival %"
        Me.Survival.Width = 72
        '
        'DeathR
        '
        Me.DeathR.Text = "Death %"
        Me.DeathR.Width = 63
        '
        'PY
        '
        Me.PY.Text = "Person years"
        Me.PY.Width = 79
        '
        'TPY
        '
        Me.TPY.Text = "Total person years"
        Me.TPY.Width = 104
        '
        'epy
        '
        Me.epy.Text = "Life expectancy"
        Me.epy.Width = 91
        '
        's6_lifett
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(810, 502)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "s6_lifett"
        Me.Text = "Construct A Single-Year Life Table Starting at Age 0"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtl0 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtf1 As System.Windows.Forms.TextBox
    Friend WithEvents txtf0 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnbrowsefile As System.Windows.Forms.Button
    Friend WithEvents mortalityfile As System.Windows.Forms.ComboBox
    Friend WithEvents lstdata As System.Windows.Forms.ListView
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents lifett As System.Windows.Forms.ListView
    Friend WithEvents Age As System.Windows.Forms.ColumnHeader
    Friend WithEvents Start As System.Windows.Forms.ColumnHeader
    Friend WithEvents Death As System.Windows.Forms.ColumnHeader
    Friend WithEvents Survival As System.Windows.Forms.ColumnHeader
    Friend WithEvents DeathR As System.Windows.Forms.ColumnHeader
    Friend WithEvents PY As System.Windows.Forms.ColumnHeader
    Friend WithEvents TPY As System.Windows.Forms.ColumnHeader
    Friend WithEvents epy As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
