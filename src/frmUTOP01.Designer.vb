<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUTOP01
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUTOP01))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tmnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.QssLabel11 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.txtSSN = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.grpGrid = New System.Windows.Forms.GroupBox()
        Me.tsGrid = New System.Windows.Forms.ToolStrip()
        Me.tsbAddLine = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteLine = New System.Windows.Forms.ToolStripButton()
        Me.grdMain = New QSSSystem.GUI.Controls.QSSGridNET()
        Me.QssLabel1 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.txtLastName = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.QssLabel2 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.txtFirstName = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.QssLabel3 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.txtMiddleInit = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.QssLabel4 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.txtDistCode = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.QssLabel5 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.txtRetSys = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.QssLabel6 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.txtFund = New QSSSystem.GUI.Controls.QSSTextBox()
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
        Me.mnuMain.Size = New System.Drawing.Size(1009, 24)
        Me.mnuMain.TabIndex = 5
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
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.mnuSaveClose, Me.ToolStripSeparator3, Me.mnuGridOutput, Me.mnuPrint})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuSave.Size = New System.Drawing.Size(199, 22)
        Me.mnuSave.Text = "Save"
        Me.mnuSave.ToolTipText = "Save this Form"
        '
        'mnuSaveClose
        '
        Me.mnuSaveClose.Name = "mnuSaveClose"
        Me.mnuSaveClose.ShortcutKeyDisplayString = "Ctrl+F9"
        Me.mnuSaveClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.mnuSaveClose.Size = New System.Drawing.Size(199, 22)
        Me.mnuSaveClose.Text = "Save and Close"
        Me.mnuSaveClose.ToolTipText = "Save and Close this Form"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(196, 6)
        '
        'mnuGridOutput
        '
        Me.mnuGridOutput.Name = "mnuGridOutput"
        Me.mnuGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.mnuGridOutput.Size = New System.Drawing.Size(199, 22)
        Me.mnuGridOutput.Text = "Grid Output"
        Me.mnuGridOutput.ToolTipText = "Print this Form"
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.mnuPrint.Size = New System.Drawing.Size(199, 22)
        Me.mnuPrint.Text = "Print.."
        Me.mnuPrint.ToolTipText = "Print this Form"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbSaveClose, Me.tsbClose, Me.ToolStripSeparator1, Me.tsbGridOutput, Me.tsbPrintForm})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1009, 31)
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
        'QssLabel11
        '
        Me.QssLabel11.AutoSize = True
        Me.QssLabel11.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel11.BorderWidth = 1.3!
        Me.QssLabel11.Location = New System.Drawing.Point(195, 97)
        Me.QssLabel11.Name = "QssLabel11"
        Me.QssLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel11.Size = New System.Drawing.Size(32, 13)
        Me.QssLabel11.TabIndex = 260
        Me.QssLabel11.Text = "SSN:"
        Me.QssLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.QssLabel11.WillDrawBorder = True
        '
        'txtSSN
        '
        Me.txtSSN.AcceptsTab = True
        Me.txtSSN.AllowNegativeNumbers = False
        Me.txtSSN.AssociateLabel = Nothing
        Me.txtSSN.AssociateLabelAutoSize = False
        Me.txtSSN.AssociateLabelHighlightOnFocus = False
        Me.txtSSN.AssociateLabelPadding = 0
        Me.txtSSN.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.ccpTOP
        Me.txtSSN.AssociateLabelText = Nothing
        Me.txtSSN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSSN.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSSN.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtSSN.ChangeBackColorOnFocus = True
        Me.txtSSN.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.sText
        Me.txtSSN.Editable = False
        Me.txtSSN.EnforceLowerCase = False
        Me.txtSSN.EnforceNormalCase = False
        Me.txtSSN.EnforceUpperCase = False
        Me.txtSSN.HasAssociateLabel = False
        Me.txtSSN.Location = New System.Drawing.Point(233, 94)
        Me.txtSSN.MaxLength = 2
        Me.txtSSN.MoneyPrecision = 2
        Me.txtSSN.Name = "txtSSN"
        Me.txtSSN.ReadOnly = True
        Me.txtSSN.Size = New System.Drawing.Size(106, 20)
        Me.txtSSN.StripTabsAndNewlinesFromClipboardText = False
        Me.txtSSN.StripTabsFromClipboardText = True
        Me.txtSSN.TabIndex = 0
        '
        'grpGrid
        '
        Me.grpGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGrid.Controls.Add(Me.tsGrid)
        Me.grpGrid.Controls.Add(Me.grdMain)
        Me.grpGrid.Location = New System.Drawing.Point(9, 159)
        Me.grpGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Name = "grpGrid"
        Me.grpGrid.Padding = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Size = New System.Drawing.Size(990, 287)
        Me.grpGrid.TabIndex = 7
        Me.grpGrid.TabStop = False
        Me.grpGrid.Text = "USRS Data"
        '
        'tsGrid
        '
        Me.tsGrid.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddLine, Me.tsbDeleteLine})
        Me.tsGrid.Location = New System.Drawing.Point(0, 13)
        Me.tsGrid.Name = "tsGrid"
        Me.tsGrid.Size = New System.Drawing.Size(990, 25)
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
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdMain.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.grdMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMain.AutoTabInReadOnlyCell = False
        Me.grdMain.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdMain.ChangeCellOnRightClick = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMain.ColumnType = QSSSystem.GUI.Controls.QSSGridNET.GridColumnType.gctDEFAULT
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.DefaultCellStyle = DataGridViewCellStyle6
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
        Me.grdMain.ImportColumns = 0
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdMain.RowHeight = 22
        Me.grdMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdMain.Size = New System.Drawing.Size(970, 243)
        Me.grdMain.SmartCombo = False
        Me.grdMain.TabIndex = 0
        Me.grdMain.WordWrap = True
        '
        'QssLabel1
        '
        Me.QssLabel1.AutoSize = True
        Me.QssLabel1.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel1.BorderWidth = 1.3!
        Me.QssLabel1.Location = New System.Drawing.Point(348, 97)
        Me.QssLabel1.Name = "QssLabel1"
        Me.QssLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel1.Size = New System.Drawing.Size(61, 13)
        Me.QssLabel1.TabIndex = 262
        Me.QssLabel1.Text = "Last Name:"
        Me.QssLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.QssLabel1.WillDrawBorder = True
        '
        'txtLastName
        '
        Me.txtLastName.AcceptsTab = True
        Me.txtLastName.AllowNegativeNumbers = False
        Me.txtLastName.AssociateLabel = Nothing
        Me.txtLastName.AssociateLabelAutoSize = False
        Me.txtLastName.AssociateLabelHighlightOnFocus = False
        Me.txtLastName.AssociateLabelPadding = 0
        Me.txtLastName.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.ccpTOP
        Me.txtLastName.AssociateLabelText = Nothing
        Me.txtLastName.BackColor = System.Drawing.Color.White
        Me.txtLastName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtLastName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtLastName.ChangeBackColorOnFocus = True
        Me.txtLastName.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.sText
        Me.txtLastName.Editable = True
        Me.txtLastName.EnforceLowerCase = False
        Me.txtLastName.EnforceNormalCase = False
        Me.txtLastName.EnforceUpperCase = False
        Me.txtLastName.HasAssociateLabel = False
        Me.txtLastName.Location = New System.Drawing.Point(415, 94)
        Me.txtLastName.MaxLength = 16
        Me.txtLastName.MoneyPrecision = 2
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(106, 20)
        Me.txtLastName.StripTabsAndNewlinesFromClipboardText = False
        Me.txtLastName.StripTabsFromClipboardText = True
        Me.txtLastName.TabIndex = 1
        '
        'QssLabel2
        '
        Me.QssLabel2.AutoSize = True
        Me.QssLabel2.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel2.BorderWidth = 1.3!
        Me.QssLabel2.Location = New System.Drawing.Point(527, 97)
        Me.QssLabel2.Name = "QssLabel2"
        Me.QssLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel2.Size = New System.Drawing.Size(60, 13)
        Me.QssLabel2.TabIndex = 264
        Me.QssLabel2.Text = "First Name:"
        Me.QssLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.QssLabel2.WillDrawBorder = True
        '
        'txtFirstName
        '
        Me.txtFirstName.AcceptsTab = True
        Me.txtFirstName.AllowNegativeNumbers = False
        Me.txtFirstName.AssociateLabel = Nothing
        Me.txtFirstName.AssociateLabelAutoSize = False
        Me.txtFirstName.AssociateLabelHighlightOnFocus = False
        Me.txtFirstName.AssociateLabelPadding = 0
        Me.txtFirstName.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.ccpTOP
        Me.txtFirstName.AssociateLabelText = Nothing
        Me.txtFirstName.BackColor = System.Drawing.Color.White
        Me.txtFirstName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFirstName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFirstName.ChangeBackColorOnFocus = True
        Me.txtFirstName.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.sText
        Me.txtFirstName.Editable = True
        Me.txtFirstName.EnforceLowerCase = False
        Me.txtFirstName.EnforceNormalCase = False
        Me.txtFirstName.EnforceUpperCase = False
        Me.txtFirstName.HasAssociateLabel = False
        Me.txtFirstName.Location = New System.Drawing.Point(594, 94)
        Me.txtFirstName.MaxLength = 16
        Me.txtFirstName.MoneyPrecision = 2
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(106, 20)
        Me.txtFirstName.StripTabsAndNewlinesFromClipboardText = False
        Me.txtFirstName.StripTabsFromClipboardText = True
        Me.txtFirstName.TabIndex = 2
        '
        'QssLabel3
        '
        Me.QssLabel3.AutoSize = True
        Me.QssLabel3.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel3.BorderWidth = 1.3!
        Me.QssLabel3.Location = New System.Drawing.Point(711, 97)
        Me.QssLabel3.Name = "QssLabel3"
        Me.QssLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel3.Size = New System.Drawing.Size(68, 13)
        Me.QssLabel3.TabIndex = 266
        Me.QssLabel3.Text = "Middle Initial:"
        Me.QssLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.QssLabel3.WillDrawBorder = True
        '
        'txtMiddleInit
        '
        Me.txtMiddleInit.AcceptsTab = True
        Me.txtMiddleInit.AllowNegativeNumbers = False
        Me.txtMiddleInit.AssociateLabel = Nothing
        Me.txtMiddleInit.AssociateLabelAutoSize = False
        Me.txtMiddleInit.AssociateLabelHighlightOnFocus = False
        Me.txtMiddleInit.AssociateLabelPadding = 0
        Me.txtMiddleInit.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.ccpTOP
        Me.txtMiddleInit.AssociateLabelText = Nothing
        Me.txtMiddleInit.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtMiddleInit.BackColor = System.Drawing.Color.White
        Me.txtMiddleInit.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMiddleInit.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtMiddleInit.ChangeBackColorOnFocus = True
        Me.txtMiddleInit.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.sText
        Me.txtMiddleInit.Editable = True
        Me.txtMiddleInit.EnforceLowerCase = False
        Me.txtMiddleInit.EnforceNormalCase = False
        Me.txtMiddleInit.EnforceUpperCase = False
        Me.txtMiddleInit.HasAssociateLabel = False
        Me.txtMiddleInit.Location = New System.Drawing.Point(785, 94)
        Me.txtMiddleInit.MaxLength = 2
        Me.txtMiddleInit.MoneyPrecision = 2
        Me.txtMiddleInit.Name = "txtMiddleInit"
        Me.txtMiddleInit.Size = New System.Drawing.Size(29, 20)
        Me.txtMiddleInit.StripTabsAndNewlinesFromClipboardText = False
        Me.txtMiddleInit.StripTabsFromClipboardText = True
        Me.txtMiddleInit.TabIndex = 3
        '
        'QssLabel4
        '
        Me.QssLabel4.AutoSize = True
        Me.QssLabel4.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel4.BorderWidth = 1.3!
        Me.QssLabel4.Location = New System.Drawing.Point(338, 123)
        Me.QssLabel4.Name = "QssLabel4"
        Me.QssLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel4.Size = New System.Drawing.Size(70, 13)
        Me.QssLabel4.TabIndex = 268
        Me.QssLabel4.Text = "District Code:"
        Me.QssLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.QssLabel4.WillDrawBorder = True
        '
        'txtDistCode
        '
        Me.txtDistCode.AcceptsTab = True
        Me.txtDistCode.AllowNegativeNumbers = False
        Me.txtDistCode.AssociateLabel = Nothing
        Me.txtDistCode.AssociateLabelAutoSize = False
        Me.txtDistCode.AssociateLabelHighlightOnFocus = False
        Me.txtDistCode.AssociateLabelPadding = 0
        Me.txtDistCode.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.ccpTOP
        Me.txtDistCode.AssociateLabelText = Nothing
        Me.txtDistCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDistCode.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDistCode.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtDistCode.ChangeBackColorOnFocus = True
        Me.txtDistCode.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.sDIGIT
        Me.txtDistCode.Editable = False
        Me.txtDistCode.EnforceLowerCase = False
        Me.txtDistCode.EnforceNormalCase = False
        Me.txtDistCode.EnforceUpperCase = False
        Me.txtDistCode.HasAssociateLabel = False
        Me.txtDistCode.Location = New System.Drawing.Point(412, 120)
        Me.txtDistCode.MaxLength = 2
        Me.txtDistCode.MoneyPrecision = 2
        Me.txtDistCode.Name = "txtDistCode"
        Me.txtDistCode.ReadOnly = True
        Me.txtDistCode.Size = New System.Drawing.Size(29, 20)
        Me.txtDistCode.StripTabsAndNewlinesFromClipboardText = False
        Me.txtDistCode.StripTabsFromClipboardText = True
        Me.txtDistCode.TabIndex = 4
        '
        'QssLabel5
        '
        Me.QssLabel5.AutoSize = True
        Me.QssLabel5.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel5.BorderWidth = 1.3!
        Me.QssLabel5.Location = New System.Drawing.Point(462, 124)
        Me.QssLabel5.Name = "QssLabel5"
        Me.QssLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel5.Size = New System.Drawing.Size(98, 13)
        Me.QssLabel5.TabIndex = 270
        Me.QssLabel5.Text = "Retirement System:"
        Me.QssLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.QssLabel5.WillDrawBorder = True
        '
        'txtRetSys
        '
        Me.txtRetSys.AcceptsTab = True
        Me.txtRetSys.AllowNegativeNumbers = False
        Me.txtRetSys.AssociateLabel = Nothing
        Me.txtRetSys.AssociateLabelAutoSize = False
        Me.txtRetSys.AssociateLabelHighlightOnFocus = False
        Me.txtRetSys.AssociateLabelPadding = 0
        Me.txtRetSys.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.ccpTOP
        Me.txtRetSys.AssociateLabelText = Nothing
        Me.txtRetSys.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRetSys.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRetSys.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtRetSys.ChangeBackColorOnFocus = True
        Me.txtRetSys.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.sText
        Me.txtRetSys.Editable = False
        Me.txtRetSys.EnforceLowerCase = False
        Me.txtRetSys.EnforceNormalCase = False
        Me.txtRetSys.EnforceUpperCase = False
        Me.txtRetSys.HasAssociateLabel = False
        Me.txtRetSys.Location = New System.Drawing.Point(567, 120)
        Me.txtRetSys.MaxLength = 2
        Me.txtRetSys.MoneyPrecision = 2
        Me.txtRetSys.Name = "txtRetSys"
        Me.txtRetSys.ReadOnly = True
        Me.txtRetSys.Size = New System.Drawing.Size(26, 20)
        Me.txtRetSys.StripTabsAndNewlinesFromClipboardText = False
        Me.txtRetSys.StripTabsFromClipboardText = True
        Me.txtRetSys.TabIndex = 5
        '
        'QssLabel6
        '
        Me.QssLabel6.AutoSize = True
        Me.QssLabel6.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel6.BorderWidth = 1.3!
        Me.QssLabel6.Location = New System.Drawing.Point(621, 123)
        Me.QssLabel6.Name = "QssLabel6"
        Me.QssLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel6.Size = New System.Drawing.Size(34, 13)
        Me.QssLabel6.TabIndex = 272
        Me.QssLabel6.Text = "Fund:"
        Me.QssLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.QssLabel6.WillDrawBorder = True
        '
        'txtFund
        '
        Me.txtFund.AcceptsTab = True
        Me.txtFund.AllowNegativeNumbers = False
        Me.txtFund.AssociateLabel = Nothing
        Me.txtFund.AssociateLabelAutoSize = False
        Me.txtFund.AssociateLabelHighlightOnFocus = False
        Me.txtFund.AssociateLabelPadding = 0
        Me.txtFund.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.ccpTOP
        Me.txtFund.AssociateLabelText = Nothing
        Me.txtFund.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFund.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFund.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.txtFund.ChangeBackColorOnFocus = True
        Me.txtFund.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.sText
        Me.txtFund.Editable = False
        Me.txtFund.EnforceLowerCase = False
        Me.txtFund.EnforceNormalCase = False
        Me.txtFund.EnforceUpperCase = False
        Me.txtFund.HasAssociateLabel = False
        Me.txtFund.Location = New System.Drawing.Point(661, 120)
        Me.txtFund.MaxLength = 2
        Me.txtFund.MoneyPrecision = 2
        Me.txtFund.Name = "txtFund"
        Me.txtFund.ReadOnly = True
        Me.txtFund.Size = New System.Drawing.Size(39, 20)
        Me.txtFund.StripTabsAndNewlinesFromClipboardText = False
        Me.txtFund.StripTabsFromClipboardText = True
        Me.txtFund.TabIndex = 6
        '
        'frmUTOP01
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1009, 488)
        Me.Controls.Add(Me.QssLabel6)
        Me.Controls.Add(Me.txtFund)
        Me.Controls.Add(Me.QssLabel5)
        Me.Controls.Add(Me.txtRetSys)
        Me.Controls.Add(Me.QssLabel4)
        Me.Controls.Add(Me.txtDistCode)
        Me.Controls.Add(Me.QssLabel3)
        Me.Controls.Add(Me.txtMiddleInit)
        Me.Controls.Add(Me.QssLabel2)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.QssLabel1)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.QssLabel11)
        Me.Controls.Add(Me.txtSSN)
        Me.Controls.Add(Me.grpGrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.Name = "frmUTOP01"
        Me.Text = "frmUTOP01"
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
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents QssLabel11 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents txtSSN As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents grpGrid As System.Windows.Forms.GroupBox
    Friend WithEvents tsGrid As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddLine As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteLine As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdMain As QSSSystem.GUI.Controls.QSSGridNET
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QssLabel1 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents txtLastName As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents QssLabel2 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents txtFirstName As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents QssLabel3 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents txtMiddleInit As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents QssLabel4 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents txtDistCode As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents QssLabel5 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents txtRetSys As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents QssLabel6 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents txtFund As QSSSystem.GUI.Controls.QSSTextBox
End Class
