<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCARTSUB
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

    Friend WithEvents mnuMain As MenuStrip
    Friend WithEvents tsmFile As ToolStripMenuItem
    Friend WithEvents tsmClose As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents tmrStatus As Timer
    Friend WithEvents tmrRotate As Timer
    Friend WithEvents tsbSave As ToolStripButton
    Friend WithEvents tsbPrintForm As ToolStripButton
    Friend WithEvents tsbSaveClose As ToolStripButton
    Friend WithEvents tsbClose As ToolStripButton
    Friend WithEvents tsmOptions As ToolStripMenuItem
    Friend WithEvents tsmSave As ToolStripMenuItem
    Friend WithEvents tsmSaveClose As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents tsmPrint As ToolStripMenuItem
    Friend WithEvents qtxtEmpType As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtRetireName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtDistrict As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblSSNCaption As Label
    Friend WithEvents btnSSN As Button
    Friend WithEvents tsmGetRecords As ToolStripMenuItem
    Friend WithEvents tsbGetRecords As ToolStripButton
    Friend WithEvents lblRetSys As Label
    Friend WithEvents qgSubs As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents tsmDeleteRow As ToolStripMenuItem
    Friend WithEvents tsmGridOutput As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents tsbDeleteRow As ToolStripButton
    Friend WithEvents tsbGridOutput As ToolStripButton
    Friend WithEvents tsmDeleteAll As ToolStripMenuItem
    Friend WithEvents tsbDeleteAll As ToolStripButton
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents tscmEditRow As ToolStripMenuItem
    Friend WithEvents tscmAddRow As ToolStripMenuItem
    Friend WithEvents tscmDeleteRow As ToolStripMenuItem
    Friend WithEvents tscmDeleteAll As ToolStripMenuItem
    Friend WithEvents tsmFirst As ToolStripMenuItem
    Friend WithEvents tsmPrevious As ToolStripMenuItem
    Friend WithEvents tsmNext As ToolStripMenuItem
    Friend WithEvents tsmLast As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents tsbFirst As ToolStripButton
    Friend WithEvents tsbPrevious As ToolStripButton
    Friend WithEvents tsbNext As ToolStripButton
    Friend WithEvents tsbLast As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents ContextMenuStrip_MessagePanel As ContextMenuStrip
    Friend WithEvents cmsMessagePanel_Copy As ToolStripMenuItem
    Friend WithEvents cmsMessagePanel_Clear As ToolStripMenuItem
    Friend WithEvents qcboGender As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents grpTotals As GroupBox
    Friend WithEvents TeltanorLabel10 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlSubKeyCommentsLabel As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbGrossAll As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbHoursAll As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbDaysAll As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbGrossThis As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbHoursThis As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbDaysThis As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel8 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel7 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlSubKeyComments As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlOthers As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlOtherSubDists As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlOtherSubDistsTitle As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents colSequence As DataGridViewTextBoxColumn
    Friend WithEvents colDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2Column
    Friend WithEvents colRS As DataGridViewComboBoxColumn
    Friend WithEvents colAC As DataGridViewTextBoxColumn
    Friend WithEvents colRate As DataGridViewTextBoxColumn
    Friend WithEvents colRT As DataGridViewTextBoxColumn
    Friend WithEvents colUnits As DataGridViewTextBoxColumn
    Friend WithEvents colGross As DataGridViewTextBoxColumn
End Class
