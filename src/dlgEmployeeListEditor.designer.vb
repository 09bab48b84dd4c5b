Partial Class dlgEmployeeListEditor
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgEmployeeListEditor))
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node1")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node2")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node3")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node4")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode(ROOTNODE_NAME, New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode5, TreeNode6, TreeNode7})
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbClearScreen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeletePreset = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteAllPresets = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNavigation = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClearScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDeletePreset = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDeleteAllPresets = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkAddToGrid = New System.Windows.Forms.CheckBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.treeEmp = New System.Windows.Forms.TreeView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbNewEmployeeList = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsmiAddListIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAddListInNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbDeleteListOrNode = New System.Windows.Forms.ToolStripButton()
        Me.tsbOrganizeLists = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsmiCopySelectedLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMoveSelectedLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbEditLists = New System.Windows.Forms.ToolStripButton()
        Me.grdResults = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.Column2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEmpName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHistoryName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPreferredName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSite = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTerminated = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWorkPhone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExtRef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tsbImportEmployees = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsmiImportAllFromSearchGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportSelectedFromSearchGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImportFromList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmImportEmployees = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSearchEmployees = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbExportEmployees = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsmiCopyEmployeesTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMoveEmployeesTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiExportToSearchGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbRemoveEmployee = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmRemoveSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRemoveInGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRemoveInList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSelectEmployees = New System.Windows.Forms.ToolStripSplitButton()
        Me.tsmiSelectAllEmployees = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSelectNoEmployees = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiInvertEmployeeSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbEditEmployees = New System.Windows.Forms.ToolStripButton()
        Me.cmsEmployeeLists = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csmiNewEmployeeList = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmiAddListIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmiAddListInNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmiDeleteListOrNode = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmiOrganizeLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmiCopySelectedLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmiMoveSelectedLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmiRenameListOrCollection = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmEditLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsEmployees = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmExportEmployees = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmiCopyEmployeesTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.csmiMoveEmployeesTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.csmiExportToSearchGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRemoveEmployee = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditEmployees = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.cmsEmployeeLists.SuspendLayout()
        Me.cmsEmployees.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbClearScreen, Me.ToolStripSeparator4, Me.tsbSave, Me.tsbSaveClose, Me.tsbDeletePreset, Me.tsbDeleteAllPresets, Me.tsbClose, Me.ToolStripSeparator1, Me.tsbGridOutput, Me.tsbPrintForm})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(819, 31)
        Me.ToolStrip1.TabIndex = 255
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbClearScreen
        '
        Me.tsbClearScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearScreen.Image = CType(resources.GetObject("tsbClearScreen.Image"), System.Drawing.Image)
        Me.tsbClearScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearScreen.Name = "tsbClearScreen"
        Me.tsbClearScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbClearScreen.ToolTipText = "Clear search results - [Ctrl+F1]"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'tsbSave
        '
        Me.tsbSave.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(28, 28)
        Me.tsbSave.Text = "Save"
        Me.tsbSave.ToolTipText = "Close this Form"
        '
        'tsbSaveClose
        '
        Me.tsbSaveClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveClose.Image = CType(resources.GetObject("tsbSaveClose.Image"), System.Drawing.Image)
        Me.tsbSaveClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveClose.Name = "tsbSaveClose"
        Me.tsbSaveClose.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveClose.Text = "Save and Close"
        '
        'tsbDeletePreset
        '
        Me.tsbDeletePreset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeletePreset.Image = CType(resources.GetObject("tsbDeletePreset.Image"), System.Drawing.Image)
        Me.tsbDeletePreset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeletePreset.Name = "tsbDeletePreset"
        Me.tsbDeletePreset.Size = New System.Drawing.Size(28, 28)
        Me.tsbDeletePreset.Text = "Delete"
        Me.tsbDeletePreset.Visible = False
        '
        'tsbDeleteAllPresets
        '
        Me.tsbDeleteAllPresets.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteAllPresets.Image = CType(resources.GetObject("tsbDeleteAllPresets.Image"), System.Drawing.Image)
        Me.tsbDeleteAllPresets.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteAllPresets.Name = "tsbDeleteAllPresets"
        Me.tsbDeleteAllPresets.Size = New System.Drawing.Size(28, 28)
        Me.tsbDeleteAllPresets.Text = "ToolStripButton1"
        Me.tsbDeleteAllPresets.Visible = False
        '
        'tsbClose
        '
        Me.tsbClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(28, 28)
        Me.tsbClose.Text = "Close"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(23, 28)
        Me.tsbGridOutput.Text = "Grid Output [Shift + F11]"
        '
        'tsbPrintForm
        '
        Me.tsbPrintForm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintForm.Image = CType(resources.GetObject("tsbPrintForm.Image"), System.Drawing.Image)
        Me.tsbPrintForm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintForm.Name = "tsbPrintForm"
        Me.tsbPrintForm.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintForm.Text = "Print this Form"
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmNavigation})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(819, 24)
        Me.mnuMain.TabIndex = 254
        Me.mnuMain.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClose})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmFile.Text = "&File"
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(128, 22)
        Me.tsmClose.Text = "Close"
        Me.tsmClose.ToolTipText = "Close this Form"
        '
        'tsmNavigation
        '
        Me.tsmNavigation.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClearScreen, Me.ToolStripSeparator5, Me.tsmSave, Me.tsmSaveClose, Me.tsmDeletePreset, Me.tsmDeleteAllPresets, Me.ToolStripSeparator3, Me.tsmGridOutput, Me.tsmPrint})
        Me.tsmNavigation.Name = "tsmNavigation"
        Me.tsmNavigation.Size = New System.Drawing.Size(61, 20)
        Me.tsmNavigation.Text = "&Options"
        '
        'tsmClearScreen
        '
        Me.tsmClearScreen.Name = "tsmClearScreen"
        Me.tsmClearScreen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClearScreen.Size = New System.Drawing.Size(279, 22)
        Me.tsmClearScreen.Text = "Reset Unsaved Changes"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(276, 6)
        '
        'tsmSave
        '
        Me.tsmSave.Name = "tsmSave"
        Me.tsmSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSave.Size = New System.Drawing.Size(279, 22)
        Me.tsmSave.Text = "Save"
        Me.tsmSave.ToolTipText = "Save this Form"
        '
        'tsmSaveClose
        '
        Me.tsmSaveClose.Name = "tsmSaveClose"
        Me.tsmSaveClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmSaveClose.Size = New System.Drawing.Size(279, 22)
        Me.tsmSaveClose.Text = "Save and Close"
        Me.tsmSaveClose.ToolTipText = "Save and Close this Form"
        '
        'tsmDeletePreset
        '
        Me.tsmDeletePreset.Name = "tsmDeletePreset"
        Me.tsmDeletePreset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.tsmDeletePreset.Size = New System.Drawing.Size(279, 22)
        Me.tsmDeletePreset.Text = "Delete Selected Employee List"
        Me.tsmDeletePreset.Visible = False
        '
        'tsmDeleteAllPresets
        '
        Me.tsmDeleteAllPresets.Name = "tsmDeleteAllPresets"
        Me.tsmDeleteAllPresets.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.tsmDeleteAllPresets.Size = New System.Drawing.Size(279, 22)
        Me.tsmDeleteAllPresets.Text = "Delete All Employee Lists"
        Me.tsmDeleteAllPresets.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(276, 6)
        Me.ToolStripSeparator3.Visible = False
        '
        'tsmGridOutput
        '
        Me.tsmGridOutput.Name = "tsmGridOutput"
        Me.tsmGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmGridOutput.Size = New System.Drawing.Size(279, 22)
        Me.tsmGridOutput.Text = "Grid Output"
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(279, 22)
        Me.tsmPrint.Text = "Print.."
        Me.tsmPrint.ToolTipText = "Print this Form"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkAddToGrid)
        Me.GroupBox1.Controls.Add(Me.SplitContainer1)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 74)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(819, 441)
        Me.GroupBox1.TabIndex = 256
        Me.GroupBox1.TabStop = False
        '
        'chkAddToGrid
        '
        Me.chkAddToGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAddToGrid.AutoSize = True
        Me.chkAddToGrid.Location = New System.Drawing.Point(730, 17)
        Me.chkAddToGrid.Name = "chkAddToGrid"
        Me.chkAddToGrid.Size = New System.Drawing.Size(77, 17)
        Me.chkAddToGrid.TabIndex = 263
        Me.chkAddToGrid.Text = "Add to grid"
        Me.chkAddToGrid.UseVisualStyleBackColor = True
        Me.chkAddToGrid.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 40)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.treeEmp)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grdResults)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip3)
        Me.SplitContainer1.Size = New System.Drawing.Size(807, 395)
        Me.SplitContainer1.SplitterDistance = 325
        Me.SplitContainer1.TabIndex = 0
        '
        'treeEmp
        '
        Me.treeEmp.BackColor = System.Drawing.Color.White
        Me.treeEmp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.treeEmp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treeEmp.ForeColor = System.Drawing.Color.Black
        Me.treeEmp.FullRowSelect = True
        Me.treeEmp.HideSelection = False
        Me.treeEmp.HotTracking = True
        Me.treeEmp.Location = New System.Drawing.Point(0, 25)
        Me.treeEmp.Name = "treeEmp"
        TreeNode4.Name = "Node1"
        TreeNode4.Text = "Node1"
        TreeNode5.Name = "Node2"
        TreeNode5.Text = "Node2"
        TreeNode6.Name = "Node3"
        TreeNode6.Text = "Node3"
        TreeNode7.Name = "Node4"
        TreeNode7.Text = "Node4"
        TreeNode8.Name = "Node0"
        TreeNode8.Text = ROOTNODE_NAME
        Me.treeEmp.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode8})
        Me.treeEmp.ShowNodeToolTips = True
        Me.treeEmp.Size = New System.Drawing.Size(325, 370)
        Me.treeEmp.TabIndex = 0
        Me.treeEmp.TabStop = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNewEmployeeList, Me.tsbDeleteListOrNode, Me.tsbOrganizeLists, Me.tsbEditLists})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(325, 25)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsbNewEmployeeList
        '
        Me.tsbNewEmployeeList.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAddListIn, Me.tsmiAddListInNew})
        Me.tsbNewEmployeeList.Image = CType(resources.GetObject("tsbNewEmployeeList.Image"), System.Drawing.Image)
        Me.tsbNewEmployeeList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewEmployeeList.Name = "tsbNewEmployeeList"
        Me.tsbNewEmployeeList.Size = New System.Drawing.Size(84, 22)
        Me.tsbNewEmployeeList.Text = DEFAULT_LIST_NAME
        Me.tsbNewEmployeeList.ToolTipText = "Add New Employee List/Collection"
        '
        'tsmiAddListIn
        '
        Me.tsmiAddListIn.Name = "tsmiAddListIn"
        Me.tsmiAddListIn.Size = New System.Drawing.Size(164, 22)
        Me.tsmiAddListIn.Text = "Add in:"
        Me.tsmiAddListIn.ToolTipText = "Add a new Employee List to selected collection"
        '
        'tsmiAddListInNew
        '
        Me.tsmiAddListInNew.Name = "tsmiAddListInNew"
        Me.tsmiAddListInNew.Size = New System.Drawing.Size(164, 22)
        Me.tsmiAddListInNew.Text = "New Collection..."
        Me.tsmiAddListInNew.ToolTipText = "Add a new Employee List to a new collection"
        '
        'tsbDeleteListOrNode
        '
        Me.tsbDeleteListOrNode.Enabled = False
        Me.tsbDeleteListOrNode.Image = CType(resources.GetObject("tsbDeleteListOrNode.Image"), System.Drawing.Image)
        Me.tsbDeleteListOrNode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteListOrNode.Name = "tsbDeleteListOrNode"
        Me.tsbDeleteListOrNode.Size = New System.Drawing.Size(60, 22)
        Me.tsbDeleteListOrNode.Text = "Delete"
        Me.tsbDeleteListOrNode.ToolTipText = "Delete selected Employee List(s)/Collections(s)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'tsbOrganizeLists
        '
        Me.tsbOrganizeLists.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCopySelectedLists, Me.tsmiMoveSelectedLists})
        Me.tsbOrganizeLists.Enabled = False
        Me.tsbOrganizeLists.Image = CType(resources.GetObject("tsbOrganizeLists.Image"), System.Drawing.Image)
        Me.tsbOrganizeLists.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOrganizeLists.Name = "tsbOrganizeLists"
        Me.tsbOrganizeLists.Size = New System.Drawing.Size(86, 22)
        Me.tsbOrganizeLists.Text = "Organize"
        Me.tsbOrganizeLists.ToolTipText = "Copy/Move selected Employee List(s)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Please note that this function only applies to emplo" & _
            "yee lists, not list-collections)"
        '
        'tsmiCopySelectedLists
        '
        Me.tsmiCopySelectedLists.Name = "tsmiCopySelectedLists"
        Me.tsmiCopySelectedLists.Size = New System.Drawing.Size(121, 22)
        Me.tsmiCopySelectedLists.Text = "Copy to:"
        Me.tsmiCopySelectedLists.ToolTipText = "Copy selected Employee List(s) to another Collection."
        '
        'tsmiMoveSelectedLists
        '
        Me.tsmiMoveSelectedLists.Name = "tsmiMoveSelectedLists"
        Me.tsmiMoveSelectedLists.Size = New System.Drawing.Size(121, 22)
        Me.tsmiMoveSelectedLists.Text = "Move to:"
        Me.tsmiMoveSelectedLists.ToolTipText = "Move selected Employee List(s) to another Collection."
        '
        'tsbEditLists
        '
        Me.tsbEditLists.Image = CType(resources.GetObject("tsbEditLists.Image"), System.Drawing.Image)
        Me.tsbEditLists.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditLists.Name = "tsbEditLists"
        Me.tsbEditLists.Size = New System.Drawing.Size(47, 22)
        Me.tsbEditLists.Text = "Edit"
        Me.tsbEditLists.ToolTipText = "Edit existing Employee List(s)/Collection(s)"
        '
        'grdResults
        '
        Me.grdResults.AllowAddNew = False
        Me.grdResults.AllowUserToAddRows = False
        Me.grdResults.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdResults.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdResults.AutoTabInReadOnlyCell = False
        Me.grdResults.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdResults.ChangeCellOnRightClick = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column1, Me.colEmpName, Me.colHistoryName, Me.colPreferredName, Me.colID, Me.colG, Me.colTY, Me.colSite, Me.colBU, Me.colRC, Me.colLG, Me.colTerminated, Me.colWorkPhone, Me.colExtRef})
        Me.grdResults.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Normal
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResults.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdResults.Editable = True
        Me.grdResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdResults.FileSaveLocation = ""
        Me.grdResults.GlobalGLDSYSDistrict = Nothing
        Me.grdResults.GridBold = False
        Me.grdResults.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdResults.GrowingCombo = False
        Me.grdResults.HeaderBold = False
        Me.grdResults.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdResults.ImportAllowFixedLengthFile = False
        Me.grdResults.ImportAppendData = True
        Me.grdResults.ImportBypassRowsWithDuplicateData = False
        Me.grdResults.ImportColumns = 0
        Me.grdResults.ImportFileLocation = Nothing
        Me.grdResults.ImportFixedLengthFileFilter = ""
        Me.grdResults.ImportFixedLengthFileFilterCol = -1
        Me.grdResults.ImportMaximumRows = 10000
        Me.grdResults.ImportProcessEveryAcctLine = False
        Me.grdResults.ImportRemoveHeader = True
        Me.grdResults.ImportReturnFixedLengthFileRow = False
        Me.grdResults.InterceptTabs = True
        Me.grdResults.JustCalculateNoOfPages = False
        Me.grdResults.Location = New System.Drawing.Point(0, 25)
        Me.grdResults.Name = "grdResults"
        Me.grdResults.Persistence = False
        Me.grdResults.PresetNewAccountClassColumnWithWildCards = False
        Me.grdResults.ProcessBackTabKeyPressed = False
        Me.grdResults.RowHeadersWidth = 25
        Me.grdResults.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdResults.RowHeight = 22
        Me.grdResults.Size = New System.Drawing.Size(478, 370)
        Me.grdResults.SmartCombo = False
        Me.grdResults.TabIndex = 1
        Me.grdResults.WordWrap = True
        '
        'Column2
        '
        Me.Column2.Frozen = True
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.Visible = False
        Me.Column2.Width = 19
        '
        'Column1
        '
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "Dist"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 50
        '
        'colEmpName
        '
        Me.colEmpName.Frozen = True
        Me.colEmpName.HeaderText = "Name"
        Me.colEmpName.MinimumWidth = 10
        Me.colEmpName.Name = "colEmpName"
        Me.colEmpName.ReadOnly = True
        Me.colEmpName.Width = 150
        '
        'colHistoryName
        '
        Me.colHistoryName.Frozen = True
        Me.colHistoryName.HeaderText = "History Name"
        Me.colHistoryName.Name = "colHistoryName"
        Me.colHistoryName.ReadOnly = True
        Me.colHistoryName.Visible = False
        '
        'colPreferredName
        '
        Me.colPreferredName.Frozen = True
        Me.colPreferredName.HeaderText = "Preferred Name"
        Me.colPreferredName.Name = "colPreferredName"
        Me.colPreferredName.ReadOnly = True
        Me.colPreferredName.Visible = False
        '
        'colID
        '
        Me.colID.Frozen = True
        Me.colID.HeaderText = "ID"
        Me.colID.Name = "colID"
        Me.colID.ReadOnly = True
        Me.colID.Width = 85
        '
        'colG
        '
        Me.colG.HeaderText = "G"
        Me.colG.MaxInputLength = 6
        Me.colG.Name = "colG"
        Me.colG.ReadOnly = True
        Me.colG.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colG.Width = 30
        '
        'colTY
        '
        Me.colTY.HeaderText = "Ty"
        Me.colTY.MaxInputLength = 2
        Me.colTY.Name = "colTY"
        Me.colTY.Width = 35
        '
        'colSite
        '
        Me.colSite.HeaderText = "Site"
        Me.colSite.MaxInputLength = 4
        Me.colSite.Name = "colSite"
        Me.colSite.Width = 50
        '
        'colBU
        '
        Me.colBU.HeaderText = "BU"
        Me.colBU.MaxInputLength = 2
        Me.colBU.Name = "colBU"
        Me.colBU.Width = 35
        '
        'colRC
        '
        Me.colRC.HeaderText = "RC"
        Me.colRC.MaxInputLength = 2
        Me.colRC.Name = "colRC"
        Me.colRC.Width = 35
        '
        'colLG
        '
        Me.colLG.HeaderText = "LG"
        Me.colLG.MaxInputLength = 2
        Me.colLG.Name = "colLG"
        Me.colLG.Width = 35
        '
        'colTerminated
        '
        Me.colTerminated.HeaderText = "Terminated"
        Me.colTerminated.MaxInputLength = 10
        Me.colTerminated.Name = "colTerminated"
        '
        'colWorkPhone
        '
        Me.colWorkPhone.HeaderText = "Work Phone"
        Me.colWorkPhone.Name = "colWorkPhone"
        Me.colWorkPhone.Width = 130
        '
        'colExtRef
        '
        Me.colExtRef.HeaderText = "Ext Ref"
        Me.colExtRef.Name = "colExtRef"
        Me.colExtRef.ReadOnly = True
        Me.colExtRef.Visible = False
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbImportEmployees, Me.tsbExportEmployees, Me.tsbRemoveEmployee, Me.tsbSelectEmployees, Me.tsbEditEmployees})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(478, 25)
        Me.ToolStrip3.TabIndex = 2
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'tsbImportEmployees
        '
        Me.tsbImportEmployees.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiImportAllFromSearchGrid, Me.tsmiImportSelectedFromSearchGrid, Me.tsmiImportFromList, Me.tsmImportEmployees, Me.tsbSearchEmployees})
        Me.tsbImportEmployees.Enabled = False
        Me.tsbImportEmployees.Image = CType(resources.GetObject("tsbImportEmployees.Image"), System.Drawing.Image)
        Me.tsbImportEmployees.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbImportEmployees.Name = "tsbImportEmployees"
        Me.tsbImportEmployees.Size = New System.Drawing.Size(65, 22)
        Me.tsbImportEmployees.Text = "Load"
        Me.tsbImportEmployees.ToolTipText = "Load Employee(s) to List"
        '
        'tsmiImportAllFromSearchGrid
        '
        Me.tsmiImportAllFromSearchGrid.Name = "tsmiImportAllFromSearchGrid"
        Me.tsmiImportAllFromSearchGrid.Size = New System.Drawing.Size(264, 22)
        Me.tsmiImportAllFromSearchGrid.Tag = "All from Employee Search grid"
        Me.tsmiImportAllFromSearchGrid.Text = "All from Employee Search grid"
        Me.tsmiImportAllFromSearchGrid.ToolTipText = "Add all employee(s) from Employee Search grid  on the main screen to the current " &
    "list"
        '
        'tsmiImportSelectedFromSearchGrid
        '
        Me.tsmiImportSelectedFromSearchGrid.Name = "tsmiImportSelectedFromSearchGrid"
        Me.tsmiImportSelectedFromSearchGrid.Size = New System.Drawing.Size(264, 22)
        Me.tsmiImportSelectedFromSearchGrid.Text = "Selected from Employee Search grid"
        Me.tsmiImportSelectedFromSearchGrid.ToolTipText = "Add selected employee(s) from Employee Search grid on the main screen to the cu" &
    "rrent list"
        '
        'tsmiImportFromList
        '
        Me.tsmiImportFromList.Name = "tsmiImportFromList"
        Me.tsmiImportFromList.Size = New System.Drawing.Size(264, 22)
        Me.tsmiImportFromList.Text = "From List"
        Me.tsmiImportFromList.ToolTipText = "Add employee(s) from the selected list to the current list"
        '
        'tsmImportEmployees
        '
        Me.tsmImportEmployees.Name = "tsmImportEmployees"
        Me.tsmImportEmployees.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.tsmImportEmployees.Size = New System.Drawing.Size(264, 22)
        Me.tsmImportEmployees.Text = "From File/Clipboard..."
        Me.tsmImportEmployees.ToolTipText = "Add employees from a file or clipboard"
        '
        'tsbSearchEmployees
        '
        Me.tsbSearchEmployees.Image = CType(resources.GetObject("tsbSearchEmployees.Image"), System.Drawing.Image)
        Me.tsbSearchEmployees.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearchEmployees.Name = "tsbSearchEmployees"
        Me.tsbSearchEmployees.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.tsbSearchEmployees.Size = New System.Drawing.Size(264, 22)
        Me.tsbSearchEmployees.Text = "Search"
        Me.tsbSearchEmployees.ToolTipText = "Search..."
        '
        'tsbExportEmployees
        '
        Me.tsbExportEmployees.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCopyEmployeesTo, Me.tsmiMoveEmployeesTo, Me.ToolStripSeparator2, Me.tsmiExportToSearchGrid})
        Me.tsbExportEmployees.Enabled = False
        Me.tsbExportEmployees.Image = CType(resources.GetObject("tsbExportEmployees.Image"), System.Drawing.Image)
        Me.tsbExportEmployees.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportEmployees.Name = "tsbExportEmployees"
        Me.tsbExportEmployees.Size = New System.Drawing.Size(72, 22)
        Me.tsbExportEmployees.Text = "Export"
        Me.tsbExportEmployees.ToolTipText = "Copy/Move selected Employee(s)"
        '
        'tsmiCopyEmployeesTo
        '
        Me.tsmiCopyEmployeesTo.Name = "tsmiCopyEmployeesTo"
        Me.tsmiCopyEmployeesTo.Size = New System.Drawing.Size(241, 22)
        Me.tsmiCopyEmployeesTo.Text = "Copy to:"
        Me.tsmiCopyEmployeesTo.ToolTipText = "Copy selected employee(s) to selected Employee List"
        '
        'tsmiMoveEmployeesTo
        '
        Me.tsmiMoveEmployeesTo.Name = "tsmiMoveEmployeesTo"
        Me.tsmiMoveEmployeesTo.Size = New System.Drawing.Size(241, 22)
        Me.tsmiMoveEmployeesTo.Text = "Move to:"
        Me.tsmiMoveEmployeesTo.ToolTipText = "Move selected employee(s) to selected Employee List"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(238, 6)
        '
        'tsmiExportToSearchGrid
        '
        Me.tsmiExportToSearchGrid.Name = "tsmiExportToSearchGrid"
        Me.tsmiExportToSearchGrid.Size = New System.Drawing.Size(241, 22)
        Me.tsmiExportToSearchGrid.Text = "Export to  Employee Search grid"
        Me.tsmiExportToSearchGrid.ToolTipText = "Export selected employee(s) to Employee Search grid on the main screen"
        '
        'tsbRemoveEmployee
        '
        Me.tsbRemoveEmployee.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRemoveSelected, Me.tsmRemoveInGrid, Me.tsmRemoveInList})
        Me.tsbRemoveEmployee.Enabled = False
        Me.tsbRemoveEmployee.Image = CType(resources.GetObject("tsbRemoveEmployee.Image"), System.Drawing.Image)
        Me.tsbRemoveEmployee.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRemoveEmployee.Name = "tsbRemoveEmployee"
        Me.tsbRemoveEmployee.Size = New System.Drawing.Size(79, 22)
        Me.tsbRemoveEmployee.Text = "Remove"
        '
        'tsmRemoveSelected
        '
        Me.tsmRemoveSelected.Name = "tsmRemoveSelected"
        Me.tsmRemoveSelected.Size = New System.Drawing.Size(241, 22)
        Me.tsmRemoveSelected.Text = "Selected"
        Me.tsmRemoveSelected.ToolTipText = "Remove selected employee(s) from the currently active Employee List or the emplo" &
    "yee grid on this screen"
        '
        'tsmRemoveInGrid
        '
        Me.tsmRemoveInGrid.Name = "tsmRemoveInGrid"
        Me.tsmRemoveInGrid.Size = New System.Drawing.Size(241, 22)
        Me.tsmRemoveInGrid.Text = "Employees found in Search grid"
        Me.tsmRemoveInGrid.ToolTipText = "Remove employee(s)in the Search Grid from the currently active Employee List or " &
    "the employee grid on this screen"
        '
        'tsmRemoveInList
        '
        Me.tsmRemoveInList.Name = "tsmRemoveInList"
        Me.tsmRemoveInList.Size = New System.Drawing.Size(241, 22)
        Me.tsmRemoveInList.Text = "Employees found in List:"
        Me.tsmRemoveInList.ToolTipText = "Remove employee(s) belonging to the selected list from the currently active Empl" &
    "oyee List or the employee grid on this screen"
        '
        'tsbSelectEmployees
        '
        Me.tsbSelectEmployees.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSelectAllEmployees, Me.tsmiSelectNoEmployees, Me.tsmiInvertEmployeeSelection})
        Me.tsbSelectEmployees.Enabled = False
        Me.tsbSelectEmployees.Image = CType(resources.GetObject("tsbSelectEmployees.Image"), System.Drawing.Image)
        Me.tsbSelectEmployees.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSelectEmployees.Name = "tsbSelectEmployees"
        Me.tsbSelectEmployees.Size = New System.Drawing.Size(70, 22)
        Me.tsbSelectEmployees.Text = "Select"
        Me.tsbSelectEmployees.ToolTipText = "Select Employee(s) from grid"
        '
        'tsmiSelectAllEmployees
        '
        Me.tsmiSelectAllEmployees.Name = "tsmiSelectAllEmployees"
        Me.tsmiSelectAllEmployees.Size = New System.Drawing.Size(104, 22)
        Me.tsmiSelectAllEmployees.Text = "All"
        Me.tsmiSelectAllEmployees.ToolTipText = "Select all employee(s) in the grid underneath"
        '
        'tsmiSelectNoEmployees
        '
        Me.tsmiSelectNoEmployees.Name = "tsmiSelectNoEmployees"
        Me.tsmiSelectNoEmployees.Size = New System.Drawing.Size(104, 22)
        Me.tsmiSelectNoEmployees.Text = "None"
        Me.tsmiSelectNoEmployees.ToolTipText = "Deselect all employee(s) in the grid underneath"
        '
        'tsmiInvertEmployeeSelection
        '
        Me.tsmiInvertEmployeeSelection.Name = "tsmiInvertEmployeeSelection"
        Me.tsmiInvertEmployeeSelection.Size = New System.Drawing.Size(104, 22)
        Me.tsmiInvertEmployeeSelection.Text = "Invert"
        Me.tsmiInvertEmployeeSelection.ToolTipText = "Invert the current selection in the grid underneath"
        '
        'tsbEditEmployees
        '
        Me.tsbEditEmployees.Enabled = False
        Me.tsbEditEmployees.Image = CType(resources.GetObject("tsbEditEmployees.Image"), System.Drawing.Image)
        Me.tsbEditEmployees.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditEmployees.Name = "tsbEditEmployees"
        Me.tsbEditEmployees.Size = New System.Drawing.Size(47, 22)
        Me.tsbEditEmployees.Text = "Edit"
        Me.tsbEditEmployees.ToolTipText = "Turn on Edit Mode"
        '
        'cmsEmployeeLists
        '
        Me.cmsEmployeeLists.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csmiNewEmployeeList, Me.csmiDeleteListOrNode, Me.csmiOrganizeLists, Me.csmiRenameListOrCollection, Me.csmEditLists})
        Me.cmsEmployeeLists.Name = "cmsFavourites"
        Me.cmsEmployeeLists.Size = New System.Drawing.Size(122, 114)
        '
        'csmiNewEmployeeList
        '
        Me.csmiNewEmployeeList.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csmiAddListIn, Me.csmiAddListInNew})
        Me.csmiNewEmployeeList.Name = "csmiNewEmployeeList"
        Me.csmiNewEmployeeList.Size = New System.Drawing.Size(121, 22)
        Me.csmiNewEmployeeList.Text = DEFAULT_LIST_NAME
        Me.csmiNewEmployeeList.ToolTipText = "Add New Employee List/Collection"
        '
        'csmiAddListIn
        '
        Me.csmiAddListIn.Name = "csmiAddListIn"
        Me.csmiAddListIn.Size = New System.Drawing.Size(164, 22)
        Me.csmiAddListIn.Text = "Add in:"
        Me.csmiAddListIn.ToolTipText = "Add a new Employee List to selected collection"
        '
        'csmiAddListInNew
        '
        Me.csmiAddListInNew.Name = "csmiAddListInNew"
        Me.csmiAddListInNew.Size = New System.Drawing.Size(164, 22)
        Me.csmiAddListInNew.Text = "New Collection..."
        Me.csmiAddListInNew.ToolTipText = "Add a new Employee List to a new collection"
        '
        'csmiDeleteListOrNode
        '
        Me.csmiDeleteListOrNode.Name = "csmiDeleteListOrNode"
        Me.csmiDeleteListOrNode.Size = New System.Drawing.Size(121, 22)
        Me.csmiDeleteListOrNode.Text = "Delete"
        Me.csmiDeleteListOrNode.ToolTipText = "Delete selected Employee List(s)/Collection(s)"
        '
        'csmiOrganizeLists
        '
        Me.csmiOrganizeLists.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csmiCopySelectedLists, Me.csmiMoveSelectedLists})
        Me.csmiOrganizeLists.Name = "csmiOrganizeLists"
        Me.csmiOrganizeLists.Size = New System.Drawing.Size(121, 22)
        Me.csmiOrganizeLists.Text = "Organize"
        Me.csmiOrganizeLists.ToolTipText = "Copy/Move selected Employee List(s)"
        '
        'csmiCopySelectedLists
        '
        Me.csmiCopySelectedLists.Name = "csmiCopySelectedLists"
        Me.csmiCopySelectedLists.Size = New System.Drawing.Size(121, 22)
        Me.csmiCopySelectedLists.Text = "Copy to:"
        Me.csmiCopySelectedLists.ToolTipText = "Copy selected Employee List(s) to another Collection"
        '
        'csmiMoveSelectedLists
        '
        Me.csmiMoveSelectedLists.Name = "csmiMoveSelectedLists"
        Me.csmiMoveSelectedLists.Size = New System.Drawing.Size(121, 22)
        Me.csmiMoveSelectedLists.Text = "Move to:"
        Me.csmiMoveSelectedLists.ToolTipText = "Move selected Employee List(s) to another Collection"
        '
        'csmiRenameListOrCollection
        '
        Me.csmiRenameListOrCollection.Name = "csmiRenameListOrCollection"
        Me.csmiRenameListOrCollection.Size = New System.Drawing.Size(121, 22)
        Me.csmiRenameListOrCollection.Text = "Rename"
        '
        'csmEditLists
        '
        Me.csmEditLists.Name = "csmEditLists"
        Me.csmEditLists.Size = New System.Drawing.Size(121, 22)
        Me.csmEditLists.Text = "Edit"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "Dist"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Frozen = True
        Me.DataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 10
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 150
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.Frozen = True
        Me.DataGridViewTextBoxColumn3.HeaderText = "History Name"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Preferred Name"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.Frozen = True
        Me.DataGridViewTextBoxColumn5.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 85
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "G"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 6
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 30
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Ty"
        Me.DataGridViewTextBoxColumn7.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 35
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Site"
        Me.DataGridViewTextBoxColumn8.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 50
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "BU"
        Me.DataGridViewTextBoxColumn9.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 35
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "RC"
        Me.DataGridViewTextBoxColumn10.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 35
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "LG"
        Me.DataGridViewTextBoxColumn11.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 35
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Terminated"
        Me.DataGridViewTextBoxColumn12.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Work Phone"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 130
        '
        'cmsEmployees
        '
        Me.cmsEmployees.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmExportEmployees, Me.tsmRemoveEmployee, Me.tsmEditEmployees})
        Me.cmsEmployees.Name = "cmsFavourites"
        Me.cmsEmployees.Size = New System.Drawing.Size(118, 70)
        '
        'tsmExportEmployees
        '
        Me.tsmExportEmployees.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csmiCopyEmployeesTo, Me.csmiMoveEmployeesTo, Me.ToolStripSeparator6, Me.csmiExportToSearchGrid})
        Me.tsmExportEmployees.Enabled = False
        Me.tsmExportEmployees.Name = "tsmExportEmployees"
        Me.tsmExportEmployees.Size = New System.Drawing.Size(117, 22)
        Me.tsmExportEmployees.Text = "Export"
        Me.tsmExportEmployees.ToolTipText = "Copy/Move Highlighted Employee"
        '
        'csmiCopyEmployeesTo
        '
        Me.csmiCopyEmployeesTo.Name = "csmiCopyEmployeesTo"
        Me.csmiCopyEmployeesTo.Size = New System.Drawing.Size(241, 22)
        Me.csmiCopyEmployeesTo.Text = "Copy to:"
        Me.csmiCopyEmployeesTo.ToolTipText = "Copy highlighted employee to selected Employee List"
        '
        'csmiMoveEmployeesTo
        '
        Me.csmiMoveEmployeesTo.Name = "csmiMoveEmployeesTo"
        Me.csmiMoveEmployeesTo.Size = New System.Drawing.Size(241, 22)
        Me.csmiMoveEmployeesTo.Text = "Move to:"
        Me.csmiMoveEmployeesTo.ToolTipText = "Move highlighted employee to selected Employee List"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(238, 6)
        '
        'csmiExportToSearchGrid
        '
        Me.csmiExportToSearchGrid.Name = "csmiExportToSearchGrid"
        Me.csmiExportToSearchGrid.Size = New System.Drawing.Size(241, 22)
        Me.csmiExportToSearchGrid.Text = "Export to  Employee Search grid"
        Me.csmiExportToSearchGrid.ToolTipText = "Export highlighted employee to Employee Search grid on the main screen"
        '
        'tsmRemoveEmployee
        '
        Me.tsmRemoveEmployee.Enabled = False
        Me.tsmRemoveEmployee.Name = "tsmRemoveEmployee"
        Me.tsmRemoveEmployee.Size = New System.Drawing.Size(117, 22)
        Me.tsmRemoveEmployee.Text = "Remove"
        Me.tsmRemoveEmployee.ToolTipText = "Remove selected employee(s) from the currently active Employee List or the emplo" &
    "yee grid on this screen"
        '
        'tsmEditEmployees
        '
        Me.tsmEditEmployees.Name = "tsmEditEmployees"
        Me.tsmEditEmployees.Size = New System.Drawing.Size(117, 22)
        Me.tsmEditEmployees.Text = "Edit"
        Me.tsmEditEmployees.ToolTipText = "Turn on Edit Mode"
        Me.tsmEditEmployees.Visible = False
        '
        'dlgEmployeeListEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(819, 546)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.DoubleBuffered = True
        Me.Name = "dlgEmployeeListEditor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Employee List Editor"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.cmsEmployeeLists.ResumeLayout(False)
        Me.cmsEmployees.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
