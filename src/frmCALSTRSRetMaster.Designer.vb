<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCALSTRSRetMaster
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCALSTRSRetMaster))
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.qcboGender = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.btnSSN = New System.Windows.Forms.Button()
        Me.lblSSNCaption = New System.Windows.Forms.Label()
        Me.qtxtEmpType = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtRetireName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.qtxtDistrict = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.qtxtLastName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtFirstName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.qtxtMiddleInit = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.dtpBirthDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.mnuMain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(866, 24)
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
        Me.tsmClose.ShortcutKeyDisplayString = "F12"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(128, 22)
        Me.tsmClose.Text = "Close"
        Me.tsmClose.ToolTipText = "Close this Form"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSave, Me.tsmSaveClose, Me.ToolStripSeparator1, Me.tsmFirst, Me.tsmPrevious, Me.tsmNext, Me.tsmLast, Me.ToolStripSeparator6, Me.tsmPrint})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSave
        '
        Me.tsmSave.Name = "tsmSave"
        Me.tsmSave.ShortcutKeyDisplayString = "F9"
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(199, 6)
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
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(199, 6)
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeyDisplayString = "F11"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(202, 22)
        Me.tsmPrint.Text = "Print.."
        Me.tsmPrint.ToolTipText = "Print this Form"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbSaveClose, Me.tsbClose, Me.ToolStripSeparator7, Me.tsbFirst, Me.tsbPrevious, Me.tsbNext, Me.tsbLast, Me.ToolStripSeparator8, Me.tsbPrintForm})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(866, 31)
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
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(316, 125)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Gender:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.qcboGender.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.none
        Me.qcboGender.HasAssociateLabel = False
        Me.qcboGender.IsMasterFile = False
        Me.qcboGender.Location = New System.Drawing.Point(367, 121)
        Me.qcboGender.Name = "qcboGender"
        Me.qcboGender.Size = New System.Drawing.Size(177, 21)
        Me.qcboGender.TabIndex = 4
        Me.qcboGender.TabStop = False
        '
        'btnSSN
        '
        Me.btnSSN.Location = New System.Drawing.Point(571, 91)
        Me.btnSSN.Name = "btnSSN"
        Me.btnSSN.Size = New System.Drawing.Size(85, 26)
        Me.btnSSN.TabIndex = 2
        Me.btnSSN.Text = "Show SSN"
        Me.btnSSN.UseVisualStyleBackColor = True
        '
        'lblSSNCaption
        '
        Me.lblSSNCaption.AutoSize = True
        Me.lblSSNCaption.Location = New System.Drawing.Point(662, 98)
        Me.lblSSNCaption.Name = "lblSSNCaption"
        Me.lblSSNCaption.Size = New System.Drawing.Size(38, 13)
        Me.lblSSNCaption.TabIndex = 20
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
        Me.qtxtEmpType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtEmpType.AssociateLabelText = Nothing
        Me.qtxtEmpType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEmpType.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtEmpType.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEmpType.ChangeBackColorOnFocus = True
        Me.qtxtEmpType.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalOrAny
        Me.qtxtEmpType.Editable = False
        Me.qtxtEmpType.EnforceLowerCase = False
        Me.qtxtEmpType.EnforceNormalCase = False
        Me.qtxtEmpType.EnforceUpperCase = False
        Me.qtxtEmpType.HasAssociateLabel = False
        Me.qtxtEmpType.Location = New System.Drawing.Point(196, 121)
        Me.qtxtEmpType.MoneyPrecision = 2
        Me.qtxtEmpType.Name = "qtxtEmpType"
        Me.qtxtEmpType.ReadOnly = True
        Me.qtxtEmpType.Size = New System.Drawing.Size(47, 20)
        Me.qtxtEmpType.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtEmpType.StripTabsFromClipboardText = True
        Me.qtxtEmpType.TabIndex = 3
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
        Me.qtxtRetireName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalOrAny
        Me.qtxtRetireName.Editable = False
        Me.qtxtRetireName.EnforceLowerCase = False
        Me.qtxtRetireName.EnforceNormalCase = False
        Me.qtxtRetireName.EnforceUpperCase = False
        Me.qtxtRetireName.HasAssociateLabel = False
        Me.qtxtRetireName.Location = New System.Drawing.Point(367, 95)
        Me.qtxtRetireName.MoneyPrecision = 2
        Me.qtxtRetireName.Name = "qtxtRetireName"
        Me.qtxtRetireName.ReadOnly = True
        Me.qtxtRetireName.Size = New System.Drawing.Size(177, 20)
        Me.qtxtRetireName.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtRetireName.StripTabsFromClipboardText = True
        Me.qtxtRetireName.TabIndex = 1
        Me.qtxtRetireName.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(82, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "District:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.qtxtDistrict.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalOrAny
        Me.qtxtDistrict.Editable = False
        Me.qtxtDistrict.EnforceLowerCase = False
        Me.qtxtDistrict.EnforceNormalCase = False
        Me.qtxtDistrict.EnforceUpperCase = False
        Me.qtxtDistrict.HasAssociateLabel = False
        Me.qtxtDistrict.Location = New System.Drawing.Point(196, 95)
        Me.qtxtDistrict.MoneyPrecision = 2
        Me.qtxtDistrict.Name = "qtxtDistrict"
        Me.qtxtDistrict.ReadOnly = True
        Me.qtxtDistrict.Size = New System.Drawing.Size(37, 20)
        Me.qtxtDistrict.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtDistrict.StripTabsFromClipboardText = True
        Me.qtxtDistrict.TabIndex = 0
        Me.qtxtDistrict.TabStop = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(82, 124)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Employee Type:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(269, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Retirement Name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(282, 161)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Last Name:"
        '
        'qtxtLastName
        '
        Me.qtxtLastName.AllowNegativeNumbers = False
        Me.qtxtLastName.AssociateLabel = Nothing
        Me.qtxtLastName.AssociateLabelAutoSize = False
        Me.qtxtLastName.AssociateLabelHighlightOnFocus = False
        Me.qtxtLastName.AssociateLabelPadding = 0
        Me.qtxtLastName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtLastName.AssociateLabelText = Nothing
        Me.qtxtLastName.BackColor = System.Drawing.Color.White
        Me.qtxtLastName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtLastName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtLastName.ChangeBackColorOnFocus = True
        Me.qtxtLastName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalOrAny
        Me.qtxtLastName.Editable = True
        Me.qtxtLastName.EnforceLowerCase = False
        Me.qtxtLastName.EnforceNormalCase = False
        Me.qtxtLastName.EnforceUpperCase = False
        Me.qtxtLastName.HasAssociateLabel = False
        Me.qtxtLastName.Location = New System.Drawing.Point(349, 158)
        Me.qtxtLastName.MaxLength = 50
        Me.qtxtLastName.MoneyPrecision = 2
        Me.qtxtLastName.Name = "qtxtLastName"
        Me.qtxtLastName.Size = New System.Drawing.Size(242, 20)
        Me.qtxtLastName.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtLastName.StripTabsFromClipboardText = True
        Me.qtxtLastName.TabIndex = 5
        '
        'qtxtFirstName
        '
        Me.qtxtFirstName.AllowNegativeNumbers = False
        Me.qtxtFirstName.AssociateLabel = Nothing
        Me.qtxtFirstName.AssociateLabelAutoSize = False
        Me.qtxtFirstName.AssociateLabelHighlightOnFocus = False
        Me.qtxtFirstName.AssociateLabelPadding = 0
        Me.qtxtFirstName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtFirstName.AssociateLabelText = Nothing
        Me.qtxtFirstName.BackColor = System.Drawing.Color.White
        Me.qtxtFirstName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtFirstName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtFirstName.ChangeBackColorOnFocus = True
        Me.qtxtFirstName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalOrAny
        Me.qtxtFirstName.Editable = True
        Me.qtxtFirstName.EnforceLowerCase = False
        Me.qtxtFirstName.EnforceNormalCase = False
        Me.qtxtFirstName.EnforceUpperCase = False
        Me.qtxtFirstName.HasAssociateLabel = False
        Me.qtxtFirstName.Location = New System.Drawing.Point(349, 184)
        Me.qtxtFirstName.MaxLength = 50
        Me.qtxtFirstName.MoneyPrecision = 2
        Me.qtxtFirstName.Name = "qtxtFirstName"
        Me.qtxtFirstName.Size = New System.Drawing.Size(242, 20)
        Me.qtxtFirstName.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtFirstName.StripTabsFromClipboardText = True
        Me.qtxtFirstName.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(283, 187)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "First Name:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(276, 213)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Middle Init:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtxtMiddleInit
        '
        Me.qtxtMiddleInit.AllowNegativeNumbers = False
        Me.qtxtMiddleInit.AssociateLabel = Nothing
        Me.qtxtMiddleInit.AssociateLabelAutoSize = False
        Me.qtxtMiddleInit.AssociateLabelHighlightOnFocus = False
        Me.qtxtMiddleInit.AssociateLabelPadding = 0
        Me.qtxtMiddleInit.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtMiddleInit.AssociateLabelText = Nothing
        Me.qtxtMiddleInit.BackColor = System.Drawing.Color.White
        Me.qtxtMiddleInit.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtMiddleInit.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtMiddleInit.ChangeBackColorOnFocus = True
        Me.qtxtMiddleInit.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NormalOrAny
        Me.qtxtMiddleInit.Editable = True
        Me.qtxtMiddleInit.EnforceLowerCase = False
        Me.qtxtMiddleInit.EnforceNormalCase = False
        Me.qtxtMiddleInit.EnforceUpperCase = False
        Me.qtxtMiddleInit.HasAssociateLabel = False
        Me.qtxtMiddleInit.Location = New System.Drawing.Point(349, 210)
        Me.qtxtMiddleInit.MaxLength = 1
        Me.qtxtMiddleInit.MoneyPrecision = 2
        Me.qtxtMiddleInit.Name = "qtxtMiddleInit"
        Me.qtxtMiddleInit.Size = New System.Drawing.Size(28, 20)
        Me.qtxtMiddleInit.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtMiddleInit.StripTabsFromClipboardText = True
        Me.qtxtMiddleInit.TabIndex = 7
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(286, 239)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(57, 13)
        Me.TeltanorLabel3.TabIndex = 44
        Me.TeltanorLabel3.Text = "Birth Date:"
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'dtpBirthDate
        '
        Me.dtpBirthDate.AssociateLabel = Nothing
        Me.dtpBirthDate.AssociateLabelAutoSize = False
        Me.dtpBirthDate.AssociateLabelHighlightOnFocus = False
        Me.dtpBirthDate.AssociateLabelPadding = 0
        Me.dtpBirthDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.dtpBirthDate.AssociateLabelText = Nothing
        Me.dtpBirthDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.dtpBirthDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpBirthDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.MaxDate
        Me.dtpBirthDate.DateOnScreen = New Date(2007, 4, 9, 0, 0, 0, 0)
        Me.dtpBirthDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MDYYYY
        Me.dtpBirthDate.Editable = True
        Me.dtpBirthDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpBirthDate.HasAssociateLabel = False
        Me.dtpBirthDate.Location = New System.Drawing.Point(349, 236)
        Me.dtpBirthDate.Name = "dtpBirthDate"
        Me.dtpBirthDate.Size = New System.Drawing.Size(106, 20)
        Me.dtpBirthDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.DropDown
        Me.dtpBirthDate.TabIndex = 8
        Me.dtpBirthDate.TabStop = False
        Me.dtpBirthDate.Value = New Date(2007, 4, 9, 0, 0, 0, 0)
        '
        'frmCALSTRSRetMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(866, 297)
        Me.Controls.Add(Me.TeltanorLabel3)
        Me.Controls.Add(Me.dtpBirthDate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.qtxtMiddleInit)
        Me.Controls.Add(Me.qtxtFirstName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.qtxtLastName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.qcboGender)
        Me.Controls.Add(Me.btnSSN)
        Me.Controls.Add(Me.lblSSNCaption)
        Me.Controls.Add(Me.qtxtEmpType)
        Me.Controls.Add(Me.qtxtRetireName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.qtxtDistrict)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.Name = "frmCALSTRSRetMaster"
        Me.Text = "frmCALSTRSRetMaster"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrevious As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents qcboGender As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents btnSSN As System.Windows.Forms.Button
    Friend WithEvents lblSSNCaption As System.Windows.Forms.Label
    Friend WithEvents qtxtEmpType As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtRetireName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qtxtDistrict As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents qtxtLastName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtFirstName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents qtxtMiddleInit As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents dtpBirthDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
