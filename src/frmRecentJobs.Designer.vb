<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecentJobs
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
        Me.grdJobs = New System.Windows.Forms.DataGridView()
        CType(Me.grdJobs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdJobs
        '
        Me.grdJobs.AllowUserToAddRows = False
        Me.grdJobs.AllowUserToDeleteRows = False
        Me.grdJobs.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdJobs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdJobs.Name = "grdJobs"
        Me.grdJobs.ReadOnly = True
        '
        'frmRecentJobs
        '
        Me.ClientSize = New System.Drawing.Size(640, 300)
        Me.Controls.Add(Me.grdJobs)
        Me.Name = "frmRecentJobs"
        Me.Text = "Recent Jobs"
        CType(Me.grdJobs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents grdJobs As System.Windows.Forms.DataGridView
End Class
