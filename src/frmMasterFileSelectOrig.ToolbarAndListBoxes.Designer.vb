Partial Class frmMasterFileSelectOrig
    Inherits System.Windows.Forms.Form

    Friend WithEvents tlStrpMnItmClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlStrpBttnReturn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlStrpBttnCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlStrpBttnClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlStrpBttnSortByAlpha As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlStrpBttnSortbyDesc As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlStrpBttnPrtScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlStrpMnItmReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlStrpMnItmSortByAlpha As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlStrpMnItmSortByDesc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlStrpMnItmPrtScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlStrpMnItmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents qlstbx9 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx8 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx7 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx6 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx5 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx4 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx3 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx2 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx1 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx0 As System.Windows.Forms.ListBox
    Friend WithEvents qlstBxFrom As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx14 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx13 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx12 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx11 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx10 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx15 As System.Windows.Forms.ListBox
    Friend WithEvents qlblLevel20 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel19 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel18 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel17 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel16 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel15 As TELTANORSystem.GUI.Controls.TELTANORLabel
End Class
