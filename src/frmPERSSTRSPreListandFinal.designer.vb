<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPERSSTRSPreListandFinal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPERSSTRSPreListandFinal))
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRecentJobs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewJobScriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSubmit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSubmit = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRotate = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.qcboMonthID = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qlMonthID = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.lblDino00forAll = New System.Windows.Forms.Label()
        Me.lblDistrict = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.lblDino = New System.Windows.Forms.Label()
        Me.cboDistricts = New System.Windows.Forms.ComboBox()
        Me.qdtpCutoffDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qtbInterimFileVersion = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCutoff = New System.Windows.Forms.Label()
        Me.lblStatus = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.lblScreenTitle = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtxtYear = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbDistrict = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qcboMonth = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qlMonth = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlInterimInfo = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlYear = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlInterim = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrCloseProgress = New System.Windows.Forms.Timer(Me.components)
        Me.mnuMain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(671, 24)
        Me.mnuMain.TabIndex = 0
        Me.mnuMain.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRecentJobs, Me.ViewJobScriptToolStripMenuItem, Me.ToolStripSeparator3, Me.tsmClose})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'tsmRecentJobs
        '
        Me.tsmRecentJobs.Enabled = False
        Me.tsmRecentJobs.Name = "tsmRecentJobs"
        Me.tsmRecentJobs.ShortcutKeyDisplayString = "Alt+V"
        Me.tsmRecentJobs.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.tsmRecentJobs.Size = New System.Drawing.Size(285, 22)
        Me.tsmRecentJobs.Text = "Recently Submitted Jobs [Empty]"
        '
        'ViewJobScriptToolStripMenuItem
        '
        Me.ViewJobScriptToolStripMenuItem.Name = "ViewJobScriptToolStripMenuItem"
        Me.ViewJobScriptToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+J"
        Me.ViewJobScriptToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.ViewJobScriptToolStripMenuItem.Size = New System.Drawing.Size(285, 22)
        Me.ViewJobScriptToolStripMenuItem.Text = "View Job Script "
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(282, 6)
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeyDisplayString = "F12"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(285, 22)
        Me.tsmClose.Text = "Close"
        Me.tsmClose.ToolTipText = "Close this Form"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSubmit, Me.ToolStripSeparator4, Me.tsmPrint})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSubmit
        '
        Me.tsmSubmit.Name = "tsmSubmit"
        Me.tsmSubmit.ShortcutKeyDisplayString = "Ctrl+S"
        Me.tsmSubmit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmSubmit.Size = New System.Drawing.Size(152, 22)
        Me.tsmSubmit.Text = "Submit"
        Me.tsmSubmit.ToolTipText = "Submit Job for Processing"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(149, 6)
        Me.ToolStripSeparator4.Visible = False
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(152, 22)
        Me.tsmPrint.Text = "Print.."
        Me.tsmPrint.ToolTipText = "Print this Form"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSubmit, Me.tsbClose, Me.ToolStripSeparator1, Me.ToolStripSeparator2, Me.tsbPrintForm, Me.ToolStripSeparator6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(671, 31)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbSubmit
        '
        Me.tsbSubmit.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.tsbSubmit.Image = CType(resources.GetObject("tsbSubmit.Image"), System.Drawing.Image)
        Me.tsbSubmit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSubmit.Name = "tsbSubmit"
        Me.tsbSubmit.Size = New System.Drawing.Size(73, 28)
        Me.tsbSubmit.Text = "Submit"
        Me.tsbSubmit.ToolTipText = "Submit Job for Processing [Ctrl+S]"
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        Me.ToolStripSeparator2.Visible = False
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
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
        '
        'tmrRotate
        '
        Me.tmrRotate.Interval = 500
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.qcboMonthID)
        Me.GroupBox1.Controls.Add(Me.qlMonthID)
        Me.GroupBox1.Controls.Add(Me.lblDino00forAll)
        Me.GroupBox1.Controls.Add(Me.lblDistrict)
        Me.GroupBox1.Controls.Add(Me.lblDino)
        Me.GroupBox1.Controls.Add(Me.cboDistricts)
        Me.GroupBox1.Controls.Add(Me.qdtpCutoffDate)
        Me.GroupBox1.Controls.Add(Me.qtbInterimFileVersion)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblCutoff)
        Me.GroupBox1.Controls.Add(Me.lblStatus)
        Me.GroupBox1.Controls.Add(Me.lblScreenTitle)
        Me.GroupBox1.Controls.Add(Me.qtxtYear)
        Me.GroupBox1.Controls.Add(Me.qtbDistrict)
        Me.GroupBox1.Controls.Add(Me.qcboMonth)
        Me.GroupBox1.Controls.Add(Me.qlMonth)
        Me.GroupBox1.Controls.Add(Me.qlInterimInfo)
        Me.GroupBox1.Controls.Add(Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel)
        Me.GroupBox1.Controls.Add(Me.qlYear)
        Me.GroupBox1.Controls.Add(Me.qlInterim)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(651, 412)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'qcboMonthID
        '
        Me.qcboMonthID.AssociateLabel = Nothing
        Me.qcboMonthID.AssociateLabelAutoSize = False
        Me.qcboMonthID.AssociateLabelHighlightOnFocus = False
        Me.qcboMonthID.AssociateLabelPadding = 0
        Me.qcboMonthID.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcboMonthID.AssociateLabelText = Nothing
        Me.qcboMonthID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcboMonthID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcboMonthID.BackColor = System.Drawing.Color.White
        Me.qcboMonthID.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboMonthID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboMonthID.Editable = True
        Me.qcboMonthID.FormattingEnabled = True
        Me.qcboMonthID.GrowOnGotFocus = False
        Me.qcboMonthID.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.DisableAutoGrowToFit
        Me.qcboMonthID.HasAssociateLabel = False
        Me.qcboMonthID.IsMasterFile = False
        Me.qcboMonthID.Items.AddRange(New Object() {"Monthly", "Supplemental 1", "Supplemental 2", "Supplemental 3", "Supplemental 4"})
        Me.qcboMonthID.Location = New System.Drawing.Point(444, 52)
        Me.qcboMonthID.Name = "qcboMonthID"
        Me.qcboMonthID.Size = New System.Drawing.Size(165, 21)
        Me.qcboMonthID.TabIndex = 6
        '
        'qlMonthID
        '
        Me.qlMonthID.BorderColor = System.Drawing.Color.Blue
        Me.qlMonthID.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlMonthID.BorderWidth = 1.3!
        Me.qlMonthID.Location = New System.Drawing.Point(377, 56)
        Me.qlMonthID.Name = "qlMonthID"
        Me.qlMonthID.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlMonthID.Size = New System.Drawing.Size(64, 16)
        Me.qlMonthID.TabIndex = 5
        Me.qlMonthID.Text = "Month ID:"
        Me.qlMonthID.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlMonthID.WillDrawBorder = True
        '
        'lblDino00forAll
        '
        Me.lblDino00forAll.AutoSize = True
        Me.lblDino00forAll.Location = New System.Drawing.Point(329, 133)
        Me.lblDino00forAll.Name = "lblDino00forAll"
        Me.lblDino00forAll.Size = New System.Drawing.Size(53, 13)
        Me.lblDino00forAll.TabIndex = 15
        Me.lblDino00forAll.Text = "(00 for all)"
        '
        'lblDistrict
        '
        Me.lblDistrict.BorderColor = System.Drawing.Color.Blue
        Me.lblDistrict.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblDistrict.BorderWidth = 1.3!
        Me.lblDistrict.Location = New System.Drawing.Point(132, 95)
        Me.lblDistrict.Name = "lblDistrict"
        Me.lblDistrict.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblDistrict.Size = New System.Drawing.Size(136, 13)
        Me.lblDistrict.TabIndex = 11
        Me.lblDistrict.Text = "District (Blank for all):"
        Me.lblDistrict.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDistrict.Visible = False
        Me.lblDistrict.WillDrawBorder = True
        '
        'lblDino
        '
        Me.lblDino.Location = New System.Drawing.Point(215, 133)
        Me.lblDino.Name = "lblDino"
        Me.lblDino.Size = New System.Drawing.Size(53, 13)
        Me.lblDino.TabIndex = 13
        Me.lblDino.Text = "District:"
        Me.lblDino.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboDistricts
        '
        Me.cboDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDistricts.FormattingEnabled = True
        Me.cboDistricts.Items.AddRange(New Object() {"80"})
        Me.cboDistricts.Location = New System.Drawing.Point(274, 130)
        Me.cboDistricts.Name = "cboDistricts"
        Me.cboDistricts.Size = New System.Drawing.Size(54, 21)
        Me.cboDistricts.Sorted = True
        Me.cboDistricts.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.cboDistricts, "Please choose the District that you want to search")
        '
        'qdtpCutoffDate
        '
        Me.qdtpCutoffDate.AssociateLabel = Nothing
        Me.qdtpCutoffDate.AssociateLabelAutoSize = False
        Me.qdtpCutoffDate.AssociateLabelHighlightOnFocus = False
        Me.qdtpCutoffDate.AssociateLabelPadding = 0
        Me.qdtpCutoffDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdtpCutoffDate.AssociateLabelText = Nothing
        Me.qdtpCutoffDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtpCutoffDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtpCutoffDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.LeaveAsIs
        Me.qdtpCutoffDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.ShortDateFormat
        Me.qdtpCutoffDate.Editable = True
        Me.qdtpCutoffDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtpCutoffDate.HasAssociateLabel = False
        Me.qdtpCutoffDate.Location = New System.Drawing.Point(406, 130)
        Me.qdtpCutoffDate.MinDate = New Date(1899, 12, 31, 0, 0, 0, 0)
        Me.qdtpCutoffDate.Name = "qdtpCutoffDate"
        Me.qdtpCutoffDate.Size = New System.Drawing.Size(95, 20)
        Me.qdtpCutoffDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.DatePickerWithDropdown
        Me.qdtpCutoffDate.TabIndex = 16
        Me.qdtpCutoffDate.TabStop = False
        Me.qdtpCutoffDate.Value = New Date(2011, 8, 8, 0, 0, 0, 0)
        '
        'qtbInterimFileVersion
        '
        Me.qtbInterimFileVersion.AllowNegativeNumbers = False
        Me.qtbInterimFileVersion.AssociateLabel = Nothing
        Me.qtbInterimFileVersion.AssociateLabelAutoSize = False
        Me.qtbInterimFileVersion.AssociateLabelHighlightOnFocus = False
        Me.qtbInterimFileVersion.AssociateLabelPadding = 0
        Me.qtbInterimFileVersion.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbInterimFileVersion.AssociateLabelText = Nothing
        Me.qtbInterimFileVersion.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbInterimFileVersion.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbInterimFileVersion.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbInterimFileVersion.ChangeBackColorOnFocus = True
        Me.qtbInterimFileVersion.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.MakeNoChange
        Me.qtbInterimFileVersion.Editable = True
        Me.qtbInterimFileVersion.EnforceLowerCase = False
        Me.qtbInterimFileVersion.EnforceNormalCase = False
        Me.qtbInterimFileVersion.EnforceUpperCase = True
        Me.qtbInterimFileVersion.HasAssociateLabel = False
        Me.qtbInterimFileVersion.Location = New System.Drawing.Point(274, 92)
        Me.qtbInterimFileVersion.MaxLength = 1
        Me.qtbInterimFileVersion.MoneyPrecision = 2
        Me.qtbInterimFileVersion.Name = "qtbInterimFileVersion"
        Me.qtbInterimFileVersion.Size = New System.Drawing.Size(19, 20)
        Me.qtbInterimFileVersion.TabIndex = 8
        Me.qtbInterimFileVersion.Tag = "R"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(299, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 17
        '
        'lblCutoff
        '
        Me.lblCutoff.AutoSize = True
        Me.lblCutoff.Location = New System.Drawing.Point(149, 133)
        Me.lblCutoff.Name = "lblCutoff"
        Me.lblCutoff.Size = New System.Drawing.Size(251, 13)
        Me.lblCutoff.TabIndex = 12
        Me.lblCutoff.Text = "Select data changed on or after date (Blank for all) :"
        '
        'lblStatus
        '
        Me.lblStatus.BorderColor = System.Drawing.Color.Blue
        Me.lblStatus.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblStatus.BorderWidth = 1.3!
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(212, 168)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblStatus.Size = New System.Drawing.Size(227, 17)
        Me.lblStatus.TabIndex = 18
        Me.lblStatus.Text = "Reporting Period Status:"
        Me.lblStatus.WillDrawBorder = True
        '
        'lblScreenTitle
        '
        Me.lblScreenTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblScreenTitle.BorderColor = System.Drawing.Color.Blue
        Me.lblScreenTitle.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblScreenTitle.BorderWidth = 1.3!
        Me.lblScreenTitle.Location = New System.Drawing.Point(7, 16)
        Me.lblScreenTitle.Name = "lblScreenTitle"
        Me.lblScreenTitle.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblScreenTitle.Size = New System.Drawing.Size(637, 21)
        Me.lblScreenTitle.TabIndex = 0
        Me.lblScreenTitle.Text = "Load STRS Data from Payroll"
        Me.lblScreenTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblScreenTitle.WillDrawBorder = True
        '
        'qtxtYear
        '
        Me.qtxtYear.AllowNegativeNumbers = False
        Me.qtxtYear.AssociateLabel = Nothing
        Me.qtxtYear.AssociateLabelAutoSize = False
        Me.qtxtYear.AssociateLabelHighlightOnFocus = False
        Me.qtxtYear.AssociateLabelPadding = 0
        Me.qtxtYear.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtYear.AssociateLabelText = Nothing
        Me.qtxtYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtYear.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtYear.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtYear.ChangeBackColorOnFocus = True
        Me.qtxtYear.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.MakeNumeric
        Me.qtxtYear.Editable = True
        Me.qtxtYear.EnforceLowerCase = False
        Me.qtxtYear.EnforceNormalCase = False
        Me.qtxtYear.EnforceUpperCase = False
        Me.qtxtYear.HasAssociateLabel = False
        Me.qtxtYear.Location = New System.Drawing.Point(153, 53)
        Me.qtxtYear.MaxLength = 4
        Me.qtxtYear.MoneyPrecision = 0
        Me.qtxtYear.Name = "qtxtYear"
        Me.qtxtYear.Size = New System.Drawing.Size(50, 20)
        Me.qtxtYear.TabIndex = 2
        '
        'qtbDistrict
        '
        Me.qtbDistrict.AllowNegativeNumbers = False
        Me.qtbDistrict.AssociateLabel = Nothing
        Me.qtbDistrict.AssociateLabelAutoSize = False
        Me.qtbDistrict.AssociateLabelHighlightOnFocus = False
        Me.qtbDistrict.AssociateLabelPadding = 0
        Me.qtbDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbDistrict.AssociateLabelText = Nothing
        Me.qtbDistrict.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDistrict.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDistrict.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbDistrict.ChangeBackColorOnFocus = True
        Me.qtbDistrict.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.MakeNoChange
        Me.qtbDistrict.Editable = True
        Me.qtbDistrict.EnforceLowerCase = False
        Me.qtbDistrict.EnforceNormalCase = False
        Me.qtbDistrict.EnforceUpperCase = False
        Me.qtbDistrict.HasAssociateLabel = False
        Me.qtbDistrict.Location = New System.Drawing.Point(274, 92)
        Me.qtbDistrict.MaxLength = 2
        Me.qtbDistrict.MoneyPrecision = 0
        Me.qtbDistrict.Name = "qtbDistrict"
        Me.qtbDistrict.Size = New System.Drawing.Size(50, 20)
        Me.qtbDistrict.TabIndex = 12
        Me.qtbDistrict.Visible = False
        '
        'qcboMonth
        '
        Me.qcboMonth.AssociateLabel = Nothing
        Me.qcboMonth.AssociateLabelAutoSize = False
        Me.qcboMonth.AssociateLabelHighlightOnFocus = False
        Me.qcboMonth.AssociateLabelPadding = 0
        Me.qcboMonth.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcboMonth.AssociateLabelText = Nothing
        Me.qcboMonth.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcboMonth.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcboMonth.BackColor = System.Drawing.Color.White
        Me.qcboMonth.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboMonth.Editable = True
        Me.qcboMonth.FormattingEnabled = True
        Me.qcboMonth.GrowOnGotFocus = False
        Me.qcboMonth.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.DisableAutoGrowToFit
        Me.qcboMonth.HasAssociateLabel = False
        Me.qcboMonth.IsMasterFile = False
        Me.qcboMonth.Items.AddRange(New Object() {"01 - July", "02 - August", "03 - September", "04 - October", "05 - November", "06 - December", "07 - January", "08 - February", "09 - March", "10 - April", "11 - May", "12 - June"})
        Me.qcboMonth.Location = New System.Drawing.Point(256, 52)
        Me.qcboMonth.Name = "qcboMonth"
        Me.qcboMonth.Size = New System.Drawing.Size(117, 21)
        Me.qcboMonth.TabIndex = 4
        '
        'qlMonth
        '
        Me.qlMonth.BorderColor = System.Drawing.Color.Blue
        Me.qlMonth.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlMonth.BorderWidth = 1.3!
        Me.qlMonth.Location = New System.Drawing.Point(205, 56)
        Me.qlMonth.Name = "qlMonth"
        Me.qlMonth.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlMonth.Size = New System.Drawing.Size(48, 16)
        Me.qlMonth.TabIndex = 3
        Me.qlMonth.Text = "Month:"
        Me.qlMonth.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlMonth.WillDrawBorder = True
        '
        'qlInterimInfo
        '
        Me.qlInterimInfo.AutoSize = True
        Me.qlInterimInfo.BorderColor = System.Drawing.Color.Blue
        Me.qlInterimInfo.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlInterimInfo.BorderWidth = 1.3!
        Me.qlInterimInfo.Location = New System.Drawing.Point(299, 95)
        Me.qlInterimInfo.Name = "qlInterimInfo"
        Me.qlInterimInfo.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlInterimInfo.Size = New System.Drawing.Size(51, 13)
        Me.qlInterimInfo.TabIndex = 9
        Me.qlInterimInfo.Text = "(0-9, A-Z)"
        Me.qlInterimInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.qlInterimInfo.Visible = False
        Me.qlInterimInfo.WillDrawBorder = True
        '
        'DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel
        '
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel.BackColor = System.Drawing.Color.Chartreuse
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel.BorderColor = System.Drawing.Color.Blue
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel.BorderWidth = 1.3!
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel.ForeColor = System.Drawing.Color.Peru
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel.Location = New System.Drawing.Point(367, 88)
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel.Name = "DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel"
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel.OnFocusForeColor = System.Drawing.Color.Blue
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel.Size = New System.Drawing.Size(242, 31)
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel.TabIndex = 10
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel.Text = "<---- controls (2 Interim, 2 other) overlap here but are visible at separate tim" & _
            "es"
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel.Visible = False
        Me.DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel.WillDrawBorder = True
        '
        'qlYear
        '
        Me.qlYear.BorderColor = System.Drawing.Color.Blue
        Me.qlYear.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlYear.BorderWidth = 1.3!
        Me.qlYear.Location = New System.Drawing.Point(10, 56)
        Me.qlYear.Name = "qlYear"
        Me.qlYear.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlYear.Size = New System.Drawing.Size(141, 16)
        Me.qlYear.TabIndex = 1
        Me.qlYear.Text = "Reporting Period - Year:"
        Me.qlYear.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlYear.WillDrawBorder = True
        '
        'qlInterim
        '
        Me.qlInterim.BorderColor = System.Drawing.Color.Blue
        Me.qlInterim.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlInterim.BorderWidth = 1.3!
        Me.qlInterim.Location = New System.Drawing.Point(161, 95)
        Me.qlInterim.Name = "qlInterim"
        Me.qlInterim.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlInterim.Size = New System.Drawing.Size(107, 13)
        Me.qlInterim.TabIndex = 7
        Me.qlInterim.Text = "Interim File Version:"
        Me.qlInterim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qlInterim.Visible = False
        Me.qlInterim.WillDrawBorder = True
        '
        'tmrCloseProgress
        '
        Me.tmrCloseProgress.Interval = 250
        '
        'frmPERSSTRSPreListandFinal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(671, 517)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.MainMenuStrip = Me.mnuMain
        Me.MinimumSize = New System.Drawing.Size(668, 344)
        Me.Name = "frmPERSSTRSPreListandFinal"
        Me.Text = "PERS/STRS Pre-List and Final Form"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tmrStatus As System.Windows.Forms.Timer
    Friend WithEvents tmrRotate As System.Windows.Forms.Timer
    Friend WithEvents tsbSubmit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSubmit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents qtxtYear As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qlMonth As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlYear As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcboMonth As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents qtbDistrict As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblDistrict As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents lblScreenTitle As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents lblStatus As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents tmrCloseProgress As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCutoff As System.Windows.Forms.Label
    Friend WithEvents qdtpCutoffDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qtbInterimFileVersion As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qlInterim As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlInterimInfo As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents DeveloperInformationalDesignTimeOnlyOtherwiseInvisibleLabel As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents lblDino As System.Windows.Forms.Label
    Friend WithEvents cboDistricts As System.Windows.Forms.ComboBox
    Friend WithEvents lblDino00forAll As System.Windows.Forms.Label
    Friend WithEvents tsmRecentJobs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewJobScriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents qcboMonthID As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlMonthID As TELTANORSystem.GUI.Controls.TELTANORLabel
End Class
