<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXPIREditC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXPIREditC))
        Me.tlStrpAc = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.RearrangeAllScreensToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.tsSepStopSearching = New System.Windows.Forms.ToolStripSeparator()
        Me.qdateDateTo = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qdateDateFrom = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.TeltanorLabel23 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtxtSeqNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblEmployer = New System.Windows.Forms.Label()
        Me.qtxtCurrCode = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.qtxtVDCode = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.qtxtAmount = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.qtbAuditDate = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbAuditID = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tlStrpAc.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlStrpAc
        '
        Me.tlStrpAc.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tlStrpAc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions, Me.tsmWindow})
        Me.tlStrpAc.Location = New System.Drawing.Point(0, 0)
        Me.tlStrpAc.Name = "tlStrpAc"
        Me.tlStrpAc.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.tlStrpAc.Size = New System.Drawing.Size(555, 24)
        Me.tlStrpAc.TabIndex = 3
        Me.tlStrpAc.Text = "MenuStrip1"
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
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSave, Me.tsmSaveClose, Me.ToolStripSeparator4, Me.tsmPrint})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSave
        '
        Me.tsmSave.Name = "tsmSave"
        Me.tsmSave.ShortcutKeyDisplayString = "F9"
        Me.tsmSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSave.Size = New System.Drawing.Size(199, 22)
        Me.tsmSave.Text = "Save"
        Me.tsmSave.ToolTipText = "Save this Form"
        '
        'tsmSaveClose
        '
        Me.tsmSaveClose.Name = "tsmSaveClose"
        Me.tsmSaveClose.ShortcutKeyDisplayString = "Ctrl+F9"
        Me.tsmSaveClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmSaveClose.Size = New System.Drawing.Size(199, 22)
        Me.tsmSaveClose.Text = "Save and Close"
        Me.tsmSaveClose.ToolTipText = "Save and Close this Form"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(196, 6)
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeyDisplayString = "F11"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(199, 22)
        Me.tsmPrint.Text = "Print.."
        Me.tsmPrint.ToolTipText = "Print this Form"
        '
        'tsmWindow
        '
        Me.tsmWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShow, Me.tsmCloseEmp, Me.tsmMinimize, Me.tsmJumpTo, Me.ToolStripSeparator5, Me.RearrangeAllScreensToolStripMenuItem})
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(236, 6)
        '
        'RearrangeAllScreensToolStripMenuItem
        '
        Me.RearrangeAllScreensToolStripMenuItem.Name = "RearrangeAllScreensToolStripMenuItem"
        Me.RearrangeAllScreensToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.RearrangeAllScreensToolStripMenuItem.Text = "Rearrange all employee screens"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbSaveClose, Me.tsbClose, Me.ToolStripSeparator2, Me.tsbPrintForm, Me.tsSepStopSearching})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(555, 31)
        Me.ToolStrip1.TabIndex = 4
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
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
        'tsSepStopSearching
        '
        Me.tsSepStopSearching.Name = "tsSepStopSearching"
        Me.tsSepStopSearching.Size = New System.Drawing.Size(6, 31)
        Me.tsSepStopSearching.Visible = False
        '
        'qdateDateTo
        '
        Me.qdateDateTo.AssociateLabel = Nothing
        Me.qdateDateTo.AssociateLabelAutoSize = False
        Me.qdateDateTo.AssociateLabelHighlightOnFocus = False
        Me.qdateDateTo.AssociateLabelPadding = 0
        Me.qdateDateTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qdateDateTo.AssociateLabelText = Nothing
        Me.qdateDateTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdateDateTo.ChangeBackColorOnFocus = True
        Me.qdateDateTo.CustomFormat = "MM/dd/yyyy"
        Me.qdateDateTo.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.UseToday
        Me.qdateDateTo.DateOnScreen = New Date(2008, 11, 24, 0, 0, 0, 0)
        Me.qdateDateTo.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UseCustomFormat
        Me.qdateDateTo.Editable = True
        Me.qdateDateTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdateDateTo.HasAssociateLabel = False
        Me.qdateDateTo.Location = New System.Drawing.Point(331, 114)
        Me.qdateDateTo.Name = "qdateDateTo"
        Me.qdateDateTo.Size = New System.Drawing.Size(98, 20)
        Me.qdateDateTo.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.OnlyTextBoxIsEditable
        Me.qdateDateTo.TabIndex = 453
        Me.qdateDateTo.TabStop = False
        Me.qdateDateTo.Value = New Date(2008, 11, 24, 0, 0, 0, 0)
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(270, 118)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(55, 13)
        Me.TeltanorLabel1.TabIndex = 454
        Me.TeltanorLabel1.Text = "End Date:"
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'qdateDateFrom
        '
        Me.qdateDateFrom.AssociateLabel = Nothing
        Me.qdateDateFrom.AssociateLabelAutoSize = False
        Me.qdateDateFrom.AssociateLabelHighlightOnFocus = False
        Me.qdateDateFrom.AssociateLabelPadding = 0
        Me.qdateDateFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qdateDateFrom.AssociateLabelText = Nothing
        Me.qdateDateFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdateDateFrom.ChangeBackColorOnFocus = True
        Me.qdateDateFrom.CustomFormat = "MM/dd/yyyy"
        Me.qdateDateFrom.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.UseToday
        Me.qdateDateFrom.DateOnScreen = New Date(2008, 11, 24, 0, 0, 0, 0)
        Me.qdateDateFrom.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UseCustomFormat
        Me.qdateDateFrom.Editable = True
        Me.qdateDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdateDateFrom.HasAssociateLabel = False
        Me.qdateDateFrom.Location = New System.Drawing.Point(159, 114)
        Me.qdateDateFrom.Name = "qdateDateFrom"
        Me.qdateDateFrom.Size = New System.Drawing.Size(98, 20)
        Me.qdateDateFrom.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.OnlyTextBoxIsEditable
        Me.qdateDateFrom.TabIndex = 451
        Me.qdateDateFrom.TabStop = False
        Me.qdateDateFrom.Value = New Date(2008, 11, 24, 0, 0, 0, 0)
        '
        'TeltanorLabel23
        '
        Me.TeltanorLabel23.AutoSize = True
        Me.TeltanorLabel23.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel23.BorderWidth = 1.3!
        Me.TeltanorLabel23.Location = New System.Drawing.Point(97, 118)
        Me.TeltanorLabel23.Name = "TeltanorLabel23"
        Me.TeltanorLabel23.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.Size = New System.Drawing.Size(58, 13)
        Me.TeltanorLabel23.TabIndex = 452
        Me.TeltanorLabel23.Text = "Start Date:"
        Me.TeltanorLabel23.WillDrawBorder = True
        '
        'qtxtSeqNo
        '
        Me.qtxtSeqNo.AllowNegativeNumbers = False
        Me.qtxtSeqNo.AssociateLabel = Nothing
        Me.qtxtSeqNo.AssociateLabelAutoSize = False
        Me.qtxtSeqNo.AssociateLabelHighlightOnFocus = False
        Me.qtxtSeqNo.AssociateLabelPadding = 0
        Me.qtxtSeqNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtxtSeqNo.AssociateLabelText = Nothing
        Me.qtxtSeqNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtSeqNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtSeqNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtSeqNo.ChangeBackColorOnFocus = True
        Me.qtxtSeqNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.General
        Me.qtxtSeqNo.Editable = False
        Me.qtxtSeqNo.Enabled = False
        Me.qtxtSeqNo.EnforceLowerCase = False
        Me.qtxtSeqNo.EnforceNormalCase = False
        Me.qtxtSeqNo.EnforceUpperCase = False
        Me.qtxtSeqNo.HasAssociateLabel = False
        Me.qtxtSeqNo.Location = New System.Drawing.Point(159, 88)
        Me.qtxtSeqNo.MaxLength = 2
        Me.qtxtSeqNo.MoneyPrecision = 0
        Me.qtxtSeqNo.Name = "qtxtSeqNo"
        Me.qtxtSeqNo.ReadOnly = True
        Me.qtxtSeqNo.Size = New System.Drawing.Size(26, 20)
        Me.qtxtSeqNo.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtSeqNo.StripTabsFromClipboardText = True
        Me.qtxtSeqNo.TabIndex = 450
        '
        'lblEmployer
        '
        Me.lblEmployer.Location = New System.Drawing.Point(64, 91)
        Me.lblEmployer.Name = "lblEmployer"
        Me.lblEmployer.Size = New System.Drawing.Size(91, 13)
        Me.lblEmployer.TabIndex = 449
        Me.lblEmployer.Text = "Seq No:"
        Me.lblEmployer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qtxtCurrCode
        '
        Me.qtxtCurrCode.AllowNegativeNumbers = False
        Me.qtxtCurrCode.AssociateLabel = Nothing
        Me.qtxtCurrCode.AssociateLabelAutoSize = False
        Me.qtxtCurrCode.AssociateLabelHighlightOnFocus = False
        Me.qtxtCurrCode.AssociateLabelPadding = 0
        Me.qtxtCurrCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtxtCurrCode.AssociateLabelText = Nothing
        Me.qtxtCurrCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtCurrCode.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtCurrCode.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtCurrCode.ChangeBackColorOnFocus = True
        Me.qtxtCurrCode.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.General
        Me.qtxtCurrCode.Editable = True
        Me.qtxtCurrCode.EnforceLowerCase = False
        Me.qtxtCurrCode.EnforceNormalCase = False
        Me.qtxtCurrCode.EnforceUpperCase = False
        Me.qtxtCurrCode.HasAssociateLabel = False
        Me.qtxtCurrCode.Location = New System.Drawing.Point(159, 140)
        Me.qtxtCurrCode.MaxLength = 4
        Me.qtxtCurrCode.MoneyPrecision = 2
        Me.qtxtCurrCode.Name = "qtxtCurrCode"
        Me.qtxtCurrCode.Size = New System.Drawing.Size(42, 20)
        Me.qtxtCurrCode.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtCurrCode.StripTabsFromClipboardText = True
        Me.qtxtCurrCode.TabIndex = 456
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(64, 143)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 455
        Me.Label1.Text = "Curr Code :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtxtVDCode
        '
        Me.qtxtVDCode.AllowNegativeNumbers = False
        Me.qtxtVDCode.AssociateLabel = Nothing
        Me.qtxtVDCode.AssociateLabelAutoSize = False
        Me.qtxtVDCode.AssociateLabelHighlightOnFocus = False
        Me.qtxtVDCode.AssociateLabelPadding = 0
        Me.qtxtVDCode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtxtVDCode.AssociateLabelText = Nothing
        Me.qtxtVDCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtVDCode.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtVDCode.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtVDCode.ChangeBackColorOnFocus = True
        Me.qtxtVDCode.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.General
        Me.qtxtVDCode.Editable = True
        Me.qtxtVDCode.EnforceLowerCase = False
        Me.qtxtVDCode.EnforceNormalCase = False
        Me.qtxtVDCode.EnforceUpperCase = True
        Me.qtxtVDCode.HasAssociateLabel = False
        Me.qtxtVDCode.Location = New System.Drawing.Point(159, 166)
        Me.qtxtVDCode.MaxLength = 4
        Me.qtxtVDCode.MoneyPrecision = 2
        Me.qtxtVDCode.Name = "qtxtVDCode"
        Me.qtxtVDCode.Size = New System.Drawing.Size(42, 20)
        Me.qtxtVDCode.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtVDCode.StripTabsFromClipboardText = True
        Me.qtxtVDCode.TabIndex = 458
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(64, 169)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 457
        Me.Label2.Text = "VD Code :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtxtAmount
        '
        Me.qtxtAmount.AllowNegativeNumbers = False
        Me.qtxtAmount.AssociateLabel = Nothing
        Me.qtxtAmount.AssociateLabelAutoSize = False
        Me.qtxtAmount.AssociateLabelHighlightOnFocus = False
        Me.qtxtAmount.AssociateLabelPadding = 0
        Me.qtxtAmount.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtxtAmount.AssociateLabelText = Nothing
        Me.qtxtAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtAmount.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtAmount.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtAmount.ChangeBackColorOnFocus = True
        Me.qtxtAmount.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money
        Me.qtxtAmount.Editable = True
        Me.qtxtAmount.EnforceLowerCase = False
        Me.qtxtAmount.EnforceNormalCase = False
        Me.qtxtAmount.EnforceUpperCase = False
        Me.qtxtAmount.HasAssociateLabel = False
        Me.qtxtAmount.Location = New System.Drawing.Point(159, 192)
        Me.qtxtAmount.MaxLength = 10
        Me.qtxtAmount.MoneyPrecision = 2
        Me.qtxtAmount.Name = "qtxtAmount"
        Me.qtxtAmount.Size = New System.Drawing.Size(69, 20)
        Me.qtxtAmount.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtAmount.StripTabsFromClipboardText = True
        Me.qtxtAmount.TabIndex = 460
        Me.qtxtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(90, 195)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 459
        Me.Label5.Text = "Amount :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtbAuditDate
        '
        Me.qtbAuditDate.AllowNegativeNumbers = False
        Me.qtbAuditDate.AssociateLabel = Nothing
        Me.qtbAuditDate.AssociateLabelAutoSize = False
        Me.qtbAuditDate.AssociateLabelHighlightOnFocus = False
        Me.qtbAuditDate.AssociateLabelPadding = 0
        Me.qtbAuditDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbAuditDate.AssociateLabelText = Nothing
        Me.qtbAuditDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditDate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAuditDate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditDate.ChangeBackColorOnFocus = True
        Me.qtbAuditDate.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Date
        Me.qtbAuditDate.Editable = False
        Me.qtbAuditDate.EnforceLowerCase = False
        Me.qtbAuditDate.EnforceNormalCase = False
        Me.qtbAuditDate.EnforceUpperCase = False
        Me.qtbAuditDate.HasAssociateLabel = False
        Me.qtbAuditDate.Location = New System.Drawing.Point(219, 250)
        Me.qtbAuditDate.MaxLength = 10
        Me.qtbAuditDate.MoneyPrecision = 2
        Me.qtbAuditDate.Name = "qtbAuditDate"
        Me.qtbAuditDate.ReadOnly = True
        Me.qtbAuditDate.Size = New System.Drawing.Size(164, 20)
        Me.qtbAuditDate.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbAuditDate.StripTabsFromClipboardText = True
        Me.qtbAuditDate.TabIndex = 461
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
        Me.qtbAuditID.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbAuditID.AssociateLabelText = Nothing
        Me.qtbAuditID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditID.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAuditID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditID.ChangeBackColorOnFocus = True
        Me.qtbAuditID.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.General
        Me.qtbAuditID.Editable = False
        Me.qtbAuditID.EnforceLowerCase = False
        Me.qtbAuditID.EnforceNormalCase = False
        Me.qtbAuditID.EnforceUpperCase = False
        Me.qtbAuditID.HasAssociateLabel = False
        Me.qtbAuditID.Location = New System.Drawing.Point(124, 250)
        Me.qtbAuditID.MaxLength = 4
        Me.qtbAuditID.MoneyPrecision = 2
        Me.qtbAuditID.Name = "qtbAuditID"
        Me.qtbAuditID.ReadOnly = True
        Me.qtbAuditID.Size = New System.Drawing.Size(50, 20)
        Me.qtbAuditID.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbAuditID.StripTabsFromClipboardText = True
        Me.qtbAuditID.TabIndex = 462
        Me.qtbAuditID.TabStop = False
        Me.qtbAuditID.Text = "WWWW"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(216, 234)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 463
        Me.Label6.Tag = ""
        Me.Label6.Text = "Audit Date/Time"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(121, 234)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 464
        Me.Label3.Tag = ""
        Me.Label3.Text = "Audit ID"
        '
        'frmXPIREditC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(555, 315)
        Me.Controls.Add(Me.qtbAuditDate)
        Me.Controls.Add(Me.qtbAuditID)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.qtxtAmount)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.qtxtVDCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.qtxtCurrCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.qdateDateTo)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.Controls.Add(Me.qdateDateFrom)
        Me.Controls.Add(Me.TeltanorLabel23)
        Me.Controls.Add(Me.qtxtSeqNo)
        Me.Controls.Add(Me.lblEmployer)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.tlStrpAc)
        Me.Name = "frmXPIREditC"
        Me.Text = "frmXPIREditC"
        Me.tlStrpAc.ResumeLayout(False)
        Me.tlStrpAc.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlStrpAc As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowThis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowOthers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCloseEmp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCloseEmpThis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCloseEmpOthers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMinimize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMinimizeThis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMinimizeOthers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmJumpTo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RearrangeAllScreensToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSepStopSearching As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents qdateDateTo As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdateDateFrom As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents TeltanorLabel23 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtxtSeqNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblEmployer As System.Windows.Forms.Label
    Friend WithEvents qtxtCurrCode As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qtxtVDCode As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents qtxtAmount As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents qtbAuditDate As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbAuditID As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
