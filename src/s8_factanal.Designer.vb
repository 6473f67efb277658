Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class s8_factanal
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
        Me.cbxscores = New System.Windows.Forms.ComboBox()
        Me.lblrotation = New System.Windows.Forms.Label()
        Me.cbxrotation = New System.Windows.Forms.ComboBox()
        Me.lblscores = New System.Windows.Forms.Label()
        Me.txttitle = New System.Windows.Forms.TextBox()
        Me.lbltitle = New System.Windows.Forms.Label()
        Me.cbxpopslt = New System.Windows.Forms.ComboBox()
        Me.lblpopslt = New System.Windows.Forms.Label()
        Me.lstxvar = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnrun = New System.Windows.Forms.Button()
        Me.lblxvar = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtoutdata = New System.Windows.Forms.TextBox()
        Me.lblgeesubj = New System.Windows.Forms.Label()
        Me.cbxfactors = New System.Windows.Forms.ComboBox()
        Me.lblfactors = New System.Windows.Forms.Label()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cbxscores
        '
        Me.cbxscores.BackColor = System.Drawing.SystemColors.Control
        Me.cbxscores.FormattingEnabled = True
        Me.cbxscores.Items.AddRange(New Object() {"ONE: 1.0", "SMC: squared multiple correlation ", "MAC: maximum absolute correlation", "ASMC: adjusted squared multiple correlations", ""})
        Me.cbxscores.Location = New System.Drawing.Point(12, 303)
        Me.cbxscores.Name = "cbxscores"
        Me.cbxscores.Size = New System.Drawing.Size(251, 21)
        Me.cbxscores.TabIndex = 255
        '
        'lblrotation
        '
        Me.lblrotation.AutoSize = True
        Me.lblrotation.Location = New System.Drawing.Point(12, 327)
        Me.lblrotation.Name = "lblrotation"
        Me.lblrotation.Size = New System.Drawing.Size(47, 13)
        Me.lblrotation.TabIndex = 254
        Me.lblrotation.Text = "Rotation"
        '
        'cbxrotation
        '
        Me.cbxrotation.BackColor = System.Drawing.SystemColors.Control
        Me.cbxrotation.FormattingEnabled = True
        Me.cbxrotation.Items.AddRange(New Object() {"NONE", "PROMAX: varimax prerotation followed by an oblique Procrustean rotation", "VARIMAX: ORTHOMAX with GAMMA=1", "BIQMAX: ORTHOMAX(.5)", "E: ORTHOMAX with GAMMA=number of factors/2", "FPA: ORTHOMAX with GAMMA=number of variables", "PA: ORTHOMAX with GAMMA = [( nvar ×( nfact - 1))/( nvar + nfact - 2)] ", "QMAX: ORTHOMAX(0)", "ORTHOMAX(p)", ""})
        Me.cbxrotation.Location = New System.Drawing.Point(12, 343)
        Me.cbxrotation.Name = "cbxrotation"
        Me.cbxrotation.Size = New System.Drawing.Size(251, 21)
        Me.cbxrotation.TabIndex = 253
        '
        'lblscores
        '
        Me.lblscores.AutoSize = True
        Me.lblscores.Location = New System.Drawing.Point(12, 287)
        Me.lblscores.Name = "lblscores"
        Me.lblscores.Size = New System.Drawing.Size(33, 13)
        Me.lblscores.TabIndex = 252
        Me.lblscores.Text = "Priors"
        '
        'txttitle
        '
        Me.txttitle.BackColor = System.Drawing.SystemColors.Control
        Me.txttitle.Location = New System.Drawing.Point(12, 54)
        Me.txttitle.Margin = New System.Windows.Forms.Padding(2)
        Me.txttitle.Name = "txttitle"
        Me.txttitle.Size = New System.Drawing.Size(375, 20)
        Me.txttitle.TabIndex = 244
        Me.txttitle.Text = "Principal factor analysis"
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(12, 39)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(83, 13)
        Me.lbltitle.TabIndex = 251
        Me.lbltitle.Text = "Enter table title: "
        '
        'cbxpopslt
        '
        Me.cbxpopslt.BackColor = System.Drawing.SystemColors.Control
        Me.cbxpopslt.FormattingEnabled = True
        Me.cbxpopslt.Location = New System.Drawing.Point(12, 100)
        Me.cbxpopslt.Margin = New System.Windows.Forms.Padding(2)
        Me.cbxpopslt.Name = "cbxpopslt"
        Me.cbxpopslt.Size = New System.Drawing.Size(376, 21)
        Me.cbxpopslt.TabIndex = 245
        '
        'lblpopslt
        '
        Me.lblpopslt.AutoSize = True
        Me.lblpopslt.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpopslt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblpopslt.Location = New System.Drawing.Point(12, 85)
        Me.lblpopslt.Name = "lblpopslt"
        Me.lblpopslt.Size = New System.Drawing.Size(92, 13)
        Me.lblpopslt.TabIndex = 250
        Me.lblpopslt.Text = "Select population:"
        '
        'lstxvar
        '
        Me.lstxvar.AllowDrop = True
        Me.lstxvar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6})
        Me.lstxvar.FullRowSelect = True
        Me.lstxvar.Location = New System.Drawing.Point(12, 147)
        Me.lstxvar.Name = "lstxvar"
        Me.lstxvar.Size = New System.Drawing.Size(376, 133)
        Me.lstxvar.TabIndex = 246
        Me.lstxvar.TabStop = False
        Me.lstxvar.UseCompatibleStateImageBehavior = False
        Me.lstxvar.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "varid"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Varname"
        Me.ColumnHeader2.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Variable"
        Me.ColumnHeader3.Width = 270
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "type"
        Me.ColumnHeader6.Width = 0
        '
        'btnrun
        '
        Me.btnrun.Location = New System.Drawing.Point(282, 343)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(106, 61)
        Me.btnrun.TabIndex = 247
        Me.btnrun.Text = "Run"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'lblxvar
        '
        Me.lblxvar.AutoSize = True
        Me.lblxvar.Location = New System.Drawing.Point(12, 131)
        Me.lblxvar.Name = "lblxvar"
        Me.lblxvar.Size = New System.Drawing.Size(101, 13)
        Me.lblxvar.TabIndex = 249
        Me.lblxvar.Text = "Selected Variable(s)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(146, 13)
        Me.Label1.TabIndex = 248
        Me.Label1.Text = "Principal Factor Analysis"
        '
        'txtoutdata
        '
        Me.txtoutdata.BackColor = System.Drawing.SystemColors.Control
        Me.txtoutdata.Location = New System.Drawing.Point(12, 384)
        Me.txtoutdata.Margin = New System.Windows.Forms.Padding(2)
        Me.txtoutdata.Name = "txtoutdata"
        Me.txtoutdata.Size = New System.Drawing.Size(251, 20)
        Me.txtoutdata.TabIndex = 263
        '
        'lblgeesubj
        '
        Me.lblgeesubj.AutoSize = True
        Me.lblgeesubj.Location = New System.Drawing.Point(9, 367)
        Me.lblgeesubj.Name = "lblgeesubj"
        Me.lblgeesubj.Size = New System.Drawing.Size(106, 13)
        Me.lblgeesubj.TabIndex = 262
        Me.lblgeesubj.Text = "Output score dataset"
        '
        'cbxfactors
        '
        Me.cbxfactors.BackColor = System.Drawing.SystemColors.Control
        Me.cbxfactors.FormattingEnabled = True
        Me.cbxfactors.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cbxfactors.Location = New System.Drawing.Point(279, 303)
        Me.cbxfactors.Name = "cbxfactors"
        Me.cbxfactors.Size = New System.Drawing.Size(109, 21)
        Me.cbxfactors.TabIndex = 265
        '
        'lblfactors
        '
        Me.lblfactors.AutoSize = True
        Me.lblfactors.Location = New System.Drawing.Point(279, 287)
        Me.lblfactors.Name = "lblfactors"
        Me.lblfactors.Size = New System.Drawing.Size(42, 13)
        Me.lblfactors.TabIndex = 264
        Me.lblfactors.Text = "Factors"
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(360, 9)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(27, 23)
        Me.btnaboutme.TabIndex = 392
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        's8_factanal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(398, 432)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.cbxfactors)
        Me.Controls.Add(Me.lblfactors)
        Me.Controls.Add(Me.txtoutdata)
        Me.Controls.Add(Me.lblgeesubj)
        Me.Controls.Add(Me.cbxscores)
        Me.Controls.Add(Me.lblrotation)
        Me.Controls.Add(Me.cbxrotation)
        Me.Controls.Add(Me.lblscores)
        Me.Controls.Add(Me.txttitle)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.cbxpopslt)
        Me.Controls.Add(Me.lblpopslt)
        Me.Controls.Add(Me.lstxvar)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.lblxvar)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "s8_factanal"
        Me.Text = "s8_factanal"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxscores As System.Windows.Forms.ComboBox
    Friend WithEvents lblrotation As System.Windows.Forms.Label
    Friend WithEvents cbxrotation As System.Windows.Forms.ComboBox
    Friend WithEvents lblscores As System.Windows.Forms.Label
    Friend WithEvents txttitle As System.Windows.Forms.TextBox
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents cbxpopslt As System.Windows.Forms.ComboBox
    Friend WithEvents lblpopslt As System.Windows.Forms.Label
    Friend WithEvents lstxvar As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents lblxvar As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtoutdata As System.Windows.Forms.TextBox
    Friend WithEvents lblgeesubj As System.Windows.Forms.Label
    Friend WithEvents cbxfactors As System.Windows.Forms.ComboBox
    Friend WithEvents lblfactors As System.Windows.Forms.Label
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
End Class
