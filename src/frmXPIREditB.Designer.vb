<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXPIREditB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXPIREditB))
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
        Me.qtxtSeqNo = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.lblEmployer = New System.Windows.Forms.Label()
        Me.qtxtJobClass = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.qdateDateTo = New QSSSystem.GUI.Controls.QSSDateTimePicker2()
        Me.QssLabel1 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.qdateDateFrom = New QSSSystem.GUI.Controls.QSSDateTimePicker2()
        Me.QssLabel23 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.qtxtEarnType = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.qtxtTransCode = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.qtxtUnits = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.qtxtPayRate = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.qtxtEarnRate = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.qtxtEarnMonths = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.qtxtRetPlanCode = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.qtxtPayBasic = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.lblGender = New QSSSystem.GUI.Controls.QSSLabel()
        Me.qtxtRetAnnualBase = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.qtxtTypeCD = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.QssLabel2 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.qtxtRetEarnedAmt = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.qtxtSessionType = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.QssLabel3 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.qtxtRetStatus = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.QssLabel4 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.qtxtSubInd = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.QssLabel5 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.qtxtRetSpecInd = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.QssLabel6 = New QSSSystem.GUI.Controls.QSSLabel()
        Me.qtxtPercent = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.qtxtSeqNo2 = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.qtbAuditDate = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.qtbAuditID = New QSSSystem.GUI.Controls.QSSTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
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
        Me.tlStrpAc.TabIndex = 2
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
        Me.ToolStrip1.TabIndex = 3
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
        'qtxtSeqNo
        '
        Me.qtxtSeqNo.AllowNegativeNumbers = False
        Me.qtxtSeqNo.AssociateLabel = Nothing
        Me.qtxtSeqNo.AssociateLabelAutoSize = False
        Me.qtxtSeqNo.AssociateLabelHighlightOnFocus = False
        Me.qtxtSeqNo.AssociateLabelPadding = 0
        Me.qtxtSeqNo.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtSeqNo.AssociateLabelText = Nothing
        Me.qtxtSeqNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtSeqNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtSeqNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtSeqNo.ChangeBackColorOnFocus = True
        Me.qtxtSeqNo.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.String
        Me.qtxtSeqNo.Editable = False
        Me.qtxtSeqNo.Enabled = False
        Me.qtxtSeqNo.EnforceLowerCase = False
        Me.qtxtSeqNo.EnforceNormalCase = False
        Me.qtxtSeqNo.EnforceUpperCase = False
        Me.qtxtSeqNo.HasAssociateLabel = False
        Me.qtxtSeqNo.Location = New System.Drawing.Point(161, 100)
        Me.qtxtSeqNo.MaxLength = 2
        Me.qtxtSeqNo.MoneyPrecision = 0
        Me.qtxtSeqNo.Name = "qtxtSeqNo"
        Me.qtxtSeqNo.ReadOnly = True
        Me.qtxtSeqNo.Size = New System.Drawing.Size(26, 20)
        Me.qtxtSeqNo.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtSeqNo.StripTabsFromClipboardText = True
        Me.qtxtSeqNo.TabIndex = 101
        '
        'lblEmployer
        '
        Me.lblEmployer.Location = New System.Drawing.Point(66, 103)
        Me.lblEmployer.Name = "lblEmployer"
        Me.lblEmployer.Size = New System.Drawing.Size(91, 13)
        Me.lblEmployer.TabIndex = 100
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
        Me.qtxtJobClass.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtJobClass.AssociateLabelText = Nothing
        Me.qtxtJobClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtJobClass.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtJobClass.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtJobClass.ChangeBackColorOnFocus = True
        Me.qtxtJobClass.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.String
        Me.qtxtJobClass.Editable = True
        Me.qtxtJobClass.EnforceLowerCase = False
        Me.qtxtJobClass.EnforceNormalCase = False
        Me.qtxtJobClass.EnforceUpperCase = False
        Me.qtxtJobClass.HasAssociateLabel = False
        Me.qtxtJobClass.Location = New System.Drawing.Point(161, 126)
        Me.qtxtJobClass.MaxLength = 6
        Me.qtxtJobClass.MoneyPrecision = 2
        Me.qtxtJobClass.Name = "qtxtJobClass"
        Me.qtxtJobClass.Size = New System.Drawing.Size(42, 20)
        Me.qtxtJobClass.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtJobClass.StripTabsFromClipboardText = True
        Me.qtxtJobClass.TabIndex = 113
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(66, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 112
        Me.Label1.Text = "Job class:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qdateDateTo
        '
        Me.qdateDateTo.AssociateLabel = Nothing
        Me.qdateDateTo.AssociateLabelAutoSize = False
        Me.qdateDateTo.AssociateLabelHighlightOnFocus = False
        Me.qdateDateTo.AssociateLabelPadding = 0
        Me.qdateDateTo.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qdateDateTo.AssociateLabelText = Nothing
        Me.qdateDateTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdateDateTo.ChangeBackColorOnFocus = True
        Me.qdateDateTo.CustomFormat = "MM/dd/yyyy"
        Me.qdateDateTo.DateOnError = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateOnErrorSpecs.ZeroDate
        Me.qdateDateTo.DateOnScreen = New Date(2008, 11, 24, 0, 0, 0, 0)
        Me.qdateDateTo.DateTimeFormat = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateTimeFormat.DateString
        Me.qdateDateTo.Editable = True
        Me.qdateDateTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdateDateTo.HasAssociateLabel = False
        Me.qdateDateTo.Location = New System.Drawing.Point(490, 126)
        Me.qdateDateTo.Name = "qdateDateTo"
        Me.qdateDateTo.Size = New System.Drawing.Size(98, 20)
        Me.qdateDateTo.Style = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDatePickerStyle.Regular
        Me.qdateDateTo.TabIndex = 447
        Me.qdateDateTo.TabStop = False
        Me.qdateDateTo.Value = New Date(2008, 11, 24, 0, 0, 0, 0)
        '
        'QssLabel1
        '
        Me.QssLabel1.AutoSize = True
        Me.QssLabel1.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel1.BorderWidth = 1.3!
        Me.QssLabel1.Location = New System.Drawing.Point(429, 130)
        Me.QssLabel1.Name = "QssLabel1"
        Me.QssLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel1.Size = New System.Drawing.Size(55, 13)
        Me.QssLabel1.TabIndex = 448
        Me.QssLabel1.Text = "End Date:"
        Me.QssLabel1.WillDrawBorder = True
        '
        'qdateDateFrom
        '
        Me.qdateDateFrom.AssociateLabel = Nothing
        Me.qdateDateFrom.AssociateLabelAutoSize = False
        Me.qdateDateFrom.AssociateLabelHighlightOnFocus = False
        Me.qdateDateFrom.AssociateLabelPadding = 0
        Me.qdateDateFrom.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qdateDateFrom.AssociateLabelText = Nothing
        Me.qdateDateFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdateDateFrom.ChangeBackColorOnFocus = True
        Me.qdateDateFrom.CustomFormat = "MM/dd/yyyy"
        Me.qdateDateFrom.DateOnError = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateOnErrorSpecs.ZeroDate
        Me.qdateDateFrom.DateOnScreen = New Date(2008, 11, 24, 0, 0, 0, 0)
        Me.qdateDateFrom.DateTimeFormat = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDateTimeFormat.DateString
        Me.qdateDateFrom.Editable = True
        Me.qdateDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdateDateFrom.HasAssociateLabel = False
        Me.qdateDateFrom.Location = New System.Drawing.Point(318, 126)
        Me.qdateDateFrom.Name = "qdateDateFrom"
        Me.qdateDateFrom.Size = New System.Drawing.Size(98, 20)
        Me.qdateDateFrom.Style = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSDatePickerStyle.Regular
        Me.qdateDateFrom.TabIndex = 445
        Me.qdateDateFrom.TabStop = False
        Me.qdateDateFrom.Value = New Date(2008, 11, 24, 0, 0, 0, 0)
        '
        'QssLabel23
        '
        Me.QssLabel23.AutoSize = True
        Me.QssLabel23.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel23.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel23.BorderWidth = 1.3!
        Me.QssLabel23.Location = New System.Drawing.Point(256, 130)
        Me.QssLabel23.Name = "QssLabel23"
        Me.QssLabel23.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel23.Size = New System.Drawing.Size(58, 13)
        Me.QssLabel23.TabIndex = 446
        Me.QssLabel23.Text = "Start Date:"
        Me.QssLabel23.WillDrawBorder = True
        '
        'qtxtEarnType
        '
        Me.qtxtEarnType.AllowNegativeNumbers = False
        Me.qtxtEarnType.AssociateLabel = Nothing
        Me.qtxtEarnType.AssociateLabelAutoSize = False
        Me.qtxtEarnType.AssociateLabelHighlightOnFocus = False
        Me.qtxtEarnType.AssociateLabelPadding = 0
        Me.qtxtEarnType.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtEarnType.AssociateLabelText = Nothing
        Me.qtxtEarnType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtEarnType.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtEarnType.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEarnType.ChangeBackColorOnFocus = True
        Me.qtxtEarnType.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.String
        Me.qtxtEarnType.Editable = True
        Me.qtxtEarnType.EnforceLowerCase = False
        Me.qtxtEarnType.EnforceNormalCase = False
        Me.qtxtEarnType.EnforceUpperCase = True
        Me.qtxtEarnType.HasAssociateLabel = False
        Me.qtxtEarnType.Location = New System.Drawing.Point(161, 152)
        Me.qtxtEarnType.MaxLength = 4
        Me.qtxtEarnType.MoneyPrecision = 2
        Me.qtxtEarnType.Name = "qtxtEarnType"
        Me.qtxtEarnType.Size = New System.Drawing.Size(42, 20)
        Me.qtxtEarnType.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtEarnType.StripTabsFromClipboardText = True
        Me.qtxtEarnType.TabIndex = 450
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(66, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 449
        Me.Label2.Text = "Earn Type:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtxtTransCode
        '
        Me.qtxtTransCode.AllowNegativeNumbers = False
        Me.qtxtTransCode.AssociateLabel = Nothing
        Me.qtxtTransCode.AssociateLabelAutoSize = False
        Me.qtxtTransCode.AssociateLabelHighlightOnFocus = False
        Me.qtxtTransCode.AssociateLabelPadding = 0
        Me.qtxtTransCode.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtTransCode.AssociateLabelText = Nothing
        Me.qtxtTransCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtTransCode.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtTransCode.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtTransCode.ChangeBackColorOnFocus = True
        Me.qtxtTransCode.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.String
        Me.qtxtTransCode.Editable = True
        Me.qtxtTransCode.EnforceLowerCase = False
        Me.qtxtTransCode.EnforceNormalCase = False
        Me.qtxtTransCode.EnforceUpperCase = True
        Me.qtxtTransCode.HasAssociateLabel = False
        Me.qtxtTransCode.Location = New System.Drawing.Point(562, 155)
        Me.qtxtTransCode.MaxLength = 2
        Me.qtxtTransCode.MoneyPrecision = 0
        Me.qtxtTransCode.Name = "qtxtTransCode"
        Me.qtxtTransCode.Size = New System.Drawing.Size(26, 20)
        Me.qtxtTransCode.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtTransCode.StripTabsFromClipboardText = True
        Me.qtxtTransCode.TabIndex = 452
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(432, 158)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 13)
        Me.Label3.TabIndex = 451
        Me.Label3.Text = "Earnted Trans Code:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qtxtUnits
        '
        Me.qtxtUnits.AllowNegativeNumbers = False
        Me.qtxtUnits.AssociateLabel = Nothing
        Me.qtxtUnits.AssociateLabelAutoSize = False
        Me.qtxtUnits.AssociateLabelHighlightOnFocus = False
        Me.qtxtUnits.AssociateLabelPadding = 0
        Me.qtxtUnits.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtUnits.AssociateLabelText = Nothing
        Me.qtxtUnits.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtUnits.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtUnits.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtUnits.ChangeBackColorOnFocus = True
        Me.qtxtUnits.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Num_money
        Me.qtxtUnits.Editable = True
        Me.qtxtUnits.EnforceLowerCase = False
        Me.qtxtUnits.EnforceNormalCase = False
        Me.qtxtUnits.EnforceUpperCase = False
        Me.qtxtUnits.HasAssociateLabel = False
        Me.qtxtUnits.Location = New System.Drawing.Point(161, 178)
        Me.qtxtUnits.MaxLength = 8
        Me.qtxtUnits.MoneyPrecision = 2
        Me.qtxtUnits.Name = "qtxtUnits"
        Me.qtxtUnits.Size = New System.Drawing.Size(69, 20)
        Me.qtxtUnits.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtUnits.StripTabsFromClipboardText = True
        Me.qtxtUnits.TabIndex = 454
        Me.qtxtUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(66, 181)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 453
        Me.Label4.Text = "Units:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtxtPayRate
        '
        Me.qtxtPayRate.AllowNegativeNumbers = False
        Me.qtxtPayRate.AssociateLabel = Nothing
        Me.qtxtPayRate.AssociateLabelAutoSize = False
        Me.qtxtPayRate.AssociateLabelHighlightOnFocus = False
        Me.qtxtPayRate.AssociateLabelPadding = 0
        Me.qtxtPayRate.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtPayRate.AssociateLabelText = Nothing
        Me.qtxtPayRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPayRate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPayRate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPayRate.ChangeBackColorOnFocus = True
        Me.qtxtPayRate.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Num_money
        Me.qtxtPayRate.Editable = True
        Me.qtxtPayRate.EnforceLowerCase = False
        Me.qtxtPayRate.EnforceNormalCase = False
        Me.qtxtPayRate.EnforceUpperCase = False
        Me.qtxtPayRate.HasAssociateLabel = False
        Me.qtxtPayRate.Location = New System.Drawing.Point(318, 178)
        Me.qtxtPayRate.MaxLength = 10
        Me.qtxtPayRate.MoneyPrecision = 2
        Me.qtxtPayRate.Name = "qtxtPayRate"
        Me.qtxtPayRate.Size = New System.Drawing.Size(69, 20)
        Me.qtxtPayRate.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPayRate.StripTabsFromClipboardText = True
        Me.qtxtPayRate.TabIndex = 456
        Me.qtxtPayRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(249, 181)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 455
        Me.Label5.Text = "Pay Rate:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtxtEarnRate
        '
        Me.qtxtEarnRate.AllowNegativeNumbers = False
        Me.qtxtEarnRate.AssociateLabel = Nothing
        Me.qtxtEarnRate.AssociateLabelAutoSize = False
        Me.qtxtEarnRate.AssociateLabelHighlightOnFocus = False
        Me.qtxtEarnRate.AssociateLabelPadding = 0
        Me.qtxtEarnRate.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtEarnRate.AssociateLabelText = Nothing
        Me.qtxtEarnRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtEarnRate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtEarnRate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEarnRate.ChangeBackColorOnFocus = True
        Me.qtxtEarnRate.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Num_money
        Me.qtxtEarnRate.Editable = True
        Me.qtxtEarnRate.EnforceLowerCase = False
        Me.qtxtEarnRate.EnforceNormalCase = False
        Me.qtxtEarnRate.EnforceUpperCase = False
        Me.qtxtEarnRate.HasAssociateLabel = False
        Me.qtxtEarnRate.Location = New System.Drawing.Point(519, 178)
        Me.qtxtEarnRate.MaxLength = 10
        Me.qtxtEarnRate.MoneyPrecision = 2
        Me.qtxtEarnRate.Name = "qtxtEarnRate"
        Me.qtxtEarnRate.Size = New System.Drawing.Size(69, 20)
        Me.qtxtEarnRate.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtEarnRate.StripTabsFromClipboardText = True
        Me.qtxtEarnRate.TabIndex = 458
        Me.qtxtEarnRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(423, 181)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 457
        Me.Label6.Text = "Earned Rate:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtxtEarnMonths
        '
        Me.qtxtEarnMonths.AllowNegativeNumbers = False
        Me.qtxtEarnMonths.AssociateLabel = Nothing
        Me.qtxtEarnMonths.AssociateLabelAutoSize = False
        Me.qtxtEarnMonths.AssociateLabelHighlightOnFocus = False
        Me.qtxtEarnMonths.AssociateLabelPadding = 0
        Me.qtxtEarnMonths.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtEarnMonths.AssociateLabelText = Nothing
        Me.qtxtEarnMonths.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtEarnMonths.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtEarnMonths.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtEarnMonths.ChangeBackColorOnFocus = True
        Me.qtxtEarnMonths.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.String
        Me.qtxtEarnMonths.Editable = True
        Me.qtxtEarnMonths.EnforceLowerCase = False
        Me.qtxtEarnMonths.EnforceNormalCase = False
        Me.qtxtEarnMonths.EnforceUpperCase = False
        Me.qtxtEarnMonths.HasAssociateLabel = False
        Me.qtxtEarnMonths.Location = New System.Drawing.Point(161, 217)
        Me.qtxtEarnMonths.MaxLength = 2
        Me.qtxtEarnMonths.MoneyPrecision = 0
        Me.qtxtEarnMonths.Name = "qtxtEarnMonths"
        Me.qtxtEarnMonths.Size = New System.Drawing.Size(26, 20)
        Me.qtxtEarnMonths.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtEarnMonths.StripTabsFromClipboardText = True
        Me.qtxtEarnMonths.TabIndex = 460
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(31, 220)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(126, 13)
        Me.Label7.TabIndex = 459
        Me.Label7.Text = "Earning Months:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qtxtRetPlanCode
        '
        Me.qtxtRetPlanCode.AllowNegativeNumbers = False
        Me.qtxtRetPlanCode.AssociateLabel = Nothing
        Me.qtxtRetPlanCode.AssociateLabelAutoSize = False
        Me.qtxtRetPlanCode.AssociateLabelHighlightOnFocus = False
        Me.qtxtRetPlanCode.AssociateLabelPadding = 0
        Me.qtxtRetPlanCode.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtRetPlanCode.AssociateLabelText = Nothing
        Me.qtxtRetPlanCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetPlanCode.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetPlanCode.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetPlanCode.ChangeBackColorOnFocus = True
        Me.qtxtRetPlanCode.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.String
        Me.qtxtRetPlanCode.Editable = True
        Me.qtxtRetPlanCode.EnforceLowerCase = False
        Me.qtxtRetPlanCode.EnforceNormalCase = False
        Me.qtxtRetPlanCode.EnforceUpperCase = True
        Me.qtxtRetPlanCode.HasAssociateLabel = False
        Me.qtxtRetPlanCode.Location = New System.Drawing.Point(361, 217)
        Me.qtxtRetPlanCode.MaxLength = 2
        Me.qtxtRetPlanCode.MoneyPrecision = 0
        Me.qtxtRetPlanCode.Name = "qtxtRetPlanCode"
        Me.qtxtRetPlanCode.Size = New System.Drawing.Size(26, 20)
        Me.qtxtRetPlanCode.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtRetPlanCode.StripTabsFromClipboardText = True
        Me.qtxtRetPlanCode.TabIndex = 462
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(231, 220)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(126, 13)
        Me.Label8.TabIndex = 461
        Me.Label8.Text = "Ret Plan Code:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qtxtPayBasic
        '
        Me.qtxtPayBasic.AllowNegativeNumbers = False
        Me.qtxtPayBasic.AssociateLabel = Nothing
        Me.qtxtPayBasic.AssociateLabelAutoSize = False
        Me.qtxtPayBasic.AssociateLabelHighlightOnFocus = False
        Me.qtxtPayBasic.AssociateLabelPadding = 0
        Me.qtxtPayBasic.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtPayBasic.AssociateLabelText = Nothing
        Me.qtxtPayBasic.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPayBasic.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPayBasic.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPayBasic.ChangeBackColorOnFocus = True
        Me.qtxtPayBasic.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.String
        Me.qtxtPayBasic.Editable = True
        Me.qtxtPayBasic.EnforceLowerCase = False
        Me.qtxtPayBasic.EnforceNormalCase = False
        Me.qtxtPayBasic.EnforceUpperCase = True
        Me.qtxtPayBasic.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtxtPayBasic.HasAssociateLabel = False
        Me.qtxtPayBasic.Location = New System.Drawing.Point(161, 243)
        Me.qtxtPayBasic.MaxLength = 1
        Me.qtxtPayBasic.MoneyPrecision = 2
        Me.qtxtPayBasic.Name = "qtxtPayBasic"
        Me.qtxtPayBasic.Size = New System.Drawing.Size(15, 21)
        Me.qtxtPayBasic.StripTabsAndNewlinesFromClipboardText = True
        Me.qtxtPayBasic.StripTabsFromClipboardText = True
        Me.qtxtPayBasic.TabIndex = 463
        Me.qtxtPayBasic.Tag = "SEX     "
        '
        'lblGender
        '
        Me.lblGender.AutoSize = True
        Me.lblGender.BorderColor = System.Drawing.Color.Blue
        Me.lblGender.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.lblGender.BorderWidth = 1.3!
        Me.lblGender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGender.Location = New System.Drawing.Point(100, 246)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.OnFocusForeColor = System.Drawing.Color.Blue
        Me.lblGender.Size = New System.Drawing.Size(56, 13)
        Me.lblGender.TabIndex = 464
        Me.lblGender.Tag = "SEX     "
        Me.lblGender.Text = "Pay Basis:"
        Me.lblGender.WillDrawBorder = True
        '
        'qtxtRetAnnualBase
        '
        Me.qtxtRetAnnualBase.AllowNegativeNumbers = False
        Me.qtxtRetAnnualBase.AssociateLabel = Nothing
        Me.qtxtRetAnnualBase.AssociateLabelAutoSize = False
        Me.qtxtRetAnnualBase.AssociateLabelHighlightOnFocus = False
        Me.qtxtRetAnnualBase.AssociateLabelPadding = 0
        Me.qtxtRetAnnualBase.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtRetAnnualBase.AssociateLabelText = Nothing
        Me.qtxtRetAnnualBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetAnnualBase.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetAnnualBase.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetAnnualBase.ChangeBackColorOnFocus = True
        Me.qtxtRetAnnualBase.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Num_money
        Me.qtxtRetAnnualBase.Editable = True
        Me.qtxtRetAnnualBase.EnforceLowerCase = False
        Me.qtxtRetAnnualBase.EnforceNormalCase = False
        Me.qtxtRetAnnualBase.EnforceUpperCase = False
        Me.qtxtRetAnnualBase.HasAssociateLabel = False
        Me.qtxtRetAnnualBase.Location = New System.Drawing.Point(361, 243)
        Me.qtxtRetAnnualBase.MaxLength = 14
        Me.qtxtRetAnnualBase.MoneyPrecision = 2
        Me.qtxtRetAnnualBase.Name = "qtxtRetAnnualBase"
        Me.qtxtRetAnnualBase.Size = New System.Drawing.Size(69, 20)
        Me.qtxtRetAnnualBase.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtRetAnnualBase.StripTabsFromClipboardText = True
        Me.qtxtRetAnnualBase.TabIndex = 466
        Me.qtxtRetAnnualBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(265, 246)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 13)
        Me.Label9.TabIndex = 465
        Me.Label9.Text = "Ret Annual Base:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtxtTypeCD
        '
        Me.qtxtTypeCD.AllowNegativeNumbers = False
        Me.qtxtTypeCD.AssociateLabel = Nothing
        Me.qtxtTypeCD.AssociateLabelAutoSize = False
        Me.qtxtTypeCD.AssociateLabelHighlightOnFocus = False
        Me.qtxtTypeCD.AssociateLabelPadding = 0
        Me.qtxtTypeCD.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtTypeCD.AssociateLabelText = Nothing
        Me.qtxtTypeCD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtTypeCD.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtTypeCD.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtTypeCD.ChangeBackColorOnFocus = True
        Me.qtxtTypeCD.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.String
        Me.qtxtTypeCD.Editable = True
        Me.qtxtTypeCD.EnforceLowerCase = False
        Me.qtxtTypeCD.EnforceNormalCase = False
        Me.qtxtTypeCD.EnforceUpperCase = True
        Me.qtxtTypeCD.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtxtTypeCD.HasAssociateLabel = False
        Me.qtxtTypeCD.Location = New System.Drawing.Point(161, 270)
        Me.qtxtTypeCD.MaxLength = 1
        Me.qtxtTypeCD.MoneyPrecision = 2
        Me.qtxtTypeCD.Name = "qtxtTypeCD"
        Me.qtxtTypeCD.Size = New System.Drawing.Size(15, 21)
        Me.qtxtTypeCD.StripTabsAndNewlinesFromClipboardText = True
        Me.qtxtTypeCD.StripTabsFromClipboardText = True
        Me.qtxtTypeCD.TabIndex = 467
        Me.qtxtTypeCD.Tag = "SEX     "
        '
        'QssLabel2
        '
        Me.QssLabel2.AutoSize = True
        Me.QssLabel2.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel2.BorderWidth = 1.3!
        Me.QssLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QssLabel2.Location = New System.Drawing.Point(105, 274)
        Me.QssLabel2.Name = "QssLabel2"
        Me.QssLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel2.Size = New System.Drawing.Size(52, 13)
        Me.QssLabel2.TabIndex = 468
        Me.QssLabel2.Tag = "SEX     "
        Me.QssLabel2.Text = "Type CD:"
        Me.QssLabel2.WillDrawBorder = True
        '
        'qtxtRetEarnedAmt
        '
        Me.qtxtRetEarnedAmt.AllowNegativeNumbers = False
        Me.qtxtRetEarnedAmt.AssociateLabel = Nothing
        Me.qtxtRetEarnedAmt.AssociateLabelAutoSize = False
        Me.qtxtRetEarnedAmt.AssociateLabelHighlightOnFocus = False
        Me.qtxtRetEarnedAmt.AssociateLabelPadding = 0
        Me.qtxtRetEarnedAmt.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtRetEarnedAmt.AssociateLabelText = Nothing
        Me.qtxtRetEarnedAmt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetEarnedAmt.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetEarnedAmt.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetEarnedAmt.ChangeBackColorOnFocus = True
        Me.qtxtRetEarnedAmt.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Num_money
        Me.qtxtRetEarnedAmt.Editable = True
        Me.qtxtRetEarnedAmt.EnforceLowerCase = False
        Me.qtxtRetEarnedAmt.EnforceNormalCase = False
        Me.qtxtRetEarnedAmt.EnforceUpperCase = False
        Me.qtxtRetEarnedAmt.HasAssociateLabel = False
        Me.qtxtRetEarnedAmt.Location = New System.Drawing.Point(361, 267)
        Me.qtxtRetEarnedAmt.MaxLength = 10
        Me.qtxtRetEarnedAmt.MoneyPrecision = 2
        Me.qtxtRetEarnedAmt.Name = "qtxtRetEarnedAmt"
        Me.qtxtRetEarnedAmt.Size = New System.Drawing.Size(69, 20)
        Me.qtxtRetEarnedAmt.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtRetEarnedAmt.StripTabsFromClipboardText = True
        Me.qtxtRetEarnedAmt.TabIndex = 470
        Me.qtxtRetEarnedAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(265, 270)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 13)
        Me.Label10.TabIndex = 469
        Me.Label10.Text = "Ret Earned Amt:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtxtSessionType
        '
        Me.qtxtSessionType.AllowNegativeNumbers = False
        Me.qtxtSessionType.AssociateLabel = Nothing
        Me.qtxtSessionType.AssociateLabelAutoSize = False
        Me.qtxtSessionType.AssociateLabelHighlightOnFocus = False
        Me.qtxtSessionType.AssociateLabelPadding = 0
        Me.qtxtSessionType.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtSessionType.AssociateLabelText = Nothing
        Me.qtxtSessionType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtSessionType.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtSessionType.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtSessionType.ChangeBackColorOnFocus = True
        Me.qtxtSessionType.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.String
        Me.qtxtSessionType.Editable = True
        Me.qtxtSessionType.EnforceLowerCase = False
        Me.qtxtSessionType.EnforceNormalCase = False
        Me.qtxtSessionType.EnforceUpperCase = True
        Me.qtxtSessionType.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtxtSessionType.HasAssociateLabel = False
        Me.qtxtSessionType.Location = New System.Drawing.Point(161, 297)
        Me.qtxtSessionType.MaxLength = 1
        Me.qtxtSessionType.MoneyPrecision = 2
        Me.qtxtSessionType.Name = "qtxtSessionType"
        Me.qtxtSessionType.Size = New System.Drawing.Size(15, 21)
        Me.qtxtSessionType.StripTabsAndNewlinesFromClipboardText = True
        Me.qtxtSessionType.StripTabsFromClipboardText = True
        Me.qtxtSessionType.TabIndex = 471
        Me.qtxtSessionType.Tag = "SEX     "
        '
        'QssLabel3
        '
        Me.QssLabel3.AutoSize = True
        Me.QssLabel3.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel3.BorderWidth = 1.3!
        Me.QssLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QssLabel3.Location = New System.Drawing.Point(83, 301)
        Me.QssLabel3.Name = "QssLabel3"
        Me.QssLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel3.Size = New System.Drawing.Size(74, 13)
        Me.QssLabel3.TabIndex = 472
        Me.QssLabel3.Tag = "SEX     "
        Me.QssLabel3.Text = "Session Type:"
        Me.QssLabel3.WillDrawBorder = True
        '
        'qtxtRetStatus
        '
        Me.qtxtRetStatus.AllowNegativeNumbers = False
        Me.qtxtRetStatus.AssociateLabel = Nothing
        Me.qtxtRetStatus.AssociateLabelAutoSize = False
        Me.qtxtRetStatus.AssociateLabelHighlightOnFocus = False
        Me.qtxtRetStatus.AssociateLabelPadding = 0
        Me.qtxtRetStatus.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtRetStatus.AssociateLabelText = Nothing
        Me.qtxtRetStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetStatus.ChangeBackColorOnFocus = True
        Me.qtxtRetStatus.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.String
        Me.qtxtRetStatus.Editable = True
        Me.qtxtRetStatus.EnforceLowerCase = False
        Me.qtxtRetStatus.EnforceNormalCase = False
        Me.qtxtRetStatus.EnforceUpperCase = True
        Me.qtxtRetStatus.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtxtRetStatus.HasAssociateLabel = False
        Me.qtxtRetStatus.Location = New System.Drawing.Point(361, 293)
        Me.qtxtRetStatus.MaxLength = 1
        Me.qtxtRetStatus.MoneyPrecision = 2
        Me.qtxtRetStatus.Name = "qtxtRetStatus"
        Me.qtxtRetStatus.Size = New System.Drawing.Size(15, 21)
        Me.qtxtRetStatus.StripTabsAndNewlinesFromClipboardText = True
        Me.qtxtRetStatus.StripTabsFromClipboardText = True
        Me.qtxtRetStatus.TabIndex = 473
        Me.qtxtRetStatus.Tag = "SEX     "
        '
        'QssLabel4
        '
        Me.QssLabel4.AutoSize = True
        Me.QssLabel4.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel4.BorderWidth = 1.3!
        Me.QssLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QssLabel4.Location = New System.Drawing.Point(297, 297)
        Me.QssLabel4.Name = "QssLabel4"
        Me.QssLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel4.Size = New System.Drawing.Size(60, 13)
        Me.QssLabel4.TabIndex = 474
        Me.QssLabel4.Tag = "SEX     "
        Me.QssLabel4.Text = "Ret Status:"
        Me.QssLabel4.WillDrawBorder = True
        '
        'qtxtSubInd
        '
        Me.qtxtSubInd.AllowNegativeNumbers = False
        Me.qtxtSubInd.AssociateLabel = Nothing
        Me.qtxtSubInd.AssociateLabelAutoSize = False
        Me.qtxtSubInd.AssociateLabelHighlightOnFocus = False
        Me.qtxtSubInd.AssociateLabelPadding = 0
        Me.qtxtSubInd.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtSubInd.AssociateLabelText = Nothing
        Me.qtxtSubInd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtSubInd.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtSubInd.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtSubInd.ChangeBackColorOnFocus = True
        Me.qtxtSubInd.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.String
        Me.qtxtSubInd.Editable = True
        Me.qtxtSubInd.EnforceLowerCase = False
        Me.qtxtSubInd.EnforceNormalCase = False
        Me.qtxtSubInd.EnforceUpperCase = True
        Me.qtxtSubInd.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtxtSubInd.HasAssociateLabel = False
        Me.qtxtSubInd.Location = New System.Drawing.Point(161, 324)
        Me.qtxtSubInd.MaxLength = 1
        Me.qtxtSubInd.MoneyPrecision = 2
        Me.qtxtSubInd.Name = "qtxtSubInd"
        Me.qtxtSubInd.Size = New System.Drawing.Size(15, 21)
        Me.qtxtSubInd.StripTabsAndNewlinesFromClipboardText = True
        Me.qtxtSubInd.StripTabsFromClipboardText = True
        Me.qtxtSubInd.TabIndex = 475
        Me.qtxtSubInd.Tag = "SEX     "
        '
        'QssLabel5
        '
        Me.QssLabel5.AutoSize = True
        Me.QssLabel5.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel5.BorderWidth = 1.3!
        Me.QssLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QssLabel5.Location = New System.Drawing.Point(110, 328)
        Me.QssLabel5.Name = "QssLabel5"
        Me.QssLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel5.Size = New System.Drawing.Size(47, 13)
        Me.QssLabel5.TabIndex = 476
        Me.QssLabel5.Tag = "SEX     "
        Me.QssLabel5.Text = "Sub Ind:"
        Me.QssLabel5.WillDrawBorder = True
        '
        'qtxtRetSpecInd
        '
        Me.qtxtRetSpecInd.AllowNegativeNumbers = False
        Me.qtxtRetSpecInd.AssociateLabel = Nothing
        Me.qtxtRetSpecInd.AssociateLabelAutoSize = False
        Me.qtxtRetSpecInd.AssociateLabelHighlightOnFocus = False
        Me.qtxtRetSpecInd.AssociateLabelPadding = 0
        Me.qtxtRetSpecInd.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtRetSpecInd.AssociateLabelText = Nothing
        Me.qtxtRetSpecInd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetSpecInd.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtRetSpecInd.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtRetSpecInd.ChangeBackColorOnFocus = True
        Me.qtxtRetSpecInd.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.String
        Me.qtxtRetSpecInd.Editable = True
        Me.qtxtRetSpecInd.EnforceLowerCase = False
        Me.qtxtRetSpecInd.EnforceNormalCase = False
        Me.qtxtRetSpecInd.EnforceUpperCase = True
        Me.qtxtRetSpecInd.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qtxtRetSpecInd.HasAssociateLabel = False
        Me.qtxtRetSpecInd.Location = New System.Drawing.Point(361, 320)
        Me.qtxtRetSpecInd.MaxLength = 1
        Me.qtxtRetSpecInd.MoneyPrecision = 2
        Me.qtxtRetSpecInd.Name = "qtxtRetSpecInd"
        Me.qtxtRetSpecInd.Size = New System.Drawing.Size(15, 21)
        Me.qtxtRetSpecInd.StripTabsAndNewlinesFromClipboardText = True
        Me.qtxtRetSpecInd.StripTabsFromClipboardText = True
        Me.qtxtRetSpecInd.TabIndex = 477
        Me.qtxtRetSpecInd.Tag = "SEX     "
        '
        'QssLabel6
        '
        Me.QssLabel6.AutoSize = True
        Me.QssLabel6.BorderColor = System.Drawing.Color.Blue
        Me.QssLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.QssLabel6.BorderWidth = 1.3!
        Me.QssLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QssLabel6.Location = New System.Drawing.Point(282, 324)
        Me.QssLabel6.Name = "QssLabel6"
        Me.QssLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.QssLabel6.Size = New System.Drawing.Size(73, 13)
        Me.QssLabel6.TabIndex = 478
        Me.QssLabel6.Tag = "SEX     "
        Me.QssLabel6.Text = "Ret Spec Ind:"
        Me.QssLabel6.WillDrawBorder = True
        '
        'qtxtPercent
        '
        Me.qtxtPercent.AllowNegativeNumbers = False
        Me.qtxtPercent.AssociateLabel = Nothing
        Me.qtxtPercent.AssociateLabelAutoSize = False
        Me.qtxtPercent.AssociateLabelHighlightOnFocus = False
        Me.qtxtPercent.AssociateLabelPadding = 0
        Me.qtxtPercent.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtPercent.AssociateLabelText = Nothing
        Me.qtxtPercent.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPercent.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPercent.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPercent.ChangeBackColorOnFocus = True
        Me.qtxtPercent.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Num_money
        Me.qtxtPercent.Editable = True
        Me.qtxtPercent.EnforceLowerCase = False
        Me.qtxtPercent.EnforceNormalCase = False
        Me.qtxtPercent.EnforceUpperCase = False
        Me.qtxtPercent.HasAssociateLabel = False
        Me.qtxtPercent.Location = New System.Drawing.Point(161, 351)
        Me.qtxtPercent.MaxLength = 10
        Me.qtxtPercent.MoneyPrecision = 2
        Me.qtxtPercent.Name = "qtxtPercent"
        Me.qtxtPercent.Size = New System.Drawing.Size(69, 20)
        Me.qtxtPercent.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPercent.StripTabsFromClipboardText = True
        Me.qtxtPercent.TabIndex = 480
        Me.qtxtPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(65, 354)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 13)
        Me.Label11.TabIndex = 479
        Me.Label11.Text = "Percent:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtxtSeqNo2
        '
        Me.qtxtSeqNo2.AllowNegativeNumbers = False
        Me.qtxtSeqNo2.AssociateLabel = Nothing
        Me.qtxtSeqNo2.AssociateLabelAutoSize = False
        Me.qtxtSeqNo2.AssociateLabelHighlightOnFocus = False
        Me.qtxtSeqNo2.AssociateLabelPadding = 0
        Me.qtxtSeqNo2.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtxtSeqNo2.AssociateLabelText = Nothing
        Me.qtxtSeqNo2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtSeqNo2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtSeqNo2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtSeqNo2.ChangeBackColorOnFocus = True
        Me.qtxtSeqNo2.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.String
        Me.qtxtSeqNo2.Editable = False
        Me.qtxtSeqNo2.Enabled = False
        Me.qtxtSeqNo2.EnforceLowerCase = False
        Me.qtxtSeqNo2.EnforceNormalCase = False
        Me.qtxtSeqNo2.EnforceUpperCase = False
        Me.qtxtSeqNo2.HasAssociateLabel = False
        Me.qtxtSeqNo2.Location = New System.Drawing.Point(361, 347)
        Me.qtxtSeqNo2.MaxLength = 2
        Me.qtxtSeqNo2.MoneyPrecision = 0
        Me.qtxtSeqNo2.Name = "qtxtSeqNo2"
        Me.qtxtSeqNo2.ReadOnly = True
        Me.qtxtSeqNo2.Size = New System.Drawing.Size(26, 20)
        Me.qtxtSeqNo2.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtSeqNo2.StripTabsFromClipboardText = True
        Me.qtxtSeqNo2.TabIndex = 482
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(266, 350)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(91, 13)
        Me.Label12.TabIndex = 481
        Me.Label12.Text = "Seq No2:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qtbAuditDate
        '
        Me.qtbAuditDate.AllowNegativeNumbers = False
        Me.qtbAuditDate.AssociateLabel = Nothing
        Me.qtbAuditDate.AssociateLabelAutoSize = False
        Me.qtbAuditDate.AssociateLabelHighlightOnFocus = False
        Me.qtbAuditDate.AssociateLabelPadding = 0
        Me.qtbAuditDate.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtbAuditDate.AssociateLabelText = Nothing
        Me.qtbAuditDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditDate.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAuditDate.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditDate.ChangeBackColorOnFocus = True
        Me.qtbAuditDate.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.Num_date
        Me.qtbAuditDate.Editable = False
        Me.qtbAuditDate.EnforceLowerCase = False
        Me.qtbAuditDate.EnforceNormalCase = False
        Me.qtbAuditDate.EnforceUpperCase = False
        Me.qtbAuditDate.HasAssociateLabel = False
        Me.qtbAuditDate.Location = New System.Drawing.Point(321, 406)
        Me.qtbAuditDate.MaxLength = 10
        Me.qtbAuditDate.MoneyPrecision = 2
        Me.qtbAuditDate.Name = "qtbAuditDate"
        Me.qtbAuditDate.ReadOnly = True
        Me.qtbAuditDate.Size = New System.Drawing.Size(164, 20)
        Me.qtbAuditDate.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbAuditDate.StripTabsFromClipboardText = True
        Me.qtbAuditDate.TabIndex = 483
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
        Me.qtbAuditID.AssociateLabelPosition = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSCaptionlabelPosition.TopLeft
        Me.qtbAuditID.AssociateLabelText = Nothing
        Me.qtbAuditID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditID.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbAuditID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbAuditID.ChangeBackColorOnFocus = True
        Me.qtbAuditID.ContentSpec = Global.QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSTextSpec.String
        Me.qtbAuditID.Editable = False
        Me.qtbAuditID.EnforceLowerCase = False
        Me.qtbAuditID.EnforceNormalCase = False
        Me.qtbAuditID.EnforceUpperCase = False
        Me.qtbAuditID.HasAssociateLabel = False
        Me.qtbAuditID.Location = New System.Drawing.Point(226, 406)
        Me.qtbAuditID.MaxLength = 4
        Me.qtbAuditID.MoneyPrecision = 2
        Me.qtbAuditID.Name = "qtbAuditID"
        Me.qtbAuditID.ReadOnly = True
        Me.qtbAuditID.Size = New System.Drawing.Size(50, 20)
        Me.qtbAuditID.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbAuditID.StripTabsFromClipboardText = True
        Me.qtbAuditID.TabIndex = 484
        Me.qtbAuditID.TabStop = False
        Me.qtbAuditID.Text = "WWWW"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(318, 390)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(85, 13)
        Me.Label13.TabIndex = 485
        Me.Label13.Tag = ""
        Me.Label13.Text = "Audit Date/Time"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(223, 390)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 486
        Me.Label14.Tag = ""
        Me.Label14.Text = "Audit ID"
        '
        'frmXPIREditB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.qtbAuditDate)
        Me.Controls.Add(Me.qtbAuditID)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.qtxtSeqNo2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.qtxtPercent)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.qtxtRetSpecInd)
        Me.Controls.Add(Me.QssLabel6)
        Me.Controls.Add(Me.qtxtSubInd)
        Me.Controls.Add(Me.QssLabel5)
        Me.Controls.Add(Me.qtxtRetStatus)
        Me.Controls.Add(Me.QssLabel4)
        Me.Controls.Add(Me.qtxtSessionType)
        Me.Controls.Add(Me.QssLabel3)
        Me.Controls.Add(Me.qtxtRetEarnedAmt)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.qtxtTypeCD)
        Me.Controls.Add(Me.QssLabel2)
        Me.Controls.Add(Me.qtxtRetAnnualBase)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.qtxtPayBasic)
        Me.Controls.Add(Me.lblGender)
        Me.Controls.Add(Me.qtxtRetPlanCode)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.qtxtEarnMonths)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.qtxtEarnRate)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.qtxtPayRate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.qtxtUnits)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.qtxtTransCode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.qtxtEarnType)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.qdateDateTo)
        Me.Controls.Add(Me.QssLabel1)
        Me.Controls.Add(Me.qdateDateFrom)
        Me.Controls.Add(Me.QssLabel23)
        Me.Controls.Add(Me.qtxtJobClass)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.qtxtSeqNo)
        Me.Controls.Add(Me.lblEmployer)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.tlStrpAc)
        Me.Name = "frmXPIREditB"
        Me.Text = "frmXPIREditB"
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
    Friend WithEvents qtxtSeqNo As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents lblEmployer As System.Windows.Forms.Label
    Friend WithEvents qtxtJobClass As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qdateDateTo As QSSSystem.GUI.Controls.QSSDateTimePicker2
    Friend WithEvents QssLabel1 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents qdateDateFrom As QSSSystem.GUI.Controls.QSSDateTimePicker2
    Friend WithEvents QssLabel23 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents qtxtEarnType As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents qtxtTransCode As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents qtxtUnits As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents qtxtPayRate As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents qtxtEarnRate As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents qtxtEarnMonths As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents qtxtRetPlanCode As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents qtxtPayBasic As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents lblGender As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents qtxtRetAnnualBase As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents qtxtTypeCD As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents QssLabel2 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents qtxtRetEarnedAmt As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents qtxtSessionType As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents QssLabel3 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents qtxtRetStatus As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents QssLabel4 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents qtxtSubInd As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents QssLabel5 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents qtxtRetSpecInd As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents QssLabel6 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents qtxtPercent As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents qtxtSeqNo2 As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents qtbAuditDate As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents qtbAuditID As QSSSystem.GUI.Controls.QSSTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
