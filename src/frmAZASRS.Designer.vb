<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAZASRS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAZASRS))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tmnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtRepPayroll = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtDistCode = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtMiddleInit = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtFirstName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtLastName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel11 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtSSN = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.grpGrid = New System.Windows.Forms.GroupBox()
        Me.tsGrid = New System.Windows.Forms.ToolStrip()
        Me.tsbAddLine = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteLine = New System.Windows.Forms.ToolStripButton()
        Me.grdMain = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.TeltanorLabel7 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.txtRepYear = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdpPeriodEndDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.mnuMain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.grpGrid.SuspendLayout()
        Me.tsGrid.SuspendLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tmnuFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(862, 24)
        Me.mnuMain.TabIndex = 6
        Me.mnuMain.Text = "MenuStrip1"
        '
        'tmnuFile
        '
        Me.tmnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuClose})
        Me.tmnuFile.Name = "tmnuFile"
        Me.tmnuFile.Size = New System.Drawing.Size(37, 20)
        Me.tmnuFile.Text = "&File"
        '
        'mnuClose
        '
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuClose.Size = New System.Drawing.Size(128, 22)
        Me.mnuClose.Text = "Close"
        Me.mnuClose.ToolTipText = "Close this Form"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.mnuSaveClose, Me.ToolStripSeparator2, Me.tsmSearch, Me.ToolStripSeparator3, Me.mnuGridOutput, Me.mnuPrint})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuSave.Size = New System.Drawing.Size(275, 22)
        Me.mnuSave.Text = "Save"
        Me.mnuSave.ToolTipText = "Save this Form"
        '
        'mnuSaveClose
        '
        Me.mnuSaveClose.Name = "mnuSaveClose"
        Me.mnuSaveClose.ShortcutKeyDisplayString = "Ctrl+F9"
        Me.mnuSaveClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.mnuSaveClose.Size = New System.Drawing.Size(275, 22)
        Me.mnuSaveClose.Text = "Save and Close"
        Me.mnuSaveClose.ToolTipText = "Save and Close this Form"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(272, 6)
        '
        'tsmSearch
        '
        Me.tsmSearch.Name = "tsmSearch"
        Me.tsmSearch.ShortcutKeyDisplayString = "F3"
        Me.tsmSearch.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmSearch.Size = New System.Drawing.Size(275, 22)
        Me.tsmSearch.Text = "Search for Retirement Transactions"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(272, 6)
        '
        'mnuGridOutput
        '
        Me.mnuGridOutput.Name = "mnuGridOutput"
        Me.mnuGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.mnuGridOutput.Size = New System.Drawing.Size(275, 22)
        Me.mnuGridOutput.Text = "Grid Output"
        Me.mnuGridOutput.ToolTipText = "Print this Form"
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.mnuPrint.Size = New System.Drawing.Size(275, 22)
        Me.mnuPrint.Text = "Print.."
        Me.mnuPrint.ToolTipText = "Print this Form"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbSaveClose, Me.tsbClose, Me.tsbSearch, Me.ToolStripSeparator1, Me.tsbGridOutput, Me.tsbPrintForm})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(862, 31)
        Me.ToolStrip1.TabIndex = 7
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
        Me.tsbSave.ToolTipText = "Close this Form"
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
        'tsbSearch
        '
        Me.tsbSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearch.Image = CType(resources.GetObject("tsbSearch.Image"), System.Drawing.Image)
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(28, 28)
        Me.tsbSearch.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbGridOutput
        '
        Me.tsbGridOutput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGridOutput.Image = CType(resources.GetObject("tsbGridOutput.Image"), System.Drawing.Image)
        Me.tsbGridOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGridOutput.Name = "tsbGridOutput"
        Me.tsbGridOutput.Size = New System.Drawing.Size(28, 28)
        Me.tsbGridOutput.Text = "Print this Form"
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
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.AutoSize = True
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.Location = New System.Drawing.Point(294, 125)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(64, 13)
        Me.TeltanorLabel5.TabIndex = 285
        Me.TeltanorLabel5.Text = "Rep Payroll:"
        Me.TeltanorLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'txtRepPayroll
        '
        Me.txtRepPayroll.AcceptsTab = True
        Me.txtRepPayroll.AllowNegativeNumbers = False
        Me.txtRepPayroll.AssociateLabel = Nothing
        Me.txtRepPayroll.AssociateLabelAutoSize = False
        Me.txtRepPayroll.AssociateLabelHighlightOnFocus = False
        Me.txtRepPayroll.AssociateLabelPadding = 0
        Me.txtRepPayroll.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.WrapperDefined
        Me.txtRepPayroll.AssociateLabelText = Nothing
        Me.txtRepPayroll.BackColor = System.Drawing.Color.White
        Me.txtRepPayroll.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRepPayroll.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRepPayroll.ChangeBackColorOnFocus = True
        Me.txtRepPayroll.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllCharacters
        Me.txtRepPayroll.Editable = True
        Me.txtRepPayroll.EnforceLowerCase = False
        Me.txtRepPayroll.EnforceNormalCase = False
        Me.txtRepPayroll.EnforceUpperCase = False
        Me.txtRepPayroll.HasAssociateLabel = False
        Me.txtRepPayroll.Location = New System.Drawing.Point(364, 122)
        Me.txtRepPayroll.MaxLength = 2
        Me.txtRepPayroll.MoneyPrecision = 2
        Me.txtRepPayroll.Name = "txtRepPayroll"
        Me.txtRepPayroll.Size = New System.Drawing.Size(26, 20)
        Me.txtRepPayroll.StripTabsAndNewlinesFromClipboardText = False
        Me.txtRepPayroll.StripTabsFromClipboardText = True
        Me.txtRepPayroll.TabIndex = 5
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Location = New System.Drawing.Point(40, 125)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(70, 13)
        Me.TeltanorLabel4.TabIndex = 284
        Me.TeltanorLabel4.Text = "District Code:"
        Me.TeltanorLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'txtDistCode
        '
        Me.txtDistCode.AcceptsTab = True
        Me.txtDistCode.AllowNegativeNumbers = False
        Me.txtDistCode.AssociateLabel = Nothing
        Me.txtDistCode.AssociateLabelAutoSize = False
        Me.txtDistCode.AssociateLabelHighlightOnFocus = False
        Me.txtDistCode.AssociateLabelPadding = 0
        Me.txtDistCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.WrapperDefined
        Me.txtDistCode.AssociateLabelText = Nothing
        Me.txtDistCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDistCode.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDistCode.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDistCode.ChangeBackColorOnFocus = True
        Me.txtDistCode.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtDistCode.Editable = False
        Me.txtDistCode.EnforceLowerCase = False
        Me.txtDistCode.EnforceNormalCase = False
        Me.txtDistCode.EnforceUpperCase = False
        Me.txtDistCode.HasAssociateLabel = False
        Me.txtDistCode.Location = New System.Drawing.Point(114, 122)
        Me.txtDistCode.MaxLength = 2
        Me.txtDistCode.MoneyPrecision = 2
        Me.txtDistCode.Name = "txtDistCode"
        Me.txtDistCode.ReadOnly = True
        Me.txtDistCode.Size = New System.Drawing.Size(29, 20)
        Me.txtDistCode.StripTabsAndNewlinesFromClipboardText = False
        Me.txtDistCode.StripTabsFromClipboardText = True
        Me.txtDistCode.TabIndex = 3
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(592, 99)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(68, 13)
        Me.TeltanorLabel3.TabIndex = 283
        Me.TeltanorLabel3.Text = "Middle Initial:"
        Me.TeltanorLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'txtMiddleInit
        '
        Me.txtMiddleInit.AcceptsTab = True
        Me.txtMiddleInit.AllowNegativeNumbers = False
        Me.txtMiddleInit.AssociateLabel = Nothing
        Me.txtMiddleInit.AssociateLabelAutoSize = False
        Me.txtMiddleInit.AssociateLabelHighlightOnFocus = False
        Me.txtMiddleInit.AssociateLabelPadding = 0
        Me.txtMiddleInit.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.WrapperDefined
        Me.txtMiddleInit.AssociateLabelText = Nothing
        Me.txtMiddleInit.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtMiddleInit.BackColor = System.Drawing.Color.White
        Me.txtMiddleInit.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMiddleInit.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMiddleInit.ChangeBackColorOnFocus = True
        Me.txtMiddleInit.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllCharacters
        Me.txtMiddleInit.Editable = True
        Me.txtMiddleInit.EnforceLowerCase = False
        Me.txtMiddleInit.EnforceNormalCase = False
        Me.txtMiddleInit.EnforceUpperCase = False
        Me.txtMiddleInit.HasAssociateLabel = False
        Me.txtMiddleInit.Location = New System.Drawing.Point(666, 96)
        Me.txtMiddleInit.MaxLength = 2
        Me.txtMiddleInit.MoneyPrecision = 2
        Me.txtMiddleInit.Name = "txtMiddleInit"
        Me.txtMiddleInit.Size = New System.Drawing.Size(29, 20)
        Me.txtMiddleInit.StripTabsAndNewlinesFromClipboardText = False
        Me.txtMiddleInit.StripTabsFromClipboardText = True
        Me.txtMiddleInit.TabIndex = 2
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(408, 99)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(60, 13)
        Me.TeltanorLabel2.TabIndex = 282
        Me.TeltanorLabel2.Text = "First Name:"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'txtFirstName
        '
        Me.txtFirstName.AcceptsTab = True
        Me.txtFirstName.AllowNegativeNumbers = False
        Me.txtFirstName.AssociateLabel = Nothing
        Me.txtFirstName.AssociateLabelAutoSize = False
        Me.txtFirstName.AssociateLabelHighlightOnFocus = False
        Me.txtFirstName.AssociateLabelPadding = 0
        Me.txtFirstName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.WrapperDefined
        Me.txtFirstName.AssociateLabelText = Nothing
        Me.txtFirstName.BackColor = System.Drawing.Color.White
        Me.txtFirstName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFirstName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFirstName.ChangeBackColorOnFocus = True
        Me.txtFirstName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllCharacters
        Me.txtFirstName.Editable = True
        Me.txtFirstName.EnforceLowerCase = False
        Me.txtFirstName.EnforceNormalCase = False
        Me.txtFirstName.EnforceUpperCase = False
        Me.txtFirstName.HasAssociateLabel = False
        Me.txtFirstName.Location = New System.Drawing.Point(475, 96)
        Me.txtFirstName.MaxLength = 16
        Me.txtFirstName.MoneyPrecision = 2
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(106, 20)
        Me.txtFirstName.StripTabsAndNewlinesFromClipboardText = False
        Me.txtFirstName.StripTabsFromClipboardText = True
        Me.txtFirstName.TabIndex = 1
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(229, 99)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(61, 13)
        Me.TeltanorLabel1.TabIndex = 281
        Me.TeltanorLabel1.Text = "Last Name:"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'txtLastName
        '
        Me.txtLastName.AcceptsTab = True
        Me.txtLastName.AllowNegativeNumbers = False
        Me.txtLastName.AssociateLabel = Nothing
        Me.txtLastName.AssociateLabelAutoSize = False
        Me.txtLastName.AssociateLabelHighlightOnFocus = False
        Me.txtLastName.AssociateLabelPadding = 0
        Me.txtLastName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.WrapperDefined
        Me.txtLastName.AssociateLabelText = Nothing
        Me.txtLastName.BackColor = System.Drawing.Color.White
        Me.txtLastName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLastName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtLastName.ChangeBackColorOnFocus = True
        Me.txtLastName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllCharacters
        Me.txtLastName.Editable = True
        Me.txtLastName.EnforceLowerCase = False
        Me.txtLastName.EnforceNormalCase = False
        Me.txtLastName.EnforceUpperCase = False
        Me.txtLastName.HasAssociateLabel = False
        Me.txtLastName.Location = New System.Drawing.Point(296, 96)
        Me.txtLastName.MaxLength = 16
        Me.txtLastName.MoneyPrecision = 2
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(106, 20)
        Me.txtLastName.StripTabsAndNewlinesFromClipboardText = False
        Me.txtLastName.StripTabsFromClipboardText = True
        Me.txtLastName.TabIndex = 0
        '
        'TeltanorLabel11
        '
        Me.TeltanorLabel11.AutoSize = True
        Me.TeltanorLabel11.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel11.BorderWidth = 1.3!
        Me.TeltanorLabel11.Location = New System.Drawing.Point(76, 99)
        Me.TeltanorLabel11.Name = "TeltanorLabel11"
        Me.TeltanorLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.Size = New System.Drawing.Size(32, 13)
        Me.TeltanorLabel11.TabIndex = 280
        Me.TeltanorLabel11.Text = "SSN:"
        Me.TeltanorLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel11.WillDrawBorder = True
        '
        'txtSSN
        '
        Me.txtSSN.AcceptsTab = True
        Me.txtSSN.AllowNegativeNumbers = False
        Me.txtSSN.AssociateLabel = Nothing
        Me.txtSSN.AssociateLabelAutoSize = False
        Me.txtSSN.AssociateLabelHighlightOnFocus = False
        Me.txtSSN.AssociateLabelPadding = 0
        Me.txtSSN.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.WrapperDefined
        Me.txtSSN.AssociateLabelText = Nothing
        Me.txtSSN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSSN.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSSN.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSSN.ChangeBackColorOnFocus = True
        Me.txtSSN.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AllCharacters
        Me.txtSSN.Editable = False
        Me.txtSSN.EnforceLowerCase = False
        Me.txtSSN.EnforceNormalCase = False
        Me.txtSSN.EnforceUpperCase = False
        Me.txtSSN.HasAssociateLabel = False
        Me.txtSSN.Location = New System.Drawing.Point(114, 96)
        Me.txtSSN.MaxLength = 2
        Me.txtSSN.MoneyPrecision = 2
        Me.txtSSN.Name = "txtSSN"
        Me.txtSSN.ReadOnly = True
        Me.txtSSN.Size = New System.Drawing.Size(106, 20)
        Me.txtSSN.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSSN.StripTabsFromClipboardText = True
        Me.txtSSN.TabIndex = 273
        '
        'grpGrid
        '
        Me.grpGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGrid.Controls.Add(Me.tsGrid)
        Me.grpGrid.Controls.Add(Me.grdMain)
        Me.grpGrid.Location = New System.Drawing.Point(9, 158)
        Me.grpGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Name = "grpGrid"
        Me.grpGrid.Padding = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Size = New System.Drawing.Size(844, 240)
        Me.grpGrid.TabIndex = 287
        Me.grpGrid.TabStop = False
        Me.grpGrid.Text = "ASRS Data"
        '
        'tsGrid
        '
        Me.tsGrid.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddLine, Me.tsbDeleteLine})
        Me.tsGrid.Location = New System.Drawing.Point(0, 13)
        Me.tsGrid.Name = "tsGrid"
        Me.tsGrid.Size = New System.Drawing.Size(844, 25)
        Me.tsGrid.TabIndex = 67
        Me.tsGrid.Text = "ToolStrip1"
        '
        'tsbAddLine
        '
        Me.tsbAddLine.Image = CType(resources.GetObject("tsbAddLine.Image"), System.Drawing.Image)
        Me.tsbAddLine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddLine.Name = "tsbAddLine"
        Me.tsbAddLine.Size = New System.Drawing.Size(74, 22)
        Me.tsbAddLine.Text = "Add Line"
        '
        'tsbDeleteLine
        '
        Me.tsbDeleteLine.Image = CType(resources.GetObject("tsbDeleteLine.Image"), System.Drawing.Image)
        Me.tsbDeleteLine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteLine.Name = "tsbDeleteLine"
        Me.tsbDeleteLine.Size = New System.Drawing.Size(85, 22)
        Me.tsbDeleteLine.Text = "Delete Line"
        '
        'grdMain
        '
        Me.grdMain.AllowAddNew = False
        Me.grdMain.AllowUserToAddRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdMain.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.grdMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMain.AutoTabInReadOnlyCell = False
        Me.grdMain.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdMain.ChangeCellOnRightClick = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMain.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.RegularColumns
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdMain.Editable = False
        Me.grdMain.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdMain.FileSaveLocation = ""
        Me.grdMain.GlobalGLDSYSDistrict = Nothing
        Me.grdMain.GridBold = False
        Me.grdMain.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdMain.GrowingCombo = False
        Me.grdMain.HeaderBold = False
        Me.grdMain.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdMain.ImportAllowFixedLengthFile = False
        Me.grdMain.ImportAppendData = True
        Me.grdMain.ImportBypassRowsWithDuplicateData = False
        Me.grdMain.ImportColumns = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.ImportColumnType.PreDefinedColumns
        Me.grdMain.ImportFileLocation = Nothing
        Me.grdMain.ImportFixedLengthFileFilter = ""
        Me.grdMain.ImportFixedLengthFileFilterCol = -1
        Me.grdMain.ImportMaximumRows = 10000
        Me.grdMain.ImportProcessEveryAcctLine = False
        Me.grdMain.ImportRemoveHeader = True
        Me.grdMain.ImportReturnFixedLengthFileRow = False
        Me.grdMain.InterceptTabs = True
        Me.grdMain.JustCalculateNoOfPages = False
        Me.grdMain.Location = New System.Drawing.Point(10, 41)
        Me.grdMain.MultiSelect = False
        Me.grdMain.Name = "grdMain"
        Me.grdMain.Persistence = False
        Me.grdMain.PresetNewAccountClassColumnWithWildCards = False
        Me.grdMain.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdMain.RowHeight = 22
        Me.grdMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdMain.Size = New System.Drawing.Size(824, 196)
        Me.grdMain.SmartCombo = False
        Me.grdMain.TabIndex = 0
        Me.grdMain.WordWrap = True
        '
        'TeltanorLabel7
        '
        Me.TeltanorLabel7.AutoSize = True
        Me.TeltanorLabel7.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel7.BorderWidth = 1.3!
        Me.TeltanorLabel7.Location = New System.Drawing.Point(188, 126)
        Me.TeltanorLabel7.Name = "TeltanorLabel7"
        Me.TeltanorLabel7.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.Size = New System.Drawing.Size(55, 13)
        Me.TeltanorLabel7.TabIndex = 289
        Me.TeltanorLabel7.Text = "Rep Year:"
        Me.TeltanorLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel7.WillDrawBorder = True
        '
        'txtRepYear
        '
        Me.txtRepYear.AcceptsTab = True
        Me.txtRepYear.AllowNegativeNumbers = False
        Me.txtRepYear.AssociateLabel = Nothing
        Me.txtRepYear.AssociateLabelAutoSize = False
        Me.txtRepYear.AssociateLabelHighlightOnFocus = False
        Me.txtRepYear.AssociateLabelPadding = 0
        Me.txtRepYear.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.WrapperDefined
        Me.txtRepYear.AssociateLabelText = Nothing
        Me.txtRepYear.BackColor = System.Drawing.Color.White
        Me.txtRepYear.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRepYear.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRepYear.ChangeBackColorOnFocus = True
        Me.txtRepYear.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.txtRepYear.Editable = True
        Me.txtRepYear.EnforceLowerCase = False
        Me.txtRepYear.EnforceNormalCase = False
        Me.txtRepYear.EnforceUpperCase = False
        Me.txtRepYear.HasAssociateLabel = False
        Me.txtRepYear.Location = New System.Drawing.Point(249, 123)
        Me.txtRepYear.MaxLength = 4
        Me.txtRepYear.MoneyPrecision = 2
        Me.txtRepYear.Name = "txtRepYear"
        Me.txtRepYear.Size = New System.Drawing.Size(39, 20)
        Me.txtRepYear.StripTabsAndNewlinesFromClipboardText = False
        Me.txtRepYear.StripTabsFromClipboardText = True
        Me.txtRepYear.TabIndex = 4
        '
        'qdpPeriodEndDate
        '
        Me.qdpPeriodEndDate.AssociateLabel = Nothing
        Me.qdpPeriodEndDate.AssociateLabelAutoSize = False
        Me.qdpPeriodEndDate.AssociateLabelHighlightOnFocus = False
        Me.qdpPeriodEndDate.AssociateLabelPadding = 0
        Me.qdpPeriodEndDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.WrapperDefined
        Me.qdpPeriodEndDate.AssociateLabelText = Nothing
        Me.qdpPeriodEndDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpPeriodEndDate.ChangeBackColorOnFocus = True
        Me.qdpPeriodEndDate.CustomFormat = "MM/dd/yyyy"
        Me.qdpPeriodEndDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ErrorOnly
        Me.qdpPeriodEndDate.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdpPeriodEndDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.CCYYMMDD
        Me.qdpPeriodEndDate.Editable = True
        Me.qdpPeriodEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpPeriodEndDate.HasAssociateLabel = False
        Me.qdpPeriodEndDate.Location = New System.Drawing.Point(496, 122)
        Me.qdpPeriodEndDate.Name = "qdpPeriodEndDate"
        Me.qdpPeriodEndDate.Size = New System.Drawing.Size(85, 20)
        Me.qdpPeriodEndDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.TextChangedOrPickerSelection
        Me.qdpPeriodEndDate.TabIndex = 6
        Me.qdpPeriodEndDate.TabStop = False
        Me.qdpPeriodEndDate.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(398, 125)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(97, 12)
        Me.Label18.TabIndex = 290
        Me.Label18.Text = "Period End Date:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmAZASRS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(862, 426)
        Me.Controls.Add(Me.qdpPeriodEndDate)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TeltanorLabel7)
        Me.Controls.Add(Me.txtRepYear)
        Me.Controls.Add(Me.grpGrid)
        Me.Controls.Add(Me.TeltanorLabel5)
        Me.Controls.Add(Me.txtRepPayroll)
        Me.Controls.Add(Me.TeltanorLabel4)
        Me.Controls.Add(Me.txtDistCode)
        Me.Controls.Add(Me.TeltanorLabel3)
        Me.Controls.Add(Me.txtMiddleInit)
        Me.Controls.Add(Me.TeltanorLabel2)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.TeltanorLabel11)
        Me.Controls.Add(Me.txtSSN)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.Name = "frmAZASRS"
        Me.Text = "frmAZASRS"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grpGrid.ResumeLayout(False)
        Me.grpGrid.PerformLayout()
        Me.tsGrid.ResumeLayout(False)
        Me.tsGrid.PerformLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tmnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents TeltanorLabel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtRepPayroll As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtDistCode As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtMiddleInit As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtFirstName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtLastName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel11 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtSSN As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents grpGrid As System.Windows.Forms.GroupBox
    Friend WithEvents tsGrid As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddLine As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteLine As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdMain As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents TeltanorLabel7 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtRepYear As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qdpPeriodEndDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSearch As System.Windows.Forms.ToolStripMenuItem
End Class
