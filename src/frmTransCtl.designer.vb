<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmTransCtl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTransCtl))
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.qlStatus = New QSSSystem.GUI.Controls.QSSLabel()
        Me.qtxtAuditTime = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.qtxtAuditDate = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.qtxtAuditID = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.lblAuditTime = New System.Windows.Forms.Label()
        Me.lblauditdate = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.qtxtDateReopened = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.qtxtDateOpened = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.qtxtDateClosed = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.qcboMonth = New QSSSystem.GUI.Controls.QSSComboBox()
        Me.qtxtYear = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.QssLabel2 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.QssLabel3 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.QssLabel1 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.mnuMain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(668, 24)
        Me.mnuMain.TabIndex = 0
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
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSave, Me.tsmSaveClose, Me.ToolStripSeparator3, Me.tsmPrint})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSave
        '
        Me.tsmSave.Name = "tsmSave"
        Me.tsmSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSave.Size = New System.Drawing.Size(199, 22)
        Me.tsmSave.Text = "Save"
        Me.tsmSave.ToolTipText = "Save this Form"
        '
        'tsmSaveClose
        '
        Me.tsmSaveClose.Name = "tsmSaveClose"
        Me.tsmSaveClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmSaveClose.Size = New System.Drawing.Size(199, 22)
        Me.tsmSaveClose.Text = "Save and Close"
        Me.tsmSaveClose.ToolTipText = "Save and Close this Form"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(196, 6)
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(199, 22)
        Me.tsmPrint.Text = "Print.."
        Me.tsmPrint.ToolTipText = "Print this Form"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbSaveClose, Me.tsbClose, Me.ToolStripSeparator1, Me.tsbPrintForm, Me.ToolStripSeparator6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(668, 31)
        Me.ToolStrip1.TabIndex = 1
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
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.qcboMonth)
        Me.GroupBox1.Controls.Add(Me.qtxtYear)
        Me.GroupBox1.Controls.Add(Me.QssLabel2)
        Me.GroupBox1.Controls.Add(Me.QssLabel3)
        Me.GroupBox1.Controls.Add(Me.QssLabel1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(648, 229)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.qlStatus)
        Me.GroupBox2.Controls.Add(Me.qtxtAuditTime)
        Me.GroupBox2.Controls.Add(Me.qtxtAuditDate)
        Me.GroupBox2.Controls.Add(Me.qtxtAuditID)
        Me.GroupBox2.Controls.Add(Me.lblAuditTime)
        Me.GroupBox2.Controls.Add(Me.lblauditdate)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.qtxtDateReopened)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.qtxtDateOpened)
        Me.GroupBox2.Controls.Add(Me.qtxtDateClosed)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 71)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(607, 140)
        Me.GroupBox2.TabIndex = 46
        Me.GroupBox2.TabStop = False
        '
        'qlStatus
        '
        Me.qlStatus.AutoSize = True
        Me.qlStatus.BorderColor = System.Drawing.Color.Blue
        Me.qlStatus.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlStatus.BorderWidth = 1.3!
        Me.qlStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qlStatus.Location = New System.Drawing.Point(273, 26)
        Me.qlStatus.Name = "qlStatus"
        Me.qlStatus.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlStatus.Size = New System.Drawing.Size(65, 13)
        Me.qlStatus.TabIndex = 5
        Me.qlStatus.Text = "Reopened"
        Me.qlStatus.WillDrawBorder = True
        '
        'qtxtAuditTime
        '
        Me.qtxtAuditTime.AllowNegativeNumbers = False
        Me.qtxtAuditTime.AssociateLabel = Nothing
        Me.qtxtAuditTime.AssociateLabelAutoSize = False
        Me.qtxtAuditTime.AssociateLabelHighlightOnFocus = False
        Me.qtxtAuditTime.AssociateLabelPadding = 0
        Me.qtxtAuditTime.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftOfTextBox
        Me.qtxtAuditTime.AssociateLabelText = Nothing
        Me.qtxtAuditTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtAuditTime.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtAuditTime.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtAuditTime.ChangeBackColorOnFocus = True
        Me.qtxtAuditTime.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.All
        Me.qtxtAuditTime.Editable = False
        Me.qtxtAuditTime.EnforceLowerCase = False
        Me.qtxtAuditTime.EnforceNormalCase = False
        Me.qtxtAuditTime.EnforceUpperCase = False
        Me.qtxtAuditTime.HasAssociateLabel = False
        Me.qtxtAuditTime.Location = New System.Drawing.Point(322, 105)
        Me.qtxtAuditTime.MoneyPrecision = CType(2, Byte)
        Me.qtxtAuditTime.Name = "qtxtAuditTime"
        Me.qtxtAuditTime.ReadOnly = True
        Me.qtxtAuditTime.Size = New System.Drawing.Size(95, 20)
        Me.qtxtAuditTime.TabIndex = 50
        Me.qtxtAuditTime.TabStop = False
        '
        'qtxtAuditDate
        '
        Me.qtxtAuditDate.AllowNegativeNumbers = False
        Me.qtxtAuditDate.AssociateLabel = Nothing
        Me.qtxtAuditDate.AssociateLabelAutoSize = False
        Me.qtxtAuditDate.AssociateLabelHighlightOnFocus = False
        Me.qtxtAuditDate.AssociateLabelPadding = 0
        Me.qtxtAuditDate.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftOfTextBox
        Me.qtxtAuditDate.AssociateLabelText = Nothing
        Me.qtxtAuditDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtAuditDate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtAuditDate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtAuditDate.ChangeBackColorOnFocus = True
        Me.qtxtAuditDate.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.All
        Me.qtxtAuditDate.Editable = False
        Me.qtxtAuditDate.EnforceLowerCase = False
        Me.qtxtAuditDate.EnforceNormalCase = False
        Me.qtxtAuditDate.EnforceUpperCase = False
        Me.qtxtAuditDate.HasAssociateLabel = False
        Me.qtxtAuditDate.Location = New System.Drawing.Point(134, 105)
        Me.qtxtAuditDate.MoneyPrecision = CType(2, Byte)
        Me.qtxtAuditDate.Name = "qtxtAuditDate"
        Me.qtxtAuditDate.ReadOnly = True
        Me.qtxtAuditDate.Size = New System.Drawing.Size(95, 20)
        Me.qtxtAuditDate.TabIndex = 49
        Me.qtxtAuditDate.TabStop = False
        '
        'qtxtAuditID
        '
        Me.qtxtAuditID.AllowNegativeNumbers = False
        Me.qtxtAuditID.AssociateLabel = Nothing
        Me.qtxtAuditID.AssociateLabelAutoSize = False
        Me.qtxtAuditID.AssociateLabelHighlightOnFocus = False
        Me.qtxtAuditID.AssociateLabelPadding = 0
        Me.qtxtAuditID.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftOfTextBox
        Me.qtxtAuditID.AssociateLabelText = Nothing
        Me.qtxtAuditID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtAuditID.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtAuditID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtAuditID.ChangeBackColorOnFocus = True
        Me.qtxtAuditID.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.All
        Me.qtxtAuditID.Editable = False
        Me.qtxtAuditID.EnforceLowerCase = False
        Me.qtxtAuditID.EnforceNormalCase = False
        Me.qtxtAuditID.EnforceUpperCase = False
        Me.qtxtAuditID.HasAssociateLabel = False
        Me.qtxtAuditID.Location = New System.Drawing.Point(492, 105)
        Me.qtxtAuditID.MoneyPrecision = CType(2, Byte)
        Me.qtxtAuditID.Name = "qtxtAuditID"
        Me.qtxtAuditID.ReadOnly = True
        Me.qtxtAuditID.Size = New System.Drawing.Size(49, 20)
        Me.qtxtAuditID.TabIndex = 48
        Me.qtxtAuditID.TabStop = False
        '
        'lblAuditTime
        '
        Me.lblAuditTime.AutoSize = True
        Me.lblAuditTime.Location = New System.Drawing.Point(251, 108)
        Me.lblAuditTime.Name = "lblAuditTime"
        Me.lblAuditTime.Size = New System.Drawing.Size(63, 13)
        Me.lblAuditTime.TabIndex = 47
        Me.lblAuditTime.Text = "Audit Time :"
        '
        'lblauditdate
        '
        Me.lblauditdate.AutoSize = True
        Me.lblauditdate.Location = New System.Drawing.Point(63, 108)
        Me.lblauditdate.Name = "lblauditdate"
        Me.lblauditdate.Size = New System.Drawing.Size(63, 13)
        Me.lblauditdate.TabIndex = 46
        Me.lblauditdate.Text = "Audit Date :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(433, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "Audit ID :"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(206, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Status :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(396, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 13)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Date Reopened :"
        '
        'qtxtDateReopened
        '
        Me.qtxtDateReopened.AllowNegativeNumbers = False
        Me.qtxtDateReopened.AssociateLabel = Nothing
        Me.qtxtDateReopened.AssociateLabelAutoSize = False
        Me.qtxtDateReopened.AssociateLabelHighlightOnFocus = False
        Me.qtxtDateReopened.AssociateLabelPadding = 0
        Me.qtxtDateReopened.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftOfTextBox
        Me.qtxtDateReopened.AssociateLabelText = Nothing
        Me.qtxtDateReopened.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDateReopened.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtDateReopened.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDateReopened.ChangeBackColorOnFocus = True
        Me.qtxtDateReopened.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.All
        Me.qtxtDateReopened.Editable = False
        Me.qtxtDateReopened.EnforceLowerCase = False
        Me.qtxtDateReopened.EnforceNormalCase = False
        Me.qtxtDateReopened.EnforceUpperCase = False
        Me.qtxtDateReopened.HasAssociateLabel = False
        Me.qtxtDateReopened.Location = New System.Drawing.Point(491, 64)
        Me.qtxtDateReopened.MoneyPrecision = CType(2, Byte)
        Me.qtxtDateReopened.Name = "qtxtDateReopened"
        Me.qtxtDateReopened.ReadOnly = True
        Me.qtxtDateReopened.Size = New System.Drawing.Size(95, 20)
        Me.qtxtDateReopened.TabIndex = 40
        Me.qtxtDateReopened.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Date Opened :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(207, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "Date Closed :"
        '
        'qtxtDateOpened
        '
        Me.qtxtDateOpened.AllowNegativeNumbers = False
        Me.qtxtDateOpened.AssociateLabel = Nothing
        Me.qtxtDateOpened.AssociateLabelAutoSize = False
        Me.qtxtDateOpened.AssociateLabelHighlightOnFocus = False
        Me.qtxtDateOpened.AssociateLabelPadding = 0
        Me.qtxtDateOpened.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftOfTextBox
        Me.qtxtDateOpened.AssociateLabelText = Nothing
        Me.qtxtDateOpened.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDateOpened.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtDateOpened.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDateOpened.ChangeBackColorOnFocus = True
        Me.qtxtDateOpened.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.All
        Me.qtxtDateOpened.Editable = False
        Me.qtxtDateOpened.EnforceLowerCase = False
        Me.qtxtDateOpened.EnforceNormalCase = False
        Me.qtxtDateOpened.EnforceUpperCase = False
        Me.qtxtDateOpened.HasAssociateLabel = False
        Me.qtxtDateOpened.Location = New System.Drawing.Point(103, 64)
        Me.qtxtDateOpened.MoneyPrecision = CType(2, Byte)
        Me.qtxtDateOpened.Name = "qtxtDateOpened"
        Me.qtxtDateOpened.ReadOnly = True
        Me.qtxtDateOpened.Size = New System.Drawing.Size(95, 20)
        Me.qtxtDateOpened.TabIndex = 38
        Me.qtxtDateOpened.TabStop = False
        '
        'qtxtDateClosed
        '
        Me.qtxtDateClosed.AllowNegativeNumbers = False
        Me.qtxtDateClosed.AssociateLabel = Nothing
        Me.qtxtDateClosed.AssociateLabelAutoSize = False
        Me.qtxtDateClosed.AssociateLabelHighlightOnFocus = False
        Me.qtxtDateClosed.AssociateLabelPadding = 0
        Me.qtxtDateClosed.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftOfTextBox
        Me.qtxtDateClosed.AssociateLabelText = Nothing
        Me.qtxtDateClosed.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDateClosed.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtDateClosed.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtDateClosed.ChangeBackColorOnFocus = True
        Me.qtxtDateClosed.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.All
        Me.qtxtDateClosed.Editable = False
        Me.qtxtDateClosed.EnforceLowerCase = False
        Me.qtxtDateClosed.EnforceNormalCase = False
        Me.qtxtDateClosed.EnforceUpperCase = False
        Me.qtxtDateClosed.HasAssociateLabel = False
        Me.qtxtDateClosed.Location = New System.Drawing.Point(284, 63)
        Me.qtxtDateClosed.MoneyPrecision = CType(2, Byte)
        Me.qtxtDateClosed.Name = "qtxtDateClosed"
        Me.qtxtDateClosed.ReadOnly = True
        Me.qtxtDateClosed.Size = New System.Drawing.Size(95, 20)
        Me.qtxtDateClosed.TabIndex = 39
        Me.qtxtDateClosed.TabStop = False
        '
        'qcboMonth
        '
        Me.qcboMonth.AssociateLabel = Nothing
        Me.qcboMonth.AssociateLabelAutoSize = False
        Me.qcboMonth.AssociateLabelHighlightOnFocus = False
        Me.qcboMonth.AssociateLabelPadding = 0
        Me.qcboMonth.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftOfTextBox
        Me.qcboMonth.AssociateLabelText = Nothing
        Me.qcboMonth.BackColor = System.Drawing.Color.White
        Me.qcboMonth.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboMonth.Editable = True
        Me.qcboMonth.FormattingEnabled = True
        Me.qcboMonth.GrowOnGotFocus = False
        Me.qcboMonth.GrowToFit = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSControlGrowToFitSpecs.None
        Me.qcboMonth.HasAssociateLabel = False
        Me.qcboMonth.IsMasterFile = False
        Me.qcboMonth.Location = New System.Drawing.Point(320, 44)
        Me.qcboMonth.Name = "qcboMonth"
        Me.qcboMonth.Size = New System.Drawing.Size(146, 21)
        Me.qcboMonth.TabIndex = 45
        '
        'qtxtYear
        '
        Me.qtxtYear.AllowNegativeNumbers = False
        Me.qtxtYear.AssociateLabel = Nothing
        Me.qtxtYear.AssociateLabelAutoSize = False
        Me.qtxtYear.AssociateLabelHighlightOnFocus = False
        Me.qtxtYear.AssociateLabelPadding = 0
        Me.qtxtYear.AssociateLabelPosition = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.LeftOfTextBox
        Me.qtxtYear.AssociateLabelText = Nothing
        Me.qtxtYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtYear.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtYear.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtYear.ChangeBackColorOnFocus = True
        Me.qtxtYear.ContentSpec = QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.All
        Me.qtxtYear.Editable = True
        Me.qtxtYear.EnforceLowerCase = False
        Me.qtxtYear.EnforceNormalCase = False
        Me.qtxtYear.EnforceUpperCase = False
        Me.qtxtYear.HasAssociateLabel = False
        Me.qtxtYear.Location = New System.Drawing.Point(217, 44)
        Me.qtxtYear.MaxLength = 4
        Me.qtxtYear.MoneyPrecision = CType(0, Byte)
        Me.qtxtYear.Name = "qtxtYear"
        Me.qtxtYear.Size = New System.Drawing.Size(50, 20)
        Me.qtxtYear.TabIndex = 1
        '
        'QssLabel2
        '
        Me.QssLabel2.AutoSize = True
        Me.QssLabel2.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel2.BorderWidth = 1.3!
        Me.QssLabel2.Location = New System.Drawing.Point(277, 48)
        Me.QssLabel2.Name = "QssLabel2"
        Me.QssLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel2.Size = New System.Drawing.Size(37, 13)
        Me.QssLabel2.TabIndex = 34
        Me.QssLabel2.Text = "Month"
        Me.QssLabel2.WillDrawBorder = True
        '
        'QssLabel3
        '
        Me.QssLabel3.AutoSize = True
        Me.QssLabel3.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel3.BorderWidth = 1.3!
        Me.QssLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QssLabel3.Location = New System.Drawing.Point(281, 16)
        Me.QssLabel3.Name = "QssLabel3"
        Me.QssLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel3.Size = New System.Drawing.Size(86, 13)
        Me.QssLabel3.TabIndex = 33
        Me.QssLabel3.Text = "Reporting Period"
        Me.QssLabel3.WillDrawBorder = True
        '
        'QssLabel1
        '
        Me.QssLabel1.AutoSize = True
        Me.QssLabel1.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel1.BorderWidth = 1.3!
        Me.QssLabel1.Location = New System.Drawing.Point(182, 48)
        Me.QssLabel1.Name = "QssLabel1"
        Me.QssLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel1.Size = New System.Drawing.Size(29, 13)
        Me.QssLabel1.TabIndex = 32
        Me.QssLabel1.Text = "Year"
        Me.QssLabel1.WillDrawBorder = True
        '
        'frmTransCtl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(668, 334)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.MainMenuStrip = Me.mnuMain
        Me.MinimumSize = New System.Drawing.Size(684, 372)
        Me.Name = "frmTransCtl"
        Me.Text = "Reporting Period Control (PERS or STRS)"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents qtxtYear As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents QssLabel2 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel3 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents QssLabel1 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qtxtDateReopened As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents qtxtDateClosed As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents qtxtDateOpened As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents qcboMonth As QSSSystem.GUI.Controls.QSSComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents qtxtAuditTime As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents qtxtAuditDate As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents qtxtAuditID As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents lblAuditTime As System.Windows.Forms.Label
    Friend WithEvents lblauditdate As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents qlStatus As QSSSystem.GUI.Controls.QSSLabel
End Class
