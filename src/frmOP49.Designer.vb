<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOP49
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOP49))
        Me.tmrRotate = New System.Windows.Forms.Timer(Me.components)
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmFirst = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.qcbRetMastDist = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.mnuMain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrRotate
        '
        Me.tmrRotate.Interval = 500
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(430, 24)
        Me.mnuMain.TabIndex = 39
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
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSave, Me.tsmSaveClose, Me.ToolStripSeparator2, Me.tsmFirst, Me.tsmPrevious, Me.tsmNext, Me.tsmLast, Me.ToolStripSeparator3, Me.tsmPrint})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSave
        '
        Me.tsmSave.Name = "tsmSave"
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(199, 6)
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(199, 6)
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(202, 22)
        Me.tsmPrint.Text = "Print.."
        Me.tsmPrint.ToolTipText = "Print this Form"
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
        'tsbLast
        '
        Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLast.Image = CType(resources.GetObject("tsbLast.Image"), System.Drawing.Image)
        Me.tsbLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLast.Name = "tsbLast"
        Me.tsbLast.Size = New System.Drawing.Size(28, 28)
        Me.tsbLast.Text = "ToolStripButton4"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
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
        'tsbPrevious
        '
        Me.tsbPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrevious.Image = CType(resources.GetObject("tsbPrevious.Image"), System.Drawing.Image)
        Me.tsbPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrevious.Name = "tsbPrevious"
        Me.tsbPrevious.Size = New System.Drawing.Size(28, 28)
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
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbSaveClose, Me.tsbClose, Me.ToolStripSeparator1, Me.tsbFirst, Me.tsbPrevious, Me.tsbNext, Me.tsbLast, Me.ToolStripSeparator6, Me.tsbPrintForm})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(430, 31)
        Me.ToolStrip1.TabIndex = 41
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(166, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "District:"
        '
        'qcbRetMastDist
        '
        Me.qcbRetMastDist.AssociateLabel = Nothing
        Me.qcbRetMastDist.AssociateLabelAutoSize = False
        Me.qcbRetMastDist.AssociateLabelHighlightOnFocus = False
        Me.qcbRetMastDist.AssociateLabelPadding = 0
        Me.qcbRetMastDist.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbRetMastDist.AssociateLabelText = Nothing
        Me.qcbRetMastDist.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcbRetMastDist.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbRetMastDist.BackColor = System.Drawing.Color.White
        Me.qcbRetMastDist.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbRetMastDist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbRetMastDist.Editable = True
        Me.qcbRetMastDist.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbRetMastDist.FormattingEnabled = True
        Me.qcbRetMastDist.GrowOnGotFocus = False
        Me.qcbRetMastDist.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbRetMastDist.HasAssociateLabel = False
        Me.qcbRetMastDist.IsMasterFile = False
        Me.qcbRetMastDist.Location = New System.Drawing.Point(211, 124)
        Me.qcbRetMastDist.Name = "qcbRetMastDist"
        Me.qcbRetMastDist.Size = New System.Drawing.Size(54, 23)
        Me.qcbRetMastDist.TabIndex = 42
        '
        'frmOP49
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 257)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.qcbRetMastDist)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.Name = "frmOP49"
        Me.Text = "frmOP49"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tmrRotate As System.Windows.Forms.Timer
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrevious As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tmrStatus As System.Windows.Forms.Timer
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents qcbRetMastDist As TELTANORSystem.GUI.Controls.TELTANORComboBox
End Class
