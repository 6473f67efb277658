<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlm2Data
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlm2Data))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSave2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.dlmTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.dlmComma = New System.Windows.Forms.ToolStripMenuItem()
        Me.dlmSpace = New System.Windows.Forms.ToolStripMenuItem()
        Me.dlmOther = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.getVarname = New System.Windows.Forms.ToolStripMenuItem()
        Me.delVarname = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.getObs1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.getObsn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.clearLines = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuOfname = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.inFname = New System.Windows.Forms.ToolStripStatusLabel()
        Me.inCols = New System.Windows.Forms.ToolStripStatusLabel()
        Me.outCols = New System.Windows.Forms.ToolStripStatusLabel()
        Me.outRecords = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lsttxtline = New System.Windows.Forms.ListBox()
        Me.lvw = New System.Windows.Forms.ListView()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFile, Me.SelectToolStripMenuItem, Me.ImportToolStripMenuItem, Me.HelpToolStripMenuItem, Me.menuOfname, Me.menuSave})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(883, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menuFile
        '
        Me.menuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuPaste, Me.ToolStripSeparator3, Me.menuSave2})
        Me.menuFile.Name = "menuFile"
        Me.menuFile.Size = New System.Drawing.Size(37, 20)
        Me.menuFile.Text = "File"
        '
        'menuPaste
        '
        Me.menuPaste.Name = "menuPaste"
        Me.menuPaste.Size = New System.Drawing.Size(170, 22)
        Me.menuPaste.Text = "Paste (create new)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(167, 6)
        '
        'menuSave2
        '
        Me.menuSave2.Name = "menuSave2"
        Me.menuSave2.Size = New System.Drawing.Size(170, 22)
        Me.menuSave2.Text = "Save to: "
        '
        'SelectToolStripMenuItem
        '
        Me.SelectToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.dlmTab, Me.dlmComma, Me.dlmSpace, Me.dlmOther})
        Me.SelectToolStripMenuItem.Name = "SelectToolStripMenuItem"
        Me.SelectToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.SelectToolStripMenuItem.Text = "Delimiter"
        '
        'dlmTab
        '
        Me.dlmTab.Name = "dlmTab"
        Me.dlmTab.Size = New System.Drawing.Size(117, 22)
        Me.dlmTab.Text = "Tab"
        '
        'dlmComma
        '
        Me.dlmComma.Name = "dlmComma"
        Me.dlmComma.Size = New System.Drawing.Size(117, 22)
        Me.dlmComma.Text = "Comma"
        '
        'dlmSpace
        '
        Me.dlmSpace.Name = "dlmSpace"
        Me.dlmSpace.Size = New System.Drawing.Size(117, 22)
        Me.dlmSpace.Text = "Space"
        '
        'dlmOther
        '
        Me.dlmOther.Name = "dlmOther"
        Me.dlmOther.Size = New System.Drawing.Size(117, 22)
        Me.dlmOther.Text = "Other"
        '
        'ImportToolStripMenuItem
        '
        Me.ImportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.getVarname, Me.delVarname, Me.ToolStripSeparator1, Me.getObs1, Me.getObsn, Me.ToolStripSeparator2, Me.clearLines})
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        Me.ImportToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.ImportToolStripMenuItem.Text = "Import"
        '
        'getVarname
        '
        Me.getVarname.Name = "getVarname"
        Me.getVarname.Size = New System.Drawing.Size(183, 22)
        Me.getVarname.Text = "Variable names"
        '
        'delVarname
        '
        Me.delVarname.Name = "delVarname"
        Me.delVarname.Size = New System.Drawing.Size(183, 22)
        Me.delVarname.Text = "Clear variable names"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(180, 6)
        '
        'getObs1
        '
        Me.getObs1.Name = "getObs1"
        Me.getObs1.Size = New System.Drawing.Size(183, 22)
        Me.getObs1.Text = "First data line"
        '
        'getObsn
        '
        Me.getObsn.Name = "getObsn"
        Me.getObsn.Size = New System.Drawing.Size(183, 22)
        Me.getObsn.Text = "Last data line"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(180, 6)
        '
        'clearLines
        '
        Me.clearLines.Name = "clearLines"
        Me.clearLines.Size = New System.Drawing.Size(183, 22)
        Me.clearLines.Text = "Clear all data lines"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'menuOfname
        '
        Me.menuOfname.BackColor = System.Drawing.SystemColors.Control
        Me.menuOfname.Name = "menuOfname"
        Me.menuOfname.Size = New System.Drawing.Size(161, 20)
        Me.menuOfname.Text = "Save to: outputfilename.xls"
        '
        'menuSave
        '
        Me.menuSave.BackColor = System.Drawing.SystemColors.Control
        Me.menuSave.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuSave.Name = "menuSave"
        Me.menuSave.Size = New System.Drawing.Size(45, 20)
        Me.menuSave.Text = "Run"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.inFname, Me.inCols, Me.outCols, Me.outRecords})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 508)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(883, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'inFname
        '
        Me.inFname.Name = "inFname"
        Me.inFname.Size = New System.Drawing.Size(33, 17)
        Me.inFname.Text = "infile"
        '
        'inCols
        '
        Me.inCols.Name = "inCols"
        Me.inCols.Size = New System.Drawing.Size(87, 17)
        Me.inCols.Text = "Input columns:"
        '
        'outCols
        '
        Me.outCols.Name = "outCols"
        Me.outCols.Size = New System.Drawing.Size(97, 17)
        Me.outCols.Text = "Output columns:"
        '
        'outRecords
        '
        Me.outRecords.Name = "outRecords"
        Me.outRecords.Size = New System.Drawing.Size(67, 17)
        Me.outRecords.Text = "outRecords"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lsttxtline)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lvw)
        Me.SplitContainer1.Size = New System.Drawing.Size(883, 484)
        Me.SplitContainer1.SplitterDistance = 514
        Me.SplitContainer1.TabIndex = 2
        '
        'lsttxtline
        '
        Me.lsttxtline.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsttxtline.FormattingEnabled = True
        Me.lsttxtline.HorizontalScrollbar = True
        Me.lsttxtline.IntegralHeight = False
        Me.lsttxtline.Location = New System.Drawing.Point(0, 0)
        Me.lsttxtline.Name = "lsttxtline"
        Me.lsttxtline.Size = New System.Drawing.Size(514, 484)
        Me.lsttxtline.TabIndex = 0
        '
        'lvw
        '
        Me.lvw.AllowColumnReorder = True
        Me.lvw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvw.GridLines = True
        Me.lvw.Location = New System.Drawing.Point(0, 0)
        Me.lvw.Name = "lvw"
        Me.lvw.Size = New System.Drawing.Size(365, 484)
        Me.lvw.TabIndex = 0
        Me.lvw.UseCompatibleStateImageBehavior = False
        Me.lvw.View = System.Windows.Forms.View.Details
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'dlm2Data
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(883, 530)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "dlm2Data"
        Me.Text = "Import text file to tab delimited text file"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lsttxtline As System.Windows.Forms.ListBox
    Friend WithEvents lvw As System.Windows.Forms.ListView
    Friend WithEvents menuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlmTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlmComma As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlmSpace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlmOther As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents getVarname As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents getObs1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents getObsn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clearLines As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuOfname As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents inFname As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents delVarname As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents inCols As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents outCols As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents outRecords As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents menuSave2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
