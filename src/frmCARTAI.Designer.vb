Partial Class frmCARTAI
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCARTAI))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tlStrpAc = New System.Windows.Forms.ToolStrip()
        Me.tsbSaveAndReturn = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveAndStay = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbEditRow = New System.Windows.Forms.ToolStripButton()
        Me.tsbAddRow = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteRow = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteAll = New System.Windows.Forms.ToolStripButton()
        Me.tsbUpdateRow = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClearScreen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveAndReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveAndStay = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmEditRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAddRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDeleteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUpdateRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmClearScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAutoHighlightRequiredFields = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowThis = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowOthers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCloseEmp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCloseEmpThis = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCloseEmpOthers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMinimize = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMinimizeThis = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMinimizeOthers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmJumpTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.RearrangeAllScreensToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrCloseProgress = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSSN = New System.Windows.Forms.Button()
        Me.qlRetSys = New QSSSystem.GUI.Controls.QSSLabel()
        Me.qcboGender = New QSSSystem.GUI.Controls.QSSComboBox()
        Me.qtxtEmpType = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.qtxtRetireName = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.qtxtDistrict = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.lblSSNCaption = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.qchkInactive1 = New QSSSystem.GUI.Controls.QSSCheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.qtbEffPeriodYYFrom1 = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.qtbEffPeriodMMFrom1 = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.QssLabel14 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.QssLabel1 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.qtbEffPeriodMMTo1 = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.qtbEffPeriodYYTo1 = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.QssLabel2 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.qdpEffDate1 = New QSSSystem.GUI.Controls.QSSDateTimePicker2()
        Me.qtbCovCode1 = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.qtbApptID1 = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.qmbRate1 = New QSSSystem.GUI.Controls.QSSMoneyTextBoxControl()
        Me.qcbRateType1 = New QSSSystem.GUI.Controls.QSSComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.qlUncommittedEntry = New QSSSystem.GUI.Controls.QSSLabel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.qdpLastDate1 = New QSSSystem.GUI.Controls.QSSDateTimePicker2()
        Me.qgDetails = New QSSSystem.GUI.Controls.QSSGridNET()
        Me.colInactive = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEffPeriod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEffDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLastDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colApptID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCovCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRateType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tscmEditRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscmAddRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscmDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscmDeleteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscmUpdateRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tlStrpAc.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.qgDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlStrpAc
        '
        Me.tlStrpAc.AutoSize = False
        Me.tlStrpAc.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tlStrpAc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveAndReturn, Me.tsbSaveAndStay, Me.tsbClose, Me.ToolStripSeparator2, Me.tsbRefresh, Me.ToolStripSeparator11, Me.tsbEditRow, Me.tsbAddRow, Me.tsbDeleteRow, Me.tsbDeleteAll, Me.tsbUpdateRow, Me.ToolStripSeparator1, Me.tsbClearScreen, Me.ToolStripSeparator3, Me.tsbFirst, Me.tsbPrevious, Me.tsbNext, Me.tsbLast, Me.ToolStripSeparator8, Me.tsbPrintScreen, Me.tsbGridOutput})
        Me.tlStrpAc.Location = New System.Drawing.Point(0, 24)
        Me.tlStrpAc.Name = "tlStrpAc"
        Me.tlStrpAc.Size = New System.Drawing.Size(783, 31)
        Me.tlStrpAc.Stretch = True
        Me.tlStrpAc.TabIndex = 26
        '
        'tsbSaveAndReturn
        '
        Me.tsbSaveAndReturn.AutoSize = False
        Me.tsbSaveAndReturn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveAndReturn.Image = CType(resources.GetObject("tsbSaveAndReturn.Image"), System.Drawing.Image)
        Me.tsbSaveAndReturn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAndReturn.Name = "tsbSaveAndReturn"
        Me.tsbSaveAndReturn.Size = New System.Drawing.Size(31, 31)
        Me.tsbSaveAndReturn.Text = "Save Preset"
        '
        'tsbSaveAndStay
        '
        Me.tsbSaveAndStay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveAndStay.Image = CType(resources.GetObject("tsbSaveAndStay.Image"), System.Drawing.Image)
        Me.tsbSaveAndStay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAndStay.Name = "tsbSaveAndStay"
        Me.tsbSaveAndStay.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveAndStay.Text = "Retrieve Preset"
        '
        'tsbClose
        '
        Me.tsbClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(28, 28)
        Me.tsbClose.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'tsbRefresh
        '
        Me.tsbRefresh.AutoSize = False
        Me.tsbRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRefresh.Image = CType(resources.GetObject("tsbRefresh.Image"), System.Drawing.Image)
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(28, 28)
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 31)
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
        Me.tsbAddRow.Text = "ToolStripButton2"
        '
        'tsbDeleteRow
        '
        Me.tsbDeleteRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteRow.Image = CType(resources.GetObject("tsbDeleteRow.Image"), System.Drawing.Image)
        Me.tsbDeleteRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteRow.Name = "tsbDeleteRow"
        Me.tsbDeleteRow.Size = New System.Drawing.Size(28, 28)
        Me.tsbDeleteRow.Text = "ToolStripButton1"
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
        'tsbUpdateRow
        '
        Me.tsbUpdateRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUpdateRow.Image = CType(resources.GetObject("tsbUpdateRow.Image"), System.Drawing.Image)
        Me.tsbUpdateRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUpdateRow.Name = "tsbUpdateRow"
        Me.tsbUpdateRow.Size = New System.Drawing.Size(28, 28)
        Me.tsbUpdateRow.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbClearScreen
        '
        Me.tsbClearScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClearScreen.Image = CType(resources.GetObject("tsbClearScreen.Image"), System.Drawing.Image)
        Me.tsbClearScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearScreen.Name = "tsbClearScreen"
        Me.tsbClearScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbClearScreen.Text = "ToolStripButton1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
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
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintScreen.Text = "ToolStripButton1"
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
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.tsmOptions, Me.tsmWindow})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(783, 24)
        Me.MenuStrip1.TabIndex = 25
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClose})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeyDisplayString = "F12"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(128, 22)
        Me.tsmClose.Text = "Close"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSaveAndReturn, Me.tsmSaveAndStay, Me.ToolStripSeparator4, Me.tsmRefresh, Me.ToolStripSeparator9, Me.tsmEditRow, Me.tsmAddRow, Me.tsmDeleteRow, Me.tsmDeleteAll, Me.tsmUpdateRow, Me.ToolStripSeparator7, Me.tsmClearScreen, Me.tsmAutoHighlightRequiredFields, Me.ToolStripSeparator5, Me.tsmFirst, Me.tsmPrevious, Me.tsmNext, Me.tsmLast, Me.ToolStripSeparator10, Me.tsmPrintScreen, Me.tsmGridOutput})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "Options"
        '
        'tsmSaveAndReturn
        '
        Me.tsmSaveAndReturn.Name = "tsmSaveAndReturn"
        Me.tsmSaveAndReturn.ShortcutKeyDisplayString = "F2"
        Me.tsmSaveAndReturn.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmSaveAndReturn.Size = New System.Drawing.Size(274, 22)
        Me.tsmSaveAndReturn.Text = "Save and Return"
        '
        'tsmSaveAndStay
        '
        Me.tsmSaveAndStay.Name = "tsmSaveAndStay"
        Me.tsmSaveAndStay.ShortcutKeyDisplayString = "F9"
        Me.tsmSaveAndStay.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSaveAndStay.Size = New System.Drawing.Size(274, 22)
        Me.tsmSaveAndStay.Text = "Save and Stay"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(271, 6)
        '
        'tsmRefresh
        '
        Me.tsmRefresh.Name = "tsmRefresh"
        Me.tsmRefresh.ShortcutKeyDisplayString = "F3"
        Me.tsmRefresh.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmRefresh.Size = New System.Drawing.Size(274, 22)
        Me.tsmRefresh.Text = "Refresh"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(271, 6)
        '
        'tsmEditRow
        '
        Me.tsmEditRow.Name = "tsmEditRow"
        Me.tsmEditRow.ShortcutKeyDisplayString = "Ctrl+F9"
        Me.tsmEditRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmEditRow.Size = New System.Drawing.Size(274, 22)
        Me.tsmEditRow.Text = "Edit Selected Row"
        '
        'tsmAddRow
        '
        Me.tsmAddRow.Name = "tsmAddRow"
        Me.tsmAddRow.ShortcutKeyDisplayString = "Ctrl+F6"
        Me.tsmAddRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmAddRow.Size = New System.Drawing.Size(274, 22)
        Me.tsmAddRow.Text = "Add Row"
        '
        'tsmDeleteRow
        '
        Me.tsmDeleteRow.Name = "tsmDeleteRow"
        Me.tsmDeleteRow.ShortcutKeyDisplayString = "Ctrl+F8"
        Me.tsmDeleteRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDeleteRow.Size = New System.Drawing.Size(274, 22)
        Me.tsmDeleteRow.Text = "Remove Selected Row"
        '
        'tsmDeleteAll
        '
        Me.tsmDeleteAll.Name = "tsmDeleteAll"
        Me.tsmDeleteAll.ShortcutKeyDisplayString = "Ctrl+Shift+F8"
        Me.tsmDeleteAll.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDeleteAll.Size = New System.Drawing.Size(274, 22)
        Me.tsmDeleteAll.Text = "Remove All Rows"
        '
        'tsmUpdateRow
        '
        Me.tsmUpdateRow.Name = "tsmUpdateRow"
        Me.tsmUpdateRow.ShortcutKeyDisplayString = "Shift+F9"
        Me.tsmUpdateRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmUpdateRow.Size = New System.Drawing.Size(274, 22)
        Me.tsmUpdateRow.Text = "Update Selected Row"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(271, 6)
        '
        'tsmClearScreen
        '
        Me.tsmClearScreen.Name = "tsmClearScreen"
        Me.tsmClearScreen.ShortcutKeyDisplayString = "Shift+F1"
        Me.tsmClearScreen.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClearScreen.Size = New System.Drawing.Size(274, 22)
        Me.tsmClearScreen.Text = "Clear Screen"
        '
        'tsmAutoHighlightRequiredFields
        '
        Me.tsmAutoHighlightRequiredFields.CheckOnClick = True
        Me.tsmAutoHighlightRequiredFields.Name = "tsmAutoHighlightRequiredFields"
        Me.tsmAutoHighlightRequiredFields.ShortcutKeyDisplayString = "Ctrl+H"
        Me.tsmAutoHighlightRequiredFields.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.tsmAutoHighlightRequiredFields.Size = New System.Drawing.Size(274, 22)
        Me.tsmAutoHighlightRequiredFields.Text = "Auto-highlight required fields"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(271, 6)
        '
        'tsmFirst
        '
        Me.tsmFirst.Name = "tsmFirst"
        Me.tsmFirst.ShortcutKeyDisplayString = "Shift+F5"
        Me.tsmFirst.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.tsmFirst.Size = New System.Drawing.Size(274, 22)
        Me.tsmFirst.Text = "First Employee"
        Me.tsmFirst.ToolTipText = "First Employee"
        '
        'tsmPrevious
        '
        Me.tsmPrevious.AutoToolTip = True
        Me.tsmPrevious.Name = "tsmPrevious"
        Me.tsmPrevious.ShortcutKeyDisplayString = "F5"
        Me.tsmPrevious.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmPrevious.Size = New System.Drawing.Size(274, 22)
        Me.tsmPrevious.Text = "Previous Employee"
        '
        'tsmNext
        '
        Me.tsmNext.AutoToolTip = True
        Me.tsmNext.Name = "tsmNext"
        Me.tsmNext.ShortcutKeyDisplayString = "F6"
        Me.tsmNext.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.tsmNext.Size = New System.Drawing.Size(274, 22)
        Me.tsmNext.Text = "Next Employee"
        '
        'tsmLast
        '
        Me.tsmLast.AutoToolTip = True
        Me.tsmLast.Name = "tsmLast"
        Me.tsmLast.ShortcutKeyDisplayString = "Shift+F6"
        Me.tsmLast.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmLast.Size = New System.Drawing.Size(274, 22)
        Me.tsmLast.Text = "Last Employee"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(271, 6)
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeyDisplayString = "F11"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(274, 22)
        Me.tsmPrintScreen.Text = "Print Screen"
        '
        'tsmGridOutput
        '
        Me.tsmGridOutput.Name = "tsmGridOutput"
        Me.tsmGridOutput.ShortcutKeyDisplayString = "Shift+F11"
        Me.tsmGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.tsmGridOutput.Size = New System.Drawing.Size(274, 22)
        Me.tsmGridOutput.Text = "Grid Output"
        '
        'tsmWindow
        '
        Me.tsmWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShow, Me.tsmCloseEmp, Me.tsmMinimize, Me.tsmJumpTo, Me.ToolStripSeparator6, Me.RearrangeAllScreensToolStripMenuItem})
        Me.tsmWindow.Name = "tsmWindow"
        Me.tsmWindow.Size = New System.Drawing.Size(63, 20)
        Me.tsmWindow.Text = "Window"
        Me.tsmWindow.Visible = False
        '
        'tsmShow
        '
        Me.tsmShow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShowThis, Me.tsmShowOthers})
        Me.tsmShow.Name = "tsmShow"
        Me.tsmShow.Size = New System.Drawing.Size(239, 22)
        Me.tsmShow.Text = "Show"
        '
        'tsmShowThis
        '
        Me.tsmShowThis.Name = "tsmShowThis"
        Me.tsmShowThis.Size = New System.Drawing.Size(272, 22)
        Me.tsmShowThis.Text = "All Open Screens for this employee"
        '
        'tsmShowOthers
        '
        Me.tsmShowOthers.Name = "tsmShowOthers"
        Me.tsmShowOthers.Size = New System.Drawing.Size(272, 22)
        Me.tsmShowOthers.Text = "All Open Screens for other employees"
        '
        'tsmCloseEmp
        '
        Me.tsmCloseEmp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCloseEmpThis, Me.tsmCloseEmpOthers})
        Me.tsmCloseEmp.Name = "tsmCloseEmp"
        Me.tsmCloseEmp.Size = New System.Drawing.Size(239, 22)
        Me.tsmCloseEmp.Text = "Close"
        '
        'tsmCloseEmpThis
        '
        Me.tsmCloseEmpThis.Name = "tsmCloseEmpThis"
        Me.tsmCloseEmpThis.Size = New System.Drawing.Size(272, 22)
        Me.tsmCloseEmpThis.Text = "All Open Screens for this employee"
        '
        'tsmCloseEmpOthers
        '
        Me.tsmCloseEmpOthers.Name = "tsmCloseEmpOthers"
        Me.tsmCloseEmpOthers.Size = New System.Drawing.Size(272, 22)
        Me.tsmCloseEmpOthers.Text = "All Open Screens for other employees"
        '
        'tsmMinimize
        '
        Me.tsmMinimize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMinimizeThis, Me.tsmMinimizeOthers})
        Me.tsmMinimize.Name = "tsmMinimize"
        Me.tsmMinimize.Size = New System.Drawing.Size(239, 22)
        Me.tsmMinimize.Text = "Minimize"
        '
        'tsmMinimizeThis
        '
        Me.tsmMinimizeThis.Name = "tsmMinimizeThis"
        Me.tsmMinimizeThis.Size = New System.Drawing.Size(272, 22)
        Me.tsmMinimizeThis.Text = "All Open Screens for this employee"
        '
        'tsmMinimizeOthers
        '
        Me.tsmMinimizeOthers.Name = "tsmMinimizeOthers"
        Me.tsmMinimizeOthers.Size = New System.Drawing.Size(272, 22)
        Me.tsmMinimizeOthers.Text = "All Open Screens for other employees"
        '
        'tsmJumpTo
        '
        Me.tsmJumpTo.Name = "tsmJumpTo"
        Me.tsmJumpTo.Size = New System.Drawing.Size(239, 22)
        Me.tsmJumpTo.Text = "Switch to"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(236, 6)
        '
        'RearrangeAllScreensToolStripMenuItem
        '
        Me.RearrangeAllScreensToolStripMenuItem.Name = "RearrangeAllScreensToolStripMenuItem"
        Me.RearrangeAllScreensToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.RearrangeAllScreensToolStripMenuItem.Text = "Rearrange all employee screens"
        '
        'tmrCloseProgress
        '
        Me.tmrCloseProgress.Interval = 250
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnSSN)
        Me.GroupBox1.Controls.Add(Me.qlRetSys)
        Me.GroupBox1.Controls.Add(Me.qcboGender)
        Me.GroupBox1.Controls.Add(Me.qtxtEmpType)
        Me.GroupBox1.Controls.Add(Me.qtxtRetireName)
        Me.GroupBox1.Controls.Add(Me.qtxtDistrict)
        Me.GroupBox1.Controls.Add(Me.lblSSNCaption)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 78)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(755, 103)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'btnSSN
        '
        Me.btnSSN.Location = New System.Drawing.Point(191, 46)
        Me.btnSSN.Name = "btnSSN"
        Me.btnSSN.Size = New System.Drawing.Size(85, 26)
        Me.btnSSN.TabIndex = 7
        Me.btnSSN.Text = "Show SSN"
        Me.btnSSN.UseVisualStyleBackColor = True
        '
        'qlRetSys
        '
        Me.qlRetSys.AutoSize = True
        Me.qlRetSys.BorderColor = System.Drawing.Color.Blue
        Me.qlRetSys.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlRetSys.BorderWidth = 1.3!
        Me.qlRetSys.Location = New System.Drawing.Point(477, 22)
        Me.qlRetSys.Name = "qlRetSys"
        Me.qlRetSys.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlRetSys.Size = New System.Drawing.Size(41, 13)
        Me.qlRetSys.TabIndex = 4
        Me.qlRetSys.Text = "(RS: *) "
        Me.qlRetSys.WillDrawBorder = True
        '
        'qcboGender
        '
        Me.qcboGender.AssociateLabel = Nothing
        Me.qcboGender.AssociateLabelAutoSize = False
        Me.qcboGender.AssociateLabelHighlightOnFocus = False
        Me.qcboGender.AssociateLabelPadding = 0
        Me.qcboGender.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qcboGender.AssociateLabelText = Nothing
        Me.qcboGender.BackColor = System.Drawing.Color.LemonChiffon
        Me.qcboGender.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.qcboGender.Editable = False
        Me.qcboGender.FormattingEnabled = True
        Me.qcboGender.GrowOnGotFocus = False
        Me.qcboGender.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.None
        Me.qcboGender.HasAssociateLabel = False
        Me.qcboGender.IsMasterFile = False
        Me.qcboGender.Location = New System.Drawing.Point(115, 77)
        Me.qcboGender.Name = "qcboGender"
        Me.qcboGender.Size = New System.Drawing.Size(181, 21)
        Me.qcboGender.TabIndex = 10
        Me.qcboGender.TabStop = False
        '
        'qtxtEmpType
        '
        Me.qtxtEmpType.AllowNegativeNumbers = False
        Me.qtxtEmpType.AssociateLabel = Nothing
        Me.qtxtEmpType.AssociateLabelAutoSize = False
        Me.qtxtEmpType.AssociateLabelHighlightOnFocus = False
        Me.qtxtEmpType.AssociateLabelPadding = 0
        Me.qtxtEmpType.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtxtEmpType.AssociateLabelText = Nothing
        Me.qtxtEmpType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEmpType.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtEmpType.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEmpType.ChangeBackColorOnFocus = True
        Me.qtxtEmpType.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtxtEmpType.Editable = False
        Me.qtxtEmpType.EnforceLowerCase = False
        Me.qtxtEmpType.EnforceNormalCase = False
        Me.qtxtEmpType.EnforceUpperCase = False
        Me.qtxtEmpType.HasAssociateLabel = False
        Me.qtxtEmpType.Location = New System.Drawing.Point(115, 50)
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
        Me.qtxtRetireName.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtxtRetireName.AssociateLabelText = Nothing
        Me.qtxtRetireName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetireName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetireName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetireName.ChangeBackColorOnFocus = True
        Me.qtxtRetireName.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtxtRetireName.Editable = False
        Me.qtxtRetireName.EnforceLowerCase = False
        Me.qtxtRetireName.EnforceNormalCase = False
        Me.qtxtRetireName.EnforceUpperCase = False
        Me.qtxtRetireName.HasAssociateLabel = False
        Me.qtxtRetireName.Location = New System.Drawing.Point(279, 19)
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
        Me.qtxtDistrict.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtxtDistrict.AssociateLabelText = Nothing
        Me.qtxtDistrict.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDistrict.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtDistrict.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDistrict.ChangeBackColorOnFocus = True
        Me.qtxtDistrict.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.None
        Me.qtxtDistrict.Editable = False
        Me.qtxtDistrict.EnforceLowerCase = False
        Me.qtxtDistrict.EnforceNormalCase = False
        Me.qtxtDistrict.EnforceUpperCase = False
        Me.qtxtDistrict.HasAssociateLabel = False
        Me.qtxtDistrict.Location = New System.Drawing.Point(115, 19)
        Me.qtxtDistrict.MoneyPrecision = 2
        Me.qtxtDistrict.Name = "qtxtDistrict"
        Me.qtxtDistrict.ReadOnly = True
        Me.qtxtDistrict.Size = New System.Drawing.Size(37, 20)
        Me.qtxtDistrict.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtDistrict.StripTabsFromClipboardText = True
        Me.qtxtDistrict.TabIndex = 1
        Me.qtxtDistrict.TabStop = False
        '
        'lblSSNCaption
        '
        Me.lblSSNCaption.AutoSize = True
        Me.lblSSNCaption.Location = New System.Drawing.Point(282, 53)
        Me.lblSSNCaption.Name = "lblSSNCaption"
        Me.lblSSNCaption.Size = New System.Drawing.Size(0, 13)
        Me.lblSSNCaption.TabIndex = 8
        Me.lblSSNCaption.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(64, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Gender :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(26, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Employee Type :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(181, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Retirement Name :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(67, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "District :"
        '
        'qchkInactive1
        '
        Me.qchkInactive1.BackColor = System.Drawing.SystemColors.Control
        Me.qchkInactive1.Editable = True
        Me.qchkInactive1.Location = New System.Drawing.Point(84, 227)
        Me.qchkInactive1.Name = "qchkInactive1"
        Me.qchkInactive1.Size = New System.Drawing.Size(13, 18)
        Me.qchkInactive1.TabIndex = 2
        Me.qchkInactive1.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(68, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "&Inactive"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(124, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "&Effective Period" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(242, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Effective &Date"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(446, 200)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "&Appointment ID"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(534, 187)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 31)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "&Coverage" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Code"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(603, 200)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "&Rate"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(682, 187)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 26)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Rate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "&Type"
        '
        'qtbEffPeriodYYFrom1
        '
        Me.qtbEffPeriodYYFrom1.AllowNegativeNumbers = False
        Me.qtbEffPeriodYYFrom1.AssociateLabel = Nothing
        Me.qtbEffPeriodYYFrom1.AssociateLabelAutoSize = False
        Me.qtbEffPeriodYYFrom1.AssociateLabelHighlightOnFocus = False
        Me.qtbEffPeriodYYFrom1.AssociateLabelPadding = 0
        Me.qtbEffPeriodYYFrom1.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtbEffPeriodYYFrom1.AssociateLabelText = Nothing
        Me.qtbEffPeriodYYFrom1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffPeriodYYFrom1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffPeriodYYFrom1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbEffPeriodYYFrom1.ChangeBackColorOnFocus = True
        Me.qtbEffPeriodYYFrom1.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numeric
        Me.qtbEffPeriodYYFrom1.Editable = True
        Me.qtbEffPeriodYYFrom1.EnforceLowerCase = False
        Me.qtbEffPeriodYYFrom1.EnforceNormalCase = False
        Me.qtbEffPeriodYYFrom1.EnforceUpperCase = False
        Me.qtbEffPeriodYYFrom1.HasAssociateLabel = False
        Me.qtbEffPeriodYYFrom1.Location = New System.Drawing.Point(154, 224)
        Me.qtbEffPeriodYYFrom1.MaxLength = 2
        Me.qtbEffPeriodYYFrom1.MoneyPrecision = 2
        Me.qtbEffPeriodYYFrom1.Name = "qtbEffPeriodYYFrom1"
        Me.qtbEffPeriodYYFrom1.Size = New System.Drawing.Size(20, 20)
        Me.qtbEffPeriodYYFrom1.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbEffPeriodYYFrom1.StripTabsFromClipboardText = True
        Me.qtbEffPeriodYYFrom1.TabIndex = 6
        '
        'qtbEffPeriodMMFrom1
        '
        Me.qtbEffPeriodMMFrom1.AllowNegativeNumbers = False
        Me.qtbEffPeriodMMFrom1.AssociateLabel = Nothing
        Me.qtbEffPeriodMMFrom1.AssociateLabelAutoSize = False
        Me.qtbEffPeriodMMFrom1.AssociateLabelHighlightOnFocus = False
        Me.qtbEffPeriodMMFrom1.AssociateLabelPadding = 0
        Me.qtbEffPeriodMMFrom1.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtbEffPeriodMMFrom1.AssociateLabelText = Nothing
        Me.qtbEffPeriodMMFrom1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffPeriodMMFrom1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffPeriodMMFrom1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbEffPeriodMMFrom1.ChangeBackColorOnFocus = True
        Me.qtbEffPeriodMMFrom1.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numeric
        Me.qtbEffPeriodMMFrom1.Editable = True
        Me.qtbEffPeriodMMFrom1.EnforceLowerCase = False
        Me.qtbEffPeriodMMFrom1.EnforceNormalCase = False
        Me.qtbEffPeriodMMFrom1.EnforceUpperCase = False
        Me.qtbEffPeriodMMFrom1.HasAssociateLabel = False
        Me.qtbEffPeriodMMFrom1.Location = New System.Drawing.Point(127, 224)
        Me.qtbEffPeriodMMFrom1.MaxLength = 2
        Me.qtbEffPeriodMMFrom1.MoneyPrecision = 2
        Me.qtbEffPeriodMMFrom1.Name = "qtbEffPeriodMMFrom1"
        Me.qtbEffPeriodMMFrom1.Size = New System.Drawing.Size(20, 20)
        Me.qtbEffPeriodMMFrom1.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbEffPeriodMMFrom1.StripTabsFromClipboardText = True
        Me.qtbEffPeriodMMFrom1.TabIndex = 4
        '
        'QssLabel14
        '
        Me.QssLabel14.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel14.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel14.BorderWidth = 1.3!
        Me.QssLabel14.Location = New System.Drawing.Point(146, 227)
        Me.QssLabel14.Name = "QssLabel14"
        Me.QssLabel14.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel14.Size = New System.Drawing.Size(10, 13)
        Me.QssLabel14.TabIndex = 5
        Me.QssLabel14.Text = "/"
        Me.QssLabel14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.QssLabel14.WillDrawBorder = True
        '
        'QssLabel1
        '
        Me.QssLabel1.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel1.BorderWidth = 1.3!
        Me.QssLabel1.Location = New System.Drawing.Point(199, 227)
        Me.QssLabel1.Name = "QssLabel1"
        Me.QssLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel1.Size = New System.Drawing.Size(10, 13)
        Me.QssLabel1.TabIndex = 9
        Me.QssLabel1.Text = "/"
        Me.QssLabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.QssLabel1.WillDrawBorder = True
        '
        'qtbEffPeriodMMTo1
        '
        Me.qtbEffPeriodMMTo1.AllowNegativeNumbers = False
        Me.qtbEffPeriodMMTo1.AssociateLabel = Nothing
        Me.qtbEffPeriodMMTo1.AssociateLabelAutoSize = False
        Me.qtbEffPeriodMMTo1.AssociateLabelHighlightOnFocus = False
        Me.qtbEffPeriodMMTo1.AssociateLabelPadding = 0
        Me.qtbEffPeriodMMTo1.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtbEffPeriodMMTo1.AssociateLabelText = Nothing
        Me.qtbEffPeriodMMTo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffPeriodMMTo1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffPeriodMMTo1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbEffPeriodMMTo1.ChangeBackColorOnFocus = True
        Me.qtbEffPeriodMMTo1.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numeric
        Me.qtbEffPeriodMMTo1.Editable = True
        Me.qtbEffPeriodMMTo1.EnforceLowerCase = False
        Me.qtbEffPeriodMMTo1.EnforceNormalCase = False
        Me.qtbEffPeriodMMTo1.EnforceUpperCase = False
        Me.qtbEffPeriodMMTo1.HasAssociateLabel = False
        Me.qtbEffPeriodMMTo1.Location = New System.Drawing.Point(180, 224)
        Me.qtbEffPeriodMMTo1.MaxLength = 2
        Me.qtbEffPeriodMMTo1.MoneyPrecision = 2
        Me.qtbEffPeriodMMTo1.Name = "qtbEffPeriodMMTo1"
        Me.qtbEffPeriodMMTo1.Size = New System.Drawing.Size(20, 20)
        Me.qtbEffPeriodMMTo1.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbEffPeriodMMTo1.StripTabsFromClipboardText = True
        Me.qtbEffPeriodMMTo1.TabIndex = 8
        '
        'qtbEffPeriodYYTo1
        '
        Me.qtbEffPeriodYYTo1.AllowNegativeNumbers = False
        Me.qtbEffPeriodYYTo1.AssociateLabel = Nothing
        Me.qtbEffPeriodYYTo1.AssociateLabelAutoSize = False
        Me.qtbEffPeriodYYTo1.AssociateLabelHighlightOnFocus = False
        Me.qtbEffPeriodYYTo1.AssociateLabelPadding = 0
        Me.qtbEffPeriodYYTo1.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtbEffPeriodYYTo1.AssociateLabelText = Nothing
        Me.qtbEffPeriodYYTo1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffPeriodYYTo1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbEffPeriodYYTo1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbEffPeriodYYTo1.ChangeBackColorOnFocus = True
        Me.qtbEffPeriodYYTo1.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numeric
        Me.qtbEffPeriodYYTo1.Editable = True
        Me.qtbEffPeriodYYTo1.EnforceLowerCase = False
        Me.qtbEffPeriodYYTo1.EnforceNormalCase = False
        Me.qtbEffPeriodYYTo1.EnforceUpperCase = False
        Me.qtbEffPeriodYYTo1.HasAssociateLabel = False
        Me.qtbEffPeriodYYTo1.Location = New System.Drawing.Point(207, 224)
        Me.qtbEffPeriodYYTo1.MaxLength = 2
        Me.qtbEffPeriodYYTo1.MoneyPrecision = 2
        Me.qtbEffPeriodYYTo1.Name = "qtbEffPeriodYYTo1"
        Me.qtbEffPeriodYYTo1.Size = New System.Drawing.Size(20, 20)
        Me.qtbEffPeriodYYTo1.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbEffPeriodYYTo1.StripTabsFromClipboardText = True
        Me.qtbEffPeriodYYTo1.TabIndex = 10
        '
        'QssLabel2
        '
        Me.QssLabel2.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel2.BorderWidth = 1.3!
        Me.QssLabel2.Location = New System.Drawing.Point(172, 227)
        Me.QssLabel2.Name = "QssLabel2"
        Me.QssLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel2.Size = New System.Drawing.Size(10, 13)
        Me.QssLabel2.TabIndex = 7
        Me.QssLabel2.Text = "-"
        Me.QssLabel2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.QssLabel2.WillDrawBorder = True
        '
        'qdpEffDate1
        '
        Me.qdpEffDate1.AssociateLabel = Nothing
        Me.qdpEffDate1.AssociateLabelAutoSize = False
        Me.qdpEffDate1.AssociateLabelHighlightOnFocus = False
        Me.qdpEffDate1.AssociateLabelPadding = 0
        Me.qdpEffDate1.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qdpEffDate1.AssociateLabelText = Nothing
        Me.qdpEffDate1.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpEffDate1.ChangeBackColorOnFocus = True
        Me.qdpEffDate1.CustomFormat = "MM/dd/yyyy"
        Me.qdpEffDate1.DateOnError = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateOnErrorSpecs.non
        Me.qdpEffDate1.DateOnScreen = New Date(2011, 9, 22, 0, 0, 0, 0)
        Me.qdpEffDate1.DateTimeFormat = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateTimeFormat.UnitedStates
        Me.qdpEffDate1.Editable = True
        Me.qdpEffDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpEffDate1.HasAssociateLabel = False
        Me.qdpEffDate1.Location = New System.Drawing.Point(245, 223)
        Me.qdpEffDate1.Name = "qdpEffDate1"
        Me.qdpEffDate1.Size = New System.Drawing.Size(84, 20)
        Me.qdpEffDate1.Style = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDatePickerStyle.FullDateStyle
        Me.qdpEffDate1.TabIndex = 12
        Me.qdpEffDate1.TabStop = False
        Me.qdpEffDate1.Tag = "R"
        Me.qdpEffDate1.Value = New Date(2011, 9, 22, 0, 0, 0, 0)
        '
        'qtbCovCode1
        '
        Me.qtbCovCode1.AllowNegativeNumbers = False
        Me.qtbCovCode1.AssociateLabel = Nothing
        Me.qtbCovCode1.AssociateLabelAutoSize = False
        Me.qtbCovCode1.AssociateLabelHighlightOnFocus = False
        Me.qtbCovCode1.AssociateLabelPadding = 0
        Me.qtbCovCode1.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtbCovCode1.AssociateLabelText = Nothing
        Me.qtbCovCode1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCovCode1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbCovCode1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbCovCode1.ChangeBackColorOnFocus = True
        Me.qtbCovCode1.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numeric
        Me.qtbCovCode1.Editable = True
        Me.qtbCovCode1.EnforceLowerCase = False
        Me.qtbCovCode1.EnforceNormalCase = False
        Me.qtbCovCode1.EnforceUpperCase = False
        Me.qtbCovCode1.HasAssociateLabel = False
        Me.qtbCovCode1.Location = New System.Drawing.Point(537, 224)
        Me.qtbCovCode1.MaxLength = 5
        Me.qtbCovCode1.MoneyPrecision = 2
        Me.qtbCovCode1.Name = "qtbCovCode1"
        Me.qtbCovCode1.Size = New System.Drawing.Size(51, 20)
        Me.qtbCovCode1.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbCovCode1.StripTabsFromClipboardText = True
        Me.qtbCovCode1.TabIndex = 18
        '
        'qtbApptID1
        '
        Me.qtbApptID1.AllowNegativeNumbers = False
        Me.qtbApptID1.AssociateLabel = Nothing
        Me.qtbApptID1.AssociateLabelAutoSize = False
        Me.qtbApptID1.AssociateLabelHighlightOnFocus = False
        Me.qtbApptID1.AssociateLabelPadding = 0
        Me.qtbApptID1.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qtbApptID1.AssociateLabelText = Nothing
        Me.qtbApptID1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbApptID1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbApptID1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbApptID1.ChangeBackColorOnFocus = True
        Me.qtbApptID1.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Numeric
        Me.qtbApptID1.Editable = True
        Me.qtbApptID1.EnforceLowerCase = False
        Me.qtbApptID1.EnforceNormalCase = False
        Me.qtbApptID1.EnforceUpperCase = False
        Me.qtbApptID1.HasAssociateLabel = False
        Me.qtbApptID1.Location = New System.Drawing.Point(449, 224)
        Me.qtbApptID1.MaxLength = 10
        Me.qtbApptID1.MoneyPrecision = 2
        Me.qtbApptID1.Name = "qtbApptID1"
        Me.qtbApptID1.Size = New System.Drawing.Size(70, 20)
        Me.qtbApptID1.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbApptID1.StripTabsFromClipboardText = True
        Me.qtbApptID1.TabIndex = 16
        Me.qtbApptID1.Tag = "R"
        '
        'qmbRate1
        '
        Me.qmbRate1.AutoCompleteCustomSource = False
        Me.qmbRate1.AutoCompleteMode = False
        Me.qmbRate1.AutoCompleteSource = False
        Me.qmbRate1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qmbRate1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qmbRate1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qmbRate1.ChangeBackColorOnFocus = True
        Me.qmbRate1.CharacterCasing = False
        Me.qmbRate1.Editable = True
        Me.qmbRate1.FormattedValue = ".00"
        Me.qmbRate1.GridReturnUnformatted = False
        Me.qmbRate1.HideSelection = False
        Me.qmbRate1.Lines = False
        Me.qmbRate1.Location = New System.Drawing.Point(606, 224)
        Me.qmbRate1.MaxLength = 9
        Me.qmbRate1.Name = "qmbRate1"
        Me.qmbRate1.ScrollBars = False
        Me.qmbRate1.Size = New System.Drawing.Size(61, 20)
        Me.qmbRate1.StripTabsAndNewlinesFromClipboardText = False
        Me.qmbRate1.StripTabsFromClipboardText = True
        Me.qmbRate1.TabIndex = 20
        Me.qmbRate1.Text = ".00"
        Me.qmbRate1.UnformattedValue = "0000000000"
        Me.qmbRate1.WordWrap = False
        '
        'qcbRateType1
        '
        Me.qcbRateType1.AssociateLabel = Nothing
        Me.qcbRateType1.AssociateLabelAutoSize = False
        Me.qcbRateType1.AssociateLabelHighlightOnFocus = False
        Me.qcbRateType1.AssociateLabelPadding = 0
        Me.qcbRateType1.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qcbRateType1.AssociateLabelText = Nothing
        Me.qcbRateType1.BackColor = System.Drawing.Color.White
        Me.qcbRateType1.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbRateType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbRateType1.Editable = True
        Me.qcbRateType1.FormattingEnabled = True
        Me.qcbRateType1.GrowOnGotFocus = False
        Me.qcbRateType1.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.None
        Me.qcbRateType1.HasAssociateLabel = False
        Me.qcbRateType1.IsMasterFile = False
        Me.qcbRateType1.Items.AddRange(New Object() {"", "H", "D", "M"})
        Me.qcbRateType1.Location = New System.Drawing.Point(685, 224)
        Me.qcbRateType1.Name = "qcbRateType1"
        Me.qcbRateType1.Size = New System.Drawing.Size(40, 21)
        Me.qcbRateType1.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.qcbRateType1, "H - Hourly" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "D - Daily" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "M - Monthly")
        '
        'qlUncommittedEntry
        '
        Me.qlUncommittedEntry.AutoSize = True
        Me.qlUncommittedEntry.BorderColor = System.Drawing.Color.Blue
        Me.qlUncommittedEntry.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlUncommittedEntry.BorderWidth = 1.3!
        Me.qlUncommittedEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qlUncommittedEntry.ForeColor = System.Drawing.Color.Red
        Me.qlUncommittedEntry.Location = New System.Drawing.Point(43, 198)
        Me.qlUncommittedEntry.Name = "qlUncommittedEntry"
        Me.qlUncommittedEntry.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlUncommittedEntry.Size = New System.Drawing.Size(14, 17)
        Me.qlUncommittedEntry.TabIndex = 27
        Me.qlUncommittedEntry.Text = "*"
        Me.ToolTip1.SetToolTip(Me.qlUncommittedEntry, "A red asterisk indicates that data has been entered but not committed to the grid" &
        "")
        Me.qlUncommittedEntry.Visible = False
        Me.qlUncommittedEntry.WillDrawBorder = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(344, 187)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 31)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "&Last Date of Service"
        '
        'qdpLastDate1
        '
        Me.qdpLastDate1.AssociateLabel = Nothing
        Me.qdpLastDate1.AssociateLabelAutoSize = False
        Me.qdpLastDate1.AssociateLabelHighlightOnFocus = False
        Me.qdpLastDate1.AssociateLabelPadding = 0
        Me.qdpLastDate1.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.Left
        Me.qdpLastDate1.AssociateLabelText = Nothing
        Me.qdpLastDate1.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpLastDate1.ChangeBackColorOnFocus = True
        Me.qdpLastDate1.CustomFormat = "MM/dd/yyyy"
        Me.qdpLastDate1.DateOnError = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateOnErrorSpecs.non
        Me.qdpLastDate1.DateOnScreen = New Date(2011, 9, 22, 0, 0, 0, 0)
        Me.qdpLastDate1.DateTimeFormat = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateTimeFormat.UnitedStates
        Me.qdpLastDate1.Editable = True
        Me.qdpLastDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpLastDate1.HasAssociateLabel = False
        Me.qdpLastDate1.Location = New System.Drawing.Point(347, 223)
        Me.qdpLastDate1.Name = "qdpLastDate1"
        Me.qdpLastDate1.Size = New System.Drawing.Size(84, 20)
        Me.qdpLastDate1.Style = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDatePickerStyle.FullDateStyle
        Me.qdpLastDate1.TabIndex = 14
        Me.qdpLastDate1.TabStop = False
        Me.qdpLastDate1.Value = New Date(2011, 9, 22, 0, 0, 0, 0)
        '
        'qgDetails
        '
        Me.qgDetails.AllowAddNew = False
        Me.qgDetails.AllowUserToAddRows = False
        Me.qgDetails.AllowUserToDeleteRows = False
        Me.qgDetails.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgDetails.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.qgDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgDetails.AutoTabInReadOnlyCell = False
        Me.qgDetails.ChangeCellOnRightClick = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.qgDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colInactive, Me.colEffPeriod, Me.colEffDate, Me.colLastDate, Me.colApptID, Me.colCovCode, Me.colRate, Me.colRateType})
        Me.qgDetails.ColumnType = QSSSystem.GUI.Controls.QSSGridNET.GridColumnType.Standard
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgDetails.DefaultCellStyle = DataGridViewCellStyle3
        Me.qgDetails.Editable = False
        Me.qgDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.qgDetails.FileSaveLocation = Nothing
        Me.qgDetails.GlobalGLDSYSDistrict = Nothing
        Me.qgDetails.GridBold = False
        Me.qgDetails.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgDetails.GrowingCombo = False
        Me.qgDetails.HeaderBold = False
        Me.qgDetails.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgDetails.ImportAllowFixedLengthFile = False
        Me.qgDetails.ImportAppendData = True
        Me.qgDetails.ImportBypassRowsWithDuplicateData = False
        Me.qgDetails.ImportColumns = 0
        Me.qgDetails.ImportFileLocation = Nothing
        Me.qgDetails.ImportFixedLengthFileFilter = ""
        Me.qgDetails.ImportFixedLengthFileFilterCol = -1
        Me.qgDetails.ImportMaximumRows = 10000
        Me.qgDetails.ImportProcessEveryAcctLine = False
        Me.qgDetails.ImportRemoveHeader = True
        Me.qgDetails.ImportReturnFixedLengthFileRow = False
        Me.qgDetails.InterceptTabs = True
        Me.qgDetails.JustCalculateNoOfPages = False
        Me.qgDetails.Location = New System.Drawing.Point(22, 263)
        Me.qgDetails.MultiSelect = False
        Me.qgDetails.Name = "qgDetails"
        Me.qgDetails.Persistence = False
        Me.qgDetails.PresetNewAccountClassColumnWithWildCards = False
        Me.qgDetails.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.qgDetails.RowHeadersWidth = 60
        Me.qgDetails.RowHeight = 22
        Me.qgDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.qgDetails.ShowEditingIcon = False
        Me.qgDetails.ShowRowErrors = False
        Me.qgDetails.Size = New System.Drawing.Size(739, 227)
        Me.qgDetails.SmartCombo = False
        Me.qgDetails.StandardTab = True
        Me.qgDetails.TabIndex = 24
        Me.qgDetails.WordWrap = True
        '
        'colInactive
        '
        Me.colInactive.HeaderText = "Inactive"
        Me.colInactive.Name = "colInactive"
        Me.colInactive.ReadOnly = True
        Me.colInactive.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colInactive.Width = 60
        '
        'colEffPeriod
        '
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colEffPeriod.DefaultCellStyle = DataGridViewCellStyle5
        Me.colEffPeriod.HeaderText = "Effective Period"
        Me.colEffPeriod.Name = "colEffPeriod"
        Me.colEffPeriod.ReadOnly = True
        Me.colEffPeriod.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colEffPeriod.Width = 110
        '
        'colEffDate
        '
        Me.colEffDate.HeaderText = "Effective Date"
        Me.colEffDate.Name = "colEffDate"
        Me.colEffDate.ReadOnly = True
        Me.colEffDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colLastDate
        '
        Me.colLastDate.HeaderText = "Last Date of Service"
        Me.colLastDate.Name = "colLastDate"
        Me.colLastDate.ReadOnly = True
        Me.colLastDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLastDate.Width = 110
        '
        'colApptID
        '
        Me.colApptID.HeaderText = "Appointment ID"
        Me.colApptID.Name = "colApptID"
        Me.colApptID.ReadOnly = True
        Me.colApptID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colApptID.Width = 90
        '
        'colCovCode
        '
        Me.colCovCode.HeaderText = "Coverage Code"
        Me.colCovCode.Name = "colCovCode"
        Me.colCovCode.ReadOnly = True
        Me.colCovCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colCovCode.Width = 65
        '
        'colRate
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colRate.DefaultCellStyle = DataGridViewCellStyle6
        Me.colRate.HeaderText = "Rate"
        Me.colRate.Name = "colRate"
        Me.colRate.ReadOnly = True
        Me.colRate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRate.Width = 75
        '
        'colRateType
        '
        Me.colRateType.HeaderText = "Rate Type"
        Me.colRateType.Name = "colRateType"
        Me.colRateType.ReadOnly = True
        Me.colRateType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRateType.Width = 60
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscmEditRow, Me.tscmAddRow, Me.tscmDeleteRow, Me.tscmDeleteAll, Me.tscmUpdateRow})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(237, 114)
        '
        'tscmEditRow
        '
        Me.tscmEditRow.Name = "tscmEditRow"
        Me.tscmEditRow.ShortcutKeyDisplayString = "Ctrl+F9"
        Me.tscmEditRow.Size = New System.Drawing.Size(236, 22)
        Me.tscmEditRow.Text = "Edit Selected Row"
        '
        'tscmAddRow
        '
        Me.tscmAddRow.Name = "tscmAddRow"
        Me.tscmAddRow.ShortcutKeyDisplayString = "Ctrl+F6"
        Me.tscmAddRow.Size = New System.Drawing.Size(236, 22)
        Me.tscmAddRow.Text = "Add Row"
        '
        'tscmDeleteRow
        '
        Me.tscmDeleteRow.Name = "tscmDeleteRow"
        Me.tscmDeleteRow.ShortcutKeyDisplayString = "Ctrl+F8"
        Me.tscmDeleteRow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tscmDeleteRow.Size = New System.Drawing.Size(236, 22)
        Me.tscmDeleteRow.Text = "Delete Selected Row"
        '
        'tscmDeleteAll
        '
        Me.tscmDeleteAll.Name = "tscmDeleteAll"
        Me.tscmDeleteAll.ShortcutKeyDisplayString = "Ctrl+Shift+F8"
        Me.tscmDeleteAll.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tscmDeleteAll.Size = New System.Drawing.Size(236, 22)
        Me.tscmDeleteAll.Text = "Delete All Rows"
        '
        'tscmUpdateRow
        '
        Me.tscmUpdateRow.Name = "tscmUpdateRow"
        Me.tscmUpdateRow.ShortcutKeyDisplayString = "Shift+F9"
        Me.tscmUpdateRow.Size = New System.Drawing.Size(236, 22)
        Me.tscmUpdateRow.Text = "Update Selected Row"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(22, 247)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 13)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "&Grid"
        '
        'frmCARTAI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(783, 517)
        Me.Controls.Add(Me.qgDetails)
        Me.Controls.Add(Me.qlUncommittedEntry)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tlStrpAc)
        Me.Controls.Add(Me.qdpEffDate1)
        Me.Controls.Add(Me.qdpLastDate1)
        Me.Controls.Add(Me.qtbEffPeriodYYTo1)
        Me.Controls.Add(Me.qcbRateType1)
        Me.Controls.Add(Me.qmbRate1)
        Me.Controls.Add(Me.qtbCovCode1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.qtbEffPeriodMMTo1)
        Me.Controls.Add(Me.qtbApptID1)
        Me.Controls.Add(Me.qtbEffPeriodYYFrom1)
        Me.Controls.Add(Me.QssLabel1)
        Me.Controls.Add(Me.qtbEffPeriodMMFrom1)
        Me.Controls.Add(Me.QssLabel2)
        Me.Controls.Add(Me.QssLabel14)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.qchkInactive1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label10)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(799, 400)
        Me.Name = "frmCARTAI"
        Me.Text = _DEFAULTDESC
        Me.tlStrpAc.ResumeLayout(False)
        Me.tlStrpAc.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.qgDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
