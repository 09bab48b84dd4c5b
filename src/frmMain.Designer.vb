<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.cmsTree = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddFavorite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemoveFavorite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveFavoriteUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveFavoriteDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveFavoriteTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveFavoriteBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowFavorites = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetHotKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNonEmployeeWindows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStatusLogging = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewStatusLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteStatusLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCallLogging = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewCallLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteCallLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.stsMain = New System.Windows.Forms.StatusStrip()
        Me.tsslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.splMain = New System.Windows.Forms.SplitContainer()
        Me.treeMain = New System.Windows.Forms.TreeView()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.lblDistrict = New System.Windows.Forms.Label()
        Me.cboDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.grdResults = New System.Windows.Forms.DataGridView()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.cboSearchBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.txtSearch = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.chkTerminated = New System.Windows.Forms.CheckBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.mnuMain.SuspendLayout()
        Me.stsMain.SuspendLayout()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuLogs, Me.mnuNonEmployeeWindows})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(984, 24)
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'mnuLogs
        '
        Me.mnuLogs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStatusLogging, Me.mnuViewStatusLog, Me.mnuDeleteStatusLog, Me.mnuCallLogging, Me.mnuViewCallLog, Me.mnuDeleteCallLog})
        Me.mnuLogs.Name = "mnuLogs"
        Me.mnuLogs.Text = "&Logs"
        '
        'mnuStatusLogging
        '
        Me.mnuStatusLogging.CheckOnClick = True
        Me.mnuStatusLogging.Name = "mnuStatusLogging"
        Me.mnuStatusLogging.Text = "Log &Status Messages"
        '
        'mnuViewStatusLog
        '
        Me.mnuViewStatusLog.Name = "mnuViewStatusLog"
        Me.mnuViewStatusLog.Text = "&View Status Log"
        '
        'mnuDeleteStatusLog
        '
        Me.mnuDeleteStatusLog.Name = "mnuDeleteStatusLog"
        Me.mnuDeleteStatusLog.Text = "&Delete Status Log"
        '
        'mnuCallLogging
        '
        Me.mnuCallLogging.CheckOnClick = True
        Me.mnuCallLogging.Name = "mnuCallLogging"
        Me.mnuCallLogging.Text = "Log Server &Calls"
        '
        'mnuViewCallLog
        '
        Me.mnuViewCallLog.Name = "mnuViewCallLog"
        Me.mnuViewCallLog.Text = "View Server Call &Log"
        '
        'mnuDeleteCallLog
        '
        Me.mnuDeleteCallLog.Name = "mnuDeleteCallLog"
        Me.mnuDeleteCallLog.Text = "Delete Server Call L&og"
        '
        'mnuNonEmployeeWindows
        '
        Me.mnuNonEmployeeWindows.Name = "mnuNonEmployeeWindows"
        Me.mnuNonEmployeeWindows.Text = "&Window"
        '
        'stsMain
        '
        Me.stsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslStatus})
        Me.stsMain.Location = New System.Drawing.Point(0, 640)
        Me.stsMain.Name = "stsMain"
        Me.stsMain.Size = New System.Drawing.Size(984, 22)
        '
        'tsslStatus
        '
        Me.tsslStatus.Name = "tsslStatus"
        Me.tsslStatus.Spring = True
        Me.tsslStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'splMain
        '
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMain.Location = New System.Drawing.Point(0, 24)
        Me.splMain.Name = "splMain"
        Me.splMain.Panel1.Controls.Add(Me.treeMain)
        Me.splMain.Panel2.Controls.Add(Me.grdResults)
        Me.splMain.Panel2.Controls.Add(Me.pnlSearch)
        Me.splMain.Size = New System.Drawing.Size(984, 616)
        Me.splMain.SplitterDistance = 300
        '
        'cmsTree
        '
        Me.cmsTree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddFavorite, Me.mnuRemoveFavorite, Me.mnuMoveFavoriteUp, Me.mnuMoveFavoriteDown, Me.mnuMoveFavoriteTop, Me.mnuMoveFavoriteBottom, Me.mnuShowFavorites, Me.mnuSetHotKey})
        Me.cmsTree.Name = "cmsTree"
        '
        'mnuAddFavorite
        '
        Me.mnuAddFavorite.Name = "mnuAddFavorite"
        Me.mnuAddFavorite.Text = "Add to Favorites"
        '
        'mnuRemoveFavorite
        '
        Me.mnuRemoveFavorite.Name = "mnuRemoveFavorite"
        Me.mnuRemoveFavorite.Text = "Remove from Favorites"
        '
        'mnuMoveFavoriteUp
        '
        Me.mnuMoveFavoriteUp.Name = "mnuMoveFavoriteUp"
        Me.mnuMoveFavoriteUp.Text = "Move Up"
        '
        'mnuMoveFavoriteDown
        '
        Me.mnuMoveFavoriteDown.Name = "mnuMoveFavoriteDown"
        Me.mnuMoveFavoriteDown.Text = "Move Down"
        '
        'mnuMoveFavoriteTop
        '
        Me.mnuMoveFavoriteTop.Name = "mnuMoveFavoriteTop"
        Me.mnuMoveFavoriteTop.Text = "Move to Top"
        '
        'mnuMoveFavoriteBottom
        '
        Me.mnuMoveFavoriteBottom.Name = "mnuMoveFavoriteBottom"
        Me.mnuMoveFavoriteBottom.Text = "Move to Bottom"
        '
        'mnuShowFavorites
        '
        Me.mnuShowFavorites.CheckOnClick = True
        Me.mnuShowFavorites.Name = "mnuShowFavorites"
        Me.mnuShowFavorites.Text = "Show Favorites"
        '
        'mnuSetHotKey
        '
        Me.mnuSetHotKey.Name = "mnuSetHotKey"
        Me.mnuSetHotKey.Text = "Set Hot Key (press it next)"
        '
        'treeMain
        '
        Me.treeMain.ContextMenuStrip = Me.cmsTree
        Me.treeMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeMain.HideSelection = False
        Me.treeMain.Name = "treeMain"
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.lblDistrict)
        Me.pnlSearch.Controls.Add(Me.cboDistricts)
        Me.pnlSearch.Controls.Add(Me.lblSearch)
        Me.pnlSearch.Controls.Add(Me.cboSearchBy)
        Me.pnlSearch.Controls.Add(Me.txtSearch)
        Me.pnlSearch.Controls.Add(Me.chkTerminated)
        Me.pnlSearch.Controls.Add(Me.btnSearch)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(680, 64)
        '
        'lblDistrict
        '
        Me.lblDistrict.AutoSize = True
        Me.lblDistrict.Location = New System.Drawing.Point(6, 10)
        Me.lblDistrict.Name = "lblDistrict"
        Me.lblDistrict.Text = "District"
        '
        'cboDistricts
        '
        Me.cboDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDistricts.Location = New System.Drawing.Point(60, 6)
        Me.cboDistricts.Name = "cboDistricts"
        Me.cboDistricts.Size = New System.Drawing.Size(260, 21)
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.Location = New System.Drawing.Point(6, 38)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Text = "Search"
        '
        'cboSearchBy
        '
        Me.cboSearchBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchBy.Items.AddRange(New Object() {"Last Name", "First Name", "SSN", "External Ref"})
        Me.cboSearchBy.Location = New System.Drawing.Point(60, 34)
        Me.cboSearchBy.Name = "cboSearchBy"
        Me.cboSearchBy.Size = New System.Drawing.Size(110, 21)
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(176, 34)
        Me.txtSearch.MaxLength = 40
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(180, 20)
        '
        'chkTerminated
        '
        Me.chkTerminated.AutoSize = True
        Me.chkTerminated.Location = New System.Drawing.Point(364, 36)
        Me.chkTerminated.Name = "chkTerminated"
        Me.chkTerminated.Text = "Include terminated"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(500, 33)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.Text = "&Search"
        '
        'grdResults
        '
        Me.grdResults.AllowUserToAddRows = False
        Me.grdResults.AllowUserToDeleteRows = False
        Me.grdResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdResults.Name = "grdResults"
        Me.grdResults.ReadOnly = True
        Me.grdResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(984, 662)
        Me.Controls.Add(Me.splMain)
        Me.Controls.Add(Me.stsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.AcceptButton = Me.btnSearch
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMain"
        Me.Text = "SolteZa"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.stsMain.ResumeLayout(False)
        Me.stsMain.PerformLayout()
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel2.ResumeLayout(False)
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNonEmployeeWindows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStatusLogging As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewStatusLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteStatusLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCallLogging As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewCallLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteCallLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stsMain As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents splMain As System.Windows.Forms.SplitContainer
    Friend WithEvents treeMain As System.Windows.Forms.TreeView
    Friend WithEvents cmsTree As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddFavorite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemoveFavorite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveFavoriteUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveFavoriteDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveFavoriteTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoveFavoriteBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetHotKey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents lblDistrict As System.Windows.Forms.Label
    Friend WithEvents cboDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents grdResults As System.Windows.Forms.DataGridView
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents cboSearchBy As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents txtSearch As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents chkTerminated As System.Windows.Forms.CheckBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
End Class
