<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRateHistory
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRateHistory))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbVerify = New System.Windows.Forms.ToolStripButton()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrRotate = New System.Windows.Forms.Timer(Me.components)
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVerify = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.STRS = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboSTRSDistrict = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.grdSTRS = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.PERS = New System.Windows.Forms.TabPage()
        Me.cboPERSDistrict = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grdPERS = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.PERSGroup = New System.Windows.Forms.TabPage()
        Me.cboPERSGroup = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboPERSGroupDistrict = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grdPERSGroup = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.ToolStrip1.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.STRS.SuspendLayout()
        CType(Me.grdSTRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PERS.SuspendLayout()
        CType(Me.grdPERS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PERSGroup.SuspendLayout()
        CType(Me.grdPERSGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(146, 24)
        Me.tsmClose.Text = "Close"
        Me.tsmClose.ToolTipText = "Close this Form"
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(228, 24)
        Me.tsmPrint.Text = "Print.."
        Me.tsmPrint.ToolTipText = "Print this Form"
        '
        'mnuGridOutput
        '
        Me.mnuGridOutput.Name = "mnuGridOutput"
        Me.mnuGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.mnuGridOutput.Size = New System.Drawing.Size(228, 24)
        Me.mnuGridOutput.Text = "Grid Output"
        Me.mnuGridOutput.ToolTipText = "Grid Output"
        '
        'tsbClose
        '
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(73, 28)
        Me.tsbClose.Text = "Close"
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
        Me.tsbGridOutput.Text = "Print this Form"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbClose, Me.tsbVerify, Me.ToolStripSeparator1, Me.tsbGridOutput, Me.tsbPrintForm})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 28)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1184, 31)
        Me.ToolStrip1.TabIndex = 51
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbVerify
        '
        Me.tsbVerify.Image = CType(resources.GetObject("tsbVerify.Image"), System.Drawing.Image)
        Me.tsbVerify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbVerify.Name = "tsbVerify"
        Me.tsbVerify.Size = New System.Drawing.Size(74, 28)
        Me.tsbVerify.Text = "Verify"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClose})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(44, 24)
        Me.tsmFile.Text = "&File"
        '
        'tmrRotate
        '
        Me.tmrRotate.Interval = 500
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuVerify, Me.ToolStripSeparator2, Me.mnuGridOutput, Me.tsmPrint})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(73, 24)
        Me.tsmOptions.Text = "&Options"
        '
        'mnuVerify
        '
        Me.mnuVerify.Name = "mnuVerify"
        Me.mnuVerify.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuVerify.Size = New System.Drawing.Size(228, 24)
        Me.mnuVerify.Text = "Verify"
        Me.mnuVerify.ToolTipText = "Verify"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(225, 6)
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1184, 28)
        Me.mnuMain.TabIndex = 50
        Me.mnuMain.Text = "MenuStrip1"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.STRS)
        Me.TabControl1.Controls.Add(Me.PERS)
        Me.TabControl1.Controls.Add(Me.PERSGroup)
        Me.TabControl1.Location = New System.Drawing.Point(11, 99)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1163, 520)
        Me.TabControl1.TabIndex = 53
        '
        'STRS
        '
        Me.STRS.Controls.Add(Me.Label1)
        Me.STRS.Controls.Add(Me.cboSTRSDistrict)
        Me.STRS.Controls.Add(Me.grdSTRS)
        Me.STRS.Location = New System.Drawing.Point(4, 22)
        Me.STRS.Name = "STRS"
        Me.STRS.Padding = New System.Windows.Forms.Padding(3)
        Me.STRS.Size = New System.Drawing.Size(1155, 494)
        Me.STRS.TabIndex = 0
        Me.STRS.Text = "STRS Rates"
        Me.STRS.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(238, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(311, 23)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "All On File Rates or Resolved Rates for a District:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboSTRSDistrict
        '
        Me.cboSTRSDistrict.AssociateLabel = Nothing
        Me.cboSTRSDistrict.AssociateLabelAutoSize = False
        Me.cboSTRSDistrict.AssociateLabelHighlightOnFocus = False
        Me.cboSTRSDistrict.AssociateLabelPadding = 0
        Me.cboSTRSDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboSTRSDistrict.AssociateLabelText = Nothing
        Me.cboSTRSDistrict.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSTRSDistrict.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSTRSDistrict.BackColor = System.Drawing.Color.White
        Me.cboSTRSDistrict.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboSTRSDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSTRSDistrict.Editable = True
        Me.cboSTRSDistrict.FormattingEnabled = True
        Me.cboSTRSDistrict.GrowOnGotFocus = False
        Me.cboSTRSDistrict.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboSTRSDistrict.HasAssociateLabel = False
        Me.cboSTRSDistrict.IsMasterFile = False
        Me.cboSTRSDistrict.Items.AddRange(New Object() {"Monthly", "Supplemental 1", "Supplemental 2", "Supplemental 3", "Supplemental 4"})
        Me.cboSTRSDistrict.Location = New System.Drawing.Point(555, 13)
        Me.cboSTRSDistrict.Name = "cboSTRSDistrict"
        Me.cboSTRSDistrict.Size = New System.Drawing.Size(300, 21)
        Me.cboSTRSDistrict.TabIndex = 11
        '
        'grdSTRS
        '
        Me.grdSTRS.AllowAddNew = False
        Me.grdSTRS.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdSTRS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSTRS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdSTRS.AutoTabInReadOnlyCell = False
        Me.grdSTRS.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdSTRS.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSTRS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdSTRS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSTRS.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.StandardColumns
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSTRS.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdSTRS.Editable = False
        Me.grdSTRS.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSTRS.FileSaveLocation = ""
        Me.grdSTRS.GlobalGLDSYSDistrict = Nothing
        Me.grdSTRS.GridBold = False
        Me.grdSTRS.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSTRS.GrowingCombo = False
        Me.grdSTRS.HeaderBold = False
        Me.grdSTRS.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSTRS.ImportAllowFixedLengthFile = False
        Me.grdSTRS.ImportAppendData = True
        Me.grdSTRS.ImportBypassRowsWithDuplicateData = False
        Me.grdSTRS.ImportColumns = 0
        Me.grdSTRS.ImportFileLocation = Nothing
        Me.grdSTRS.ImportFixedLengthFileFilter = ""
        Me.grdSTRS.ImportFixedLengthFileFilterCol = -1
        Me.grdSTRS.ImportMaximumRows = 10000
        Me.grdSTRS.ImportProcessEveryAcctLine = False
        Me.grdSTRS.ImportRemoveHeader = True
        Me.grdSTRS.ImportReturnFixedLengthFileRow = False
        Me.grdSTRS.InterceptTabs = True
        Me.grdSTRS.JustCalculateNoOfPages = False
        Me.grdSTRS.Location = New System.Drawing.Point(7, 44)
        Me.grdSTRS.MultiSelect = False
        Me.grdSTRS.Name = "grdSTRS"
        Me.grdSTRS.Persistence = False
        Me.grdSTRS.PresetNewAccountClassColumnWithWildCards = False
        Me.grdSTRS.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSTRS.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdSTRS.RowHeight = 22
        Me.grdSTRS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdSTRS.Size = New System.Drawing.Size(1141, 444)
        Me.grdSTRS.SmartCombo = False
        Me.grdSTRS.TabIndex = 0
        Me.grdSTRS.WordWrap = True
        '
        'PERS
        '
        Me.PERS.Controls.Add(Me.cboPERSDistrict)
        Me.PERS.Controls.Add(Me.Label2)
        Me.PERS.Controls.Add(Me.grdPERS)
        Me.PERS.Location = New System.Drawing.Point(4, 22)
        Me.PERS.Name = "PERS"
        Me.PERS.Padding = New System.Windows.Forms.Padding(3)
        Me.PERS.Size = New System.Drawing.Size(1155, 494)
        Me.PERS.TabIndex = 1
        Me.PERS.Text = "PERS Rates"
        Me.PERS.UseVisualStyleBackColor = True
        '
        'cboPERSDistrict
        '
        Me.cboPERSDistrict.AssociateLabel = Nothing
        Me.cboPERSDistrict.AssociateLabelAutoSize = False
        Me.cboPERSDistrict.AssociateLabelHighlightOnFocus = False
        Me.cboPERSDistrict.AssociateLabelPadding = 0
        Me.cboPERSDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboPERSDistrict.AssociateLabelText = Nothing
        Me.cboPERSDistrict.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPERSDistrict.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPERSDistrict.BackColor = System.Drawing.Color.White
        Me.cboPERSDistrict.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboPERSDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPERSDistrict.Editable = True
        Me.cboPERSDistrict.FormattingEnabled = True
        Me.cboPERSDistrict.GrowOnGotFocus = False
        Me.cboPERSDistrict.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboPERSDistrict.HasAssociateLabel = False
        Me.cboPERSDistrict.IsMasterFile = False
        Me.cboPERSDistrict.Items.AddRange(New Object() {"Monthly", "Supplemental 1", "Supplemental 2", "Supplemental 3", "Supplemental 4"})
        Me.cboPERSDistrict.Location = New System.Drawing.Point(555, 13)
        Me.cboPERSDistrict.Name = "cboPERSDistrict"
        Me.cboPERSDistrict.Size = New System.Drawing.Size(300, 21)
        Me.cboPERSDistrict.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(224, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(325, 23)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "All On File Rates or Resolved Rates for a District:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grdPERS
        '
        Me.grdPERS.AllowAddNew = False
        Me.grdPERS.AllowUserToAddRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdPERS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.grdPERS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdPERS.AutoTabInReadOnlyCell = False
        Me.grdPERS.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdPERS.ChangeCellOnRightClick = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPERS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdPERS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPERS.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.StandardColumns
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPERS.DefaultCellStyle = DataGridViewCellStyle8
        Me.grdPERS.Editable = False
        Me.grdPERS.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdPERS.FileSaveLocation = ""
        Me.grdPERS.GlobalGLDSYSDistrict = Nothing
        Me.grdPERS.GridBold = False
        Me.grdPERS.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdPERS.GrowingCombo = False
        Me.grdPERS.HeaderBold = False
        Me.grdPERS.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdPERS.ImportAllowFixedLengthFile = False
        Me.grdPERS.ImportAppendData = True
        Me.grdPERS.ImportBypassRowsWithDuplicateData = False
        Me.grdPERS.ImportColumns = 0
        Me.grdPERS.ImportFileLocation = Nothing
        Me.grdPERS.ImportFixedLengthFileFilter = ""
        Me.grdPERS.ImportFixedLengthFileFilterCol = -1
        Me.grdPERS.ImportMaximumRows = 10000
        Me.grdPERS.ImportProcessEveryAcctLine = False
        Me.grdPERS.ImportRemoveHeader = True
        Me.grdPERS.ImportReturnFixedLengthFileRow = False
        Me.grdPERS.InterceptTabs = True
        Me.grdPERS.JustCalculateNoOfPages = False
        Me.grdPERS.Location = New System.Drawing.Point(7, 44)
        Me.grdPERS.MultiSelect = False
        Me.grdPERS.Name = "grdPERS"
        Me.grdPERS.Persistence = False
        Me.grdPERS.PresetNewAccountClassColumnWithWildCards = False
        Me.grdPERS.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPERS.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdPERS.RowHeight = 22
        Me.grdPERS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdPERS.Size = New System.Drawing.Size(1141, 444)
        Me.grdPERS.SmartCombo = False
        Me.grdPERS.TabIndex = 1
        Me.grdPERS.WordWrap = True
        '
        'PERSGroup
        '
        Me.PERSGroup.Controls.Add(Me.cboPERSGroup)
        Me.PERSGroup.Controls.Add(Me.Label4)
        Me.PERSGroup.Controls.Add(Me.cboPERSGroupDistrict)
        Me.PERSGroup.Controls.Add(Me.Label3)
        Me.PERSGroup.Controls.Add(Me.grdPERSGroup)
        Me.PERSGroup.Location = New System.Drawing.Point(4, 22)
        Me.PERSGroup.Name = "PERSGroup"
        Me.PERSGroup.Size = New System.Drawing.Size(1155, 494)
        Me.PERSGroup.TabIndex = 2
        Me.PERSGroup.Text = "PERS Group Rates"
        Me.PERSGroup.UseVisualStyleBackColor = True
        '
        'cboPERSGroup
        '
        Me.cboPERSGroup.AssociateLabel = Nothing
        Me.cboPERSGroup.AssociateLabelAutoSize = False
        Me.cboPERSGroup.AssociateLabelHighlightOnFocus = False
        Me.cboPERSGroup.AssociateLabelPadding = 0
        Me.cboPERSGroup.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboPERSGroup.AssociateLabelText = Nothing
        Me.cboPERSGroup.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPERSGroup.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPERSGroup.BackColor = System.Drawing.Color.White
        Me.cboPERSGroup.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboPERSGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPERSGroup.Editable = True
        Me.cboPERSGroup.FormattingEnabled = True
        Me.cboPERSGroup.GrowOnGotFocus = False
        Me.cboPERSGroup.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboPERSGroup.HasAssociateLabel = False
        Me.cboPERSGroup.IsMasterFile = False
        Me.cboPERSGroup.Items.AddRange(New Object() {"Monthly", "Supplemental 1", "Supplemental 2", "Supplemental 3", "Supplemental 4"})
        Me.cboPERSGroup.Location = New System.Drawing.Point(302, 17)
        Me.cboPERSGroup.Name = "cboPERSGroup"
        Me.cboPERSGroup.Size = New System.Drawing.Size(52, 21)
        Me.cboPERSGroup.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(183, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 23)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Group Code:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPERSGroupDistrict
        '
        Me.cboPERSGroupDistrict.AssociateLabel = Nothing
        Me.cboPERSGroupDistrict.AssociateLabelAutoSize = False
        Me.cboPERSGroupDistrict.AssociateLabelHighlightOnFocus = False
        Me.cboPERSGroupDistrict.AssociateLabelPadding = 0
        Me.cboPERSGroupDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.cboPERSGroupDistrict.AssociateLabelText = Nothing
        Me.cboPERSGroupDistrict.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPERSGroupDistrict.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPERSGroupDistrict.BackColor = System.Drawing.Color.White
        Me.cboPERSGroupDistrict.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.cboPERSGroupDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPERSGroupDistrict.Editable = True
        Me.cboPERSGroupDistrict.FormattingEnabled = True
        Me.cboPERSGroupDistrict.GrowOnGotFocus = False
        Me.cboPERSGroupDistrict.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.cboPERSGroupDistrict.HasAssociateLabel = False
        Me.cboPERSGroupDistrict.IsMasterFile = False
        Me.cboPERSGroupDistrict.Items.AddRange(New Object() {"Monthly", "Supplemental 1", "Supplemental 2", "Supplemental 3", "Supplemental 4"})
        Me.cboPERSGroupDistrict.Location = New System.Drawing.Point(743, 17)
        Me.cboPERSGroupDistrict.Name = "cboPERSGroupDistrict"
        Me.cboPERSGroupDistrict.Size = New System.Drawing.Size(300, 21)
        Me.cboPERSGroupDistrict.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(412, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(325, 23)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "All On File Rates or Resolved Rates for a District:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grdPERSGroup
        '
        Me.grdPERSGroup.AllowAddNew = False
        Me.grdPERSGroup.AllowUserToAddRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdPERSGroup.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.grdPERSGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdPERSGroup.AutoTabInReadOnlyCell = False
        Me.grdPERSGroup.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdPERSGroup.ChangeCellOnRightClick = False
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPERSGroup.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.grdPERSGroup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPERSGroup.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.StandardColumns
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPERSGroup.DefaultCellStyle = DataGridViewCellStyle12
        Me.grdPERSGroup.Editable = False
        Me.grdPERSGroup.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdPERSGroup.FileSaveLocation = ""
        Me.grdPERSGroup.GlobalGLDSYSDistrict = Nothing
        Me.grdPERSGroup.GridBold = False
        Me.grdPERSGroup.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdPERSGroup.GrowingCombo = False
        Me.grdPERSGroup.HeaderBold = False
        Me.grdPERSGroup.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdPERSGroup.ImportAllowFixedLengthFile = False
        Me.grdPERSGroup.ImportAppendData = True
        Me.grdPERSGroup.ImportBypassRowsWithDuplicateData = False
        Me.grdPERSGroup.ImportColumns = 0
        Me.grdPERSGroup.ImportFileLocation = Nothing
        Me.grdPERSGroup.ImportFixedLengthFileFilter = ""
        Me.grdPERSGroup.ImportFixedLengthFileFilterCol = -1
        Me.grdPERSGroup.ImportMaximumRows = 10000
        Me.grdPERSGroup.ImportProcessEveryAcctLine = False
        Me.grdPERSGroup.ImportRemoveHeader = True
        Me.grdPERSGroup.ImportReturnFixedLengthFileRow = False
        Me.grdPERSGroup.InterceptTabs = True
        Me.grdPERSGroup.JustCalculateNoOfPages = False
        Me.grdPERSGroup.Location = New System.Drawing.Point(7, 44)
        Me.grdPERSGroup.MultiSelect = False
        Me.grdPERSGroup.Name = "grdPERSGroup"
        Me.grdPERSGroup.Persistence = False
        Me.grdPERSGroup.PresetNewAccountClassColumnWithWildCards = False
        Me.grdPERSGroup.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPERSGroup.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.grdPERSGroup.RowHeight = 22
        Me.grdPERSGroup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdPERSGroup.Size = New System.Drawing.Size(1141, 444)
        Me.grdPERSGroup.SmartCombo = False
        Me.grdPERSGroup.TabIndex = 15
        Me.grdPERSGroup.WordWrap = True
        '
        'frmRateHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 661)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.Name = "frmRateHistory"
        Me.Text = "frmRateHistory"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.STRS.ResumeLayout(False)
        CType(Me.grdSTRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PERS.ResumeLayout(False)
        CType(Me.grdPERS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PERSGroup.ResumeLayout(False)
        CType(Me.grdPERSGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tsmClose As ToolStripMenuItem
    Friend WithEvents tsmPrint As ToolStripMenuItem
    Friend WithEvents mnuGridOutput As ToolStripMenuItem
    Friend WithEvents tsbClose As ToolStripButton
    Friend WithEvents tsbPrintForm As ToolStripButton
    Friend WithEvents tsbGridOutput As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsmFile As ToolStripMenuItem
    Friend WithEvents tmrRotate As Timer
    Friend WithEvents tsmOptions As ToolStripMenuItem
    Friend WithEvents mnuMain As MenuStrip
    Friend WithEvents tmrStatus As Timer
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents PERS As TabPage
    Friend WithEvents STRS As TabPage
    Friend WithEvents grdSTRS As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents grdPERS As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents Label1 As Label
    Friend WithEvents cboSTRSDistrict As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents cboPERSDistrict As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents PERSGroup As TabPage
    Friend WithEvents cboPERSGroupDistrict As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents grdPERSGroup As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents cboPERSGroup As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents tsbVerify As ToolStripButton
    Friend WithEvents mnuVerify As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
End Class
