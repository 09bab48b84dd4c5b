<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRCAComments
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRCAComments))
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
        Me.qgComments = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2Column()
        Me.colType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        CType(Me.qgComments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip_MessagePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(594, 24)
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
        Me.ToolStrip1.Size = New System.Drawing.Size(594, 31)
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
        Me.GroupBox1.Controls.Add(Me.qgComments)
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
        Me.GroupBox1.Size = New System.Drawing.Size(577, 336)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'qgComments
        '
        Me.qgComments.AllowAddNew = True
        Me.qgComments.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgComments.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.qgComments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgComments.AutoTabInReadOnlyCell = False
        Me.qgComments.ChangeCellOnRightClick = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgComments.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.qgComments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgComments.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDate, Me.colType, Me.colComment})
        Me.qgComments.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Custom
        Me.qgComments.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgComments.DefaultCellStyle = DataGridViewCellStyle4
        Me.qgComments.Editable = False
        Me.qgComments.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.qgComments.FileSaveLocation = Nothing
        Me.qgComments.GlobalGLDSYSDistrict = Nothing
        Me.qgComments.GridBold = False
        Me.qgComments.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgComments.GrowingCombo = False
        Me.qgComments.HeaderBold = False
        Me.qgComments.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgComments.ImportAllowFixedLengthFile = False
        Me.qgComments.ImportAppendData = True
        Me.qgComments.ImportBypassRowsWithDuplicateData = False
        Me.qgComments.ImportColumns = 0
        Me.qgComments.ImportFileLocation = Nothing
        Me.qgComments.ImportFixedLengthFileFilter = ""
        Me.qgComments.ImportFixedLengthFileFilterCol = -1
        Me.qgComments.ImportMaximumRows = 10000
        Me.qgComments.ImportProcessEveryAcctLine = False
        Me.qgComments.ImportRemoveHeader = True
        Me.qgComments.ImportReturnFixedLengthFileRow = False
        Me.qgComments.InterceptTabs = True
        Me.qgComments.JustCalculateNoOfPages = False
        Me.qgComments.Location = New System.Drawing.Point(5, 89)
        Me.qgComments.Name = "qgComments"
        Me.qgComments.Persistence = False
        Me.qgComments.PresetNewAccountClassColumnWithWildCards = False
        Me.qgComments.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgComments.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.qgComments.RowHeight = 22
        Me.qgComments.Size = New System.Drawing.Size(566, 241)
        Me.qgComments.SmartCombo = False
        Me.qgComments.TabIndex = 1
        Me.qgComments.WordWrap = True
        '
        'colDate
        '
        Me.colDate.HeaderText = "Date"
        Me.colDate.Name = "colDate"
        Me.colDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colDate.Width = 75
        '
        'colType
        '
        Me.colType.HeaderText = "Type"
        Me.colType.Name = "colType"
        Me.colType.Width = 60
        '
        'colComment
        '
        Me.colComment.HeaderText = "Comment"
        Me.colComment.MaxInputLength = 50
        Me.colComment.Name = "colComment"
        Me.colComment.Width = 300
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
        Me.qcboGender.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveLeft
        Me.qcboGender.AssociateLabelText = Nothing
        Me.qcboGender.BackColor = System.Drawing.Color.LemonChiffon
        Me.qcboGender.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.qcboGender.Editable = False
        Me.qcboGender.FormattingEnabled = True
        Me.qcboGender.GrowOnGotFocus = False
        Me.qcboGender.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        Me.qcboGender.HasAssociateLabel = False
        Me.qcboGender.IsMasterFile = False
        Me.qcboGender.Location = New System.Drawing.Point(212, 49)
        Me.qcboGender.Name = "qcboGender"
        Me.qcboGender.Size = New System.Drawing.Size(191, 21)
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
        Me.btnSSN.Location = New System.Drawing.Point(415, 45)
        Me.btnSSN.Name = "btnSSN"
        Me.btnSSN.Size = New System.Drawing.Size(85, 26)
        Me.btnSSN.TabIndex = 9
        Me.btnSSN.Text = "Show SSN"
        Me.btnSSN.UseVisualStyleBackColor = True
        '
        'lblSSNCaption
        '
        Me.lblSSNCaption.AutoSize = True
        Me.lblSSNCaption.Location = New System.Drawing.Point(506, 52)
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
        Me.qtxtEmpType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveLeft
        Me.qtxtEmpType.AssociateLabelText = Nothing
        Me.qtxtEmpType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEmpType.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtEmpType.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEmpType.ChangeBackColorOnFocus = True
        Me.qtxtEmpType.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Any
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
        Me.qtxtRetireName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveLeft
        Me.qtxtRetireName.AssociateLabelText = Nothing
        Me.qtxtRetireName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetireName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetireName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetireName.ChangeBackColorOnFocus = True
        Me.qtxtRetireName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Any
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
        Me.qtxtDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveLeft
        Me.qtxtDistrict.AssociateLabelText = Nothing
        Me.qtxtDistrict.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDistrict.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtDistrict.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDistrict.ChangeBackColorOnFocus = True
        Me.qtxtDistrict.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Any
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
        'frmRCAComments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 442)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMain
        Me.MinimumSize = New System.Drawing.Size(610, 480)
        Me.Name = "frmRCAComments"
        Me.Text = "Retirement Comments"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.qgComments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip_MessagePanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tmrStatus As System.Windows.Forms.Timer
    Friend WithEvents tmrRotate As System.Windows.Forms.Timer
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents qtxtEmpType As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtRetireName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtDistrict As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSSNCaption As System.Windows.Forms.Label
    Friend WithEvents btnSSN As System.Windows.Forms.Button
    Friend WithEvents tsmGetRecords As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbGetRecords As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblRetSys As System.Windows.Forms.Label
    Friend WithEvents qgComments As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbDeleteRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmDeleteAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbDeleteAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tscmEditRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmDeleteAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrevious As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip_MessagePanel As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsMessagePanel_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsMessagePanel_Clear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents qcboGender As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents colDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2Column
    Friend WithEvents colType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colComment As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
