<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchPERSLoadHistory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchPERSLoadHistory))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSelectNone = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSelectRange = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSepJoolean = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmJulian = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSort = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrintForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbReturn = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSelectAll = New System.Windows.Forms.ToolStripButton()
        Me.tsbSelectNone = New System.Windows.Forms.ToolStripButton()
        Me.tsbSelectRange = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.qgRecs = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colUseThisFile = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colFileID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSortJulian = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tmrStopProgress = New System.Windows.Forms.Timer(Me.components)
        Me.qtbFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qckDate = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbMnemonic = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.mnuMain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.qgRecs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(50, 100)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(30, 13)
        Me.TeltanorLabel1.TabIndex = 0
        Me.TeltanorLabel1.Text = "&From"
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(146, 100)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(20, 13)
        Me.TeltanorLabel2.TabIndex = 2
        Me.TeltanorLabel2.Text = "&To"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(376, 24)
        Me.mnuMain.TabIndex = 8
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
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmReturn, Me.ToolStripSeparator3, Me.tsmSearch, Me.ToolStripSeparator4, Me.tsmSelectAll, Me.tsmSelectNone, Me.tsmSelectRange, Me.tsbSepJoolean, Me.tsmJulian, Me.tsmSort, Me.ToolStripSeparator5, Me.tsmPrintForm})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmReturn
        '
        Me.tsmReturn.Name = "tsmReturn"
        Me.tsmReturn.ShortcutKeyDisplayString = "F2"
        Me.tsmReturn.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmReturn.Size = New System.Drawing.Size(292, 22)
        Me.tsmReturn.Text = "Return"
        Me.tsmReturn.ToolTipText = "Submit Job for Processing"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(289, 6)
        '
        'tsmSearch
        '
        Me.tsmSearch.Name = "tsmSearch"
        Me.tsmSearch.ShortcutKeyDisplayString = "F3"
        Me.tsmSearch.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmSearch.Size = New System.Drawing.Size(292, 22)
        Me.tsmSearch.Text = "Search for History Files by Date Range"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(289, 6)
        Me.ToolStripSeparator4.Visible = False
        '
        'tsmSelectAll
        '
        Me.tsmSelectAll.Name = "tsmSelectAll"
        Me.tsmSelectAll.ShortcutKeyDisplayString = "Ctrl+A"
        Me.tsmSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.tsmSelectAll.Size = New System.Drawing.Size(292, 22)
        Me.tsmSelectAll.Text = "Select All"
        '
        'tsmSelectNone
        '
        Me.tsmSelectNone.Name = "tsmSelectNone"
        Me.tsmSelectNone.ShortcutKeyDisplayString = "Ctrl+N"
        Me.tsmSelectNone.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmSelectNone.Size = New System.Drawing.Size(292, 22)
        Me.tsmSelectNone.Text = "Select None"
        '
        'tsmSelectRange
        '
        Me.tsmSelectRange.Name = "tsmSelectRange"
        Me.tsmSelectRange.ShortcutKeyDisplayString = "Ctrl+R"
        Me.tsmSelectRange.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmSelectRange.Size = New System.Drawing.Size(292, 22)
        Me.tsmSelectRange.Text = "Select Range (Toggle)"
        '
        'tsbSepJoolean
        '
        Me.tsbSepJoolean.Name = "tsbSepJoolean"
        Me.tsbSepJoolean.Size = New System.Drawing.Size(289, 6)
        '
        'tsmJulian
        '
        Me.tsmJulian.CheckOnClick = True
        Me.tsmJulian.Name = "tsmJulian"
        Me.tsmJulian.Size = New System.Drawing.Size(292, 22)
        Me.tsmJulian.Text = "Interpret as Julian Values"
        '
        'tsmSort
        '
        Me.tsmSort.Checked = True
        Me.tsmSort.CheckOnClick = True
        Me.tsmSort.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmSort.Name = "tsmSort"
        Me.tsmSort.Size = New System.Drawing.Size(292, 22)
        Me.tsmSort.Text = "Sort results automatically"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(289, 6)
        '
        'tsmPrintForm
        '
        Me.tsmPrintForm.Name = "tsmPrintForm"
        Me.tsmPrintForm.ShortcutKeyDisplayString = "F11"
        Me.tsmPrintForm.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintForm.Size = New System.Drawing.Size(292, 22)
        Me.tsmPrintForm.Text = "Print.."
        Me.tsmPrintForm.ToolTipText = "Print this Form"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbReturn, Me.tsbClose, Me.ToolStripSeparator1, Me.tsbSearch, Me.ToolStripSeparator6, Me.tsbSelectAll, Me.tsbSelectNone, Me.tsbSelectRange, Me.ToolStripSeparator7, Me.tsbPrintForm})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(376, 31)
        Me.ToolStrip1.TabIndex = 9
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbReturn
        '
        Me.tsbReturn.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.tsbReturn.AutoToolTip = False
        Me.tsbReturn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbReturn.Image = CType(resources.GetObject("tsbReturn.Image"), System.Drawing.Image)
        Me.tsbReturn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReturn.Name = "tsbReturn"
        Me.tsbReturn.Size = New System.Drawing.Size(28, 28)
        Me.tsbReturn.Text = "Return"
        Me.tsbReturn.ToolTipText = "Submit Job for Processing"
        '
        'tsbClose
        '
        Me.tsbClose.AutoToolTip = False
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
        'tsbSearch
        '
        Me.tsbSearch.AutoToolTip = False
        Me.tsbSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearch.Image = CType(resources.GetObject("tsbSearch.Image"), System.Drawing.Image)
        Me.tsbSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearch.Name = "tsbSearch"
        Me.tsbSearch.Size = New System.Drawing.Size(28, 28)
        Me.tsbSearch.Text = "Search"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
        '
        'tsbSelectAll
        '
        Me.tsbSelectAll.AutoToolTip = False
        Me.tsbSelectAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSelectAll.Image = CType(resources.GetObject("tsbSelectAll.Image"), System.Drawing.Image)
        Me.tsbSelectAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSelectAll.Name = "tsbSelectAll"
        Me.tsbSelectAll.Size = New System.Drawing.Size(28, 28)
        Me.tsbSelectAll.Text = "Select All"
        '
        'tsbSelectNone
        '
        Me.tsbSelectNone.AutoToolTip = False
        Me.tsbSelectNone.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSelectNone.Image = CType(resources.GetObject("tsbSelectNone.Image"), System.Drawing.Image)
        Me.tsbSelectNone.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSelectNone.Name = "tsbSelectNone"
        Me.tsbSelectNone.Size = New System.Drawing.Size(28, 28)
        Me.tsbSelectNone.Text = "Select None"
        '
        'tsbSelectRange
        '
        Me.tsbSelectRange.AutoToolTip = False
        Me.tsbSelectRange.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSelectRange.Image = CType(resources.GetObject("tsbSelectRange.Image"), System.Drawing.Image)
        Me.tsbSelectRange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSelectRange.Name = "tsbSelectRange"
        Me.tsbSelectRange.Size = New System.Drawing.Size(28, 28)
        Me.tsbSelectRange.Text = "Select Range"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 31)
        Me.ToolStripSeparator7.Visible = False
        '
        'tsbPrintForm
        '
        Me.tsbPrintForm.AutoToolTip = False
        Me.tsbPrintForm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintForm.Image = CType(resources.GetObject("tsbPrintForm.Image"), System.Drawing.Image)
        Me.tsbPrintForm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintForm.Name = "tsbPrintForm"
        Me.tsbPrintForm.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintForm.Text = "Print this Form"
        '
        'qgRecs
        '
        Me.qgRecs.AllowAddNew = False
        Me.qgRecs.AllowUserToAddRows = False
        Me.qgRecs.AllowUserToDeleteRows = False
        Me.qgRecs.AllowUserToResizeColumns = False
        Me.qgRecs.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgRecs.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.qgRecs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgRecs.AutoTabInReadOnlyCell = False
        Me.qgRecs.ChangeCellOnRightClick = False
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgRecs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.qgRecs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgRecs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colUseThisFile, Me.colFileID, Me.colSort, Me.colSortJulian})
        Me.qgRecs.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.UseColumnIsButton
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgRecs.DefaultCellStyle = DataGridViewCellStyle7
        Me.qgRecs.Editable = True
        Me.qgRecs.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.qgRecs.FileSaveLocation = Nothing
        Me.qgRecs.GlobalGLDSYSDistrict = Nothing
        Me.qgRecs.GridBold = False
        Me.qgRecs.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgRecs.GrowingCombo = False
        Me.qgRecs.HeaderBold = False
        Me.qgRecs.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgRecs.ImportBypassRowsWithDuplicateData = False
        Me.qgRecs.ImportColumns = 0
        Me.qgRecs.ImportMaximumRows = 10000
        Me.qgRecs.ImportProcessEveryAcctLine = False
        Me.qgRecs.InterceptTabs = True
        Me.qgRecs.JustCalculateNoOfPages = False
        Me.qgRecs.Location = New System.Drawing.Point(53, 166)
        Me.qgRecs.Name = "qgRecs"
        Me.qgRecs.Persistence = False
        Me.qgRecs.PresetNewAccountClassColumnWithWildCards = False
        Me.qgRecs.ProcessBackTabKeyPressed = False
        Me.qgRecs.RowHeight = 22
        Me.qgRecs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.qgRecs.Size = New System.Drawing.Size(217, 278)
        Me.qgRecs.SmartCombo = False
        Me.qgRecs.StandardTab = True
        Me.qgRecs.TabIndex = 7
        Me.qgRecs.WordWrap = True
        '
        'colUseThisFile
        '
        Me.colUseThisFile.Frozen = True
        Me.colUseThisFile.HeaderText = "Use This File"
        Me.colUseThisFile.Name = "colUseThisFile"
        Me.colUseThisFile.Width = 75
        '
        'colFileID
        '
        Me.colFileID.Frozen = True
        Me.colFileID.HeaderText = "File ID"
        Me.colFileID.Name = "colFileID"
        Me.colFileID.ReadOnly = True
        Me.colFileID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colFileID.Width = 75
        '
        'colSort
        '
        Me.colSort.Frozen = True
        Me.colSort.HeaderText = "Sort"
        Me.colSort.Name = "colSort"
        Me.colSort.ReadOnly = True
        Me.colSort.Visible = False
        '
        'colSortJulian
        '
        Me.colSortJulian.HeaderText = "Sort Julian"
        Me.colSortJulian.Name = "colSortJulian"
        Me.colSortJulian.ReadOnly = True
        Me.colSortJulian.Visible = False
        '
        'tmrStopProgress
        '
        Me.tmrStopProgress.Interval = 500
        '
        'qtbFrom
        '
        Me.qtbFrom.AllowNegativeNumbers = False
        Me.qtbFrom.AssociateLabel = Nothing
        Me.qtbFrom.AssociateLabelAutoSize = False
        Me.qtbFrom.AssociateLabelHighlightOnFocus = False
        Me.qtbFrom.AssociateLabelPadding = 0
        Me.qtbFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveTop
        Me.qtbFrom.AssociateLabelText = Nothing
        Me.qtbFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFrom.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFrom.ChangeBackColorOnFocus = True
        Me.qtbFrom.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AnyCharacter
        Me.qtbFrom.Editable = True
        Me.qtbFrom.EnforceLowerCase = False
        Me.qtbFrom.EnforceNormalCase = False
        Me.qtbFrom.EnforceUpperCase = False
        Me.qtbFrom.HasAssociateLabel = False
        Me.qtbFrom.Location = New System.Drawing.Point(53, 117)
        Me.qtbFrom.MaxLength = 8
        Me.qtbFrom.MoneyPrecision = 2
        Me.qtbFrom.Name = "qtbFrom"
        Me.qtbFrom.Size = New System.Drawing.Size(77, 20)
        Me.qtbFrom.TabIndex = 1
        '
        'qtbTo
        '
        Me.qtbTo.AllowNegativeNumbers = False
        Me.qtbTo.AssociateLabel = Nothing
        Me.qtbTo.AssociateLabelAutoSize = False
        Me.qtbTo.AssociateLabelHighlightOnFocus = False
        Me.qtbTo.AssociateLabelPadding = 0
        Me.qtbTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveTop
        Me.qtbTo.AssociateLabelText = Nothing
        Me.qtbTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTo.ChangeBackColorOnFocus = True
        Me.qtbTo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AnyCharacter
        Me.qtbTo.Editable = True
        Me.qtbTo.EnforceLowerCase = False
        Me.qtbTo.EnforceNormalCase = False
        Me.qtbTo.EnforceUpperCase = False
        Me.qtbTo.HasAssociateLabel = False
        Me.qtbTo.Location = New System.Drawing.Point(149, 117)
        Me.qtbTo.MaxLength = 8
        Me.qtbTo.MoneyPrecision = 2
        Me.qtbTo.Name = "qtbTo"
        Me.qtbTo.Size = New System.Drawing.Size(77, 20)
        Me.qtbTo.TabIndex = 3
        '
        'qckDate
        '
        Me.qckDate.AutoSize = True
        Me.qckDate.Checked = True
        Me.qckDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.qckDate.Editable = False
        Me.qckDate.Location = New System.Drawing.Point(242, 119)
        Me.qckDate.Name = "qckDate"
        Me.qckDate.Size = New System.Drawing.Size(105, 17)
        Me.qckDate.TabIndex = 6
        Me.qckDate.TabStop = False
        Me.qckDate.Text = "Interpret as Date"
        Me.qckDate.UseVisualStyleBackColor = True
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(239, 91)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(75, 13)
        Me.TeltanorLabel3.TabIndex = 4
        Me.TeltanorLabel3.Text = "File Mnemonic"
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'qtbMnemonic
        '
        Me.qtbMnemonic.AllowNegativeNumbers = False
        Me.qtbMnemonic.AssociateLabel = Nothing
        Me.qtbMnemonic.AssociateLabelAutoSize = False
        Me.qtbMnemonic.AssociateLabelHighlightOnFocus = False
        Me.qtbMnemonic.AssociateLabelPadding = 0
        Me.qtbMnemonic.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.AboveTop
        Me.qtbMnemonic.AssociateLabelText = Nothing
        Me.qtbMnemonic.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbMnemonic.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbMnemonic.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbMnemonic.ChangeBackColorOnFocus = True
        Me.qtbMnemonic.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AnyCharacter
        Me.qtbMnemonic.Editable = False
        Me.qtbMnemonic.EnforceLowerCase = False
        Me.qtbMnemonic.EnforceNormalCase = False
        Me.qtbMnemonic.EnforceUpperCase = False
        Me.qtbMnemonic.HasAssociateLabel = False
        Me.qtbMnemonic.Location = New System.Drawing.Point(320, 88)
        Me.qtbMnemonic.MoneyPrecision = 2
        Me.qtbMnemonic.Name = "qtbMnemonic"
        Me.qtbMnemonic.ReadOnly = True
        Me.qtbMnemonic.Size = New System.Drawing.Size(23, 20)
        Me.qtbMnemonic.TabIndex = 5
        Me.qtbMnemonic.TabStop = False
        Me.qtbMnemonic.Text = "PA"
        '
        'frmSearchPERSLoadHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(376, 480)
        Me.Controls.Add(Me.qtbMnemonic)
        Me.Controls.Add(Me.qckDate)
        Me.Controls.Add(Me.qtbTo)
        Me.Controls.Add(Me.qtbFrom)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.qgRecs)
        Me.Controls.Add(Me.TeltanorLabel3)
        Me.Controls.Add(Me.TeltanorLabel2)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.MinimumSize = New System.Drawing.Size(392, 300)
        Me.Name = "frmSearchPERSLoadHistory"
        Me.Text = "Search PERS Load History"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.qgRecs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrintForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbReturn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents qgRecs As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents tmrStopProgress As System.Windows.Forms.Timer
    Friend WithEvents tsbSelectAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSelectNone As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSelectNone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSepJoolean As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSelectRange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSelectRange As System.Windows.Forms.ToolStripButton
    Friend WithEvents qtbFrom As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbTo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qckDate As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbMnemonic As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents tsmJulian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents colUseThisFile As DataGridViewCheckBoxColumn
    Friend WithEvents colFileID As DataGridViewTextBoxColumn
    Friend WithEvents colSort As DataGridViewTextBoxColumn
    Friend WithEvents colSortJulian As DataGridViewTextBoxColumn
End Class
