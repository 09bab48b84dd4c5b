Partial Class frmPERSLoad
#Region "Windows Form Designer generated code "
    Friend WithEvents qtbPayHist18 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist17 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist16 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist15 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist14 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist13 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist12 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist11 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist09 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist08 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist07 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist06 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist05 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist04 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents qtArrYear As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtArrMonth As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtEarnYear As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtEarnMonth As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents lblStatus As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmRecentJobs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewJobScriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents qcboMonthID As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlMonthID As TELTANORSystem.GUI.Controls.TELTANORLabel
#End Region
End Class
