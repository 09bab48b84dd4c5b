<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXPIREditD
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXPIREditD))
        Me.tlStrpAc = New System.Windows.Forms.MenuStrip
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSaveClose = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmShow = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmShowThis = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmShowOthers = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmCloseEmp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmCloseEmpThis = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmCloseEmpOthers = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMinimize = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMinimizeThis = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmMinimizeOthers = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmJumpTo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.RearrangeAllScreensToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbSave = New System.Windows.Forms.ToolStripButton
        Me.tsbSaveClose = New System.Windows.Forms.ToolStripButton
        Me.tsbClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton
        Me.tsSepStopSearching = New System.Windows.Forms.ToolStripSeparator
        Me.qdateEffDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.TeltanorLabel23 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtxtSeqNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.lblEmployer = New System.Windows.Forms.Label
        Me.qtxtJobClass = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.qtxtJobStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtxtPayBasic = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.lblGender = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtxtRetPlanCode = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.qtxtPercent = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.qdateRetEffDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtxtPayRate = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.qtxtRetSpecInd = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtxtEarnMonths = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.qtxtRetStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtxtRetPersCaseStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtxtRetAnnualBase = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.qtbAuditDate = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qtbAuditID = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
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
        Me.tlStrpAc.Size = New System.Drawing.Size(800, 24)
        Me.tlStrpAc.TabIndex = 4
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
        Me.ToolStrip1.Size = New System.Drawing.Size(800, 31)
        Me.ToolStrip1.TabIndex = 5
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
        'qdateEffDate
        '
        Me.qdateEffDate.AssociateLabel = Nothing
        Me.qdateEffDate.AssociateLabelAutoSize = False
        Me.qdateEffDate.AssociateLabelHighlightOnFocus = False
        Me.qdateEffDate.AssociateLabelPadding = 0
        Me.qdateEffDate.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qdateEffDate.AssociateLabelText = Nothing
        Me.qdateEffDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdateEffDate.ChangeBackColorOnFocus = True
        Me.qdateEffDate.CustomFormat = "MM/dd/yyyy"
        Me.qdateEffDate.DateOnError = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.TemporarilyAllowBadDate
        Me.qdateEffDate.DateOnScreen = New Date(2008, 11, 24, 0, 0, 0, 0)
        Me.qdateEffDate.DateTimeFormat = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.ShortDateFormat
        Me.qdateEffDate.Editable = True
        Me.qdateEffDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdateEffDate.HasAssociateLabel = False
        Me.qdateEffDate.Location = New System.Drawing.Point(170, 124)
        Me.qdateEffDate.Name = "qdateEffDate"
        Me.qdateEffDate.Size = New System.Drawing.Size(98, 20)
        Me.qdateEffDate.Style = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Normal
        Me.qdateEffDate.TabIndex = 455
        Me.qdateEffDate.TabStop = False
        Me.qdateEffDate.Value = New Date(2008, 11, 24, 0, 0, 0, 0)
        '
        'TeltanorLabel23
        '
        Me.TeltanorLabel23.AutoSize = True
        Me.TeltanorLabel23.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel23.BorderWidth = 1.3!
        Me.TeltanorLabel23.Location = New System.Drawing.Point(117, 127)
        Me.TeltanorLabel23.Name = "TeltanorLabel23"
        Me.TeltanorLabel23.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.Size = New System.Drawing.Size(49, 13)
        Me.TeltanorLabel23.TabIndex = 456
        Me.TeltanorLabel23.Text = "Eff Date:"
        Me.TeltanorLabel23.WillDrawBorder = True
        '
        'qtxtSeqNo
        '
        Me.qtxtSeqNo.AllowNegativeNumbers = False
        Me.qtxtSeqNo.AssociateLabel = Nothing
        Me.qtxtSeqNo.AssociateLabelAutoSize = False
        Me.qtxtSeqNo.AssociateLabelHighlightOnFocus = False
        Me.qtxtSeqNo.AssociateLabelPadding = 0
        Me.qtxtSeqNo.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qtxtSeqNo.AssociateLabelText = Nothing
        Me.qtxtSeqNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtSeqNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtSeqNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtSeqNo.ChangeBackColorOnFocus = True
        Me.qtxtSeqNo.ContentSpec = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.ANY
        Me.qtxtSeqNo.Editable = False
        Me.qtxtSeqNo.Enabled = False
        Me.qtxtSeqNo.EnforceLowerCase = False
        Me.qtxtSeqNo.EnforceNormalCase = False
        Me.qtxtSeqNo.EnforceUpperCase = False
        Me.qtxtSeqNo.HasAssociateLabel = False
        Me.qtxtSeqNo.Location = New System.Drawing.Point(170, 98)
        Me.qtxtSeqNo.MaxLength = 2
        Me.qtxtSeqNo.MoneyPrecision = 0
        Me.qtxtSeqNo.Name = "qtxtSeqNo"
        Me.qtxtSeqNo.ReadOnly = True
        Me.qtxtSeqNo.Size = New System.Drawing.Size(26, 20)
        Me.qtxtSeqNo.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtSeqNo.StripTabsFromClipboardText = True
        Me.qtxtSeqNo.TabIndex = 454
        '
        'lblEmployer
        '
        Me.lblEmployer.Location = New System.Drawing.Point(75, 101)
        Me.lblEmployer.Name = "lblEmployer"
        Me.lblEmployer.Size = New System.Drawing.Size(91, 13)
        Me.lblEmployer.TabIndex = 453
        Me.lblEmployer.Text = "Seq No:"
        Me.lblEmployer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qtxtJobClass
        '
        Me.qtxtJobClass.AllowNegativeNumbers = False
        Me.qtxtJobClass.AssociateLabel = Nothing
        Me.qtxtJobClass.AssociateLabelAutoSize = False
        Me.qtxtJobClass.AssociateLabelHighlightOnFocus = False
        Me.qtxtJobClass.AssociateLabelPadding = 0
        Me.qtxtJobClass.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qtxtJobClass.AssociateLabelText = Nothing
        Me.qtxtJobClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtJobClass.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtJobClass.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtJobClass.ChangeBackColorOnFocus = True
        Me.qtxtJobClass.ContentSpec = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtxtJobClass.Editable = True
        Me.qtxtJobClass.EnforceLowerCase = False
        Me.qtxtJobClass.EnforceNormalCase = False
        Me.qtxtJobClass.EnforceUpperCase = False
        Me.qtxtJobClass.HasAssociateLabel = False
        Me.qtxtJobClass.Location = New System.Drawing.Point(386, 124)
        Me.qtxtJobClass.MaxLength = 6
        Me.qtxtJobClass.MoneyPrecision = 2
        Me.qtxtJobClass.Name = "qtxtJobClass"
        Me.qtxtJobClass.Size = New System.Drawing.Size(42, 20)
        Me.qtxtJobClass.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtJobClass.StripTabsFromClipboardText = True
        Me.qtxtJobClass.TabIndex = 458
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(291, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 457
        Me.Label1.Text = "Job class:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtxtJobStatus
        '
        Me.qtxtJobStatus.AllowNegativeNumbers = False
        Me.qtxtJobStatus.AssociateLabel = Nothing
        Me.qtxtJobStatus.AssociateLabelAutoSize = False
        Me.qtxtJobStatus.AssociateLabelHighlightOnFocus = False
        Me.qtxtJobStatus.AssociateLabelPadding = 0
        Me.qtxtJobStatus.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qtxtJobStatus.AssociateLabelText = Nothing
        Me.qtxtJobStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtJobStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtJobStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtJobStatus.ChangeBackColorOnFocus = True
        Me.qtxtJobStatus.ContentSpec = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.ANY
        Me.qtxtJobStatus.Editable = True
        Me.qtxtJobStatus.EnforceLowerCase = False
        Me.qtxtJobStatus.EnforceNormalCase = False
        Me.qtxtJobStatus.EnforceUpperCase = True
        Me.qtxtJobStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtxtJobStatus.HasAssociateLabel = False
        Me.qtxtJobStatus.Location = New System.Drawing.Point(510, 123)
        Me.qtxtJobStatus.MaxLength = 1
        Me.qtxtJobStatus.MoneyPrecision = 2
        Me.qtxtJobStatus.Name = "qtxtJobStatus"
        Me.qtxtJobStatus.Size = New System.Drawing.Size(15, 21)
        Me.qtxtJobStatus.StripTabsAndNewlinesFromClipboardText = True
        Me.qtxtJobStatus.StripTabsFromClipboardText = True
        Me.qtxtJobStatus.TabIndex = 475
        Me.qtxtJobStatus.Tag = "SEX     "
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel4.Location = New System.Drawing.Point(446, 127)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(60, 13)
        Me.TeltanorLabel4.TabIndex = 476
        Me.TeltanorLabel4.Tag = "SEX     "
        Me.TeltanorLabel4.Text = "Job Status:"
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'qtxtPayBasic
        '
        Me.qtxtPayBasic.AllowNegativeNumbers = False
        Me.qtxtPayBasic.AssociateLabel = Nothing
        Me.qtxtPayBasic.AssociateLabelAutoSize = False
        Me.qtxtPayBasic.AssociateLabelHighlightOnFocus = False
        Me.qtxtPayBasic.AssociateLabelPadding = 0
        Me.qtxtPayBasic.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qtxtPayBasic.AssociateLabelText = Nothing
        Me.qtxtPayBasic.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPayBasic.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPayBasic.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPayBasic.ChangeBackColorOnFocus = True
        Me.qtxtPayBasic.ContentSpec = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.ANY
        Me.qtxtPayBasic.Editable = True
        Me.qtxtPayBasic.EnforceLowerCase = False
        Me.qtxtPayBasic.EnforceNormalCase = False
        Me.qtxtPayBasic.EnforceUpperCase = True
        Me.qtxtPayBasic.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtxtPayBasic.HasAssociateLabel = False
        Me.qtxtPayBasic.Location = New System.Drawing.Point(170, 150)
        Me.qtxtPayBasic.MaxLength = 1
        Me.qtxtPayBasic.MoneyPrecision = 2
        Me.qtxtPayBasic.Name = "qtxtPayBasic"
        Me.qtxtPayBasic.Size = New System.Drawing.Size(15, 21)
        Me.qtxtPayBasic.StripTabsAndNewlinesFromClipboardText = True
        Me.qtxtPayBasic.StripTabsFromClipboardText = True
        Me.qtxtPayBasic.TabIndex = 477
        Me.qtxtPayBasic.Tag = "SEX     "
        '
        'lblGender
        '
        Me.lblGender.AutoSize = True
        Me.lblGender.BorderColor = System.Drawing.Color.Blue
        Me.lblGender.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblGender.BorderWidth = 1.3!
        Me.lblGender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGender.Location = New System.Drawing.Point(109, 153)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblGender.Size = New System.Drawing.Size(56, 13)
        Me.lblGender.TabIndex = 478
        Me.lblGender.Tag = "SEX     "
        Me.lblGender.Text = "Pay Basis:"
        Me.lblGender.WillDrawBorder = True
        '
        'qtxtRetPlanCode
        '
        Me.qtxtRetPlanCode.AllowNegativeNumbers = False
        Me.qtxtRetPlanCode.AssociateLabel = Nothing
        Me.qtxtRetPlanCode.AssociateLabelAutoSize = False
        Me.qtxtRetPlanCode.AssociateLabelHighlightOnFocus = False
        Me.qtxtRetPlanCode.AssociateLabelPadding = 0
        Me.qtxtRetPlanCode.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qtxtRetPlanCode.AssociateLabelText = Nothing
        Me.qtxtRetPlanCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetPlanCode.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetPlanCode.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetPlanCode.ChangeBackColorOnFocus = True
        Me.qtxtRetPlanCode.ContentSpec = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.ANY
        Me.qtxtRetPlanCode.Editable = True
        Me.qtxtRetPlanCode.EnforceLowerCase = False
        Me.qtxtRetPlanCode.EnforceNormalCase = False
        Me.qtxtRetPlanCode.EnforceUpperCase = True
        Me.qtxtRetPlanCode.HasAssociateLabel = False
        Me.qtxtRetPlanCode.Location = New System.Drawing.Point(386, 153)
        Me.qtxtRetPlanCode.MaxLength = 2
        Me.qtxtRetPlanCode.MoneyPrecision = 0
        Me.qtxtRetPlanCode.Name = "qtxtRetPlanCode"
        Me.qtxtRetPlanCode.Size = New System.Drawing.Size(26, 20)
        Me.qtxtRetPlanCode.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtRetPlanCode.StripTabsFromClipboardText = True
        Me.qtxtRetPlanCode.TabIndex = 480
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(256, 156)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(126, 13)
        Me.Label8.TabIndex = 479
        Me.Label8.Text = "Ret Plan Code:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qtxtPercent
        '
        Me.qtxtPercent.AllowNegativeNumbers = False
        Me.qtxtPercent.AssociateLabel = Nothing
        Me.qtxtPercent.AssociateLabelAutoSize = False
        Me.qtxtPercent.AssociateLabelHighlightOnFocus = False
        Me.qtxtPercent.AssociateLabelPadding = 0
        Me.qtxtPercent.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qtxtPercent.AssociateLabelText = Nothing
        Me.qtxtPercent.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPercent.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPercent.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPercent.ChangeBackColorOnFocus = True
        Me.qtxtPercent.ContentSpec = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money_Signed
        Me.qtxtPercent.Editable = True
        Me.qtxtPercent.EnforceLowerCase = False
        Me.qtxtPercent.EnforceNormalCase = False
        Me.qtxtPercent.EnforceUpperCase = False
        Me.qtxtPercent.HasAssociateLabel = False
        Me.qtxtPercent.Location = New System.Drawing.Point(170, 177)
        Me.qtxtPercent.MaxLength = 10
        Me.qtxtPercent.MoneyPrecision = 2
        Me.qtxtPercent.Name = "qtxtPercent"
        Me.qtxtPercent.Size = New System.Drawing.Size(69, 20)
        Me.qtxtPercent.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPercent.StripTabsFromClipboardText = True
        Me.qtxtPercent.TabIndex = 482
        Me.qtxtPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(74, 180)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 13)
        Me.Label11.TabIndex = 481
        Me.Label11.Text = "Percent:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qdateRetEffDate
        '
        Me.qdateRetEffDate.AssociateLabel = Nothing
        Me.qdateRetEffDate.AssociateLabelAutoSize = False
        Me.qdateRetEffDate.AssociateLabelHighlightOnFocus = False
        Me.qdateRetEffDate.AssociateLabelPadding = 0
        Me.qdateRetEffDate.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qdateRetEffDate.AssociateLabelText = Nothing
        Me.qdateRetEffDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdateRetEffDate.ChangeBackColorOnFocus = True
        Me.qdateRetEffDate.CustomFormat = "MM/dd/yyyy"
        Me.qdateRetEffDate.DateOnError = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.TemporarilyAllowBadDate
        Me.qdateRetEffDate.DateOnScreen = New Date(2008, 11, 24, 0, 0, 0, 0)
        Me.qdateRetEffDate.DateTimeFormat = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.ShortDateFormat
        Me.qdateRetEffDate.Editable = True
        Me.qdateRetEffDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdateRetEffDate.HasAssociateLabel = False
        Me.qdateRetEffDate.Location = New System.Drawing.Point(386, 179)
        Me.qdateRetEffDate.Name = "qdateRetEffDate"
        Me.qdateRetEffDate.Size = New System.Drawing.Size(98, 20)
        Me.qdateRetEffDate.Style = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Normal
        Me.qdateRetEffDate.TabIndex = 483
        Me.qdateRetEffDate.TabStop = False
        Me.qdateRetEffDate.Value = New Date(2008, 11, 24, 0, 0, 0, 0)
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(313, 180)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(69, 13)
        Me.TeltanorLabel1.TabIndex = 484
        Me.TeltanorLabel1.Text = "Ret Eff Date:"
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'qtxtPayRate
        '
        Me.qtxtPayRate.AllowNegativeNumbers = False
        Me.qtxtPayRate.AssociateLabel = Nothing
        Me.qtxtPayRate.AssociateLabelAutoSize = False
        Me.qtxtPayRate.AssociateLabelHighlightOnFocus = False
        Me.qtxtPayRate.AssociateLabelPadding = 0
        Me.qtxtPayRate.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qtxtPayRate.AssociateLabelText = Nothing
        Me.qtxtPayRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPayRate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPayRate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPayRate.ChangeBackColorOnFocus = True
        Me.qtxtPayRate.ContentSpec = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money_Signed
        Me.qtxtPayRate.Editable = True
        Me.qtxtPayRate.EnforceLowerCase = False
        Me.qtxtPayRate.EnforceNormalCase = False
        Me.qtxtPayRate.EnforceUpperCase = False
        Me.qtxtPayRate.HasAssociateLabel = False
        Me.qtxtPayRate.Location = New System.Drawing.Point(170, 203)
        Me.qtxtPayRate.MaxLength = 10
        Me.qtxtPayRate.MoneyPrecision = 2
        Me.qtxtPayRate.Name = "qtxtPayRate"
        Me.qtxtPayRate.Size = New System.Drawing.Size(69, 20)
        Me.qtxtPayRate.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPayRate.StripTabsFromClipboardText = True
        Me.qtxtPayRate.TabIndex = 486
        Me.qtxtPayRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(101, 206)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 485
        Me.Label5.Text = "Pay Rate:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtxtRetSpecInd
        '
        Me.qtxtRetSpecInd.AllowNegativeNumbers = False
        Me.qtxtRetSpecInd.AssociateLabel = Nothing
        Me.qtxtRetSpecInd.AssociateLabelAutoSize = False
        Me.qtxtRetSpecInd.AssociateLabelHighlightOnFocus = False
        Me.qtxtRetSpecInd.AssociateLabelPadding = 0
        Me.qtxtRetSpecInd.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qtxtRetSpecInd.AssociateLabelText = Nothing
        Me.qtxtRetSpecInd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetSpecInd.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetSpecInd.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetSpecInd.ChangeBackColorOnFocus = True
        Me.qtxtRetSpecInd.ContentSpec = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.ANY
        Me.qtxtRetSpecInd.Editable = True
        Me.qtxtRetSpecInd.EnforceLowerCase = False
        Me.qtxtRetSpecInd.EnforceNormalCase = False
        Me.qtxtRetSpecInd.EnforceUpperCase = True
        Me.qtxtRetSpecInd.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtxtRetSpecInd.HasAssociateLabel = False
        Me.qtxtRetSpecInd.Location = New System.Drawing.Point(386, 202)
        Me.qtxtRetSpecInd.MaxLength = 1
        Me.qtxtRetSpecInd.MoneyPrecision = 2
        Me.qtxtRetSpecInd.Name = "qtxtRetSpecInd"
        Me.qtxtRetSpecInd.Size = New System.Drawing.Size(15, 21)
        Me.qtxtRetSpecInd.StripTabsAndNewlinesFromClipboardText = True
        Me.qtxtRetSpecInd.StripTabsFromClipboardText = True
        Me.qtxtRetSpecInd.TabIndex = 487
        Me.qtxtRetSpecInd.Tag = "SEX     "
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = 1.3!
        Me.TeltanorLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel6.Location = New System.Drawing.Point(307, 206)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(73, 13)
        Me.TeltanorLabel6.TabIndex = 488
        Me.TeltanorLabel6.Tag = "SEX     "
        Me.TeltanorLabel6.Text = "Ret Spec Ind:"
        Me.TeltanorLabel6.WillDrawBorder = True
        '
        'qtxtEarnMonths
        '
        Me.qtxtEarnMonths.AllowNegativeNumbers = False
        Me.qtxtEarnMonths.AssociateLabel = Nothing
        Me.qtxtEarnMonths.AssociateLabelAutoSize = False
        Me.qtxtEarnMonths.AssociateLabelHighlightOnFocus = False
        Me.qtxtEarnMonths.AssociateLabelPadding = 0
        Me.qtxtEarnMonths.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qtxtEarnMonths.AssociateLabelText = Nothing
        Me.qtxtEarnMonths.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtEarnMonths.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtEarnMonths.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEarnMonths.ChangeBackColorOnFocus = True
        Me.qtxtEarnMonths.ContentSpec = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.ANY
        Me.qtxtEarnMonths.Editable = True
        Me.qtxtEarnMonths.EnforceLowerCase = False
        Me.qtxtEarnMonths.EnforceNormalCase = False
        Me.qtxtEarnMonths.EnforceUpperCase = False
        Me.qtxtEarnMonths.HasAssociateLabel = False
        Me.qtxtEarnMonths.Location = New System.Drawing.Point(170, 229)
        Me.qtxtEarnMonths.MaxLength = 2
        Me.qtxtEarnMonths.MoneyPrecision = 0
        Me.qtxtEarnMonths.Name = "qtxtEarnMonths"
        Me.qtxtEarnMonths.Size = New System.Drawing.Size(26, 20)
        Me.qtxtEarnMonths.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtEarnMonths.StripTabsFromClipboardText = True
        Me.qtxtEarnMonths.TabIndex = 490
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(40, 232)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(126, 13)
        Me.Label7.TabIndex = 489
        Me.Label7.Text = "Earning Months:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qtxtRetStatus
        '
        Me.qtxtRetStatus.AllowNegativeNumbers = False
        Me.qtxtRetStatus.AssociateLabel = Nothing
        Me.qtxtRetStatus.AssociateLabelAutoSize = False
        Me.qtxtRetStatus.AssociateLabelHighlightOnFocus = False
        Me.qtxtRetStatus.AssociateLabelPadding = 0
        Me.qtxtRetStatus.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qtxtRetStatus.AssociateLabelText = Nothing
        Me.qtxtRetStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetStatus.ChangeBackColorOnFocus = True
        Me.qtxtRetStatus.ContentSpec = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.ANY
        Me.qtxtRetStatus.Editable = True
        Me.qtxtRetStatus.EnforceLowerCase = False
        Me.qtxtRetStatus.EnforceNormalCase = False
        Me.qtxtRetStatus.EnforceUpperCase = True
        Me.qtxtRetStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtxtRetStatus.HasAssociateLabel = False
        Me.qtxtRetStatus.Location = New System.Drawing.Point(386, 229)
        Me.qtxtRetStatus.MaxLength = 1
        Me.qtxtRetStatus.MoneyPrecision = 2
        Me.qtxtRetStatus.Name = "qtxtRetStatus"
        Me.qtxtRetStatus.Size = New System.Drawing.Size(15, 21)
        Me.qtxtRetStatus.StripTabsAndNewlinesFromClipboardText = True
        Me.qtxtRetStatus.StripTabsFromClipboardText = True
        Me.qtxtRetStatus.TabIndex = 491
        Me.qtxtRetStatus.Tag = "SEX     "
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel2.Location = New System.Drawing.Point(322, 233)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(60, 13)
        Me.TeltanorLabel2.TabIndex = 492
        Me.TeltanorLabel2.Tag = "SEX     "
        Me.TeltanorLabel2.Text = "Ret Status:"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'qtxtRetPersCaseStatus
        '
        Me.qtxtRetPersCaseStatus.AllowNegativeNumbers = False
        Me.qtxtRetPersCaseStatus.AssociateLabel = Nothing
        Me.qtxtRetPersCaseStatus.AssociateLabelAutoSize = False
        Me.qtxtRetPersCaseStatus.AssociateLabelHighlightOnFocus = False
        Me.qtxtRetPersCaseStatus.AssociateLabelPadding = 0
        Me.qtxtRetPersCaseStatus.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qtxtRetPersCaseStatus.AssociateLabelText = Nothing
        Me.qtxtRetPersCaseStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetPersCaseStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetPersCaseStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetPersCaseStatus.ChangeBackColorOnFocus = True
        Me.qtxtRetPersCaseStatus.ContentSpec = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.ANY
        Me.qtxtRetPersCaseStatus.Editable = True
        Me.qtxtRetPersCaseStatus.EnforceLowerCase = False
        Me.qtxtRetPersCaseStatus.EnforceNormalCase = False
        Me.qtxtRetPersCaseStatus.EnforceUpperCase = True
        Me.qtxtRetPersCaseStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtxtRetPersCaseStatus.HasAssociateLabel = False
        Me.qtxtRetPersCaseStatus.Location = New System.Drawing.Point(386, 256)
        Me.qtxtRetPersCaseStatus.MaxLength = 1
        Me.qtxtRetPersCaseStatus.MoneyPrecision = 2
        Me.qtxtRetPersCaseStatus.Name = "qtxtRetPersCaseStatus"
        Me.qtxtRetPersCaseStatus.Size = New System.Drawing.Size(15, 21)
        Me.qtxtRetPersCaseStatus.StripTabsAndNewlinesFromClipboardText = True
        Me.qtxtRetPersCaseStatus.StripTabsFromClipboardText = True
        Me.qtxtRetPersCaseStatus.TabIndex = 493
        Me.qtxtRetPersCaseStatus.Tag = "SEX     "
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeltanorLabel3.Location = New System.Drawing.Point(269, 260)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(111, 13)
        Me.TeltanorLabel3.TabIndex = 494
        Me.TeltanorLabel3.Tag = "SEX     "
        Me.TeltanorLabel3.Text = "Ret Pers Case Status:"
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'qtxtRetAnnualBase
        '
        Me.qtxtRetAnnualBase.AllowNegativeNumbers = False
        Me.qtxtRetAnnualBase.AssociateLabel = Nothing
        Me.qtxtRetAnnualBase.AssociateLabelAutoSize = False
        Me.qtxtRetAnnualBase.AssociateLabelHighlightOnFocus = False
        Me.qtxtRetAnnualBase.AssociateLabelPadding = 0
        Me.qtxtRetAnnualBase.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qtxtRetAnnualBase.AssociateLabelText = Nothing
        Me.qtxtRetAnnualBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetAnnualBase.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetAnnualBase.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetAnnualBase.ChangeBackColorOnFocus = True
        Me.qtxtRetAnnualBase.ContentSpec = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Money_Signed
        Me.qtxtRetAnnualBase.Editable = True
        Me.qtxtRetAnnualBase.EnforceLowerCase = False
        Me.qtxtRetAnnualBase.EnforceNormalCase = False
        Me.qtxtRetAnnualBase.EnforceUpperCase = False
        Me.qtxtRetAnnualBase.HasAssociateLabel = False
        Me.qtxtRetAnnualBase.Location = New System.Drawing.Point(386, 283)
        Me.qtxtRetAnnualBase.MaxLength = 10
        Me.qtxtRetAnnualBase.MoneyPrecision = 2
        Me.qtxtRetAnnualBase.Name = "qtxtRetAnnualBase"
        Me.qtxtRetAnnualBase.Size = New System.Drawing.Size(69, 20)
        Me.qtxtRetAnnualBase.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtRetAnnualBase.StripTabsFromClipboardText = True
        Me.qtxtRetAnnualBase.TabIndex = 496
        Me.qtxtRetAnnualBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(290, 286)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 13)
        Me.Label9.TabIndex = 495
        Me.Label9.Text = "Ret Annual Base:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtbAuditDate
        '
        Me.qtbAuditDate.AllowNegativeNumbers = False
        Me.qtbAuditDate.AssociateLabel = Nothing
        Me.qtbAuditDate.AssociateLabelAutoSize = False
        Me.qtbAuditDate.AssociateLabelHighlightOnFocus = False
        Me.qtbAuditDate.AssociateLabelPadding = 0
        Me.qtbAuditDate.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qtbAuditDate.AssociateLabelText = Nothing
        Me.qtbAuditDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditDate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAuditDate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditDate.ChangeBackColorOnFocus = True
        Me.qtbAuditDate.ContentSpec = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtbAuditDate.Editable = False
        Me.qtbAuditDate.EnforceLowerCase = False
        Me.qtbAuditDate.EnforceNormalCase = False
        Me.qtbAuditDate.EnforceUpperCase = False
        Me.qtbAuditDate.HasAssociateLabel = False
        Me.qtbAuditDate.Location = New System.Drawing.Point(291, 336)
        Me.qtbAuditDate.MaxLength = 10
        Me.qtbAuditDate.MoneyPrecision = 2
        Me.qtbAuditDate.Name = "qtbAuditDate"
        Me.qtbAuditDate.ReadOnly = True
        Me.qtbAuditDate.Size = New System.Drawing.Size(164, 20)
        Me.qtbAuditDate.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbAuditDate.StripTabsFromClipboardText = True
        Me.qtbAuditDate.TabIndex = 497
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
        Me.qtbAuditID.AssociateLabelPosition = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.NotSet
        Me.qtbAuditID.AssociateLabelText = Nothing
        Me.qtbAuditID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditID.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAuditID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditID.ChangeBackColorOnFocus = True
        Me.qtbAuditID.ContentSpec = Global.TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.ANY
        Me.qtbAuditID.Editable = False
        Me.qtbAuditID.EnforceLowerCase = False
        Me.qtbAuditID.EnforceNormalCase = False
        Me.qtbAuditID.EnforceUpperCase = False
        Me.qtbAuditID.HasAssociateLabel = False
        Me.qtbAuditID.Location = New System.Drawing.Point(196, 336)
        Me.qtbAuditID.MaxLength = 4
        Me.qtbAuditID.MoneyPrecision = 2
        Me.qtbAuditID.Name = "qtbAuditID"
        Me.qtbAuditID.ReadOnly = True
        Me.qtbAuditID.Size = New System.Drawing.Size(50, 20)
        Me.qtbAuditID.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbAuditID.StripTabsFromClipboardText = True
        Me.qtbAuditID.TabIndex = 498
        Me.qtbAuditID.TabStop = False
        Me.qtbAuditID.Text = "WWWW"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(288, 320)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 499
        Me.Label6.Tag = ""
        Me.Label6.Text = "Audit Date/Time"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(193, 320)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 500
        Me.Label2.Tag = ""
        Me.Label2.Text = "Audit ID"
        '
        'frmXPIREditD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.qtbAuditDate)
        Me.Controls.Add(Me.qtbAuditID)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.qtxtRetAnnualBase)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.qtxtRetPersCaseStatus)
        Me.Controls.Add(Me.TeltanorLabel3)
        Me.Controls.Add(Me.qtxtRetStatus)
        Me.Controls.Add(Me.TeltanorLabel2)
        Me.Controls.Add(Me.qtxtEarnMonths)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.qtxtRetSpecInd)
        Me.Controls.Add(Me.TeltanorLabel6)
        Me.Controls.Add(Me.qtxtPayRate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.qdateRetEffDate)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.Controls.Add(Me.qtxtPercent)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.qtxtRetPlanCode)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.qtxtPayBasic)
        Me.Controls.Add(Me.lblGender)
        Me.Controls.Add(Me.qtxtJobStatus)
        Me.Controls.Add(Me.TeltanorLabel4)
        Me.Controls.Add(Me.qtxtJobClass)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.qdateEffDate)
        Me.Controls.Add(Me.TeltanorLabel23)
        Me.Controls.Add(Me.qtxtSeqNo)
        Me.Controls.Add(Me.lblEmployer)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.tlStrpAc)
        Me.Name = "frmXPIREditD"
        Me.Text = "frmXPIREditD"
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
    Friend WithEvents qdateEffDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents TeltanorLabel23 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtxtSeqNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblEmployer As System.Windows.Forms.Label
    Friend WithEvents qtxtJobClass As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qtxtJobStatus As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtxtPayBasic As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblGender As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtxtRetPlanCode As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents qtxtPercent As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents qdateRetEffDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtxtPayRate As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents qtxtRetSpecInd As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtxtEarnMonths As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents qtxtRetStatus As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtxtRetPersCaseStatus As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtxtRetAnnualBase As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents qtbAuditDate As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbAuditID As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
