Partial Class frmCARTAI
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Friend WithEvents tsbPrevious As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents tsbDeleteAll As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsmDeleteAll As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents qchkInactive1 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents qtbEffPeriodYYFrom1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
	Friend WithEvents qtbEffPeriodMMFrom1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
	Friend WithEvents QssLabel14 As QSSSystem.GUI.Controls.QSSLabel
	Friend WithEvents QssLabel1 As QSSSystem.GUI.Controls.QSSLabel
	Friend WithEvents qtbEffPeriodMMTo1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
	Friend WithEvents qtbEffPeriodYYTo1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
	Friend WithEvents QssLabel2 As QSSSystem.GUI.Controls.QSSLabel
	Friend WithEvents qdpEffDate1 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
	Friend WithEvents qtbCovCode1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
	Friend WithEvents qtbApptID1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
	Friend WithEvents qmbRate1 As TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl
	Friend WithEvents qcbRateType1 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label12 As Label
    Friend WithEvents qdpLastDate1 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents tsbAddRow As ToolStripButton
    Friend WithEvents tsbDeleteRow As ToolStripButton
    Friend WithEvents tsmAddRow As ToolStripMenuItem
    Friend WithEvents tsmDeleteRow As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents qgDetails As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents tsbUpdateRow As ToolStripButton
    Friend WithEvents tsmUpdateRow As ToolStripMenuItem
    Friend WithEvents tsbGridOutput As ToolStripButton
    Friend WithEvents tsmGridOutput As ToolStripMenuItem
#End Region
End Class
