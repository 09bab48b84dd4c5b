<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMFSCCat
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMFSCCat))
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrRotate = New System.Windows.Forms.Timer(Me.components)
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.grpGrid = New System.Windows.Forms.GroupBox()
        Me.grdMain = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.tsGrid = New System.Windows.Forms.ToolStrip()
        Me.tsbAddLine = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteLine = New System.Windows.Forms.ToolStripButton()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAddLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDeleteLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGridOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbSaveClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbGridOutput = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
        Me.grpGrid.SuspendLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsGrid.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(128, 22)
        Me.tsmClose.Text = "Close"
        Me.tsmClose.ToolTipText = "Close this Form"
        '
        'tmrRotate
        '
        Me.tmrRotate.Interval = 500
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClose})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmFile.Text = "&File"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(196, 6)
        '
        'grpGrid
        '
        Me.grpGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGrid.Controls.Add(Me.grdMain)
        Me.grpGrid.Controls.Add(Me.tsGrid)
        Me.grpGrid.Location = New System.Drawing.Point(9, 92)
        Me.grpGrid.Margin = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Name = "grpGrid"
        Me.grpGrid.Padding = New System.Windows.Forms.Padding(0)
        Me.grpGrid.Size = New System.Drawing.Size(755, 376)
        Me.grpGrid.TabIndex = 49
        Me.grpGrid.TabStop = False
        '
        'grdMain
        '
        Me.grdMain.AllowAddNew = False
        Me.grdMain.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.grdMain.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMain.AutoTabInReadOnlyCell = False
        Me.grdMain.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdMain.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMain.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.TextBox
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.DefaultCellStyle = DataGridViewCellStyle3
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
        Me.grdMain.Location = New System.Drawing.Point(3, 41)
        Me.grdMain.MultiSelect = False
        Me.grdMain.Name = "grdMain"
        Me.grdMain.Persistence = False
        Me.grdMain.PresetNewAccountClassColumnWithWildCards = False
        Me.grdMain.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMain.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdMain.RowHeight = 22
        Me.grdMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdMain.Size = New System.Drawing.Size(749, 332)
        Me.grdMain.SmartCombo = False
        Me.grdMain.TabIndex = 68
        Me.grdMain.WordWrap = True
        '
        'tsGrid
        '
        Me.tsGrid.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddLine, Me.tsbDeleteLine})
        Me.tsGrid.Location = New System.Drawing.Point(0, 13)
        Me.tsGrid.Name = "tsGrid"
        Me.tsGrid.Size = New System.Drawing.Size(755, 25)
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
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(773, 24)
        Me.mnuMain.TabIndex = 47
        Me.mnuMain.Text = "MenuStrip1"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSave, Me.tsmSaveClose, Me.ToolStripSeparator2, Me.tsmAddLine, Me.tsmDeleteLine, Me.ToolStripSeparator3, Me.mnuGridOutput, Me.tsmPrint})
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
        Me.tsmSaveClose.ShortcutKeyDisplayString = "Ctrl+F9"
        Me.tsmSaveClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmSaveClose.Size = New System.Drawing.Size(199, 22)
        Me.tsmSaveClose.Text = "Save and Close"
        Me.tsmSaveClose.ToolTipText = "Save and Close this Form"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(196, 6)
        '
        'tsmAddLine
        '
        Me.tsmAddLine.Name = "tsmAddLine"
        Me.tsmAddLine.ShortcutKeyDisplayString = ""
        Me.tsmAddLine.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.tsmAddLine.Size = New System.Drawing.Size(199, 22)
        Me.tsmAddLine.Text = "Add Line"
        Me.tsmAddLine.ToolTipText = "Save and Close this Form"
        '
        'tsmDeleteLine
        '
        Me.tsmDeleteLine.Name = "tsmDeleteLine"
        Me.tsmDeleteLine.ShortcutKeyDisplayString = ""
        Me.tsmDeleteLine.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.tsmDeleteLine.Size = New System.Drawing.Size(199, 22)
        Me.tsmDeleteLine.Text = "Delete Line"
        Me.tsmDeleteLine.ToolTipText = "Save and Close this Form"
        '
        'mnuGridOutput
        '
        Me.mnuGridOutput.Name = "mnuGridOutput"
        Me.mnuGridOutput.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.mnuGridOutput.Size = New System.Drawing.Size(199, 22)
        Me.mnuGridOutput.Text = "Grid Output"
        Me.mnuGridOutput.ToolTipText = "Grid Output"
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrint.Size = New System.Drawing.Size(199, 22)
        Me.tsmPrint.Text = "Print.."
        Me.tsmPrint.ToolTipText = "Print this Form"
        '
        'tsbSaveClose
        '
        Me.tsbSaveClose.Image = CType(resources.GetObject("tsbSaveClose.Image"), System.Drawing.Image)
        Me.tsbSaveClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveClose.Name = "tsbSaveClose"
        Me.tsbSaveClose.Size = New System.Drawing.Size(114, 28)
        Me.tsbSaveClose.Text = "Save and Close"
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
        'tsbClose
        '
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(64, 28)
        Me.tsbClose.Text = "Close"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSave, Me.tsbSaveClose, Me.tsbClose, Me.ToolStripSeparator1, Me.tsbGridOutput, Me.tsbPrintForm})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(773, 31)
        Me.ToolStrip1.TabIndex = 48
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'tmrStatus
        '
        '
        'frmMFSCCat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(773, 500)
        Me.Controls.Add(Me.grpGrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.Name = "frmMFSCCat"
        Me.Text = "frmMFSCCat"
        Me.grpGrid.ResumeLayout(False)
        Me.grpGrid.PerformLayout()
        CType(Me.grdMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsGrid.ResumeLayout(False)
        Me.tsGrid.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tsmClose As ToolStripMenuItem
    Friend WithEvents tmrRotate As Timer
    Friend WithEvents tsmFile As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents grpGrid As GroupBox
    Friend WithEvents grdMain As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents tsGrid As ToolStrip
    Friend WithEvents tsbAddLine As ToolStripButton
    Friend WithEvents tsbDeleteLine As ToolStripButton
    Friend WithEvents mnuMain As MenuStrip
    Friend WithEvents tsmOptions As ToolStripMenuItem
    Friend WithEvents tsmSave As ToolStripMenuItem
    Friend WithEvents tsmSaveClose As ToolStripMenuItem
    Friend WithEvents tsmPrint As ToolStripMenuItem
    Friend WithEvents tsbSaveClose As ToolStripButton
    Friend WithEvents tsbSave As ToolStripButton
    Friend WithEvents tsbClose As ToolStripButton
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tsbPrintForm As ToolStripButton
    Friend WithEvents tmrStatus As Timer
    Friend WithEvents mnuGridOutput As ToolStripMenuItem
    Friend WithEvents tsbGridOutput As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tsmAddLine As ToolStripMenuItem
    Friend WithEvents tsmDeleteLine As ToolStripMenuItem
End Class
