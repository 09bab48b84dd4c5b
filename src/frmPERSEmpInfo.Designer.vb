Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures

Partial Public Class frmPERSEmpInfo
    Inherits System.Windows.Forms.Form

    Private WithEvents tsmFile As ToolStripMenuItem
    Private WithEvents tsmClose As ToolStripMenuItem
    Private WithEvents tsmOptions As ToolStripMenuItem
    Private WithEvents tsmSave As ToolStripMenuItem
    Private WithEvents tsmSaveClose As ToolStripMenuItem
    ''' <summary>
    ''' Only the menu items carry keyboard shortcuts. F5 and F6 step to the previous and next
    ''' employee, and Shift with them jumps to the first and last. F9 saves, Ctrl+F9 saves and
    ''' closes, F11 prints and F12 closes.
    ''' </summary>
    Private WithEvents tsmFirst As ToolStripMenuItem
    Private WithEvents tsmPrevious As ToolStripMenuItem
    Private WithEvents tsmNext As ToolStripMenuItem
    Private WithEvents tsmLast As ToolStripMenuItem
    Private WithEvents tsmPrint As ToolStripMenuItem

    ''' <summary>
    ''' Numeric and at most 10 characters. This is the only editable box in the PERS ID group.
    ''' </summary>
    Private WithEvents qtbId As TELTANORTextBox
    ''' <summary>
    ''' Entry limits are 10 characters for the last name, 8 for the first and 1 for the initial.
    ''' Only the last name box has Tag "R".
    ''' </summary>
    Private WithEvents qtxtActMidInit As TELTANORTextBox
    Private WithEvents qtxtActFName As TELTANORTextBox
    Private WithEvents qtxtActLName As TELTANORTextBox
    Private WithEvents qcboGender As TELTANORComboBox


    Private WithEvents qtxtEmpType As TELTANORTextBox
    Private WithEvents qtxtRetireName As TELTANORTextBox
    Private WithEvents qtxtDistrict As TELTANORTextBox

    Private WithEvents GroupBox1 As GroupBox
    Private WithEvents btnHistory As Button
    ''' <summary>
    ''' A drop-down list, so only listed districts can be chosen. Typing autocompletes against that
    ''' list.
    ''' </summary>
    Private WithEvents qcbRetMastDist As TELTANORComboBox
    Private WithEvents btnAllNames As Button
    Private WithEvents tmrRotate As Timer
    Private WithEvents GroupBox2 As GroupBox
    Private WithEvents tsGrid As ToolStrip
    Private WithEvents tsbAddRow As ToolStripButton
    Private WithEvents tsbDeleteRow As ToolStripButton
    Private WithEvents tsbAvailableNames As ToolStripDropDownButton
    ''' <summary>
    ''' Both grids turn off user add and delete and edit only programmatically, so the grid never
    ''' adds or drops rows on its own.
    ''' </summary>
    Private WithEvents grdRetMaster As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Private WithEvents GroupBox3 As GroupBox
    Private WithEvents qtbAuditTime As TELTANORTextBox
    Private WithEvents qtbAuditDate As TELTANORTextBox
    Private WithEvents qtbAuditID As TELTANORTextBox
    Private WithEvents Label9 As Label
    Private WithEvents Label5 As Label
    Private WithEvents Label11 As Label
    Private WithEvents Label12 As Label
    Private WithEvents gbxApptID As GroupBox
    Private WithEvents tsbAddRowAppID As ToolStripButton
    Private WithEvents tsbDeleteRowAppID As ToolStripButton
    Private WithEvents tsbDistrict As ToolStripDropDownButton
    Private WithEvents tsbAllApptIDs As ToolStripButton
    Private WithEvents grdDetails As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Private WithEvents mnuMain As MenuStrip

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPERSEmpInfo))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.qtxtActLName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtActMidInit = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtActFName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qcboGender = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.qtxtEmpType = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtRetireName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtDistrict = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.btnSSN = New System.Windows.Forms.Button()
        Me.lblSSNCaption = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnHistory = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.qcbRetMastDist = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.btnAllNames = New System.Windows.Forms.Button()
        Me.tmrRotate = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.tsGrid = New System.Windows.Forms.ToolStrip()
        Me.tsbAddRow = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteRow = New System.Windows.Forms.ToolStripButton()
        Me.tsbAvailableNames = New System.Windows.Forms.ToolStripDropDownButton()
        Me.grdRetMaster = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.qtbAuditTime = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbAuditDate = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbAuditID = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbId = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.gbxApptID = New System.Windows.Forms.GroupBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbAddRowAppID = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteRowAppID = New System.Windows.Forms.ToolStripButton()
        Me.tsbDistrict = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbAllApptIDs = New System.Windows.Forms.ToolStripButton()
        Me.grdDetails = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.mnuMain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tsGrid.SuspendLayout()
        CType(Me.grdRetMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.gbxApptID.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(945, 24)
        Me.mnuMain.TabIndex = 5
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
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSave, Me.tsmSaveClose, Me.ToolStripSeparator2, Me.tsmFirst, Me.tsmPrevious, Me.tsmNext, Me.tsmLast, Me.ToolStripSeparator3, Me.tsmPrint})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSave
        '
        Me.tsmSave.Name = "tsmSave"
        Me.tsmSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSave.Size = New System.Drawing.Size(202, 22)
        Me.tsmSave.Text = "Save"
        Me.tsmSave.ToolTipText = "Save this Form"
        '
        'tsmSaveClose
        '
        Me.tsmSaveClose.Name = "tsmSaveClose"
        Me.tsmSaveClose.ShortcutKeyDisplayString = "Ctrl+F9"
        Me.tsmSaveClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmSaveClose.Size = New System.Drawing.Size(202, 22)
        Me.tsmSaveClose.Text = "Save and Close"
        Me.tsmSaveClose.ToolTipText = "Save and Close this Form"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(199, 6)
        '
        'tsmFirst
        '
        Me.tsmFirst.Name = "tsmFirst"
        Me.tsmFirst.ShortcutKeyDisplayString = "Shift+F5"
        Me.tsmFirst.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.tsmFirst.Size = New System.Drawing.Size(202, 22)
        Me.tsmFirst.Text = "First Employee"
        Me.tsmFirst.ToolTipText = "First Employee"
        '
        'tsmPrevious
        '
        Me.tsmPrevious.AutoToolTip = True
        Me.tsmPrevious.Name = "tsmPrevious"
        Me.tsmPrevious.ShortcutKeyDisplayString = "F5"
        Me.tsmPrevious.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmPrevious.Size = New System.Drawing.Size(202, 22)
        Me.tsmPrevious.Text = "Previous Employee"
        '
        'tsmNext
        '
        Me.tsmNext.AutoToolTip = True
        Me.tsmNext.Name = "tsmNext"
        Me.tsmNext.ShortcutKeyDisplayString = "F6"
        Me.tsmNext.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.tsmNext.Size = New System.Drawing.Size(202, 22)
        Me.tsmNext.Text = "Next Employee"
        '
        'tsmLast
        '
        Me.tsmLast.AutoToolTip = True
        Me.tsmLast.Name = "tsmLast"
        Me.tsmLast.ShortcutKeyDisplayString = "Shift+F6"
        Me.tsmLast.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmLast.Size = New System.Drawing.Size(202, 22)
        Me.tsmLast.Text = "Last Employee"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(199, 6)
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(202, 22)
        Me.tsmPrint.Text = "Print.."
        Me.tsmPrint.ToolTipText = "Print this Form"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(149, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Last Name:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(338, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "First Name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(529, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Initial:"
        '
        'qtxtActLName
        '
        Me.qtxtActLName.AllowNegativeNumbers = False
        Me.qtxtActLName.AssociateLabel = Nothing
        Me.qtxtActLName.AssociateLabelAutoSize = False
        Me.qtxtActLName.AssociateLabelHighlightOnFocus = False
        Me.qtxtActLName.AssociateLabelPadding = 0
        Me.qtxtActLName.AssociateLabelPosition = TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtActLName.AssociateLabelText = Nothing
        Me.qtxtActLName.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        Me.qtxtActLName.BackColorOnFocus = System.Drawing.Color.FromArgb(240, 248, 255)
        Me.qtxtActLName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtxtActLName.ChangeBackColorOnFocus = True
        Me.qtxtActLName.ContentSpec = TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtxtActLName.Editable = True
        Me.qtxtActLName.EnforceLowerCase = False
        Me.qtxtActLName.EnforceNormalCase = False
        Me.qtxtActLName.EnforceUpperCase = False
        Me.qtxtActLName.HasAssociateLabel = False
        Me.qtxtActLName.Location = New System.Drawing.Point(216, 30)
        Me.qtxtActLName.MaxLength = 10
        Me.qtxtActLName.MoneyPrecision = 2
        Me.qtxtActLName.Name = "qtxtActLName"
        Me.qtxtActLName.Size = New System.Drawing.Size(100, 20)
        Me.qtxtActLName.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtActLName.StripTabsFromClipboardText = True
        Me.qtxtActLName.TabIndex = 1
        Me.qtxtActLName.Tag = "R"
        '
        'qtxtActMidInit
        '
        Me.qtxtActMidInit.AllowNegativeNumbers = False
        Me.qtxtActMidInit.AssociateLabel = Nothing
        Me.qtxtActMidInit.AssociateLabelAutoSize = False
        Me.qtxtActMidInit.AssociateLabelHighlightOnFocus = False
        Me.qtxtActMidInit.AssociateLabelPadding = 0
        Me.qtxtActMidInit.AssociateLabelPosition = TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtActMidInit.AssociateLabelText = Nothing
        Me.qtxtActMidInit.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        Me.qtxtActMidInit.BackColorOnFocus = System.Drawing.Color.FromArgb(240, 248, 255)
        Me.qtxtActMidInit.BackColorOnUnEditable = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtxtActMidInit.ChangeBackColorOnFocus = True
        Me.qtxtActMidInit.ContentSpec = TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtxtActMidInit.Editable = True
        Me.qtxtActMidInit.EnforceLowerCase = False
        Me.qtxtActMidInit.EnforceNormalCase = False
        Me.qtxtActMidInit.EnforceUpperCase = False
        Me.qtxtActMidInit.HasAssociateLabel = False
        Me.qtxtActMidInit.Location = New System.Drawing.Point(569, 30)
        Me.qtxtActMidInit.MaxLength = 1
        Me.qtxtActMidInit.MoneyPrecision = 2
        Me.qtxtActMidInit.Name = "qtxtActMidInit"
        Me.qtxtActMidInit.Size = New System.Drawing.Size(27, 20)
        Me.qtxtActMidInit.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtActMidInit.StripTabsFromClipboardText = True
        Me.qtxtActMidInit.TabIndex = 3
        '
        'qtxtActFName
        '
        Me.qtxtActFName.AllowNegativeNumbers = False
        Me.qtxtActFName.AssociateLabel = Nothing
        Me.qtxtActFName.AssociateLabelAutoSize = False
        Me.qtxtActFName.AssociateLabelHighlightOnFocus = False
        Me.qtxtActFName.AssociateLabelPadding = 0
        Me.qtxtActFName.AssociateLabelPosition = TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtActFName.AssociateLabelText = Nothing
        Me.qtxtActFName.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        Me.qtxtActFName.BackColorOnFocus = System.Drawing.Color.FromArgb(240, 248, 255)
        Me.qtxtActFName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtxtActFName.ChangeBackColorOnFocus = True
        Me.qtxtActFName.ContentSpec = TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtxtActFName.Editable = True
        Me.qtxtActFName.EnforceLowerCase = False
        Me.qtxtActFName.EnforceNormalCase = False
        Me.qtxtActFName.EnforceUpperCase = False
        Me.qtxtActFName.HasAssociateLabel = False
        Me.qtxtActFName.Location = New System.Drawing.Point(404, 30)
        Me.qtxtActFName.MaxLength = 8
        Me.qtxtActFName.MoneyPrecision = 2
        Me.qtxtActFName.Name = "qtxtActFName"
        Me.qtxtActFName.Size = New System.Drawing.Size(100, 20)
        Me.qtxtActFName.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtActFName.StripTabsFromClipboardText = True
        Me.qtxtActFName.TabIndex = 2
        '
        'qcboGender
        '
        Me.qcboGender.AssociateLabel = Nothing
        Me.qcboGender.AssociateLabelAutoSize = False
        Me.qcboGender.AssociateLabelHighlightOnFocus = False
        Me.qcboGender.AssociateLabelPadding = 0
        Me.qcboGender.AssociateLabelPosition = TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcboGender.AssociateLabelText = Nothing
        Me.qcboGender.BackColor = System.Drawing.Color.LemonChiffon
        Me.qcboGender.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboGender.Editable = False
        Me.qcboGender.FormattingEnabled = True
        Me.qcboGender.GrowOnGotFocus = False
        Me.qcboGender.GrowToFit = TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcboGender.HasAssociateLabel = False
        Me.qcboGender.IsMasterFile = False
        Me.qcboGender.Location = New System.Drawing.Point(306, 166)
        Me.qcboGender.Name = "qcboGender"
        Me.qcboGender.Size = New System.Drawing.Size(191, 21)
        Me.qcboGender.TabIndex = 29
        '
        'qtxtEmpType
        '
        Me.qtxtEmpType.AllowNegativeNumbers = False
        Me.qtxtEmpType.AssociateLabel = Nothing
        Me.qtxtEmpType.AssociateLabelAutoSize = False
        Me.qtxtEmpType.AssociateLabelHighlightOnFocus = False
        Me.qtxtEmpType.AssociateLabelPadding = 0
        Me.qtxtEmpType.AssociateLabelPosition = TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtEmpType.AssociateLabelText = Nothing
        Me.qtxtEmpType.BackColor = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtxtEmpType.BackColorOnFocus = System.Drawing.Color.FromArgb(240, 248, 255)
        Me.qtxtEmpType.BackColorOnUnEditable = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtxtEmpType.ChangeBackColorOnFocus = True
        Me.qtxtEmpType.ContentSpec = TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtxtEmpType.Editable = False
        Me.qtxtEmpType.EnforceLowerCase = False
        Me.qtxtEmpType.EnforceNormalCase = False
        Me.qtxtEmpType.EnforceUpperCase = False
        Me.qtxtEmpType.HasAssociateLabel = False
        Me.qtxtEmpType.Location = New System.Drawing.Point(306, 138)
        Me.qtxtEmpType.MoneyPrecision = 2
        Me.qtxtEmpType.Name = "qtxtEmpType"
        Me.qtxtEmpType.ReadOnly = True
        Me.qtxtEmpType.Size = New System.Drawing.Size(47, 20)
        Me.qtxtEmpType.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtEmpType.StripTabsFromClipboardText = True
        Me.qtxtEmpType.TabIndex = 17
        Me.qtxtEmpType.TabStop = False
        '
        'qtxtRetireName
        '
        Me.qtxtRetireName.AllowNegativeNumbers = False
        Me.qtxtRetireName.AssociateLabel = Nothing
        Me.qtxtRetireName.AssociateLabelAutoSize = False
        Me.qtxtRetireName.AssociateLabelHighlightOnFocus = False
        Me.qtxtRetireName.AssociateLabelPadding = 0
        Me.qtxtRetireName.AssociateLabelPosition = TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtRetireName.AssociateLabelText = Nothing
        Me.qtxtRetireName.BackColor = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtxtRetireName.BackColorOnFocus = System.Drawing.Color.FromArgb(240, 248, 255)
        Me.qtxtRetireName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtxtRetireName.ChangeBackColorOnFocus = True
        Me.qtxtRetireName.ContentSpec = TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtxtRetireName.Editable = False
        Me.qtxtRetireName.EnforceLowerCase = False
        Me.qtxtRetireName.EnforceNormalCase = False
        Me.qtxtRetireName.EnforceUpperCase = False
        Me.qtxtRetireName.HasAssociateLabel = False
        Me.qtxtRetireName.Location = New System.Drawing.Point(476, 110)
        Me.qtxtRetireName.MoneyPrecision = 2
        Me.qtxtRetireName.Name = "qtxtRetireName"
        Me.qtxtRetireName.ReadOnly = True
        Me.qtxtRetireName.Size = New System.Drawing.Size(177, 20)
        Me.qtxtRetireName.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtRetireName.StripTabsFromClipboardText = True
        Me.qtxtRetireName.TabIndex = 15
        Me.qtxtRetireName.TabStop = False
        '
        'qtxtDistrict
        '
        Me.qtxtDistrict.AllowNegativeNumbers = False
        Me.qtxtDistrict.AssociateLabel = Nothing
        Me.qtxtDistrict.AssociateLabelAutoSize = False
        Me.qtxtDistrict.AssociateLabelHighlightOnFocus = False
        Me.qtxtDistrict.AssociateLabelPadding = 0
        Me.qtxtDistrict.AssociateLabelPosition = TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtDistrict.AssociateLabelText = Nothing
        Me.qtxtDistrict.BackColor = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtxtDistrict.BackColorOnFocus = System.Drawing.Color.FromArgb(240, 248, 255)
        Me.qtxtDistrict.BackColorOnUnEditable = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtxtDistrict.ChangeBackColorOnFocus = True
        Me.qtxtDistrict.ContentSpec = TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtxtDistrict.Editable = False
        Me.qtxtDistrict.EnforceLowerCase = False
        Me.qtxtDistrict.EnforceNormalCase = False
        Me.qtxtDistrict.EnforceUpperCase = False
        Me.qtxtDistrict.HasAssociateLabel = False
        Me.qtxtDistrict.Location = New System.Drawing.Point(306, 110)
        Me.qtxtDistrict.MoneyPrecision = 2
        Me.qtxtDistrict.Name = "qtxtDistrict"
        Me.qtxtDistrict.ReadOnly = True
        Me.qtxtDistrict.Size = New System.Drawing.Size(37, 20)
        Me.qtxtDistrict.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtDistrict.StripTabsFromClipboardText = True
        Me.qtxtDistrict.TabIndex = 9
        Me.qtxtDistrict.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(217, 141)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Employee Type :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(375, 113)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Retirement Name :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(258, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "District :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(255, 169)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Gender :"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbSaveClose, Me.tsbClose, Me.ToolStripSeparator1, Me.tsbFirst, Me.tsbPrevious, Me.tsbNext, Me.tsbLast, Me.ToolStripSeparator6, Me.tsbPrintForm})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(945, 31)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbSave
        '
        Me.tsbSave.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(59, 28)
        Me.tsbSave.Text = "Save"
        Me.tsbSave.ToolTipText = "Save this Form"
        '
        'tsbSaveClose
        '
        Me.tsbSaveClose.Image = CType(resources.GetObject("tsbSaveClose.Image"), System.Drawing.Image)
        Me.tsbSaveClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveClose.Name = "tsbSaveClose"
        Me.tsbSaveClose.Size = New System.Drawing.Size(114, 28)
        Me.tsbSaveClose.Text = "Save and Close"
        '
        'tsbClose
        '
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(64, 28)
        Me.tsbClose.Text = "Close"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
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
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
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
        'btnSSN
        '
        Me.btnSSN.Location = New System.Drawing.Point(385, 134)
        Me.btnSSN.Name = "btnSSN"
        Me.btnSSN.Size = New System.Drawing.Size(85, 26)
        Me.btnSSN.TabIndex = 33
        Me.btnSSN.Text = "Show SSN"
        Me.btnSSN.UseVisualStyleBackColor = True
        '
        'lblSSNCaption
        '
        Me.lblSSNCaption.AutoSize = True
        Me.lblSSNCaption.Location = New System.Drawing.Point(476, 141)
        Me.lblSSNCaption.Name = "lblSSNCaption"
        Me.lblSSNCaption.Size = New System.Drawing.Size(38, 13)
        Me.lblSSNCaption.TabIndex = 31
        Me.lblSSNCaption.Text = "SSN : "
        Me.lblSSNCaption.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBox1.Controls.Add(Me.btnHistory)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.qcbRetMastDist)
        Me.GroupBox1.Controls.Add(Me.btnAllNames)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.qtxtActLName)
        Me.GroupBox1.Controls.Add(Me.qtxtActMidInit)
        Me.GroupBox1.Controls.Add(Me.qtxtActFName)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 188)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(928, 63)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Retirement Master"
        '
        'btnHistory
        '
        Me.btnHistory.Location = New System.Drawing.Point(775, 27)
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.Size = New System.Drawing.Size(109, 26)
        Me.btnHistory.TabIndex = 37
        Me.btnHistory.Text = "Previous Names"
        Me.btnHistory.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(44, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "District:"
        '
        'qcbRetMastDist
        '
        Me.qcbRetMastDist.AssociateLabel = Nothing
        Me.qcbRetMastDist.AssociateLabelAutoSize = False
        Me.qcbRetMastDist.AssociateLabelHighlightOnFocus = False
        Me.qcbRetMastDist.AssociateLabelPadding = 0
        Me.qcbRetMastDist.AssociateLabelPosition = TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbRetMastDist.AssociateLabelText = Nothing
        Me.qcbRetMastDist.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcbRetMastDist.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbRetMastDist.BackColor = System.Drawing.Color.White
        Me.qcbRetMastDist.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbRetMastDist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbRetMastDist.Editable = True
        Me.qcbRetMastDist.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbRetMastDist.FormattingEnabled = True
        Me.qcbRetMastDist.GrowOnGotFocus = False
        Me.qcbRetMastDist.GrowToFit = TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbRetMastDist.HasAssociateLabel = False
        Me.qcbRetMastDist.IsMasterFile = False
        Me.qcbRetMastDist.Location = New System.Drawing.Point(89, 27)
        Me.qcbRetMastDist.Name = "qcbRetMastDist"
        Me.qcbRetMastDist.Size = New System.Drawing.Size(42, 23)
        Me.qcbRetMastDist.TabIndex = 0
        '
        'btnAllNames
        '
        Me.btnAllNames.Location = New System.Drawing.Point(632, 27)
        Me.btnAllNames.Name = "btnAllNames"
        Me.btnAllNames.Size = New System.Drawing.Size(109, 26)
        Me.btnAllNames.TabIndex = 4
        Me.btnAllNames.Text = "All Names"
        Me.btnAllNames.UseVisualStyleBackColor = True
        '
        'tmrRotate
        '
        Me.tmrRotate.Interval = 500
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBox2.Controls.Add(Me.tsGrid)
        Me.GroupBox2.Controls.Add(Me.grdRetMaster)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 257)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(928, 208)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Retirement Master myCalPERS"
        '
        'tsGrid
        '
        Me.tsGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddRow, Me.tsbDeleteRow, Me.tsbAvailableNames})
        Me.tsGrid.Location = New System.Drawing.Point(3, 16)
        Me.tsGrid.Name = "tsGrid"
        Me.tsGrid.Size = New System.Drawing.Size(922, 25)
        Me.tsGrid.TabIndex = 30
        Me.tsGrid.Text = "ToolStrip1"
        '
        'tsbAddRow
        '
        Me.tsbAddRow.Image = CType(resources.GetObject("tsbAddRow.Image"), System.Drawing.Image)
        Me.tsbAddRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddRow.Name = "tsbAddRow"
        Me.tsbAddRow.Size = New System.Drawing.Size(75, 22)
        Me.tsbAddRow.Text = "Add Row"
        '
        'tsbDeleteRow
        '
        Me.tsbDeleteRow.Image = CType(resources.GetObject("tsbDeleteRow.Image"), System.Drawing.Image)
        Me.tsbDeleteRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteRow.Name = "tsbDeleteRow"
        Me.tsbDeleteRow.Size = New System.Drawing.Size(133, 22)
        Me.tsbDeleteRow.Text = "Delete Selected Row"
        '
        'tsbAvailableNames
        '
        Me.tsbAvailableNames.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbAvailableNames.Image = CType(resources.GetObject("tsbAvailableNames.Image"), System.Drawing.Image)
        Me.tsbAvailableNames.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAvailableNames.Name = "tsbAvailableNames"
        Me.tsbAvailableNames.Size = New System.Drawing.Size(108, 22)
        Me.tsbAvailableNames.Text = "Available Names"
        '
        'grdRetMaster
        '
        Me.grdRetMaster.AllowAddNew = False
        Me.grdRetMaster.AllowUserToAddRows = False
        Me.grdRetMaster.AllowUserToDeleteRows = False
        Me.grdRetMaster.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.grdRetMaster.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdRetMaster.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.grdRetMaster.AutoTabInReadOnlyCell = False
        Me.grdRetMaster.ChangeCellOnRightClick = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRetMaster.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdRetMaster.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRetMaster.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Standard
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRetMaster.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdRetMaster.Editable = False
        Me.grdRetMaster.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdRetMaster.FileSaveLocation = Nothing
        Me.grdRetMaster.GlobalGLDSYSDistrict = Nothing
        Me.grdRetMaster.GridBold = False
        Me.grdRetMaster.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdRetMaster.GrowingCombo = False
        Me.grdRetMaster.HeaderBold = False
        Me.grdRetMaster.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdRetMaster.ImportAllowFixedLengthFile = False
        Me.grdRetMaster.ImportAppendData = True
        Me.grdRetMaster.ImportBypassRowsWithDuplicateData = False
        Me.grdRetMaster.ImportColumns = 0
        Me.grdRetMaster.ImportFileLocation = Nothing
        Me.grdRetMaster.ImportFixedLengthFileFilter = ""
        Me.grdRetMaster.ImportFixedLengthFileFilterCol = -1
        Me.grdRetMaster.ImportMaximumRows = 10000
        Me.grdRetMaster.ImportProcessEveryAcctLine = False
        Me.grdRetMaster.ImportRemoveHeader = True
        Me.grdRetMaster.ImportReturnFixedLengthFileRow = False
        Me.grdRetMaster.InterceptTabs = True
        Me.grdRetMaster.JustCalculateNoOfPages = False
        Me.grdRetMaster.Location = New System.Drawing.Point(5, 44)
        Me.grdRetMaster.MultiSelect = False
        Me.grdRetMaster.Name = "grdRetMaster"
        Me.grdRetMaster.Persistence = False
        Me.grdRetMaster.PresetNewAccountClassColumnWithWildCards = False
        Me.grdRetMaster.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRetMaster.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdRetMaster.RowHeadersWidth = 80
        Me.grdRetMaster.RowHeight = 22
        Me.grdRetMaster.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdRetMaster.ShowEditingIcon = False
        Me.grdRetMaster.Size = New System.Drawing.Size(919, 158)
        Me.grdRetMaster.SmartCombo = False
        Me.grdRetMaster.TabIndex = 1
        Me.grdRetMaster.WordWrap = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBox3.Controls.Add(Me.qtbAuditTime)
        Me.GroupBox3.Controls.Add(Me.qtbAuditDate)
        Me.GroupBox3.Controls.Add(Me.qtbAuditID)
        Me.GroupBox3.Controls.Add(Me.qtbId)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 471)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(928, 77)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Employee PERS ID"
        '
        'qtbAuditTime
        '
        Me.qtbAuditTime.AllowNegativeNumbers = False
        Me.qtbAuditTime.AssociateLabel = Nothing
        Me.qtbAuditTime.AssociateLabelAutoSize = False
        Me.qtbAuditTime.AssociateLabelHighlightOnFocus = False
        Me.qtbAuditTime.AssociateLabelPadding = 0
        Me.qtbAuditTime.AssociateLabelPosition = TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbAuditTime.AssociateLabelText = Nothing
        Me.qtbAuditTime.BackColor = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtbAuditTime.BackColorOnFocus = System.Drawing.Color.FromArgb(240, 248, 255)
        Me.qtbAuditTime.BackColorOnUnEditable = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtbAuditTime.ChangeBackColorOnFocus = True
        Me.qtbAuditTime.ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtbAuditTime.Editable = False
        Me.qtbAuditTime.EnforceLowerCase = False
        Me.qtbAuditTime.EnforceNormalCase = False
        Me.qtbAuditTime.EnforceUpperCase = False
        Me.qtbAuditTime.HasAssociateLabel = False
        Me.qtbAuditTime.Location = New System.Drawing.Point(576, 39)
        Me.qtbAuditTime.MaxLength = 10
        Me.qtbAuditTime.MoneyPrecision = 2
        Me.qtbAuditTime.Name = "qtbAuditTime"
        Me.qtbAuditTime.ReadOnly = True
        Me.qtbAuditTime.Size = New System.Drawing.Size(70, 20)
        Me.qtbAuditTime.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbAuditTime.StripTabsFromClipboardText = True
        Me.qtbAuditTime.TabIndex = 5
        Me.qtbAuditTime.TabStop = False
        Me.qtbAuditTime.Text = "1234567890"
        '
        'qtbAuditDate
        '
        Me.qtbAuditDate.AllowNegativeNumbers = False
        Me.qtbAuditDate.AssociateLabel = Nothing
        Me.qtbAuditDate.AssociateLabelAutoSize = False
        Me.qtbAuditDate.AssociateLabelHighlightOnFocus = False
        Me.qtbAuditDate.AssociateLabelPadding = 0
        Me.qtbAuditDate.AssociateLabelPosition = TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbAuditDate.AssociateLabelText = Nothing
        Me.qtbAuditDate.BackColor = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtbAuditDate.BackColorOnFocus = System.Drawing.Color.FromArgb(240, 248, 255)
        Me.qtbAuditDate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtbAuditDate.ChangeBackColorOnFocus = True
        Me.qtbAuditDate.ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtbAuditDate.Editable = False
        Me.qtbAuditDate.EnforceLowerCase = False
        Me.qtbAuditDate.EnforceNormalCase = False
        Me.qtbAuditDate.EnforceUpperCase = False
        Me.qtbAuditDate.HasAssociateLabel = False
        Me.qtbAuditDate.Location = New System.Drawing.Point(481, 39)
        Me.qtbAuditDate.MaxLength = 10
        Me.qtbAuditDate.MoneyPrecision = 2
        Me.qtbAuditDate.Name = "qtbAuditDate"
        Me.qtbAuditDate.ReadOnly = True
        Me.qtbAuditDate.Size = New System.Drawing.Size(70, 20)
        Me.qtbAuditDate.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbAuditDate.StripTabsFromClipboardText = True
        Me.qtbAuditDate.TabIndex = 3
        Me.qtbAuditDate.TabStop = False
        Me.qtbAuditDate.Text = "1234567890"
        '
        'qtbAuditID
        '
        Me.qtbAuditID.AllowNegativeNumbers = False
        Me.qtbAuditID.AssociateLabel = Nothing
        Me.qtbAuditID.AssociateLabelAutoSize = False
        Me.qtbAuditID.AssociateLabelHighlightOnFocus = False
        Me.qtbAuditID.AssociateLabelPadding = 0
        Me.qtbAuditID.AssociateLabelPosition = TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbAuditID.AssociateLabelText = Nothing
        Me.qtbAuditID.BackColor = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtbAuditID.BackColorOnFocus = System.Drawing.Color.FromArgb(240, 248, 255)
        Me.qtbAuditID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtbAuditID.ChangeBackColorOnFocus = True
        Me.qtbAuditID.ContentSpec = TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbAuditID.Editable = False
        Me.qtbAuditID.EnforceLowerCase = False
        Me.qtbAuditID.EnforceNormalCase = False
        Me.qtbAuditID.EnforceUpperCase = False
        Me.qtbAuditID.HasAssociateLabel = False
        Me.qtbAuditID.Location = New System.Drawing.Point(386, 39)
        Me.qtbAuditID.MaxLength = 4
        Me.qtbAuditID.MoneyPrecision = 2
        Me.qtbAuditID.Name = "qtbAuditID"
        Me.qtbAuditID.ReadOnly = True
        Me.qtbAuditID.Size = New System.Drawing.Size(50, 20)
        Me.qtbAuditID.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbAuditID.StripTabsFromClipboardText = True
        Me.qtbAuditID.TabIndex = 1
        Me.qtbAuditID.TabStop = False
        Me.qtbAuditID.Text = "WWWW"
        '
        'qtbId
        '
        Me.qtbId.AllowNegativeNumbers = False
        Me.qtbId.AssociateLabel = Nothing
        Me.qtbId.AssociateLabelAutoSize = False
        Me.qtbId.AssociateLabelHighlightOnFocus = False
        Me.qtbId.AssociateLabelPadding = 0
        Me.qtbId.AssociateLabelPosition = TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbId.AssociateLabelText = Nothing
        Me.qtbId.BackColor = System.Drawing.Color.White
        Me.qtbId.BackColorOnFocus = System.Drawing.Color.FromArgb(240, 248, 255)
        Me.qtbId.BackColorOnUnEditable = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.qtbId.ChangeBackColorOnFocus = True
        Me.qtbId.ContentSpec = TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtbId.Editable = True
        Me.qtbId.EnforceLowerCase = False
        Me.qtbId.EnforceNormalCase = False
        Me.qtbId.EnforceUpperCase = False
        Me.qtbId.HasAssociateLabel = False
        Me.qtbId.Location = New System.Drawing.Point(285, 39)
        Me.qtbId.MaxLength = 10
        Me.qtbId.MoneyPrecision = 2
        Me.qtbId.Name = "qtbId"
        Me.qtbId.Size = New System.Drawing.Size(70, 20)
        Me.qtbId.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbId.StripTabsFromClipboardText = True
        Me.qtbId.TabIndex = 0
        Me.qtbId.Text = "1234567890"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(573, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Tag = ""
        Me.Label9.Text = "Audit Time"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(478, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Tag = ""
        Me.Label5.Text = "Audit Date"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(383, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Tag = ""
        Me.Label11.Text = "Audit ID"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(282, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(78, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Tag = ""
        Me.Label12.Text = "my|CalPERS Id"
        '
        'gbxApptID
        '
        Me.gbxApptID.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.gbxApptID.Controls.Add(Me.ToolStrip2)
        Me.gbxApptID.Controls.Add(Me.grdDetails)
        Me.gbxApptID.Location = New System.Drawing.Point(11, 554)
        Me.gbxApptID.Name = "gbxApptID"
        Me.gbxApptID.Size = New System.Drawing.Size(925, 298)
        Me.gbxApptID.TabIndex = 3
        Me.gbxApptID.TabStop = False
        Me.gbxApptID.Text = "Appointment ID"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddRowAppID, Me.tsbDeleteRowAppID, Me.tsbDistrict, Me.tsbAllApptIDs})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 16)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(919, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip1"
        '
        'tsbAddRowAppID
        '
        Me.tsbAddRowAppID.Image = CType(resources.GetObject("tsbAddRowAppID.Image"), System.Drawing.Image)
        Me.tsbAddRowAppID.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddRowAppID.Name = "tsbAddRowAppID"
        Me.tsbAddRowAppID.Size = New System.Drawing.Size(75, 22)
        Me.tsbAddRowAppID.Text = "Add Row"
        '
        'tsbDeleteRowAppID
        '
        Me.tsbDeleteRowAppID.Image = CType(resources.GetObject("tsbDeleteRowAppID.Image"), System.Drawing.Image)
        Me.tsbDeleteRowAppID.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteRowAppID.Name = "tsbDeleteRowAppID"
        Me.tsbDeleteRowAppID.Size = New System.Drawing.Size(133, 22)
        Me.tsbDeleteRowAppID.Text = "Delete Selected Row"
        '
        'tsbDistrict
        '
        Me.tsbDistrict.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbDistrict.Image = CType(resources.GetObject("tsbDistrict.Image"), System.Drawing.Image)
        Me.tsbDistrict.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDistrict.Name = "tsbDistrict"
        Me.tsbDistrict.Size = New System.Drawing.Size(98, 22)
        Me.tsbDistrict.Text = "ChangeDistrict"
        '
        'tsbAllApptIDs
        '
        Me.tsbAllApptIDs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbAllApptIDs.Image = CType(resources.GetObject("tsbAllApptIDs.Image"), System.Drawing.Image)
        Me.tsbAllApptIDs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAllApptIDs.Name = "tsbAllApptIDs"
        Me.tsbAllApptIDs.Size = New System.Drawing.Size(73, 22)
        Me.tsbAllApptIDs.Text = "All Appt IDs"
        '
        'grdDetails
        '
        Me.grdDetails.AllowAddNew = False
        Me.grdDetails.AllowUserToAddRows = False
        Me.grdDetails.AllowUserToDeleteRows = False
        Me.grdDetails.AllowUserToOrderColumns = True
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(255, 250, 205)
        Me.grdDetails.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.grdDetails.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.grdDetails.AutoTabInReadOnlyCell = False
        Me.grdDetails.ChangeCellOnRightClick = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDetails.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.Standard
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetails.DefaultCellStyle = DataGridViewCellStyle7
        Me.grdDetails.Editable = False
        Me.grdDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdDetails.FileSaveLocation = Nothing
        Me.grdDetails.GlobalGLDSYSDistrict = Nothing
        Me.grdDetails.GridBold = False
        Me.grdDetails.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdDetails.GrowingCombo = False
        Me.grdDetails.HeaderBold = False
        Me.grdDetails.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdDetails.ImportAllowFixedLengthFile = False
        Me.grdDetails.ImportAppendData = True
        Me.grdDetails.ImportBypassRowsWithDuplicateData = False
        Me.grdDetails.ImportColumns = 0
        Me.grdDetails.ImportFileLocation = Nothing
        Me.grdDetails.ImportFixedLengthFileFilter = ""
        Me.grdDetails.ImportFixedLengthFileFilterCol = -1
        Me.grdDetails.ImportMaximumRows = 10000
        Me.grdDetails.ImportProcessEveryAcctLine = False
        Me.grdDetails.ImportRemoveHeader = True
        Me.grdDetails.ImportReturnFixedLengthFileRow = False
        Me.grdDetails.InterceptTabs = True
        Me.grdDetails.JustCalculateNoOfPages = False
        Me.grdDetails.Location = New System.Drawing.Point(3, 41)
        Me.grdDetails.MultiSelect = False
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.Persistence = False
        Me.grdDetails.PresetNewAccountClassColumnWithWildCards = False
        Me.grdDetails.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.grdDetails.RowHeadersWidth = 60
        Me.grdDetails.RowHeight = 22
        Me.grdDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdDetails.ShowEditingIcon = False
        Me.grdDetails.ShowRowErrors = False
        Me.grdDetails.Size = New System.Drawing.Size(919, 251)
        Me.grdDetails.SmartCombo = False
        Me.grdDetails.TabIndex = 1
        Me.grdDetails.WordWrap = True
        '
        'frmPERSEmpInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(945, 879)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.gbxApptID)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.btnSSN)
        Me.Controls.Add(Me.lblSSNCaption)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.qtxtDistrict)
        Me.Controls.Add(Me.qcboGender)
        Me.Controls.Add(Me.qtxtRetireName)
        Me.Controls.Add(Me.qtxtEmpType)
        Me.Name = "frmPERSEmpInfo"
        Me.Text = "frmPERSEmpInfo"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tsGrid.ResumeLayout(False)
        Me.tsGrid.PerformLayout()
        CType(Me.grdRetMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbxApptID.ResumeLayout(False)
        Me.gbxApptID.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
