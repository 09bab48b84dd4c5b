Partial Class frmCARTSUB
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCARTSUB))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGetRecords = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDeleteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSaveClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbGetRecords = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDeleteRow = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.qlOtherSubDists = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlOtherSubDistsTitle = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.grpTotals = New System.Windows.Forms.GroupBox()
        Me.qlOthers = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlSubKeyComments = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel10 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlSubKeyCommentsLabel = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbGrossAll = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbHoursAll = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbDaysAll = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbGrossThis = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbHoursThis = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbDaysThis = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel7 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qgSubs = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colSequence = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2Column()
        Me.colRS = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colAC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUnits = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGross = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tscmEditRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscmAddRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscmDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscmDeleteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.qcboGender = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnSSN = New System.Windows.Forms.Button()
        Me.lblSSNCaption = New System.Windows.Forms.Label()
        Me.qtxtEmpType = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtRetireName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtDistrict = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblRetSys = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRotate = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip_MessagePanel = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsMessagePanel_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMessagePanel_Clear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpTotals.SuspendLayout()
        CType(Me.qgSubs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip_MessagePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(864, 24)
        Me.mnuMain.TabIndex = 1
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
        Me.tsmClose.ShortcutKeyDisplayString = "F12"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(128, 22)
        Me.tsmClose.Text = "Close"
        Me.tsmClose.ToolTipText = "Close this Form"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSaveClose, Me.tsmSave, Me.tsmGetRecords, Me.ToolStripSeparator4, Me.tsmDeleteRow, Me.tsmDeleteAll, Me.ToolStripSeparator3, Me.tsmFirst, Me.tsmPrevious, Me.tsmNext, Me.tsmLast, Me.ToolStripSeparator6, Me.tsmPrint, Me.tsmGridOutput})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSaveClose
        '
        Me.tsmSaveClose.Name = "tsmSaveClose"
        Me.tsmSaveClose.ShortcutKeyDisplayString = "F2"
        Me.tsmSaveClose.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmSaveClose.Size = New System.Drawing.Size(243, 22)
        Me.tsmSaveClose.Text = "Save and Return"
        Me.tsmSaveClose.ToolTipText = "Save and Close this Form"
        '
        'tsmSave
        '
        Me.tsmSave.Name = "tsmSave"
        Me.tsmSave.ShortcutKeyDisplayString = "F9"
        Me.tsmSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSave.Size = New System.Drawing.Size(243, 22)
        Me.tsmSave.Text = "Save and Stay"
        Me.tsmSave.ToolTipText = "Save this Form"
        '
        'tsmGetRecords
        '
        Me.tsmGetRecords.Name = "tsmGetRecords"
        Me.tsmGetRecords.ShortcutKeyDisplayString = "F3"
        Me.tsmGetRecords.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmGetRecords.Size = New System.Drawing.Size(243, 22)
        Me.tsmGetRecords.Text = "Refresh"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(240, 6)
        '
        'tsmDeleteRow
        '
        Me.tsmDeleteRow.Name = "tsmDeleteRow"
        Me.tsmDeleteRow.ShortcutKeyDisplayString = "Ctrl+F8"
        Me.tsmDeleteRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDeleteRow.Size = New System.Drawing.Size(243, 22)
        Me.tsmDeleteRow.Text = "Remove Selected Row"
        '
        'tsmDeleteAll
        '
        Me.tsmDeleteAll.Name = "tsmDeleteAll"
        Me.tsmDeleteAll.ShortcutKeyDisplayString = "Ctrl+Shift+F8"
        Me.tsmDeleteAll.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDeleteAll.Size = New System.Drawing.Size(243, 22)
        Me.tsmDeleteAll.Text = "Remove All Rows"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(240, 6)
        '
        'tsmFirst
        '
        Me.tsmFirst.Name = "tsmFirst"
        Me.tsmFirst.ShortcutKeyDisplayString = "Shift+F5"
        Me.tsmFirst.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.tsmFirst.Size = New System.Drawing.Size(243, 22)
        Me.tsmFirst.Text = "First Employee"
        Me.tsmFirst.ToolTipText = "First Employee"
        '
        'tsmPrevious
        '
        Me.tsmPrevious.AutoToolTip = True
        Me.tsmPrevious.Name = "tsmPrevious"
        Me.tsmPrevious.ShortcutKeyDisplayString = "F5"
        Me.tsmPrevious.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmPrevious.Size = New System.Drawing.Size(243, 22)
        Me.tsmPrevious.Text = "Previous Employee"
        '
        'tsmNext
        '
        Me.tsmNext.AutoToolTip = True
        Me.tsmNext.Name = "tsmNext"
        Me.tsmNext.ShortcutKeyDisplayString = "F6"
        Me.tsmNext.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.tsmNext.Size = New System.Drawing.Size(243, 22)
        Me.tsmNext.Text = "Next Employee"
        '
        'tsmLast
        '
        Me.tsmLast.AutoToolTip = True
        Me.tsmLast.Name = "tsmLast"
        Me.tsmLast.ShortcutKeyDisplayString = "Shift+F6"
        Me.tsmLast.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmLast.Size = New System.Drawing.Size(243, 22)
        Me.tsmLast.Text = "Last Employee"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(240, 6)
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeyDisplayString = "F11"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(243, 22)
        Me.tsmPrint.Text = "Print.."
        Me.tsmPrint.ToolTipText = "Print this Form"
        '
        'tsmGridOutput
        '
        Me.tsmGridOutput.Name = "tsmGridOutput"
        Me.tsmGridOutput.ShortcutKeyDisplayString = "Shift+F11"
        Me.tsmGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmGridOutput.Size = New System.Drawing.Size(243, 22)
        Me.tsmGridOutput.Text = "Grid Output"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveClose, Me.tsbSave, Me.tsbClose, Me.tsbGetRecords, Me.ToolStripSeparator5, Me.tsbDeleteRow, Me.tsbDeleteAll, Me.ToolStripSeparator7, Me.tsbFirst, Me.tsbPrevious, Me.tsbNext, Me.tsbLast, Me.ToolStripSeparator8, Me.tsbPrintForm, Me.tsbGridOutput})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(864, 31)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbSaveClose
        '
        Me.tsbSaveClose.Image = CType(resources.GetObject("tsbSaveClose.Image"), System.Drawing.Image)
        Me.tsbSaveClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveClose.Name = "tsbSaveClose"
        Me.tsbSaveClose.Size = New System.Drawing.Size(120, 28)
        Me.tsbSaveClose.Text = "Save and Return"
        '
        'tsbSave
        '
        Me.tsbSave.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(107, 28)
        Me.tsbSave.Text = "Save and Stay"
        Me.tsbSave.ToolTipText = "Close this Form"
        '
        'tsbClose
        '
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(64, 28)
        Me.tsbClose.Text = "Close"
        '
        'tsbGetRecords
        '
        Me.tsbGetRecords.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGetRecords.Image = CType(resources.GetObject("tsbGetRecords.Image"), System.Drawing.Image)
        Me.tsbGetRecords.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGetRecords.Name = "tsbGetRecords"
        Me.tsbGetRecords.Size = New System.Drawing.Size(28, 28)
        Me.tsbGetRecords.Text = "ToolStripButton1"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'tsbDeleteRow
        '
        Me.tsbDeleteRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteRow.Image = CType(resources.GetObject("tsbDeleteRow.Image"), System.Drawing.Image)
        Me.tsbDeleteRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteRow.Name = "tsbDeleteRow"
        Me.tsbDeleteRow.Size = New System.Drawing.Size(28, 28)
        Me.tsbDeleteRow.Text = "ToolStripButton3"
        '
        'tsbDeleteAll
        '
        Me.tsbDeleteAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteAll.Image = CType(resources.GetObject("tsbDeleteAll.Image"), System.Drawing.Image)
        Me.tsbDeleteAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteAll.Name = "tsbDeleteAll"
        Me.tsbDeleteAll.Size = New System.Drawing.Size(28, 28)
        Me.tsbDeleteAll.Text = "ToolStripButton1"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 31)
        '
        'tsbFirst
        '
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFirst.Image = CType(resources.GetObject("tsbFirst.Image"), System.Drawing.Image)
        Me.tsbFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFirst.Name = "tsbFirst"
        Me.tsbFirst.Size = New System.Drawing.Size(28, 28)
        Me.tsbFirst.ToolTipText = "First Record"
        '
        'tsbPrevious
        '
        Me.tsbPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrevious.Image = CType(resources.GetObject("tsbPrevious.Image"), System.Drawing.Image)
        Me.tsbPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrevious.Name = "tsbPrevious"
        Me.tsbPrevious.Size = New System.Drawing.Size(28, 28)
        '
        'tsbNext
        '
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNext.Image = CType(resources.GetObject("tsbNext.Image"), System.Drawing.Image)
        Me.tsbNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNext.Name = "tsbNext"
        Me.tsbNext.Size = New System.Drawing.Size(28, 28)
        Me.tsbNext.Text = "ToolStripButton3"
        '
        'tsbLast
        '
        Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLast.Image = CType(resources.GetObject("tsbLast.Image"), System.Drawing.Image)
        Me.tsbLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLast.Name = "tsbLast"
        Me.tsbLast.Size = New System.Drawing.Size(28, 28)
        Me.tsbLast.Text = "ToolStripButton4"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 31)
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
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.Image = CType(resources.GetObject("tsbGridOutput.Image"), System.Drawing.Image)
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(28, 28)
        Me.tsbGridOutput.Text = "ToolStripButton1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.qlOtherSubDists)
        Me.GroupBox1.Controls.Add(Me.qlOtherSubDistsTitle)
        Me.GroupBox1.Controls.Add(Me.grpTotals)
        Me.GroupBox1.Controls.Add(Me.qgSubs)
        Me.GroupBox1.Controls.Add(Me.qcboGender)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.btnSSN)
        Me.GroupBox1.Controls.Add(Me.lblSSNCaption)
        Me.GroupBox1.Controls.Add(Me.qtxtEmpType)
        Me.GroupBox1.Controls.Add(Me.qtxtRetireName)
        Me.GroupBox1.Controls.Add(Me.qtxtDistrict)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lblRetSys)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 79)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(847, 430)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'qlOtherSubDists
        '
        Me.qlOtherSubDists.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qlOtherSubDists.AutoSize = True
        Me.qlOtherSubDists.BorderColor = System.Drawing.Color.Blue
        Me.qlOtherSubDists.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlOtherSubDists.BorderWidth = CType(1.3!, Single)
        Me.qlOtherSubDists.Location = New System.Drawing.Point(105, 276)
        Me.qlOtherSubDists.Name = "qlOtherSubDists"
        Me.qlOtherSubDists.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlOtherSubDists.Size = New System.Drawing.Size(83, 13)
        Me.qlOtherSubDists.TabIndex = 13
        Me.qlOtherSubDists.Text = "qlOtherSubDists"
        Me.qlOtherSubDists.WillDrawBorder = True
        '
        'qlOtherSubDistsTitle
        '
        Me.qlOtherSubDistsTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qlOtherSubDistsTitle.AutoSize = True
        Me.qlOtherSubDistsTitle.BorderColor = System.Drawing.Color.Blue
        Me.qlOtherSubDistsTitle.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlOtherSubDistsTitle.BorderWidth = CType(1.3!, Single)
        Me.qlOtherSubDistsTitle.Location = New System.Drawing.Point(11, 276)
        Me.qlOtherSubDistsTitle.Name = "qlOtherSubDistsTitle"
        Me.qlOtherSubDistsTitle.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlOtherSubDistsTitle.Size = New System.Drawing.Size(84, 13)
        Me.qlOtherSubDistsTitle.TabIndex = 12
        Me.qlOtherSubDistsTitle.Text = "Other Sub Dists:"
        Me.qlOtherSubDistsTitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlOtherSubDistsTitle.WillDrawBorder = True
        '
        'grpTotals
        '
        Me.grpTotals.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpTotals.BackColor = System.Drawing.SystemColors.Control
        Me.grpTotals.Controls.Add(Me.qlOthers)
        Me.grpTotals.Controls.Add(Me.qlSubKeyComments)
        Me.grpTotals.Controls.Add(Me.TeltanorLabel10)
        Me.grpTotals.Controls.Add(Me.qlSubKeyCommentsLabel)
        Me.grpTotals.Controls.Add(Me.qtbGrossAll)
        Me.grpTotals.Controls.Add(Me.qtbHoursAll)
        Me.grpTotals.Controls.Add(Me.qtbDaysAll)
        Me.grpTotals.Controls.Add(Me.qtbGrossThis)
        Me.grpTotals.Controls.Add(Me.qtbHoursThis)
        Me.grpTotals.Controls.Add(Me.qtbDaysThis)
        Me.grpTotals.Controls.Add(Me.TeltanorLabel8)
        Me.grpTotals.Controls.Add(Me.TeltanorLabel7)
        Me.grpTotals.Controls.Add(Me.TeltanorLabel6)
        Me.grpTotals.Controls.Add(Me.TeltanorLabel5)
        Me.grpTotals.Controls.Add(Me.TeltanorLabel4)
        Me.grpTotals.Controls.Add(Me.TeltanorLabel3)
        Me.grpTotals.Controls.Add(Me.TeltanorLabel2)
        Me.grpTotals.Controls.Add(Me.TeltanorLabel1)
        Me.grpTotals.Location = New System.Drawing.Point(6, 295)
        Me.grpTotals.Name = "grpTotals"
        Me.grpTotals.Size = New System.Drawing.Size(576, 127)
        Me.grpTotals.TabIndex = 11
        Me.grpTotals.TabStop = False
        Me.grpTotals.Text = "Totals"
        '
        'qlOthers
        '
        Me.qlOthers.AutoSize = True
        Me.qlOthers.BorderColor = System.Drawing.Color.Blue
        Me.qlOthers.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlOthers.BorderWidth = CType(1.3!, Single)
        Me.qlOthers.Location = New System.Drawing.Point(118, 101)
        Me.qlOthers.Name = "qlOthers"
        Me.qlOthers.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlOthers.Size = New System.Drawing.Size(46, 13)
        Me.qlOthers.TabIndex = 18
        Me.qlOthers.Text = "qlOthers"
        Me.qlOthers.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlOthers.WillDrawBorder = True
        '
        'qlSubKeyComments
        '
        Me.qlSubKeyComments.AutoSize = True
        Me.qlSubKeyComments.BorderColor = System.Drawing.Color.Blue
        Me.qlSubKeyComments.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlSubKeyComments.BorderWidth = CType(1.3!, Single)
        Me.qlSubKeyComments.Location = New System.Drawing.Point(118, 85)
        Me.qlSubKeyComments.Name = "qlSubKeyComments"
        Me.qlSubKeyComments.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlSubKeyComments.Size = New System.Drawing.Size(101, 13)
        Me.qlSubKeyComments.TabIndex = 17
        Me.qlSubKeyComments.Text = "qlSubKeyComments"
        Me.qlSubKeyComments.WillDrawBorder = True
        '
        'TeltanorLabel10
        '
        Me.TeltanorLabel10.AutoSize = True
        Me.TeltanorLabel10.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel10.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel10.Location = New System.Drawing.Point(71, 101)
        Me.TeltanorLabel10.Name = "TeltanorLabel10"
        Me.TeltanorLabel10.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.Size = New System.Drawing.Size(41, 13)
        Me.TeltanorLabel10.TabIndex = 16
        Me.TeltanorLabel10.Text = "Others:"
        Me.TeltanorLabel10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel10.WillDrawBorder = True
        '
        'qlSubKeyCommentsLabel
        '
        Me.qlSubKeyCommentsLabel.AutoSize = True
        Me.qlSubKeyCommentsLabel.BorderColor = System.Drawing.Color.Blue
        Me.qlSubKeyCommentsLabel.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlSubKeyCommentsLabel.BorderWidth = CType(1.3!, Single)
        Me.qlSubKeyCommentsLabel.Location = New System.Drawing.Point(10, 85)
        Me.qlSubKeyCommentsLabel.Name = "qlSubKeyCommentsLabel"
        Me.qlSubKeyCommentsLabel.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlSubKeyCommentsLabel.Size = New System.Drawing.Size(102, 13)
        Me.qlSubKeyCommentsLabel.TabIndex = 14
        Me.qlSubKeyCommentsLabel.Text = "Sub Key Comments:"
        Me.qlSubKeyCommentsLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlSubKeyCommentsLabel.WillDrawBorder = True
        '
        'qtbGrossAll
        '
        Me.qtbGrossAll.AllowNegativeNumbers = False
        Me.qtbGrossAll.AssociateLabel = Nothing
        Me.qtbGrossAll.AssociateLabelAutoSize = False
        Me.qtbGrossAll.AssociateLabelHighlightOnFocus = False
        Me.qtbGrossAll.AssociateLabelPadding = 0
        Me.qtbGrossAll.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Auto
        Me.qtbGrossAll.AssociateLabelText = Nothing
        Me.qtbGrossAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbGrossAll.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbGrossAll.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbGrossAll.ChangeBackColorOnFocus = True
        Me.qtbGrossAll.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.QSSTEXTBOX_ALLOW_ALL
        Me.qtbGrossAll.Editable = False
        Me.qtbGrossAll.EnforceLowerCase = False
        Me.qtbGrossAll.EnforceNormalCase = False
        Me.qtbGrossAll.EnforceUpperCase = False
        Me.qtbGrossAll.HasAssociateLabel = False
        Me.qtbGrossAll.Location = New System.Drawing.Point(490, 53)
        Me.qtbGrossAll.MoneyPrecision = 2
        Me.qtbGrossAll.Name = "qtbGrossAll"
        Me.qtbGrossAll.ReadOnly = True
        Me.qtbGrossAll.Size = New System.Drawing.Size(75, 20)
        Me.qtbGrossAll.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbGrossAll.StripTabsFromClipboardText = True
        Me.qtbGrossAll.TabIndex = 13
        Me.qtbGrossAll.TabStop = False
        Me.qtbGrossAll.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'qtbHoursAll
        '
        Me.qtbHoursAll.AllowNegativeNumbers = False
        Me.qtbHoursAll.AssociateLabel = Nothing
        Me.qtbHoursAll.AssociateLabelAutoSize = False
        Me.qtbHoursAll.AssociateLabelHighlightOnFocus = False
        Me.qtbHoursAll.AssociateLabelPadding = 0
        Me.qtbHoursAll.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Auto
        Me.qtbHoursAll.AssociateLabelText = Nothing
        Me.qtbHoursAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbHoursAll.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbHoursAll.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbHoursAll.ChangeBackColorOnFocus = True
        Me.qtbHoursAll.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.QSSTEXTBOX_ALLOW_ALL
        Me.qtbHoursAll.Editable = False
        Me.qtbHoursAll.EnforceLowerCase = False
        Me.qtbHoursAll.EnforceNormalCase = False
        Me.qtbHoursAll.EnforceUpperCase = False
        Me.qtbHoursAll.HasAssociateLabel = False
        Me.qtbHoursAll.Location = New System.Drawing.Point(400, 53)
        Me.qtbHoursAll.MoneyPrecision = 2
        Me.qtbHoursAll.Name = "qtbHoursAll"
        Me.qtbHoursAll.ReadOnly = True
        Me.qtbHoursAll.Size = New System.Drawing.Size(75, 20)
        Me.qtbHoursAll.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbHoursAll.StripTabsFromClipboardText = True
        Me.qtbHoursAll.TabIndex = 12
        Me.qtbHoursAll.TabStop = False
        Me.qtbHoursAll.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'qtbDaysAll
        '
        Me.qtbDaysAll.AllowNegativeNumbers = False
        Me.qtbDaysAll.AssociateLabel = Nothing
        Me.qtbDaysAll.AssociateLabelAutoSize = False
        Me.qtbDaysAll.AssociateLabelHighlightOnFocus = False
        Me.qtbDaysAll.AssociateLabelPadding = 0
        Me.qtbDaysAll.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Auto
        Me.qtbDaysAll.AssociateLabelText = Nothing
        Me.qtbDaysAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbDaysAll.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDaysAll.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbDaysAll.ChangeBackColorOnFocus = True
        Me.qtbDaysAll.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.QSSTEXTBOX_ALLOW_ALL
        Me.qtbDaysAll.Editable = False
        Me.qtbDaysAll.EnforceLowerCase = False
        Me.qtbDaysAll.EnforceNormalCase = False
        Me.qtbDaysAll.EnforceUpperCase = False
        Me.qtbDaysAll.HasAssociateLabel = False
        Me.qtbDaysAll.Location = New System.Drawing.Point(310, 53)
        Me.qtbDaysAll.MoneyPrecision = 2
        Me.qtbDaysAll.Name = "qtbDaysAll"
        Me.qtbDaysAll.ReadOnly = True
        Me.qtbDaysAll.Size = New System.Drawing.Size(75, 20)
        Me.qtbDaysAll.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbDaysAll.StripTabsFromClipboardText = True
        Me.qtbDaysAll.TabIndex = 11
        Me.qtbDaysAll.TabStop = False
        Me.qtbDaysAll.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'qtbGrossThis
        '
        Me.qtbGrossThis.AllowNegativeNumbers = False
        Me.qtbGrossThis.AssociateLabel = Nothing
        Me.qtbGrossThis.AssociateLabelAutoSize = False
        Me.qtbGrossThis.AssociateLabelHighlightOnFocus = False
        Me.qtbGrossThis.AssociateLabelPadding = 0
        Me.qtbGrossThis.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Auto
        Me.qtbGrossThis.AssociateLabelText = Nothing
        Me.qtbGrossThis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbGrossThis.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbGrossThis.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbGrossThis.ChangeBackColorOnFocus = True
        Me.qtbGrossThis.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.QSSTEXTBOX_ALLOW_ALL
        Me.qtbGrossThis.Editable = False
        Me.qtbGrossThis.EnforceLowerCase = False
        Me.qtbGrossThis.EnforceNormalCase = False
        Me.qtbGrossThis.EnforceUpperCase = False
        Me.qtbGrossThis.HasAssociateLabel = False
        Me.qtbGrossThis.Location = New System.Drawing.Point(190, 53)
        Me.qtbGrossThis.MoneyPrecision = 2
        Me.qtbGrossThis.Name = "qtbGrossThis"
        Me.qtbGrossThis.ReadOnly = True
        Me.qtbGrossThis.Size = New System.Drawing.Size(75, 20)
        Me.qtbGrossThis.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbGrossThis.StripTabsFromClipboardText = True
        Me.qtbGrossThis.TabIndex = 10
        Me.qtbGrossThis.TabStop = False
        Me.qtbGrossThis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'qtbHoursThis
        '
        Me.qtbHoursThis.AllowNegativeNumbers = False
        Me.qtbHoursThis.AssociateLabel = Nothing
        Me.qtbHoursThis.AssociateLabelAutoSize = False
        Me.qtbHoursThis.AssociateLabelHighlightOnFocus = False
        Me.qtbHoursThis.AssociateLabelPadding = 0
        Me.qtbHoursThis.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Auto
        Me.qtbHoursThis.AssociateLabelText = Nothing
        Me.qtbHoursThis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbHoursThis.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbHoursThis.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbHoursThis.ChangeBackColorOnFocus = True
        Me.qtbHoursThis.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.QSSTEXTBOX_ALLOW_ALL
        Me.qtbHoursThis.Editable = False
        Me.qtbHoursThis.EnforceLowerCase = False
        Me.qtbHoursThis.EnforceNormalCase = False
        Me.qtbHoursThis.EnforceUpperCase = False
        Me.qtbHoursThis.HasAssociateLabel = False
        Me.qtbHoursThis.Location = New System.Drawing.Point(100, 53)
        Me.qtbHoursThis.MoneyPrecision = 2
        Me.qtbHoursThis.Name = "qtbHoursThis"
        Me.qtbHoursThis.ReadOnly = True
        Me.qtbHoursThis.Size = New System.Drawing.Size(75, 20)
        Me.qtbHoursThis.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbHoursThis.StripTabsFromClipboardText = True
        Me.qtbHoursThis.TabIndex = 9
        Me.qtbHoursThis.TabStop = False
        Me.qtbHoursThis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'qtbDaysThis
        '
        Me.qtbDaysThis.AllowNegativeNumbers = False
        Me.qtbDaysThis.AssociateLabel = Nothing
        Me.qtbDaysThis.AssociateLabelAutoSize = False
        Me.qtbDaysThis.AssociateLabelHighlightOnFocus = False
        Me.qtbDaysThis.AssociateLabelPadding = 0
        Me.qtbDaysThis.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Auto
        Me.qtbDaysThis.AssociateLabelText = Nothing
        Me.qtbDaysThis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbDaysThis.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDaysThis.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbDaysThis.ChangeBackColorOnFocus = True
        Me.qtbDaysThis.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.QSSTEXTBOX_ALLOW_ALL
        Me.qtbDaysThis.Editable = False
        Me.qtbDaysThis.EnforceLowerCase = False
        Me.qtbDaysThis.EnforceNormalCase = False
        Me.qtbDaysThis.EnforceUpperCase = False
        Me.qtbDaysThis.HasAssociateLabel = False
        Me.qtbDaysThis.Location = New System.Drawing.Point(10, 53)
        Me.qtbDaysThis.MoneyPrecision = 2
        Me.qtbDaysThis.Name = "qtbDaysThis"
        Me.qtbDaysThis.ReadOnly = True
        Me.qtbDaysThis.Size = New System.Drawing.Size(75, 20)
        Me.qtbDaysThis.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbDaysThis.StripTabsFromClipboardText = True
        Me.qtbDaysThis.TabIndex = 8
        Me.qtbDaysThis.TabStop = False
        Me.qtbDaysThis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel8
        '
        Me.TeltanorLabel8.AutoSize = True
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel8.Location = New System.Drawing.Point(490, 37)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(34, 13)
        Me.TeltanorLabel8.TabIndex = 7
        Me.TeltanorLabel8.Text = "Gross"
        Me.TeltanorLabel8.WillDrawBorder = True
        '
        'TeltanorLabel7
        '
        Me.TeltanorLabel7.AutoSize = True
        Me.TeltanorLabel7.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel7.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel7.Location = New System.Drawing.Point(400, 37)
        Me.TeltanorLabel7.Name = "TeltanorLabel7"
        Me.TeltanorLabel7.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel7.TabIndex = 6
        Me.TeltanorLabel7.Text = "Hours"
        Me.TeltanorLabel7.WillDrawBorder = True
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel6.Location = New System.Drawing.Point(310, 37)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(31, 13)
        Me.TeltanorLabel6.TabIndex = 5
        Me.TeltanorLabel6.Text = "Days"
        Me.TeltanorLabel6.WillDrawBorder = True
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.AutoSize = True
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel5.Location = New System.Drawing.Point(190, 37)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(34, 13)
        Me.TeltanorLabel5.TabIndex = 4
        Me.TeltanorLabel5.Text = "Gross"
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel4.Location = New System.Drawing.Point(100, 37)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(35, 13)
        Me.TeltanorLabel4.TabIndex = 3
        Me.TeltanorLabel4.Text = "Hours"
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel3.Location = New System.Drawing.Point(10, 37)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(31, 13)
        Me.TeltanorLabel3.TabIndex = 2
        Me.TeltanorLabel3.Text = "Days"
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel2.Location = New System.Drawing.Point(310, 16)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(85, 13)
        Me.TeltanorLabel2.TabIndex = 1
        Me.TeltanorLabel2.Text = "Total All Districts"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel1.Location = New System.Drawing.Point(10, 16)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(89, 13)
        Me.TeltanorLabel1.TabIndex = 0
        Me.TeltanorLabel1.Text = "Total This District"
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'qgSubs
        '
        Me.qgSubs.AllowAddNew = True
        Me.qgSubs.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgSubs.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.qgSubs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgSubs.AutoTabInReadOnlyCell = False
        Me.qgSubs.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgSubs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.qgSubs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgSubs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSequence, Me.colDate, Me.colRS, Me.colAC, Me.colRate, Me.colRT, Me.colUnits, Me.colGross})
        Me.qgSubs.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.WithoutID
        Me.qgSubs.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgSubs.DefaultCellStyle = DataGridViewCellStyle3
        Me.qgSubs.Editable = False
        Me.qgSubs.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.qgSubs.FileSaveLocation = Nothing
        Me.qgSubs.GlobalGLDSYSDistrict = Nothing
        Me.qgSubs.GridBold = False
        Me.qgSubs.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgSubs.GrowingCombo = False
        Me.qgSubs.HeaderBold = False
        Me.qgSubs.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgSubs.ImportAllowFixedLengthFile = False
        Me.qgSubs.ImportAppendData = True
        Me.qgSubs.ImportBypassRowsWithDuplicateData = False
        Me.qgSubs.ImportColumns = 0
        Me.qgSubs.ImportFileLocation = Nothing
        Me.qgSubs.ImportFixedLengthFileFilter = ""
        Me.qgSubs.ImportFixedLengthFileFilterCol = -1
        Me.qgSubs.ImportMaximumRows = 10000
        Me.qgSubs.ImportProcessEveryAcctLine = False
        Me.qgSubs.ImportRemoveHeader = True
        Me.qgSubs.ImportReturnFixedLengthFileRow = False
        Me.qgSubs.InterceptTabs = True
        Me.qgSubs.JustCalculateNoOfPages = False
        Me.qgSubs.Location = New System.Drawing.Point(5, 89)
        Me.qgSubs.Name = "qgSubs"
        Me.qgSubs.Persistence = False
        Me.qgSubs.PresetNewAccountClassColumnWithWildCards = False
        Me.qgSubs.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgSubs.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.qgSubs.RowHeight = 22
        Me.qgSubs.Size = New System.Drawing.Size(836, 180)
        Me.qgSubs.SmartCombo = False
        Me.qgSubs.TabIndex = 1
        Me.qgSubs.WordWrap = True
        '
        'colSequence
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSequence.DefaultCellStyle = DataGridViewCellStyle5
        Me.colSequence.HeaderText = "Seq"
        Me.colSequence.Name = "colSequence"
        Me.colSequence.ReadOnly = True
        Me.colSequence.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colSequence.Width = 50
        '
        'colDate
        '
        Me.colDate.HeaderText = "Date"
        Me.colDate.Name = "colDate"
        Me.colDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colDate.Width = 75
        '
        'colRS
        '
        Me.colRS.HeaderText = "RS"
        Me.colRS.Name = "colRS"
        Me.colRS.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colRS.Width = 50
        '
        'colAC
        '
        Me.colAC.HeaderText = "AC"
        Me.colAC.MaxInputLength = 2
        Me.colAC.Name = "colAC"
        Me.colAC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAC.Width = 50
        '
        'colRate
        '
        Me.colRate.HeaderText = "Rate"
        Me.colRate.MaxInputLength = 9
        Me.colRate.Name = "colRate"
        Me.colRate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colRT
        '
        Me.colRT.HeaderText = "RT"
        Me.colRT.MaxInputLength = 1
        Me.colRT.Name = "colRT"
        Me.colRT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRT.Width = 50
        '
        'colUnits
        '
        Me.colUnits.HeaderText = "Units"
        Me.colUnits.MaxInputLength = 6
        Me.colUnits.Name = "colUnits"
        Me.colUnits.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colGross
        '
        Me.colGross.HeaderText = "Gross"
        Me.colGross.Name = "colGross"
        Me.colGross.ReadOnly = True
        Me.colGross.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscmEditRow, Me.tscmAddRow, Me.tscmDeleteRow, Me.tscmDeleteAll})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(234, 92)
        '
        'tscmEditRow
        '
        Me.tscmEditRow.Name = "tscmEditRow"
        Me.tscmEditRow.ShortcutKeyDisplayString = "Ctrl+F9"
        Me.tscmEditRow.Size = New System.Drawing.Size(233, 22)
        Me.tscmEditRow.Text = "Edit Selected Row"
        '
        'tscmAddRow
        '
        Me.tscmAddRow.Name = "tscmAddRow"
        Me.tscmAddRow.ShortcutKeyDisplayString = "Ctrl+F6"
        Me.tscmAddRow.Size = New System.Drawing.Size(233, 22)
        Me.tscmAddRow.Text = "Add Row"
        '
        'tscmDeleteRow
        '
        Me.tscmDeleteRow.Name = "tscmDeleteRow"
        Me.tscmDeleteRow.ShortcutKeyDisplayString = "Ctrl+F8"
        Me.tscmDeleteRow.Size = New System.Drawing.Size(233, 22)
        Me.tscmDeleteRow.Text = "Delete Selected Row"
        '
        'tscmDeleteAll
        '
        Me.tscmDeleteAll.Name = "tscmDeleteAll"
        Me.tscmDeleteAll.ShortcutKeyDisplayString = "Ctrl+Shift+F8"
        Me.tscmDeleteAll.Size = New System.Drawing.Size(233, 22)
        Me.tscmDeleteAll.Text = "Delete All Rows"
        '
        'qcboGender
        '
        Me.qcboGender.AssociateLabel = Nothing
        Me.qcboGender.AssociateLabelAutoSize = False
        Me.qcboGender.AssociateLabelHighlightOnFocus = False
        Me.qcboGender.AssociateLabelPadding = 0
        Me.qcboGender.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Auto
        Me.qcboGender.AssociateLabelText = Nothing
        Me.qcboGender.BackColor = System.Drawing.Color.LemonChiffon
        Me.qcboGender.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.qcboGender.Editable = False
        Me.qcboGender.FormattingEnabled = True
        Me.qcboGender.GrowOnGotFocus = False
        Me.qcboGender.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.DoNotGrowToFit
        Me.qcboGender.HasAssociateLabel = False
        Me.qcboGender.IsMasterFile = False
        Me.qcboGender.Location = New System.Drawing.Point(212, 49)
        Me.qcboGender.Name = "qcboGender"
        Me.qcboGender.Size = New System.Drawing.Size(196, 21)
        Me.qcboGender.TabIndex = 8
        Me.qcboGender.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(161, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Gender:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnSSN
        '
        Me.btnSSN.Location = New System.Drawing.Point(429, 45)
        Me.btnSSN.Name = "btnSSN"
        Me.btnSSN.Size = New System.Drawing.Size(85, 26)
        Me.btnSSN.TabIndex = 9
        Me.btnSSN.Text = "Show SSN"
        Me.btnSSN.UseVisualStyleBackColor = True
        '
        'lblSSNCaption
        '
        Me.lblSSNCaption.AutoSize = True
        Me.lblSSNCaption.Location = New System.Drawing.Point(520, 52)
        Me.lblSSNCaption.Name = "lblSSNCaption"
        Me.lblSSNCaption.Size = New System.Drawing.Size(38, 13)
        Me.lblSSNCaption.TabIndex = 10
        Me.lblSSNCaption.Text = "SSN : "
        Me.lblSSNCaption.Visible = False
        '
        'qtxtEmpType
        '
        Me.qtxtEmpType.AllowNegativeNumbers = False
        Me.qtxtEmpType.AssociateLabel = Nothing
        Me.qtxtEmpType.AssociateLabelAutoSize = False
        Me.qtxtEmpType.AssociateLabelHighlightOnFocus = False
        Me.qtxtEmpType.AssociateLabelPadding = 0
        Me.qtxtEmpType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Auto
        Me.qtxtEmpType.AssociateLabelText = Nothing
        Me.qtxtEmpType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEmpType.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtEmpType.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEmpType.ChangeBackColorOnFocus = True
        Me.qtxtEmpType.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.QSSTEXTBOX_ALLOW_ALL
        Me.qtxtEmpType.Editable = False
        Me.qtxtEmpType.EnforceLowerCase = False
        Me.qtxtEmpType.EnforceNormalCase = False
        Me.qtxtEmpType.EnforceUpperCase = False
        Me.qtxtEmpType.HasAssociateLabel = False
        Me.qtxtEmpType.Location = New System.Drawing.Point(113, 49)
        Me.qtxtEmpType.MoneyPrecision = 2
        Me.qtxtEmpType.Name = "qtxtEmpType"
        Me.qtxtEmpType.ReadOnly = True
        Me.qtxtEmpType.Size = New System.Drawing.Size(47, 20)
        Me.qtxtEmpType.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtEmpType.StripTabsFromClipboardText = True
        Me.qtxtEmpType.TabIndex = 6
        Me.qtxtEmpType.TabStop = False
        '
        'qtxtRetireName
        '
        Me.qtxtRetireName.AllowNegativeNumbers = False
        Me.qtxtRetireName.AssociateLabel = Nothing
        Me.qtxtRetireName.AssociateLabelAutoSize = False
        Me.qtxtRetireName.AssociateLabelHighlightOnFocus = False
        Me.qtxtRetireName.AssociateLabelPadding = 0
        Me.qtxtRetireName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Auto
        Me.qtxtRetireName.AssociateLabelText = Nothing
        Me.qtxtRetireName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetireName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetireName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetireName.ChangeBackColorOnFocus = True
        Me.qtxtRetireName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.QSSTEXTBOX_ALLOW_ALL
        Me.qtxtRetireName.Editable = False
        Me.qtxtRetireName.EnforceLowerCase = False
        Me.qtxtRetireName.EnforceNormalCase = False
        Me.qtxtRetireName.EnforceUpperCase = False
        Me.qtxtRetireName.HasAssociateLabel = False
        Me.qtxtRetireName.Location = New System.Drawing.Point(283, 21)
        Me.qtxtRetireName.MoneyPrecision = 2
        Me.qtxtRetireName.Name = "qtxtRetireName"
        Me.qtxtRetireName.ReadOnly = True
        Me.qtxtRetireName.Size = New System.Drawing.Size(177, 20)
        Me.qtxtRetireName.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtRetireName.StripTabsFromClipboardText = True
        Me.qtxtRetireName.TabIndex = 3
        Me.qtxtRetireName.TabStop = False
        '
        'qtxtDistrict
        '
        Me.qtxtDistrict.AllowNegativeNumbers = False
        Me.qtxtDistrict.AssociateLabel = Nothing
        Me.qtxtDistrict.AssociateLabelAutoSize = False
        Me.qtxtDistrict.AssociateLabelHighlightOnFocus = False
        Me.qtxtDistrict.AssociateLabelPadding = 0
        Me.qtxtDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Auto
        Me.qtxtDistrict.AssociateLabelText = Nothing
        Me.qtxtDistrict.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDistrict.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtDistrict.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDistrict.ChangeBackColorOnFocus = True
        Me.qtxtDistrict.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.QSSTEXTBOX_ALLOW_ALL
        Me.qtxtDistrict.Editable = False
        Me.qtxtDistrict.EnforceLowerCase = False
        Me.qtxtDistrict.EnforceNormalCase = False
        Me.qtxtDistrict.EnforceUpperCase = False
        Me.qtxtDistrict.HasAssociateLabel = False
        Me.qtxtDistrict.Location = New System.Drawing.Point(113, 21)
        Me.qtxtDistrict.MoneyPrecision = 2
        Me.qtxtDistrict.Name = "qtxtDistrict"
        Me.qtxtDistrict.ReadOnly = True
        Me.qtxtDistrict.Size = New System.Drawing.Size(37, 20)
        Me.qtxtDistrict.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtDistrict.StripTabsFromClipboardText = True
        Me.qtxtDistrict.TabIndex = 1
        Me.qtxtDistrict.TabStop = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(2, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Employee Type:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(182, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Retirement Name:"
        '
        'lblRetSys
        '
        Me.lblRetSys.AutoSize = True
        Me.lblRetSys.Location = New System.Drawing.Point(466, 24)
        Me.lblRetSys.Name = "lblRetSys"
        Me.lblRetSys.Size = New System.Drawing.Size(40, 13)
        Me.lblRetSys.TabIndex = 4
        Me.lblRetSys.Text = "(RS: 2)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "District :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tmrRotate
        '
        Me.tmrRotate.Interval = 500
        '
        'ContextMenuStrip_MessagePanel
        '
        Me.ContextMenuStrip_MessagePanel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsMessagePanel_Copy, Me.cmsMessagePanel_Clear})
        Me.ContextMenuStrip_MessagePanel.Name = "ContextMenuStrip_MessagePanel"
        Me.ContextMenuStrip_MessagePanel.Size = New System.Drawing.Size(103, 48)
        '
        'cmsMessagePanel_Copy
        '
        Me.cmsMessagePanel_Copy.Name = "cmsMessagePanel_Copy"
        Me.cmsMessagePanel_Copy.Size = New System.Drawing.Size(102, 22)
        Me.cmsMessagePanel_Copy.Text = "Copy"
        '
        'cmsMessagePanel_Clear
        '
        Me.cmsMessagePanel_Clear.Name = "cmsMessagePanel_Clear"
        Me.cmsMessagePanel_Clear.Size = New System.Drawing.Size(102, 22)
        Me.cmsMessagePanel_Clear.Text = "Clear"
        '
        'frmCARTSUB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(864, 536)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMain
        Me.MinimumSize = New System.Drawing.Size(610, 480)
        Me.Name = "frmCARTSUB"
        Me.Text = "Retirement Comments"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpTotals.ResumeLayout(False)
        Me.grpTotals.PerformLayout()
        CType(Me.qgSubs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip_MessagePanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
