Partial Class frmCARTCTL
    Inherits System.Windows.Forms.Form

    Friend WithEvents qdpPaybackStartDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qmbAmount As TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents qtbPaybacks As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents qdpLeaveAbsenceEndDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents qdpLeaveAbsenceStartDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents qgPayrollCodes As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents qcbRetSysMemberCode As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbAddRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmEditRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDeleteAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearControlFields As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbEditRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClearControlFields As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tscmEditRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmDeleteAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents qcbMR87 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbOverride As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrevious As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrevious As System.Windows.Forms.ToolStripButton

End Class
