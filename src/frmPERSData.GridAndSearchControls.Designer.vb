Imports TELTANORSystem.GUI.Controls

Partial Class frmPERSData
    Inherits System.Windows.Forms.Form

    Friend WithEvents TeltanorLabel2 As TELTANORLabel
    Friend WithEvents TeltanorLabel3 As TELTANORLabel
    Friend WithEvents TeltanorLabel1 As TELTANORLabel
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents qgRetTrans As TELTANORGridNET
    Friend WithEvents qlRTStatus As TELTANORLabel
    Friend WithEvents TeltanorLabel4 As TELTANORLabel
    Friend WithEvents qcboGender As TELTANORComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents qchkInactive As TELTANORCheckBox
    Friend WithEvents qlRetSys As TELTANORLabel
    Friend WithEvents tsmClearRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbClearRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents qcboMonth As TELTANORComboBox
    Friend WithEvents btnSSN As System.Windows.Forms.Button
    Friend WithEvents tsmStopSearching As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbStopSearching As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsepStopSearching As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmRestoreDefaultColumnWidths As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbRestoreDefaultColumnWidths As System.Windows.Forms.ToolStripButton
    Friend WithEvents qcboMonthID As TELTANORComboBox
    Friend WithEvents qlMonthID As TELTANORLabel
    Friend WithEvents tsmOutputGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbOutputGrid As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuImportData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbImportData As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsGrid As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbCopyRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents colRowNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSeqNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPersCoverageCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUnits As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetBaseSalary As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetPayCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetGross As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetContCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetContAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSurvBen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBoContCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBoContAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWorkSched As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colServYear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colServMonth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExtValidFlag As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colServBegDate As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
