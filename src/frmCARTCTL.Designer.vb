Partial Class frmCARTCTL
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCARTCTL))
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGetRecords = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmEditRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAddRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDeleteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmClearControlFields = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.tsbEditRow = New System.Windows.Forms.ToolStripButton()
        Me.tsbAddRow = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteRow = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClearControlFields = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.qcboGender = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.qtbOtherComms = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.qtbKeyComment2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbKeyComment3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbKeyComment4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbKeyComment5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbKeyComment1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.qtbJobCodeName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbJobCodeNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.qtbPositionName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPositionNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.btnSSN = New System.Windows.Forms.Button()
        Me.lblSSNCaption = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.qcbMR87 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qdpLeaveAbsenceEndDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qdpLeaveAbsenceStartDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.qdpPaybackEndDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qcbOverride = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qdpPaybackStartDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qmbAmount = New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl()
        Me.qtbPaybacks = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qmbControlHoursPERS = New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl()
        Me.qmbControlHoursSTRS = New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.qdpRetireDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qdpMembDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qcbRetSysMemberCode = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblRetireDate = New System.Windows.Forms.Label()
        Me.lblMembDate = New System.Windows.Forms.Label()
        Me.qgPayrollCodes = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colPseudo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatDed1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatDed2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatDed3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatDed4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRetBase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEarnings = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUserNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSeqNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colListType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayType20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAuditTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Changed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RealAuditTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tscmEditRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscmAddRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscmDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscmDeleteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.qtxtEmpType = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtRetireName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtDistrict = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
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
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.qgPayrollCodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip_MessagePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1008, 24)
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
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSaveClose, Me.tsmSave, Me.tsmGetRecords, Me.ToolStripSeparator4, Me.tsmEditRow, Me.tsmAddRow, Me.tsmDeleteRow, Me.tsmDeleteAll, Me.ToolStripSeparator3, Me.tsmClearControlFields, Me.ToolStripSeparator2, Me.tsmFirst, Me.tsmPrevious, Me.tsmNext, Me.tsmLast, Me.ToolStripSeparator6, Me.tsmPrint, Me.tsmGridOutput})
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
        'tsmEditRow
        '
        Me.tsmEditRow.Name = "tsmEditRow"
        Me.tsmEditRow.ShortcutKeyDisplayString = "Ctrl+F9"
        Me.tsmEditRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmEditRow.Size = New System.Drawing.Size(243, 22)
        Me.tsmEditRow.Text = "Edit Selected Row"
        '
        'tsmAddRow
        '
        Me.tsmAddRow.Name = "tsmAddRow"
        Me.tsmAddRow.ShortcutKeyDisplayString = "Ctrl+F6"
        Me.tsmAddRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmAddRow.Size = New System.Drawing.Size(243, 22)
        Me.tsmAddRow.Text = "Add Row"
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
        'tsmClearControlFields
        '
        Me.tsmClearControlFields.Name = "tsmClearControlFields"
        Me.tsmClearControlFields.ShortcutKeyDisplayString = "Shift+F1"
        Me.tsmClearControlFields.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClearControlFields.Size = New System.Drawing.Size(243, 22)
        Me.tsmClearControlFields.Text = "Clear Control Fields"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(240, 6)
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
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveClose, Me.tsbSave, Me.tsbClose, Me.tsbGetRecords, Me.ToolStripSeparator5, Me.tsbEditRow, Me.tsbAddRow, Me.tsbDeleteRow, Me.tsbDeleteAll, Me.ToolStripSeparator1, Me.tsbClearControlFields, Me.ToolStripSeparator7, Me.tsbFirst, Me.tsbPrevious, Me.tsbNext, Me.tsbLast, Me.ToolStripSeparator8, Me.tsbPrintForm, Me.tsbGridOutput})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1008, 31)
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
        'tsbEditRow
        '
        Me.tsbEditRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEditRow.Image = CType(resources.GetObject("tsbEditRow.Image"), System.Drawing.Image)
        Me.tsbEditRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditRow.Name = "tsbEditRow"
        Me.tsbEditRow.Size = New System.Drawing.Size(28, 28)
        Me.tsbEditRow.Text = "ToolStripButton1"
        '
        'tsbAddRow
        '
        Me.tsbAddRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAddRow.Image = CType(resources.GetObject("tsbAddRow.Image"), System.Drawing.Image)
        Me.tsbAddRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddRow.Name = "tsbAddRow"
        Me.tsbAddRow.Size = New System.Drawing.Size(28, 28)
        Me.tsbAddRow.Text = "ToolStripButton1"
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbClearControlFields
        '
        Me.tsbClearControlFields.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearControlFields.Image = CType(resources.GetObject("tsbClearControlFields.Image"), System.Drawing.Image)
        Me.tsbClearControlFields.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearControlFields.Name = "tsbClearControlFields"
        Me.tsbClearControlFields.Size = New System.Drawing.Size(28, 28)
        Me.tsbClearControlFields.Text = "ToolStripButton1"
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
        Me.GroupBox1.Controls.Add(Me.qcboGender)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.qtbOtherComms)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.qtbKeyComment2)
        Me.GroupBox1.Controls.Add(Me.qtbKeyComment3)
        Me.GroupBox1.Controls.Add(Me.qtbKeyComment4)
        Me.GroupBox1.Controls.Add(Me.qtbKeyComment5)
        Me.GroupBox1.Controls.Add(Me.qtbKeyComment1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.qtbJobCodeName)
        Me.GroupBox1.Controls.Add(Me.qtbJobCodeNo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.qtbPositionName)
        Me.GroupBox1.Controls.Add(Me.qtbPositionNo)
        Me.GroupBox1.Controls.Add(Me.btnSSN)
        Me.GroupBox1.Controls.Add(Me.lblSSNCaption)
        Me.GroupBox1.Controls.Add(Me.SplitContainer1)
        Me.GroupBox1.Controls.Add(Me.qtxtEmpType)
        Me.GroupBox1.Controls.Add(Me.qtxtRetireName)
        Me.GroupBox1.Controls.Add(Me.qtxtDistrict)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lblRetSys)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 79)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(991, 624)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'qcboGender
        '
        Me.qcboGender.AssociateLabel = Nothing
        Me.qcboGender.AssociateLabelAutoSize = False
        Me.qcboGender.AssociateLabelHighlightOnFocus = False
        Me.qcboGender.AssociateLabelPadding = 0
        Me.qcboGender.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcboGender.AssociateLabelText = Nothing
        Me.qcboGender.BackColor = System.Drawing.Color.LemonChiffon
        Me.qcboGender.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.qcboGender.Editable = False
        Me.qcboGender.FormattingEnabled = True
        Me.qcboGender.GrowOnGotFocus = False
        Me.qcboGender.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcboGender.HasAssociateLabel = False
        Me.qcboGender.IsMasterFile = False
        Me.qcboGender.Location = New System.Drawing.Point(212, 49)
        Me.qcboGender.Name = "qcboGender"
        Me.qcboGender.Size = New System.Drawing.Size(203, 21)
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
        'qtbOtherComms
        '
        Me.qtbOtherComms.AllowNegativeNumbers = False
        Me.qtbOtherComms.AssociateLabel = Nothing
        Me.qtbOtherComms.AssociateLabelAutoSize = False
        Me.qtbOtherComms.AssociateLabelHighlightOnFocus = False
        Me.qtbOtherComms.AssociateLabelPadding = 0
        Me.qtbOtherComms.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbOtherComms.AssociateLabelText = Nothing
        Me.qtbOtherComms.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbOtherComms.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbOtherComms.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbOtherComms.ChangeBackColorOnFocus = True
        Me.qtbOtherComms.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbOtherComms.Editable = False
        Me.qtbOtherComms.EnforceLowerCase = False
        Me.qtbOtherComms.EnforceNormalCase = False
        Me.qtbOtherComms.EnforceUpperCase = False
        Me.qtbOtherComms.HasAssociateLabel = False
        Me.qtbOtherComms.Location = New System.Drawing.Point(629, 101)
        Me.qtbOtherComms.MaxLength = 1
        Me.qtbOtherComms.MoneyPrecision = 2
        Me.qtbOtherComms.Name = "qtbOtherComms"
        Me.qtbOtherComms.ReadOnly = True
        Me.qtbOtherComms.Size = New System.Drawing.Size(20, 20)
        Me.qtbOtherComms.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbOtherComms.StripTabsFromClipboardText = True
        Me.qtbOtherComms.TabIndex = 24
        Me.qtbOtherComms.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(515, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 12)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Other Comments:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtbKeyComment2
        '
        Me.qtbKeyComment2.AllowNegativeNumbers = False
        Me.qtbKeyComment2.AssociateLabel = Nothing
        Me.qtbKeyComment2.AssociateLabelAutoSize = False
        Me.qtbKeyComment2.AssociateLabelHighlightOnFocus = False
        Me.qtbKeyComment2.AssociateLabelPadding = 0
        Me.qtbKeyComment2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbKeyComment2.AssociateLabelText = Nothing
        Me.qtbKeyComment2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbKeyComment2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbKeyComment2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbKeyComment2.ChangeBackColorOnFocus = True
        Me.qtbKeyComment2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbKeyComment2.Editable = False
        Me.qtbKeyComment2.EnforceLowerCase = False
        Me.qtbKeyComment2.EnforceNormalCase = False
        Me.qtbKeyComment2.EnforceUpperCase = False
        Me.qtbKeyComment2.HasAssociateLabel = False
        Me.qtbKeyComment2.Location = New System.Drawing.Point(667, 75)
        Me.qtbKeyComment2.MaxLength = 2
        Me.qtbKeyComment2.MoneyPrecision = 2
        Me.qtbKeyComment2.Name = "qtbKeyComment2"
        Me.qtbKeyComment2.ReadOnly = True
        Me.qtbKeyComment2.Size = New System.Drawing.Size(32, 20)
        Me.qtbKeyComment2.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbKeyComment2.StripTabsFromClipboardText = True
        Me.qtbKeyComment2.TabIndex = 16
        Me.qtbKeyComment2.TabStop = False
        '
        'qtbKeyComment3
        '
        Me.qtbKeyComment3.AllowNegativeNumbers = False
        Me.qtbKeyComment3.AssociateLabel = Nothing
        Me.qtbKeyComment3.AssociateLabelAutoSize = False
        Me.qtbKeyComment3.AssociateLabelHighlightOnFocus = False
        Me.qtbKeyComment3.AssociateLabelPadding = 0
        Me.qtbKeyComment3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbKeyComment3.AssociateLabelText = Nothing
        Me.qtbKeyComment3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbKeyComment3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbKeyComment3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbKeyComment3.ChangeBackColorOnFocus = True
        Me.qtbKeyComment3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbKeyComment3.Editable = False
        Me.qtbKeyComment3.EnforceLowerCase = False
        Me.qtbKeyComment3.EnforceNormalCase = False
        Me.qtbKeyComment3.EnforceUpperCase = False
        Me.qtbKeyComment3.HasAssociateLabel = False
        Me.qtbKeyComment3.Location = New System.Drawing.Point(705, 75)
        Me.qtbKeyComment3.MaxLength = 2
        Me.qtbKeyComment3.MoneyPrecision = 2
        Me.qtbKeyComment3.Name = "qtbKeyComment3"
        Me.qtbKeyComment3.ReadOnly = True
        Me.qtbKeyComment3.Size = New System.Drawing.Size(32, 20)
        Me.qtbKeyComment3.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbKeyComment3.StripTabsFromClipboardText = True
        Me.qtbKeyComment3.TabIndex = 17
        Me.qtbKeyComment3.TabStop = False
        '
        'qtbKeyComment4
        '
        Me.qtbKeyComment4.AllowNegativeNumbers = False
        Me.qtbKeyComment4.AssociateLabel = Nothing
        Me.qtbKeyComment4.AssociateLabelAutoSize = False
        Me.qtbKeyComment4.AssociateLabelHighlightOnFocus = False
        Me.qtbKeyComment4.AssociateLabelPadding = 0
        Me.qtbKeyComment4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbKeyComment4.AssociateLabelText = Nothing
        Me.qtbKeyComment4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbKeyComment4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbKeyComment4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbKeyComment4.ChangeBackColorOnFocus = True
        Me.qtbKeyComment4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbKeyComment4.Editable = False
        Me.qtbKeyComment4.EnforceLowerCase = False
        Me.qtbKeyComment4.EnforceNormalCase = False
        Me.qtbKeyComment4.EnforceUpperCase = False
        Me.qtbKeyComment4.HasAssociateLabel = False
        Me.qtbKeyComment4.Location = New System.Drawing.Point(743, 75)
        Me.qtbKeyComment4.MaxLength = 2
        Me.qtbKeyComment4.MoneyPrecision = 2
        Me.qtbKeyComment4.Name = "qtbKeyComment4"
        Me.qtbKeyComment4.ReadOnly = True
        Me.qtbKeyComment4.Size = New System.Drawing.Size(32, 20)
        Me.qtbKeyComment4.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbKeyComment4.StripTabsFromClipboardText = True
        Me.qtbKeyComment4.TabIndex = 18
        Me.qtbKeyComment4.TabStop = False
        '
        'qtbKeyComment5
        '
        Me.qtbKeyComment5.AllowNegativeNumbers = False
        Me.qtbKeyComment5.AssociateLabel = Nothing
        Me.qtbKeyComment5.AssociateLabelAutoSize = False
        Me.qtbKeyComment5.AssociateLabelHighlightOnFocus = False
        Me.qtbKeyComment5.AssociateLabelPadding = 0
        Me.qtbKeyComment5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbKeyComment5.AssociateLabelText = Nothing
        Me.qtbKeyComment5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbKeyComment5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbKeyComment5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbKeyComment5.ChangeBackColorOnFocus = True
        Me.qtbKeyComment5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbKeyComment5.Editable = False
        Me.qtbKeyComment5.EnforceLowerCase = False
        Me.qtbKeyComment5.EnforceNormalCase = False
        Me.qtbKeyComment5.EnforceUpperCase = False
        Me.qtbKeyComment5.HasAssociateLabel = False
        Me.qtbKeyComment5.Location = New System.Drawing.Point(781, 75)
        Me.qtbKeyComment5.MaxLength = 2
        Me.qtbKeyComment5.MoneyPrecision = 2
        Me.qtbKeyComment5.Name = "qtbKeyComment5"
        Me.qtbKeyComment5.ReadOnly = True
        Me.qtbKeyComment5.Size = New System.Drawing.Size(32, 20)
        Me.qtbKeyComment5.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbKeyComment5.StripTabsFromClipboardText = True
        Me.qtbKeyComment5.TabIndex = 19
        Me.qtbKeyComment5.TabStop = False
        '
        'qtbKeyComment1
        '
        Me.qtbKeyComment1.AllowNegativeNumbers = False
        Me.qtbKeyComment1.AssociateLabel = Nothing
        Me.qtbKeyComment1.AssociateLabelAutoSize = False
        Me.qtbKeyComment1.AssociateLabelHighlightOnFocus = False
        Me.qtbKeyComment1.AssociateLabelPadding = 0
        Me.qtbKeyComment1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbKeyComment1.AssociateLabelText = Nothing
        Me.qtbKeyComment1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbKeyComment1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbKeyComment1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbKeyComment1.ChangeBackColorOnFocus = True
        Me.qtbKeyComment1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbKeyComment1.Editable = False
        Me.qtbKeyComment1.EnforceLowerCase = False
        Me.qtbKeyComment1.EnforceNormalCase = False
        Me.qtbKeyComment1.EnforceUpperCase = False
        Me.qtbKeyComment1.HasAssociateLabel = False
        Me.qtbKeyComment1.Location = New System.Drawing.Point(629, 75)
        Me.qtbKeyComment1.MaxLength = 2
        Me.qtbKeyComment1.MoneyPrecision = 2
        Me.qtbKeyComment1.Name = "qtbKeyComment1"
        Me.qtbKeyComment1.ReadOnly = True
        Me.qtbKeyComment1.Size = New System.Drawing.Size(32, 20)
        Me.qtbKeyComment1.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbKeyComment1.StripTabsFromClipboardText = True
        Me.qtbKeyComment1.TabIndex = 15
        Me.qtbKeyComment1.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(515, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 12)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Key Comments:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtbJobCodeName
        '
        Me.qtbJobCodeName.AllowNegativeNumbers = False
        Me.qtbJobCodeName.AssociateLabel = Nothing
        Me.qtbJobCodeName.AssociateLabelAutoSize = False
        Me.qtbJobCodeName.AssociateLabelHighlightOnFocus = False
        Me.qtbJobCodeName.AssociateLabelPadding = 0
        Me.qtbJobCodeName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbJobCodeName.AssociateLabelText = Nothing
        Me.qtbJobCodeName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbJobCodeName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbJobCodeName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbJobCodeName.ChangeBackColorOnFocus = True
        Me.qtbJobCodeName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbJobCodeName.Editable = False
        Me.qtbJobCodeName.EnforceLowerCase = False
        Me.qtbJobCodeName.EnforceNormalCase = False
        Me.qtbJobCodeName.EnforceUpperCase = False
        Me.qtbJobCodeName.HasAssociateLabel = False
        Me.qtbJobCodeName.Location = New System.Drawing.Point(166, 101)
        Me.qtbJobCodeName.MaxLength = 30
        Me.qtbJobCodeName.MoneyPrecision = 2
        Me.qtbJobCodeName.Name = "qtbJobCodeName"
        Me.qtbJobCodeName.ReadOnly = True
        Me.qtbJobCodeName.Size = New System.Drawing.Size(346, 20)
        Me.qtbJobCodeName.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbJobCodeName.StripTabsFromClipboardText = True
        Me.qtbJobCodeName.TabIndex = 22
        Me.qtbJobCodeName.TabStop = False
        '
        'qtbJobCodeNo
        '
        Me.qtbJobCodeNo.AllowNegativeNumbers = False
        Me.qtbJobCodeNo.AssociateLabel = Nothing
        Me.qtbJobCodeNo.AssociateLabelAutoSize = False
        Me.qtbJobCodeNo.AssociateLabelHighlightOnFocus = False
        Me.qtbJobCodeNo.AssociateLabelPadding = 0
        Me.qtbJobCodeNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbJobCodeNo.AssociateLabelText = Nothing
        Me.qtbJobCodeNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbJobCodeNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbJobCodeNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbJobCodeNo.ChangeBackColorOnFocus = True
        Me.qtbJobCodeNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbJobCodeNo.Editable = False
        Me.qtbJobCodeNo.EnforceLowerCase = False
        Me.qtbJobCodeNo.EnforceNormalCase = False
        Me.qtbJobCodeNo.EnforceUpperCase = False
        Me.qtbJobCodeNo.HasAssociateLabel = False
        Me.qtbJobCodeNo.Location = New System.Drawing.Point(113, 101)
        Me.qtbJobCodeNo.MaxLength = 6
        Me.qtbJobCodeNo.MoneyPrecision = 2
        Me.qtbJobCodeNo.Name = "qtbJobCodeNo"
        Me.qtbJobCodeNo.ReadOnly = True
        Me.qtbJobCodeNo.Size = New System.Drawing.Size(47, 20)
        Me.qtbJobCodeNo.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbJobCodeNo.StripTabsFromClipboardText = True
        Me.qtbJobCodeNo.TabIndex = 21
        Me.qtbJobCodeNo.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(2, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Job Code:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtbPositionName
        '
        Me.qtbPositionName.AllowNegativeNumbers = False
        Me.qtbPositionName.AssociateLabel = Nothing
        Me.qtbPositionName.AssociateLabelAutoSize = False
        Me.qtbPositionName.AssociateLabelHighlightOnFocus = False
        Me.qtbPositionName.AssociateLabelPadding = 0
        Me.qtbPositionName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbPositionName.AssociateLabelText = Nothing
        Me.qtbPositionName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPositionName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPositionName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPositionName.ChangeBackColorOnFocus = True
        Me.qtbPositionName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbPositionName.Editable = False
        Me.qtbPositionName.EnforceLowerCase = False
        Me.qtbPositionName.EnforceNormalCase = False
        Me.qtbPositionName.EnforceUpperCase = False
        Me.qtbPositionName.HasAssociateLabel = False
        Me.qtbPositionName.Location = New System.Drawing.Point(166, 75)
        Me.qtbPositionName.MaxLength = 30
        Me.qtbPositionName.MoneyPrecision = 2
        Me.qtbPositionName.Name = "qtbPositionName"
        Me.qtbPositionName.ReadOnly = True
        Me.qtbPositionName.Size = New System.Drawing.Size(346, 20)
        Me.qtbPositionName.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbPositionName.StripTabsFromClipboardText = True
        Me.qtbPositionName.TabIndex = 13
        Me.qtbPositionName.TabStop = False
        '
        'qtbPositionNo
        '
        Me.qtbPositionNo.AllowNegativeNumbers = False
        Me.qtbPositionNo.AssociateLabel = Nothing
        Me.qtbPositionNo.AssociateLabelAutoSize = False
        Me.qtbPositionNo.AssociateLabelHighlightOnFocus = False
        Me.qtbPositionNo.AssociateLabelPadding = 0
        Me.qtbPositionNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbPositionNo.AssociateLabelText = Nothing
        Me.qtbPositionNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPositionNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPositionNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPositionNo.ChangeBackColorOnFocus = True
        Me.qtbPositionNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbPositionNo.Editable = False
        Me.qtbPositionNo.EnforceLowerCase = False
        Me.qtbPositionNo.EnforceNormalCase = False
        Me.qtbPositionNo.EnforceUpperCase = False
        Me.qtbPositionNo.HasAssociateLabel = False
        Me.qtbPositionNo.Location = New System.Drawing.Point(113, 75)
        Me.qtbPositionNo.MaxLength = 6
        Me.qtbPositionNo.MoneyPrecision = 2
        Me.qtbPositionNo.Name = "qtbPositionNo"
        Me.qtbPositionNo.ReadOnly = True
        Me.qtbPositionNo.Size = New System.Drawing.Size(47, 20)
        Me.qtbPositionNo.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbPositionNo.StripTabsFromClipboardText = True
        Me.qtbPositionNo.TabIndex = 12
        Me.qtbPositionNo.TabStop = False
        '
        'btnSSN
        '
        Me.btnSSN.Location = New System.Drawing.Point(424, 45)
        Me.btnSSN.Name = "btnSSN"
        Me.btnSSN.Size = New System.Drawing.Size(85, 26)
        Me.btnSSN.TabIndex = 9
        Me.btnSSN.Text = "Show SSN"
        Me.btnSSN.UseVisualStyleBackColor = True
        '
        'lblSSNCaption
        '
        Me.lblSSNCaption.AutoSize = True
        Me.lblSSNCaption.Location = New System.Drawing.Point(515, 52)
        Me.lblSSNCaption.Name = "lblSSNCaption"
        Me.lblSSNCaption.Size = New System.Drawing.Size(38, 13)
        Me.lblSSNCaption.TabIndex = 10
        Me.lblSSNCaption.Text = "SSN : "
        Me.lblSSNCaption.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 128)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label11)
        Me.SplitContainer1.Panel1.Controls.Add(Me.qcbMR87)
        Me.SplitContainer1.Panel1.Controls.Add(Me.qdpLeaveAbsenceEndDate)
        Me.SplitContainer1.Panel1.Controls.Add(Me.qdpLeaveAbsenceStartDate)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label20)
        Me.SplitContainer1.Panel1.Controls.Add(Me.qdpPaybackEndDate)
        Me.SplitContainer1.Panel1.Controls.Add(Me.qcbOverride)
        Me.SplitContainer1.Panel1.Controls.Add(Me.qdpPaybackStartDate)
        Me.SplitContainer1.Panel1.Controls.Add(Me.qmbAmount)
        Me.SplitContainer1.Panel1.Controls.Add(Me.qtbPaybacks)
        Me.SplitContainer1.Panel1.Controls.Add(Me.qmbControlHoursPERS)
        Me.SplitContainer1.Panel1.Controls.Add(Me.qmbControlHoursSTRS)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label21)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label22)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label19)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label18)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label17)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label16)
        Me.SplitContainer1.Panel1.Controls.Add(Me.qdpRetireDate)
        Me.SplitContainer1.Panel1.Controls.Add(Me.qdpMembDate)
        Me.SplitContainer1.Panel1.Controls.Add(Me.qcbRetSysMemberCode)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label15)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label14)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblRetireDate)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblMembDate)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.qgPayrollCodes)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label23)
        Me.SplitContainer1.Size = New System.Drawing.Size(979, 490)
        Me.SplitContainer1.SplitterDistance = 118
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 25
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(7, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 12)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "MR-87:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qcbMR87
        '
        Me.qcbMR87.AssociateLabel = Nothing
        Me.qcbMR87.AssociateLabelAutoSize = False
        Me.qcbMR87.AssociateLabelHighlightOnFocus = False
        Me.qcbMR87.AssociateLabelPadding = 0
        Me.qcbMR87.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbMR87.AssociateLabelText = Nothing
        Me.qcbMR87.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbMR87.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbMR87.BackColor = System.Drawing.Color.White
        Me.qcbMR87.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbMR87.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbMR87.Editable = True
        Me.qcbMR87.FormattingEnabled = True
        Me.qcbMR87.GrowOnGotFocus = False
        Me.qcbMR87.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbMR87.HasAssociateLabel = False
        Me.qcbMR87.IsMasterFile = False
        Me.qcbMR87.Items.AddRange(New Object() {"Y - Create MR87", "P - Pending MR87", "N - No MR87"})
        Me.qcbMR87.Location = New System.Drawing.Point(76, 37)
        Me.qcbMR87.Name = "qcbMR87"
        Me.qcbMR87.Size = New System.Drawing.Size(121, 21)
        Me.qcbMR87.TabIndex = 9
        Me.qcbMR87.Tag = "R"
        '
        'qdpLeaveAbsenceEndDate
        '
        Me.qdpLeaveAbsenceEndDate.AssociateLabel = Nothing
        Me.qdpLeaveAbsenceEndDate.AssociateLabelAutoSize = False
        Me.qdpLeaveAbsenceEndDate.AssociateLabelHighlightOnFocus = False
        Me.qdpLeaveAbsenceEndDate.AssociateLabelPadding = 0
        Me.qdpLeaveAbsenceEndDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdpLeaveAbsenceEndDate.AssociateLabelText = Nothing
        Me.qdpLeaveAbsenceEndDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpLeaveAbsenceEndDate.ChangeBackColorOnFocus = True
        Me.qdpLeaveAbsenceEndDate.CustomFormat = "MM/dd/yyyy"
        Me.qdpLeaveAbsenceEndDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Now
        Me.qdpLeaveAbsenceEndDate.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdpLeaveAbsenceEndDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMddyyyy
        Me.qdpLeaveAbsenceEndDate.Editable = True
        Me.qdpLeaveAbsenceEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpLeaveAbsenceEndDate.HasAssociateLabel = False
        Me.qdpLeaveAbsenceEndDate.Location = New System.Drawing.Point(324, 91)
        Me.qdpLeaveAbsenceEndDate.Name = "qdpLeaveAbsenceEndDate"
        Me.qdpLeaveAbsenceEndDate.Size = New System.Drawing.Size(85, 20)
        Me.qdpLeaveAbsenceEndDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Default
        Me.qdpLeaveAbsenceEndDate.TabIndex = 26
        Me.qdpLeaveAbsenceEndDate.TabStop = False
        Me.qdpLeaveAbsenceEndDate.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qdpLeaveAbsenceStartDate
        '
        Me.qdpLeaveAbsenceStartDate.AssociateLabel = Nothing
        Me.qdpLeaveAbsenceStartDate.AssociateLabelAutoSize = False
        Me.qdpLeaveAbsenceStartDate.AssociateLabelHighlightOnFocus = False
        Me.qdpLeaveAbsenceStartDate.AssociateLabelPadding = 0
        Me.qdpLeaveAbsenceStartDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdpLeaveAbsenceStartDate.AssociateLabelText = Nothing
        Me.qdpLeaveAbsenceStartDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpLeaveAbsenceStartDate.ChangeBackColorOnFocus = True
        Me.qdpLeaveAbsenceStartDate.CustomFormat = "MM/dd/yyyy"
        Me.qdpLeaveAbsenceStartDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Now
        Me.qdpLeaveAbsenceStartDate.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdpLeaveAbsenceStartDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMddyyyy
        Me.qdpLeaveAbsenceStartDate.Editable = True
        Me.qdpLeaveAbsenceStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpLeaveAbsenceStartDate.HasAssociateLabel = False
        Me.qdpLeaveAbsenceStartDate.Location = New System.Drawing.Point(188, 91)
        Me.qdpLeaveAbsenceStartDate.Name = "qdpLeaveAbsenceStartDate"
        Me.qdpLeaveAbsenceStartDate.Size = New System.Drawing.Size(85, 20)
        Me.qdpLeaveAbsenceStartDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Default
        Me.qdpLeaveAbsenceStartDate.TabIndex = 24
        Me.qdpLeaveAbsenceStartDate.TabStop = False
        Me.qdpLeaveAbsenceStartDate.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(5, 94)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(111, 12)
        Me.Label20.TabIndex = 22
        Me.Label20.Text = "Leave of Absence"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qdpPaybackEndDate
        '
        Me.qdpPaybackEndDate.AssociateLabel = Nothing
        Me.qdpPaybackEndDate.AssociateLabelAutoSize = False
        Me.qdpPaybackEndDate.AssociateLabelHighlightOnFocus = False
        Me.qdpPaybackEndDate.AssociateLabelPadding = 0
        Me.qdpPaybackEndDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdpPaybackEndDate.AssociateLabelText = Nothing
        Me.qdpPaybackEndDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpPaybackEndDate.ChangeBackColorOnFocus = True
        Me.qdpPaybackEndDate.CustomFormat = "MM/dd/yyyy"
        Me.qdpPaybackEndDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Now
        Me.qdpPaybackEndDate.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdpPaybackEndDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMddyyyy
        Me.qdpPaybackEndDate.Editable = True
        Me.qdpPaybackEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpPaybackEndDate.HasAssociateLabel = False
        Me.qdpPaybackEndDate.Location = New System.Drawing.Point(459, 64)
        Me.qdpPaybackEndDate.Name = "qdpPaybackEndDate"
        Me.qdpPaybackEndDate.Size = New System.Drawing.Size(85, 20)
        Me.qdpPaybackEndDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Default
        Me.qdpPaybackEndDate.TabIndex = 21
        Me.qdpPaybackEndDate.TabStop = False
        Me.qdpPaybackEndDate.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qcbOverride
        '
        Me.qcbOverride.AssociateLabel = Nothing
        Me.qcbOverride.AssociateLabelAutoSize = False
        Me.qcbOverride.AssociateLabelHighlightOnFocus = False
        Me.qcbOverride.AssociateLabelPadding = 0
        Me.qcbOverride.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbOverride.AssociateLabelText = Nothing
        Me.qcbOverride.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.qcbOverride.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbOverride.BackColor = System.Drawing.Color.White
        Me.qcbOverride.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbOverride.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbOverride.Editable = True
        Me.qcbOverride.FormattingEnabled = True
        Me.qcbOverride.GrowOnGotFocus = False
        Me.qcbOverride.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbOverride.HasAssociateLabel = False
        Me.qcbOverride.IsMasterFile = False
        Me.qcbOverride.Items.AddRange(New Object() {"N (No Override)", "P (Permanent) ", "G (Permanent)", "T (Temporary) ", "S (Temporary) "})
        Me.qcbOverride.Location = New System.Drawing.Point(76, 10)
        Me.qcbOverride.Name = "qcbOverride"
        Me.qcbOverride.Size = New System.Drawing.Size(121, 21)
        Me.qcbOverride.TabIndex = 1
        Me.qcbOverride.Tag = "R"
        '
        'qdpPaybackStartDate
        '
        Me.qdpPaybackStartDate.AssociateLabel = Nothing
        Me.qdpPaybackStartDate.AssociateLabelAutoSize = False
        Me.qdpPaybackStartDate.AssociateLabelHighlightOnFocus = False
        Me.qdpPaybackStartDate.AssociateLabelPadding = 0
        Me.qdpPaybackStartDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdpPaybackStartDate.AssociateLabelText = Nothing
        Me.qdpPaybackStartDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpPaybackStartDate.ChangeBackColorOnFocus = True
        Me.qdpPaybackStartDate.CustomFormat = "MM/dd/yyyy"
        Me.qdpPaybackStartDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Now
        Me.qdpPaybackStartDate.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdpPaybackStartDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMddyyyy
        Me.qdpPaybackStartDate.Editable = True
        Me.qdpPaybackStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpPaybackStartDate.HasAssociateLabel = False
        Me.qdpPaybackStartDate.Location = New System.Drawing.Point(324, 64)
        Me.qdpPaybackStartDate.Name = "qdpPaybackStartDate"
        Me.qdpPaybackStartDate.Size = New System.Drawing.Size(85, 20)
        Me.qdpPaybackStartDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Default
        Me.qdpPaybackStartDate.TabIndex = 19
        Me.qdpPaybackStartDate.TabStop = False
        Me.qdpPaybackStartDate.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qmbAmount
        '
        Me.qmbAmount.AutoCompleteCustomSource = False
        Me.qmbAmount.AutoCompleteMode = False
        Me.qmbAmount.AutoCompleteSource = False
        Me.qmbAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qmbAmount.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qmbAmount.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qmbAmount.ChangeBackColorOnFocus = True
        Me.qmbAmount.CharacterCasing = False
        Me.qmbAmount.DisplayCommas = True
        Me.qmbAmount.DisplayZeroWhenEmpty = True
        Me.qmbAmount.Editable = True
        Me.qmbAmount.FormattedValue = "0.00"
        Me.qmbAmount.GridReturnUnformatted = False
        Me.qmbAmount.HideSelection = False
        Me.qmbAmount.Lines = False
        Me.qmbAmount.Location = New System.Drawing.Point(188, 64)
        Me.qmbAmount.MaxAmount = 99999.99R
        Me.qmbAmount.MaxLength = 9
        Me.qmbAmount.MinAmount = 0.0R
        Me.qmbAmount.Name = "qmbAmount"
        Me.qmbAmount.ScrollBars = False
        Me.qmbAmount.Size = New System.Drawing.Size(55, 20)
        Me.qmbAmount.StripTabsAndNewlinesFromClipboardText = False
        Me.qmbAmount.StripTabsFromClipboardText = True
        Me.qmbAmount.TabIndex = 17
        Me.qmbAmount.Text = "0.00"
        Me.qmbAmount.UnformattedValue = "0000000000"
        Me.qmbAmount.WordWrap = False
        '
        'qtbPaybacks
        '
        Me.qtbPaybacks.AllowNegativeNumbers = False
        Me.qtbPaybacks.AssociateLabel = Nothing
        Me.qtbPaybacks.AssociateLabelAutoSize = False
        Me.qtbPaybacks.AssociateLabelHighlightOnFocus = False
        Me.qtbPaybacks.AssociateLabelPadding = 0
        Me.qtbPaybacks.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbPaybacks.AssociateLabelText = Nothing
        Me.qtbPaybacks.BackColor = System.Drawing.Color.White
        Me.qtbPaybacks.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaybacks.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPaybacks.ChangeBackColorOnFocus = True
        Me.qtbPaybacks.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtbPaybacks.Editable = True
        Me.qtbPaybacks.EnforceLowerCase = False
        Me.qtbPaybacks.EnforceNormalCase = False
        Me.qtbPaybacks.EnforceUpperCase = False
        Me.qtbPaybacks.HasAssociateLabel = False
        Me.qtbPaybacks.Location = New System.Drawing.Point(76, 64)
        Me.qtbPaybacks.MaxLength = 3
        Me.qtbPaybacks.MoneyPrecision = 2
        Me.qtbPaybacks.Name = "qtbPaybacks"
        Me.qtbPaybacks.Size = New System.Drawing.Size(32, 20)
        Me.qtbPaybacks.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbPaybacks.StripTabsFromClipboardText = True
        Me.qtbPaybacks.TabIndex = 15
        Me.qtbPaybacks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'qmbControlHoursPERS
        '
        Me.qmbControlHoursPERS.AutoCompleteCustomSource = False
        Me.qmbControlHoursPERS.AutoCompleteMode = False
        Me.qmbControlHoursPERS.AutoCompleteSource = False
        Me.qmbControlHoursPERS.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qmbControlHoursPERS.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qmbControlHoursPERS.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qmbControlHoursPERS.ChangeBackColorOnFocus = True
        Me.qmbControlHoursPERS.CharacterCasing = False
        Me.qmbControlHoursPERS.DisplayCommas = True
        Me.qmbControlHoursPERS.DisplayZeroWhenEmpty = True
        Me.qmbControlHoursPERS.Editable = True
        Me.qmbControlHoursPERS.FormattedValue = "0.00"
        Me.qmbControlHoursPERS.GridReturnUnformatted = False
        Me.qmbControlHoursPERS.HideSelection = False
        Me.qmbControlHoursPERS.Lines = False
        Me.qmbControlHoursPERS.Location = New System.Drawing.Point(434, 37)
        Me.qmbControlHoursPERS.MaxAmount = 999.99R
        Me.qmbControlHoursPERS.MaxLength = 6
        Me.qmbControlHoursPERS.MinAmount = 0.0R
        Me.qmbControlHoursPERS.Name = "qmbControlHoursPERS"
        Me.qmbControlHoursPERS.ScrollBars = False
        Me.qmbControlHoursPERS.Size = New System.Drawing.Size(55, 20)
        Me.qmbControlHoursPERS.StripTabsAndNewlinesFromClipboardText = False
        Me.qmbControlHoursPERS.StripTabsFromClipboardText = True
        Me.qmbControlHoursPERS.TabIndex = 13
        Me.qmbControlHoursPERS.Text = "0.00"
        Me.qmbControlHoursPERS.UnformattedValue = "0000000000"
        Me.qmbControlHoursPERS.WordWrap = False
        '
        'qmbControlHoursSTRS
        '
        Me.qmbControlHoursSTRS.AutoCompleteCustomSource = False
        Me.qmbControlHoursSTRS.AutoCompleteMode = False
        Me.qmbControlHoursSTRS.AutoCompleteSource = False
        Me.qmbControlHoursSTRS.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qmbControlHoursSTRS.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qmbControlHoursSTRS.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qmbControlHoursSTRS.ChangeBackColorOnFocus = True
        Me.qmbControlHoursSTRS.CharacterCasing = False
        Me.qmbControlHoursSTRS.DisplayCommas = True
        Me.qmbControlHoursSTRS.DisplayZeroWhenEmpty = True
        Me.qmbControlHoursSTRS.Editable = True
        Me.qmbControlHoursSTRS.FormattedValue = "0.00"
        Me.qmbControlHoursSTRS.GridReturnUnformatted = False
        Me.qmbControlHoursSTRS.HideSelection = False
        Me.qmbControlHoursSTRS.Lines = False
        Me.qmbControlHoursSTRS.Location = New System.Drawing.Point(324, 37)
        Me.qmbControlHoursSTRS.MaxAmount = 999.99R
        Me.qmbControlHoursSTRS.MaxLength = 6
        Me.qmbControlHoursSTRS.MinAmount = 0.0R
        Me.qmbControlHoursSTRS.Name = "qmbControlHoursSTRS"
        Me.qmbControlHoursSTRS.ScrollBars = False
        Me.qmbControlHoursSTRS.Size = New System.Drawing.Size(55, 20)
        Me.qmbControlHoursSTRS.StripTabsAndNewlinesFromClipboardText = False
        Me.qmbControlHoursSTRS.StripTabsFromClipboardText = True
        Me.qmbControlHoursSTRS.TabIndex = 11
        Me.qmbControlHoursSTRS.Text = "0.00"
        Me.qmbControlHoursSTRS.UnformattedValue = "0000000000"
        Me.qmbControlHoursSTRS.WordWrap = False
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(275, 94)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 12)
        Me.Label21.TabIndex = 25
        Me.Label21.Text = "To:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(117, 94)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(70, 12)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "From:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(419, 67)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(39, 12)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "End:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(253, 67)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 12)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Start:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(120, 67)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 12)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Amount:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(7, 67)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 12)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "# Paybacks:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qdpRetireDate
        '
        Me.qdpRetireDate.AssociateLabel = Nothing
        Me.qdpRetireDate.AssociateLabelAutoSize = False
        Me.qdpRetireDate.AssociateLabelHighlightOnFocus = False
        Me.qdpRetireDate.AssociateLabelPadding = 0
        Me.qdpRetireDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdpRetireDate.AssociateLabelText = Nothing
        Me.qdpRetireDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpRetireDate.ChangeBackColorOnFocus = True
        Me.qdpRetireDate.CustomFormat = "MM/dd/yyyy"
        Me.qdpRetireDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Now
        Me.qdpRetireDate.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdpRetireDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMddyyyy
        Me.qdpRetireDate.Editable = True
        Me.qdpRetireDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpRetireDate.HasAssociateLabel = False
        Me.qdpRetireDate.Location = New System.Drawing.Point(663, 10)
        Me.qdpRetireDate.Name = "qdpRetireDate"
        Me.qdpRetireDate.Size = New System.Drawing.Size(85, 20)
        Me.qdpRetireDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Default
        Me.qdpRetireDate.TabIndex = 7
        Me.qdpRetireDate.TabStop = False
        Me.qdpRetireDate.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qdpMembDate
        '
        Me.qdpMembDate.AssociateLabel = Nothing
        Me.qdpMembDate.AssociateLabelAutoSize = False
        Me.qdpMembDate.AssociateLabelHighlightOnFocus = False
        Me.qdpMembDate.AssociateLabelPadding = 0
        Me.qdpMembDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdpMembDate.AssociateLabelText = Nothing
        Me.qdpMembDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpMembDate.ChangeBackColorOnFocus = True
        Me.qdpMembDate.CustomFormat = "MM/dd/yyyy"
        Me.qdpMembDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Now
        Me.qdpMembDate.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdpMembDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMddyyyy
        Me.qdpMembDate.Editable = True
        Me.qdpMembDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpMembDate.HasAssociateLabel = False
        Me.qdpMembDate.Location = New System.Drawing.Point(493, 10)
        Me.qdpMembDate.Name = "qdpMembDate"
        Me.qdpMembDate.Size = New System.Drawing.Size(85, 20)
        Me.qdpMembDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Default
        Me.qdpMembDate.TabIndex = 5
        Me.qdpMembDate.TabStop = False
        Me.qdpMembDate.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qcbRetSysMemberCode
        '
        Me.qcbRetSysMemberCode.AssociateLabel = Nothing
        Me.qcbRetSysMemberCode.AssociateLabelAutoSize = False
        Me.qcbRetSysMemberCode.AssociateLabelHighlightOnFocus = False
        Me.qcbRetSysMemberCode.AssociateLabelPadding = 0
        Me.qcbRetSysMemberCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbRetSysMemberCode.AssociateLabelText = Nothing
        Me.qcbRetSysMemberCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbRetSysMemberCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbRetSysMemberCode.BackColor = System.Drawing.Color.White
        Me.qcbRetSysMemberCode.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbRetSysMemberCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbRetSysMemberCode.Editable = True
        Me.qcbRetSysMemberCode.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbRetSysMemberCode.FormattingEnabled = True
        Me.qcbRetSysMemberCode.GrowOnGotFocus = False
        Me.qcbRetSysMemberCode.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbRetSysMemberCode.HasAssociateLabel = False
        Me.qcbRetSysMemberCode.IsMasterFile = False
        Me.qcbRetSysMemberCode.Location = New System.Drawing.Point(287, 10)
        Me.qcbRetSysMemberCode.Name = "qcbRetSysMemberCode"
        Me.qcbRetSysMemberCode.Size = New System.Drawing.Size(121, 22)
        Me.qcbRetSysMemberCode.TabIndex = 3
        Me.qcbRetSysMemberCode.Tag = "R"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(385, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 12)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "PERS:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(199, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(124, 12)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Control Hours - STRS:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(7, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 12)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Override:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(203, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Member Code:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRetireDate
        '
        Me.lblRetireDate.Location = New System.Drawing.Point(583, 13)
        Me.lblRetireDate.Name = "lblRetireDate"
        Me.lblRetireDate.Size = New System.Drawing.Size(79, 12)
        Me.lblRetireDate.TabIndex = 6
        Me.lblRetireDate.Text = "Retire Date:"
        Me.lblRetireDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMembDate
        '
        Me.lblMembDate.Location = New System.Drawing.Point(411, 13)
        Me.lblMembDate.Name = "lblMembDate"
        Me.lblMembDate.Size = New System.Drawing.Size(81, 12)
        Me.lblMembDate.TabIndex = 4
        Me.lblMembDate.Text = "Member Date:"
        Me.lblMembDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qgPayrollCodes
        '
        Me.qgPayrollCodes.AllowAddNew = False
        Me.qgPayrollCodes.AllowUserToAddRows = False
        Me.qgPayrollCodes.AllowUserToDeleteRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgPayrollCodes.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.qgPayrollCodes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgPayrollCodes.AutoTabInReadOnlyCell = False
        Me.qgPayrollCodes.ChangeCellOnRightClick = False
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgPayrollCodes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.qgPayrollCodes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgPayrollCodes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPseudo, Me.colAC, Me.colPC, Me.colCC, Me.colStatDed1, Me.colStatDed2, Me.colStatDed3, Me.colStatDed4, Me.colRetBase, Me.colEarnings, Me.colUserNote, Me.colSeqNo, Me.colListType, Me.colPayType1, Me.colPayType2, Me.colPayType3, Me.colPayType4, Me.colPayType5, Me.colPayType6, Me.colPayType7, Me.colPayType8, Me.colPayType9, Me.colPayType10, Me.colPayType11, Me.colPayType12, Me.colPayType13, Me.colPayType14, Me.colPayType15, Me.colPayType16, Me.colPayType17, Me.colPayType18, Me.colPayType19, Me.colPayType20, Me.colAuditID, Me.colAuditDate, Me.colAuditTime, Me.Changed, Me.RealAuditTime})
        Me.qgPayrollCodes.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.None
        Me.qgPayrollCodes.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgPayrollCodes.DefaultCellStyle = DataGridViewCellStyle19
        Me.qgPayrollCodes.Editable = False
        Me.qgPayrollCodes.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.qgPayrollCodes.FileSaveLocation = Nothing
        Me.qgPayrollCodes.GlobalGLDSYSDistrict = Nothing
        Me.qgPayrollCodes.GridBold = False
        Me.qgPayrollCodes.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgPayrollCodes.GrowingCombo = False
        Me.qgPayrollCodes.HeaderBold = False
        Me.qgPayrollCodes.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgPayrollCodes.ImportAllowFixedLengthFile = False
        Me.qgPayrollCodes.ImportAppendData = True
        Me.qgPayrollCodes.ImportBypassRowsWithDuplicateData = False
        Me.qgPayrollCodes.ImportColumns = 0
        Me.qgPayrollCodes.ImportFileLocation = Nothing
        Me.qgPayrollCodes.ImportFixedLengthFileFilter = ""
        Me.qgPayrollCodes.ImportFixedLengthFileFilterCol = -1
        Me.qgPayrollCodes.ImportMaximumRows = 10000
        Me.qgPayrollCodes.ImportProcessEveryAcctLine = False
        Me.qgPayrollCodes.ImportRemoveHeader = True
        Me.qgPayrollCodes.ImportReturnFixedLengthFileRow = False
        Me.qgPayrollCodes.InterceptTabs = True
        Me.qgPayrollCodes.JustCalculateNoOfPages = False
        Me.qgPayrollCodes.Location = New System.Drawing.Point(1, 20)
        Me.qgPayrollCodes.Name = "qgPayrollCodes"
        Me.qgPayrollCodes.Persistence = False
        Me.qgPayrollCodes.PresetNewAccountClassColumnWithWildCards = False
        Me.qgPayrollCodes.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgPayrollCodes.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.qgPayrollCodes.RowHeight = 22
        Me.qgPayrollCodes.Size = New System.Drawing.Size(977, 351)
        Me.qgPayrollCodes.SmartCombo = False
        Me.qgPayrollCodes.TabIndex = 1
        Me.qgPayrollCodes.WordWrap = True
        '
        'colPseudo
        '
        Me.colPseudo.HeaderText = "Pseudo"
        Me.colPseudo.MaxInputLength = 6
        Me.colPseudo.Name = "colPseudo"
        Me.colPseudo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPseudo.Width = 60
        '
        'colAC
        '
        Me.colAC.HeaderText = "AC"
        Me.colAC.Name = "colAC"
        Me.colAC.ReadOnly = True
        Me.colAC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAC.Width = 30
        '
        'colPC
        '
        Me.colPC.HeaderText = "PC"
        Me.colPC.Name = "colPC"
        Me.colPC.ReadOnly = True
        Me.colPC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPC.Width = 30
        '
        'colCC
        '
        Me.colCC.HeaderText = "CC"
        Me.colCC.Name = "colCC"
        Me.colCC.ReadOnly = True
        Me.colCC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCC.Width = 30
        '
        'colStatDed1
        '
        Me.colStatDed1.HeaderText = "Stat Ded 1"
        Me.colStatDed1.Name = "colStatDed1"
        Me.colStatDed1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colStatDed1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colStatDed1.Width = 64
        '
        'colStatDed2
        '
        Me.colStatDed2.HeaderText = "Stat Ded 2"
        Me.colStatDed2.Name = "colStatDed2"
        Me.colStatDed2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colStatDed2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colStatDed2.Width = 64
        '
        'colStatDed3
        '
        Me.colStatDed3.HeaderText = "Stat Ded 3"
        Me.colStatDed3.Name = "colStatDed3"
        Me.colStatDed3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colStatDed3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colStatDed3.Width = 64
        '
        'colStatDed4
        '
        Me.colStatDed4.HeaderText = "Stat Ded 4"
        Me.colStatDed4.Name = "colStatDed4"
        Me.colStatDed4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colStatDed4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colStatDed4.Width = 64
        '
        'colRetBase
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N2"
        Me.colRetBase.DefaultCellStyle = DataGridViewCellStyle1
        Me.colRetBase.HeaderText = "Ret Base"
        Me.colRetBase.MaxInputLength = 9
        Me.colRetBase.Name = "colRetBase"
        Me.colRetBase.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colEarnings
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        Me.colEarnings.DefaultCellStyle = DataGridViewCellStyle2
        Me.colEarnings.HeaderText = "Earnings"
        Me.colEarnings.MaxInputLength = 9
        Me.colEarnings.Name = "colEarnings"
        Me.colEarnings.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colUserNote
        '
        Me.colUserNote.HeaderText = "User Note"
        Me.colUserNote.MaxInputLength = 30
        Me.colUserNote.Name = "colUserNote"
        Me.colUserNote.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colUserNote.Width = 120
        '
        'colSeqNo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSeqNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.colSeqNo.HeaderText = "Seq #"
        Me.colSeqNo.Name = "colSeqNo"
        Me.colSeqNo.ReadOnly = True
        Me.colSeqNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colSeqNo.Width = 54
        '
        'colListType
        '
        Me.colListType.HeaderText = "List Type"
        Me.colListType.Name = "colListType"
        Me.colListType.ReadOnly = True
        Me.colListType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colListType.Width = 56
        '
        'colPayType1
        '
        Me.colPayType1.HeaderText = "Pay Type 1"
        Me.colPayType1.Name = "colPayType1"
        Me.colPayType1.ReadOnly = True
        Me.colPayType1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType1.Width = 67
        '
        'colPayType2
        '
        Me.colPayType2.HeaderText = "Pay Type 2"
        Me.colPayType2.Name = "colPayType2"
        Me.colPayType2.ReadOnly = True
        Me.colPayType2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType2.Width = 67
        '
        'colPayType3
        '
        Me.colPayType3.HeaderText = "Pay Type 3"
        Me.colPayType3.Name = "colPayType3"
        Me.colPayType3.ReadOnly = True
        Me.colPayType3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType3.Width = 67
        '
        'colPayType4
        '
        Me.colPayType4.HeaderText = "Pay Type 4"
        Me.colPayType4.Name = "colPayType4"
        Me.colPayType4.ReadOnly = True
        Me.colPayType4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType4.Width = 67
        '
        'colPayType5
        '
        Me.colPayType5.HeaderText = "Pay Type 5"
        Me.colPayType5.Name = "colPayType5"
        Me.colPayType5.ReadOnly = True
        Me.colPayType5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType5.Width = 67
        '
        'colPayType6
        '
        Me.colPayType6.HeaderText = "Pay Type 6"
        Me.colPayType6.Name = "colPayType6"
        Me.colPayType6.ReadOnly = True
        Me.colPayType6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType6.Width = 67
        '
        'colPayType7
        '
        Me.colPayType7.HeaderText = "Pay Type 7"
        Me.colPayType7.Name = "colPayType7"
        Me.colPayType7.ReadOnly = True
        Me.colPayType7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType7.Width = 67
        '
        'colPayType8
        '
        Me.colPayType8.HeaderText = "Pay Type 8"
        Me.colPayType8.Name = "colPayType8"
        Me.colPayType8.ReadOnly = True
        Me.colPayType8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType8.Width = 67
        '
        'colPayType9
        '
        Me.colPayType9.HeaderText = "Pay Type 9"
        Me.colPayType9.Name = "colPayType9"
        Me.colPayType9.ReadOnly = True
        Me.colPayType9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType9.Width = 67
        '
        'colPayType10
        '
        Me.colPayType10.HeaderText = "Pay Type 10"
        Me.colPayType10.Name = "colPayType10"
        Me.colPayType10.ReadOnly = True
        Me.colPayType10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType10.Width = 73
        '
        'colPayType11
        '
        Me.colPayType11.HeaderText = "Pay Type 11"
        Me.colPayType11.Name = "colPayType11"
        Me.colPayType11.ReadOnly = True
        Me.colPayType11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType11.Width = 73
        '
        'colPayType12
        '
        Me.colPayType12.HeaderText = "Pay Type 12"
        Me.colPayType12.Name = "colPayType12"
        Me.colPayType12.ReadOnly = True
        Me.colPayType12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType12.Width = 73
        '
        'colPayType13
        '
        Me.colPayType13.HeaderText = "Pay Type 13"
        Me.colPayType13.Name = "colPayType13"
        Me.colPayType13.ReadOnly = True
        Me.colPayType13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType13.Width = 73
        '
        'colPayType14
        '
        Me.colPayType14.HeaderText = "Pay Type 14"
        Me.colPayType14.Name = "colPayType14"
        Me.colPayType14.ReadOnly = True
        Me.colPayType14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType14.Width = 73
        '
        'colPayType15
        '
        Me.colPayType15.HeaderText = "Pay Type 15"
        Me.colPayType15.Name = "colPayType15"
        Me.colPayType15.ReadOnly = True
        Me.colPayType15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType15.Width = 73
        '
        'colPayType16
        '
        Me.colPayType16.HeaderText = "Pay Type 16"
        Me.colPayType16.Name = "colPayType16"
        Me.colPayType16.ReadOnly = True
        Me.colPayType16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType16.Width = 73
        '
        'colPayType17
        '
        Me.colPayType17.HeaderText = "Pay Type 17"
        Me.colPayType17.Name = "colPayType17"
        Me.colPayType17.ReadOnly = True
        Me.colPayType17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType17.Width = 73
        '
        'colPayType18
        '
        Me.colPayType18.HeaderText = "Pay Type 18"
        Me.colPayType18.Name = "colPayType18"
        Me.colPayType18.ReadOnly = True
        Me.colPayType18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType18.Width = 73
        '
        'colPayType19
        '
        Me.colPayType19.HeaderText = "Pay Type 19"
        Me.colPayType19.Name = "colPayType19"
        Me.colPayType19.ReadOnly = True
        Me.colPayType19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType19.Width = 73
        '
        'colPayType20
        '
        Me.colPayType20.HeaderText = "Pay Type 20"
        Me.colPayType20.Name = "colPayType20"
        Me.colPayType20.ReadOnly = True
        Me.colPayType20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPayType20.Width = 73
        '
        'colAuditID
        '
        Me.colAuditID.HeaderText = "Audit ID"
        Me.colAuditID.Name = "colAuditID"
        Me.colAuditID.ReadOnly = True
        Me.colAuditID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAuditID.Width = 51
        '
        'colAuditDate
        '
        Me.colAuditDate.HeaderText = "Audit Date"
        Me.colAuditDate.Name = "colAuditDate"
        Me.colAuditDate.ReadOnly = True
        Me.colAuditDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAuditDate.Width = 66
        '
        'colAuditTime
        '
        Me.colAuditTime.HeaderText = "Audit Time"
        Me.colAuditTime.Name = "colAuditTime"
        Me.colAuditTime.ReadOnly = True
        Me.colAuditTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAuditTime.Width = 63
        '
        'Changed
        '
        Me.Changed.HeaderText = "Changed"
        Me.Changed.Name = "Changed"
        Me.Changed.Visible = False
        '
        'RealAuditTime
        '
        Me.RealAuditTime.HeaderText = "RealAuditTime"
        Me.RealAuditTime.Name = "RealAuditTime"
        Me.RealAuditTime.Visible = False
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
        'Label23
        '
        Me.Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(1, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(977, 20)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "&Acceptable Payroll Codes"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'qtxtEmpType
        '
        Me.qtxtEmpType.AllowNegativeNumbers = False
        Me.qtxtEmpType.AssociateLabel = Nothing
        Me.qtxtEmpType.AssociateLabelAutoSize = False
        Me.qtxtEmpType.AssociateLabelHighlightOnFocus = False
        Me.qtxtEmpType.AssociateLabelPadding = 0
        Me.qtxtEmpType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtEmpType.AssociateLabelText = Nothing
        Me.qtxtEmpType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEmpType.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtEmpType.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEmpType.ChangeBackColorOnFocus = True
        Me.qtxtEmpType.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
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
        Me.qtxtRetireName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtRetireName.AssociateLabelText = Nothing
        Me.qtxtRetireName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetireName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetireName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetireName.ChangeBackColorOnFocus = True
        Me.qtxtRetireName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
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
        Me.qtxtDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtDistrict.AssociateLabelText = Nothing
        Me.qtxtDistrict.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDistrict.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtDistrict.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDistrict.ChangeBackColorOnFocus = True
        Me.qtxtDistrict.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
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
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(2, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Position:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.lblRetSys.Size = New System.Drawing.Size(38, 13)
        Me.lblRetSys.TabIndex = 4
        Me.lblRetSys.Text = "(RS: *)"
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
        'frmCARTCTL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 730)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMain
        Me.MinimumSize = New System.Drawing.Size(590, 480)
        Me.Name = "frmCARTCTL"
        Me.Text = "Retirement Control (CARTCTL)"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.qgPayrollCodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip_MessagePanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
