<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class d3_dtadd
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(d3_dtadd))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnbrowstothdata = New System.Windows.Forms.Button()
        Me.lbltitle = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtoutdata = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.lblid = New System.Windows.Forms.Label()
        Me.cbxid = New System.Windows.Forms.ComboBox()
        Me.lstdata = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtoutputnotes = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btndeldata = New System.Windows.Forms.Button()
        Me.btnchgoutput = New System.Windows.Forms.Button()
        Me.btnaboutme = New System.Windows.Forms.Button()
        Me.chkcommonvar = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Datasets name:"
        '
        'btnbrowstothdata
        '
        Me.btnbrowstothdata.Location = New System.Drawing.Point(597, 52)
        Me.btnbrowstothdata.Name = "btnbrowstothdata"
        Me.btnbrowstothdata.Size = New System.Drawing.Size(73, 23)
        Me.btnbrowstothdata.TabIndex = 2
        Me.btnbrowstothdata.Text = "Add "
        Me.btnbrowstothdata.UseVisualStyleBackColor = True
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(12, 19)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(207, 13)
        Me.lbltitle.TabIndex = 380
        Me.lbltitle.Text = "Append datasets (combine records)"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(476, 394)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(93, 42)
        Me.btnOK.TabIndex = 381
        Me.btnOK.Text = "Run"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtoutdata
        '
        Me.txtoutdata.Location = New System.Drawing.Point(208, 414)
        Me.txtoutdata.Name = "txtoutdata"
        Me.txtoutdata.Size = New System.Drawing.Size(185, 20)
        Me.txtoutdata.TabIndex = 384
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(205, 394)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 13)
        Me.Label5.TabIndex = 385
        Me.Label5.Text = "Output dataset name:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(399, 417)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 386
        Me.Label6.Text = ".sas7bdat"
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(575, 394)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(95, 42)
        Me.btncancel.TabIndex = 389
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'lblid
        '
        Me.lblid.AutoSize = True
        Me.lblid.Location = New System.Drawing.Point(14, 393)
        Me.lblid.Name = "lblid"
        Me.lblid.Size = New System.Drawing.Size(126, 13)
        Me.lblid.TabIndex = 394
        Me.lblid.Text = "ID (subject identification):"
        '
        'cbxid
        '
        Me.cbxid.AllowDrop = True
        Me.cbxid.FormattingEnabled = True
        Me.cbxid.Location = New System.Drawing.Point(17, 413)
        Me.cbxid.Name = "cbxid"
        Me.cbxid.Size = New System.Drawing.Size(185, 21)
        Me.cbxid.TabIndex = 393
        Me.cbxid.TabStop = False
        '
        'lstdata
        '
        Me.lstdata.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader2})
        Me.lstdata.FullRowSelect = True
        Me.lstdata.GridLines = True
        Me.lstdata.Location = New System.Drawing.Point(15, 78)
        Me.lstdata.Name = "lstdata"
        Me.lstdata.Size = New System.Drawing.Size(655, 252)
        Me.lstdata.TabIndex = 397
        Me.lstdata.UseCompatibleStateImageBehavior = False
        Me.lstdata.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Dataset file name"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 555
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Output ID*"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 71
        '
        'txtoutputnotes
        '
        Me.txtoutputnotes.BackColor = System.Drawing.SystemColors.Control
        Me.txtoutputnotes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtoutputnotes.Enabled = False
        Me.txtoutputnotes.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.txtoutputnotes.Location = New System.Drawing.Point(17, 336)
        Me.txtoutputnotes.Multiline = True
        Me.txtoutputnotes.Name = "txtoutputnotes"
        Me.txtoutputnotes.Size = New System.Drawing.Size(653, 36)
        Me.txtoutputnotes.TabIndex = 399
        Me.txtoutputnotes.Text = "* Output ID options: 1=IDs in output data must be in the selected dataset; 0=IDs i" & _
            "n output data must not be in the selected dataset, .=IDs in output data may or m" & _
            "ay not be in the selected dataset"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        '
        'btndeldata
        '
        Me.btndeldata.Location = New System.Drawing.Point(518, 52)
        Me.btndeldata.Name = "btndeldata"
        Me.btndeldata.Size = New System.Drawing.Size(73, 23)
        Me.btndeldata.TabIndex = 400
        Me.btndeldata.Text = "Delete "
        Me.btndeldata.UseVisualStyleBackColor = True
        '
        'btnchgoutput
        '
        Me.btnchgoutput.Location = New System.Drawing.Point(392, 52)
        Me.btnchgoutput.Name = "btnchgoutput"
        Me.btnchgoutput.Size = New System.Drawing.Size(120, 23)
        Me.btnchgoutput.TabIndex = 401
        Me.btnchgoutput.Text = "Change output ID"
        Me.btnchgoutput.UseVisualStyleBackColor = True
        '
        'btnaboutme
        '
        Me.btnaboutme.BackColor = System.Drawing.Color.Yellow
        Me.btnaboutme.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaboutme.Location = New System.Drawing.Point(640, 12)
        Me.btnaboutme.Name = "btnaboutme"
        Me.btnaboutme.Size = New System.Drawing.Size(30, 26)
        Me.btnaboutme.TabIndex = 402
        Me.btnaboutme.Text = "?"
        Me.btnaboutme.UseVisualStyleBackColor = False
        '
        'chkcommonvar
        '
        Me.chkcommonvar.AutoSize = True
        Me.chkcommonvar.Location = New System.Drawing.Point(224, 56)
        Me.chkcommonvar.Name = "chkcommonvar"
        Me.chkcommonvar.Size = New System.Drawing.Size(146, 17)
        Me.chkcommonvar.TabIndex = 403
        Me.chkcommonvar.Text = "Output common variables"
        Me.chkcommonvar.UseVisualStyleBackColor = True
        '
        'd3_dtadd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(696, 465)
        Me.Controls.Add(Me.chkcommonvar)
        Me.Controls.Add(Me.btnaboutme)
        Me.Controls.Add(Me.btnchgoutput)
        Me.Controls.Add(Me.btndeldata)
        Me.Controls.Add(Me.txtoutputnotes)
        Me.Controls.Add(Me.lstdata)
        Me.Controls.Add(Me.lblid)
        Me.Controls.Add(Me.cbxid)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtoutdata)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.btnbrowstothdata)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "d3_dtadd"
        Me.Text = " "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnbrowstothdata As System.Windows.Forms.Button
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtoutdata As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents lblid As System.Windows.Forms.Label
    Friend WithEvents cbxid As System.Windows.Forms.ComboBox
    Friend WithEvents lstdata As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtoutputnotes As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btndeldata As System.Windows.Forms.Button
    Friend WithEvents btnchgoutput As System.Windows.Forms.Button
    Friend WithEvents btnaboutme As System.Windows.Forms.Button
    Friend WithEvents chkcommonvar As System.Windows.Forms.CheckBox
End Class
