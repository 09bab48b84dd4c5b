<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployeeCommentList_RCA610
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployeeCommentList_RCA610))
        Me.tlStrpAc = New System.Windows.Forms.ToolStrip()
        Me.tlStrpBttnSave = New System.Windows.Forms.ToolStripButton()
        Me.tlStrpBttnRetrieve = New System.Windows.Forms.ToolStripButton()
        Me.tlStrpBttnClear = New System.Windows.Forms.ToolStripButton()
        Me.tlStrpBttnSubmit = New System.Windows.Forms.ToolStripButton()
        Me.tlStrpBttnPrtScreen = New System.Windows.Forms.ToolStripButton()
        Me.tlStrpBttnClose = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRecentJobs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewJobScriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelCloseF12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SavePresetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetrievePresetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubmitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlStrpAc.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlStrpAc
        '
        Me.tlStrpAc.AutoSize = False
        Me.tlStrpAc.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tlStrpAc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlStrpBttnSave, Me.tlStrpBttnRetrieve, Me.tlStrpBttnClear, Me.tlStrpBttnSubmit, Me.tlStrpBttnPrtScreen, Me.tlStrpBttnClose})
        Me.tlStrpAc.Location = New System.Drawing.Point(0, 24)
        Me.tlStrpAc.Name = "tlStrpAc"
        Me.tlStrpAc.Size = New System.Drawing.Size(890, 31)
        Me.tlStrpAc.Stretch = True
        Me.tlStrpAc.TabIndex = 0
        '
        'tlStrpBttnSave
        '
        Me.tlStrpBttnSave.AutoSize = False
        Me.tlStrpBttnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlStrpBttnSave.Image = CType(resources.GetObject("tlStrpBttnSave.Image"), System.Drawing.Image)
        Me.tlStrpBttnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlStrpBttnSave.Name = "tlStrpBttnSave"
        Me.tlStrpBttnSave.Size = New System.Drawing.Size(31, 31)
        Me.tlStrpBttnSave.Text = "Save Preset"
        '
        'tlStrpBttnRetrieve
        '
        Me.tlStrpBttnRetrieve.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlStrpBttnRetrieve.Image = CType(resources.GetObject("tlStrpBttnRetrieve.Image"), System.Drawing.Image)
        Me.tlStrpBttnRetrieve.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlStrpBttnRetrieve.Name = "tlStrpBttnRetrieve"
        Me.tlStrpBttnRetrieve.Size = New System.Drawing.Size(28, 28)
        Me.tlStrpBttnRetrieve.Text = "Retrieve Preset"
        '
        'tlStrpBttnClear
        '
        Me.tlStrpBttnClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlStrpBttnClear.Image = CType(resources.GetObject("tlStrpBttnClear.Image"), System.Drawing.Image)
        Me.tlStrpBttnClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlStrpBttnClear.Name = "tlStrpBttnClear"
        Me.tlStrpBttnClear.Size = New System.Drawing.Size(28, 28)
        Me.tlStrpBttnClear.Text = "ToolStripButton1"
        '
        'tlStrpBttnSubmit
        '
        Me.tlStrpBttnSubmit.AutoSize = False
        Me.tlStrpBttnSubmit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlStrpBttnSubmit.Image = CType(resources.GetObject("tlStrpBttnSubmit.Image"), System.Drawing.Image)
        Me.tlStrpBttnSubmit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlStrpBttnSubmit.Name = "tlStrpBttnSubmit"
        Me.tlStrpBttnSubmit.Size = New System.Drawing.Size(28, 28)
        Me.tlStrpBttnSubmit.Text = "Submit"
        Me.tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"
        '
        'tlStrpBttnPrtScreen
        '
        Me.tlStrpBttnPrtScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlStrpBttnPrtScreen.Image = CType(resources.GetObject("tlStrpBttnPrtScreen.Image"), System.Drawing.Image)
        Me.tlStrpBttnPrtScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlStrpBttnPrtScreen.Name = "tlStrpBttnPrtScreen"
        Me.tlStrpBttnPrtScreen.Size = New System.Drawing.Size(28, 28)
        Me.tlStrpBttnPrtScreen.Text = "ToolStripButton1"
        '
        'tlStrpBttnClose
        '
        Me.tlStrpBttnClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlStrpBttnClose.Image = CType(resources.GetObject("tlStrpBttnClose.Image"), System.Drawing.Image)
        Me.tlStrpBttnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlStrpBttnClose.Name = "tlStrpBttnClose"
        Me.tlStrpBttnClose.Size = New System.Drawing.Size(28, 28)
        Me.tlStrpBttnClose.Text = "ToolStripButton1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(890, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmRecentJobs, Me.ViewJobScriptToolStripMenuItem, Me.ToolStripSeparator1, Me.CancelCloseF12ToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'tsmRecentJobs
        '
        Me.tsmRecentJobs.Enabled = False
        Me.tsmRecentJobs.Name = "tsmRecentJobs"
        Me.tsmRecentJobs.ShortcutKeyDisplayString = "Alt+V"
        Me.tsmRecentJobs.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.tsmRecentJobs.Size = New System.Drawing.Size(285, 22)
        Me.tsmRecentJobs.Text = "Recently Submitted Jobs [Empty]"
        '
        'ViewJobScriptToolStripMenuItem
        '
        Me.ViewJobScriptToolStripMenuItem.Name = "ViewJobScriptToolStripMenuItem"
        Me.ViewJobScriptToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.ViewJobScriptToolStripMenuItem.Size = New System.Drawing.Size(285, 22)
        Me.ViewJobScriptToolStripMenuItem.Text = "View Job Script "
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(282, 6)
        '
        'CancelCloseF12ToolStripMenuItem
        '
        Me.CancelCloseF12ToolStripMenuItem.Name = "CancelCloseF12ToolStripMenuItem"
        Me.CancelCloseF12ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.CancelCloseF12ToolStripMenuItem.Size = New System.Drawing.Size(285, 22)
        Me.CancelCloseF12ToolStripMenuItem.Text = "Cancel/Close"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SavePresetsToolStripMenuItem, Me.RetrievePresetsToolStripMenuItem, Me.ClearScreenToolStripMenuItem, Me.SubmitToolStripMenuItem, Me.PrintScreenToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'SavePresetsToolStripMenuItem
        '
        Me.SavePresetsToolStripMenuItem.Name = "SavePresetsToolStripMenuItem"
        Me.SavePresetsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SavePresetsToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SavePresetsToolStripMenuItem.Text = "Save Preset"
        '
        'RetrievePresetsToolStripMenuItem
        '
        Me.RetrievePresetsToolStripMenuItem.Name = "RetrievePresetsToolStripMenuItem"
        Me.RetrievePresetsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.RetrievePresetsToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.RetrievePresetsToolStripMenuItem.Text = "Retrieve Preset"
        '
        'ClearScreenToolStripMenuItem
        '
        Me.ClearScreenToolStripMenuItem.Name = "ClearScreenToolStripMenuItem"
        Me.ClearScreenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ClearScreenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ClearScreenToolStripMenuItem.Text = "Clear Screen"
        '
        'SubmitToolStripMenuItem
        '
        Me.SubmitToolStripMenuItem.Name = "SubmitToolStripMenuItem"
        Me.SubmitToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+S"
        Me.SubmitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SubmitToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SubmitToolStripMenuItem.Text = "Submit"
        '
        'PrintScreenToolStripMenuItem
        '
        Me.PrintScreenToolStripMenuItem.Name = "PrintScreenToolStripMenuItem"
        Me.PrintScreenToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.PrintScreenToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.PrintScreenToolStripMenuItem.Text = "Print Screen"
        '
        'frmEmployeeCommentList_RCA610
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(890, 733)
        Me.Controls.Add(Me.tlStrpAc)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmEmployeeCommentList_RCA610"
        Me.Text = "Employee Comment list (RCA610)"
        Me.tlStrpAc.ResumeLayout(False)
        Me.tlStrpAc.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlStrpAc As System.Windows.Forms.ToolStrip
    Friend WithEvents tlStrpBttnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlStrpBttnSubmit As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlStrpBttnRetrieve As ToolStripButton
    Friend WithEvents tlStrpBttnClear As ToolStripButton
    Friend WithEvents tlStrpBttnPrtScreen As ToolStripButton
    Friend WithEvents CancelCloseF12ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SavePresetsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RetrievePresetsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClearScreenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SubmitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrintScreenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tlStrpBttnClose As ToolStripButton
    Friend WithEvents ViewJobScriptToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmRecentJobs As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
End Class
