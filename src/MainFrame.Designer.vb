Partial Class MainFrame
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Project")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Selected variables")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("All variables")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Data", New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode3})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrame))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.menuProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuData = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuVariable = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuAnalyze = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuStatistics = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.expandAll_trvw = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statusMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.trvw = New System.Windows.Forms.TreeView()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.project_grp = New System.Windows.Forms.GroupBox()
        Me.btncleanproject = New System.Windows.Forms.Button()
        Me.lblsaved = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtssdname = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnSaveChange = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtlastdate = New System.Windows.Forms.TextBox()
        Me.lbllastdate = New System.Windows.Forms.Label()
        Me.txtnvar = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtnobs = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtdstname = New System.Windows.Forms.TextBox()
        Me.txtssdpath = New System.Windows.Forms.TextBox()
        Me.lbldstfname = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtwkpath = New System.Windows.Forms.TextBox()
        Me.lblwkpath = New System.Windows.Forms.Label()
        Me.txtprojdesp = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtprojname = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.wbr = New System.Windows.Forms.WebBrowser()
        Me.txtview = New System.Windows.Forms.TextBox()
        Me.wb = New System.Windows.Forms.WebBrowser()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.AutomaticDesignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopulationSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.project_grp.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuProject, Me.menuData, Me.menuVariable, Me.menuAnalyze, Me.menuStatistics, Me.menuTools, Me.menuHelp})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1091, 28)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'menuProject
        '
        Me.menuProject.Name = "menuProject"
        Me.menuProject.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.menuProject.Size = New System.Drawing.Size(67, 24)
        Me.menuProject.Text = "&Project"
        '
        'menuData
        '
        Me.menuData.Name = "menuData"
        Me.menuData.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.menuData.Size = New System.Drawing.Size(53, 24)
        Me.menuData.Text = "&Data"
        '
        'menuVariable
        '
        Me.menuVariable.Name = "menuVariable"
        Me.menuVariable.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.menuVariable.Size = New System.Drawing.Size(75, 24)
        Me.menuVariable.Text = "&Variable"
        '
        'menuAnalyze
        '
        Me.menuAnalyze.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.menuAnalyze.Name = "menuAnalyze"
        Me.menuAnalyze.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.menuAnalyze.Size = New System.Drawing.Size(74, 24)
        Me.menuAnalyze.Text = "&Analysis"
        '
        'menuStatistics
        '
        Me.menuStatistics.Name = "menuStatistics"
        Me.menuStatistics.Size = New System.Drawing.Size(79, 24)
        Me.menuStatistics.Text = "&Statistics"
        '
        'menuTools
        '
        Me.menuTools.Name = "menuTools"
        Me.menuTools.Size = New System.Drawing.Size(56, 24)
        Me.menuTools.Text = "&Tools"
        '
        'menuHelp
        '
        Me.menuHelp.Name = "menuHelp"
        Me.menuHelp.Size = New System.Drawing.Size(53, 24)
        Me.menuHelp.Text = "&Help"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.expandAll_trvw, Me.statusMessage})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 672)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1091, 25)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'expandAll_trvw
        '
        Me.expandAll_trvw.AutoSize = False
        Me.expandAll_trvw.ForeColor = System.Drawing.Color.Blue
        Me.expandAll_trvw.Name = "expandAll_trvw"
        Me.expandAll_trvw.Size = New System.Drawing.Size(54, 20)
        Me.expandAll_trvw.Text = "Expand All"
        Me.expandAll_trvw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statusMessage
        '
        Me.statusMessage.Name = "statusMessage"
        Me.statusMessage.Size = New System.Drawing.Size(49, 20)
        Me.statusMessage.Text = "Status"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 28)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.trvw)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1091, 644)
        Me.SplitContainer1.SplitterDistance = 184
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 0
        '
        'trvw
        '
        Me.trvw.AllowDrop = True
        Me.trvw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvw.HideSelection = False
        Me.trvw.Indent = 18
        Me.trvw.Location = New System.Drawing.Point(0, 0)
        Me.trvw.Margin = New System.Windows.Forms.Padding(2)
        Me.trvw.Name = "trvw"
        TreeNode1.Name = "Project"
        TreeNode1.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode1.Text = "Project"
        TreeNode2.Name = "selectedVariables"
        TreeNode2.Text = "Selected variables"
        TreeNode3.Name = "allvariables"
        TreeNode3.Text = "All variables"
        TreeNode4.Name = "Variables"
        TreeNode4.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode4.Text = "Data"
        Me.trvw.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode4})
        Me.trvw.ShowNodeToolTips = True
        Me.trvw.Size = New System.Drawing.Size(184, 644)
        Me.trvw.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.AutoScroll = True
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer2.Panel1.Controls.Add(Me.project_grp)
        Me.SplitContainer2.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.AutoScroll = True
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer2.Panel2.Controls.Add(Me.wbr)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtview)
        Me.SplitContainer2.Panel2.Controls.Add(Me.wb)
        Me.SplitContainer2.Size = New System.Drawing.Size(904, 644)
        Me.SplitContainer2.SplitterDistance = 673
        Me.SplitContainer2.SplitterWidth = 3
        Me.SplitContainer2.TabIndex = 0
        '
        'project_grp
        '
        Me.project_grp.Controls.Add(Me.btncleanproject)
        Me.project_grp.Controls.Add(Me.lblsaved)
        Me.project_grp.Controls.Add(Me.Label9)
        Me.project_grp.Controls.Add(Me.txtssdname)
        Me.project_grp.Controls.Add(Me.Label8)
        Me.project_grp.Controls.Add(Me.btnSaveChange)
        Me.project_grp.Controls.Add(Me.Label7)
        Me.project_grp.Controls.Add(Me.txtlastdate)
        Me.project_grp.Controls.Add(Me.lbllastdate)
        Me.project_grp.Controls.Add(Me.txtnvar)
        Me.project_grp.Controls.Add(Me.Label6)
        Me.project_grp.Controls.Add(Me.txtnobs)
        Me.project_grp.Controls.Add(Me.Label5)
        Me.project_grp.Controls.Add(Me.txtdstname)
        Me.project_grp.Controls.Add(Me.txtssdpath)
        Me.project_grp.Controls.Add(Me.lbldstfname)
        Me.project_grp.Controls.Add(Me.Label4)
        Me.project_grp.Controls.Add(Me.txtwkpath)
        Me.project_grp.Controls.Add(Me.lblwkpath)
        Me.project_grp.Controls.Add(Me.txtprojdesp)
        Me.project_grp.Controls.Add(Me.Label2)
        Me.project_grp.Controls.Add(Me.txtprojname)
        Me.project_grp.Controls.Add(Me.Label1)
        Me.project_grp.Location = New System.Drawing.Point(2, 2)
        Me.project_grp.Margin = New System.Windows.Forms.Padding(2)
        Me.project_grp.Name = "project_grp"
        Me.project_grp.Padding = New System.Windows.Forms.Padding(2)
        Me.project_grp.Size = New System.Drawing.Size(569, 640)
        Me.project_grp.TabIndex = 0
        Me.project_grp.TabStop = False
        Me.project_grp.Text = "Project information"
        '
        'btncleanproject
        '
        Me.btncleanproject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncleanproject.Location = New System.Drawing.Point(371, 204)
        Me.btncleanproject.Name = "btncleanproject"
        Me.btncleanproject.Size = New System.Drawing.Size(143, 24)
        Me.btncleanproject.TabIndex = 168
        Me.btncleanproject.Text = "Clean Project Directory"
        Me.btncleanproject.UseVisualStyleBackColor = True
        '
        'lblsaved
        '
        Me.lblsaved.AutoSize = True
        Me.lblsaved.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsaved.ForeColor = System.Drawing.Color.Red
        Me.lblsaved.Location = New System.Drawing.Point(403, 18)
        Me.lblsaved.Name = "lblsaved"
        Me.lblsaved.Size = New System.Drawing.Size(106, 17)
        Me.lblsaved.TabIndex = 135
        Me.lblsaved.Text = "Changes saved"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(201, 478)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 17)
        Me.Label9.TabIndex = 134
        Me.Label9.Text = ".sas7bdat"
        '
        'txtssdname
        '
        Me.txtssdname.Location = New System.Drawing.Point(27, 475)
        Me.txtssdname.Name = "txtssdname"
        Me.txtssdname.ReadOnly = True
        Me.txtssdname.Size = New System.Drawing.Size(168, 23)
        Me.txtssdname.TabIndex = 7
        Me.txtssdname.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(27, 459)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(143, 17)
        Me.Label8.TabIndex = 132
        Me.Label8.Text = "SAS Dataset name"
        '
        'btnSaveChange
        '
        Me.btnSaveChange.Location = New System.Drawing.Point(372, 51)
        Me.btnSaveChange.Name = "btnSaveChange"
        Me.btnSaveChange.Size = New System.Drawing.Size(142, 32)
        Me.btnSaveChange.TabIndex = 2
        Me.btnSaveChange.Text = "Save the Changes"
        Me.btnSaveChange.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(388, 606)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(121, 17)
        Me.Label7.TabIndex = 130
        Me.Label7.Text = "* Can be changed"
        '
        'txtlastdate
        '
        Me.txtlastdate.Location = New System.Drawing.Point(161, 547)
        Me.txtlastdate.Name = "txtlastdate"
        Me.txtlastdate.ReadOnly = True
        Me.txtlastdate.Size = New System.Drawing.Size(353, 23)
        Me.txtlastdate.TabIndex = 10
        '
        'lbllastdate
        '
        Me.lbllastdate.AutoSize = True
        Me.lbllastdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllastdate.Location = New System.Drawing.Point(24, 550)
        Me.lbllastdate.Name = "lbllastdate"
        Me.lbllastdate.Size = New System.Drawing.Size(136, 17)
        Me.lbllastdate.TabIndex = 128
        Me.lbllastdate.Text = "Last access date:"
        '
        'txtnvar
        '
        Me.txtnvar.Location = New System.Drawing.Point(420, 475)
        Me.txtnvar.Name = "txtnvar"
        Me.txtnvar.ReadOnly = True
        Me.txtnvar.Size = New System.Drawing.Size(94, 23)
        Me.txtnvar.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(417, 459)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 17)
        Me.Label6.TabIndex = 126
        Me.Label6.Text = "# Variables:"
        '
        'txtnobs
        '
        Me.txtnobs.Location = New System.Drawing.Point(308, 475)
        Me.txtnobs.Name = "txtnobs"
        Me.txtnobs.ReadOnly = True
        Me.txtnobs.Size = New System.Drawing.Size(94, 23)
        Me.txtnobs.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(305, 459)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 17)
        Me.Label5.TabIndex = 124
        Me.Label5.Text = "# Observations:"
        '
        'txtdstname
        '
        Me.txtdstname.Location = New System.Drawing.Point(27, 333)
        Me.txtdstname.Name = "txtdstname"
        Me.txtdstname.ReadOnly = True
        Me.txtdstname.Size = New System.Drawing.Size(487, 23)
        Me.txtdstname.TabIndex = 5
        '
        'txtssdpath
        '
        Me.txtssdpath.BackColor = System.Drawing.SystemColors.Control
        Me.txtssdpath.Location = New System.Drawing.Point(27, 401)
        Me.txtssdpath.Name = "txtssdpath"
        Me.txtssdpath.Size = New System.Drawing.Size(487, 23)
        Me.txtssdpath.TabIndex = 6
        '
        'lbldstfname
        '
        Me.lbldstfname.AutoSize = True
        Me.lbldstfname.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldstfname.Location = New System.Drawing.Point(27, 315)
        Me.lbldstfname.Name = "lbldstfname"
        Me.lbldstfname.Size = New System.Drawing.Size(340, 17)
        Me.lbldstfname.TabIndex = 121
        Me.lbldstfname.Text = "SAS dataset data distribution file name (.dst):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(27, 383)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(259, 17)
        Me.Label4.TabIndex = 120
        Me.Label4.Text = "SAS dataset (.sas7bdat) directory:"
        '
        'txtwkpath
        '
        Me.txtwkpath.Location = New System.Drawing.Point(28, 232)
        Me.txtwkpath.Name = "txtwkpath"
        Me.txtwkpath.ReadOnly = True
        Me.txtwkpath.Size = New System.Drawing.Size(486, 23)
        Me.txtwkpath.TabIndex = 4
        '
        'lblwkpath
        '
        Me.lblwkpath.AutoSize = True
        Me.lblwkpath.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwkpath.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblwkpath.Location = New System.Drawing.Point(28, 215)
        Me.lblwkpath.Name = "lblwkpath"
        Me.lblwkpath.Size = New System.Drawing.Size(141, 17)
        Me.lblwkpath.TabIndex = 119
        Me.lblwkpath.Text = "Working directory:"
        '
        'txtprojdesp
        '
        Me.txtprojdesp.Location = New System.Drawing.Point(26, 127)
        Me.txtprojdesp.Multiline = True
        Me.txtprojdesp.Name = "txtprojdesp"
        Me.txtprojdesp.Size = New System.Drawing.Size(486, 27)
        Me.txtprojdesp.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(27, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(155, 17)
        Me.Label2.TabIndex = 116
        Me.Label2.Text = "*Project description:"
        '
        'txtprojname
        '
        Me.txtprojname.Location = New System.Drawing.Point(27, 60)
        Me.txtprojname.Name = "txtprojname"
        Me.txtprojname.Size = New System.Drawing.Size(156, 23)
        Me.txtprojname.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 17)
        Me.Label1.TabIndex = 114
        Me.Label1.Text = "*Project name:"
        '
        'wbr
        '
        Me.wbr.Location = New System.Drawing.Point(22, 293)
        Me.wbr.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbr.Name = "wbr"
        Me.wbr.Size = New System.Drawing.Size(138, 65)
        Me.wbr.TabIndex = 4
        Me.wbr.Visible = False
        '
        'txtview
        '
        Me.txtview.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtview.Location = New System.Drawing.Point(3, 493)
        Me.txtview.Multiline = True
        Me.txtview.Name = "txtview"
        Me.txtview.ReadOnly = True
        Me.txtview.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtview.Size = New System.Drawing.Size(152, 93)
        Me.txtview.TabIndex = 1
        '
        'wb
        '
        Me.wb.Location = New System.Drawing.Point(-2, 39)
        Me.wb.MinimumSize = New System.Drawing.Size(20, 22)
        Me.wb.Name = "wb"
        Me.wb.Size = New System.Drawing.Size(170, 82)
        Me.wb.TabIndex = 0
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'AutomaticDesignToolStripMenuItem
        '
        Me.AutomaticDesignToolStripMenuItem.Name = "AutomaticDesignToolStripMenuItem"
        Me.AutomaticDesignToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.AutomaticDesignToolStripMenuItem.Text = "Automatic Design"
        '
        'PopulationSelectionToolStripMenuItem
        '
        Me.PopulationSelectionToolStripMenuItem.Name = "PopulationSelectionToolStripMenuItem"
        Me.PopulationSelectionToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.PopulationSelectionToolStripMenuItem.Text = "Population Selection"
        '
        'MainFrame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1091, 697)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MainFrame"
        Me.Text = "Empower(S): Simple & Powerful  Statistical Data Analyzer"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.project_grp.ResumeLayout(False)
        Me.project_grp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents menuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents statusMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents menuVariable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents trvw As System.Windows.Forms.TreeView
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents project_grp As System.Windows.Forms.GroupBox
    Friend WithEvents txtdstname As System.Windows.Forms.TextBox
End Class
