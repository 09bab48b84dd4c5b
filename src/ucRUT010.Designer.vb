<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRUT010
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.qgrdFiles = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtxtServicePeriod = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qchckDeletePrevious = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        CType(Me.qgrdFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'qgrdFiles
        '
        Me.qgrdFiles.AllowAddNew = False
        Me.qgrdFiles.AllowUserToAddRows = False
        Me.qgrdFiles.AllowUserToDeleteRows = False
        Me.qgrdFiles.AllowUserToResizeColumns = False
        Me.qgrdFiles.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgrdFiles.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.qgrdFiles.AutoTabInReadOnlyCell = False
        Me.qgrdFiles.BackgroundColor = System.Drawing.SystemColors.Control
        Me.qgrdFiles.ChangeCellOnRightClick = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgrdFiles.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.qgrdFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgrdFiles.ColumnHeadersVisible = False
        Me.qgrdFiles.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.ANNT
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgrdFiles.DefaultCellStyle = DataGridViewCellStyle3
        Me.qgrdFiles.Editable = True
        Me.qgrdFiles.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.qgrdFiles.FileSaveLocation = Nothing
        Me.qgrdFiles.GlobalGLDSYSDistrict = Nothing
        Me.qgrdFiles.GridBold = False
        Me.qgrdFiles.GridColor = System.Drawing.SystemColors.Control
        Me.qgrdFiles.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgrdFiles.GrowingCombo = False
        Me.qgrdFiles.HeaderBold = False
        Me.qgrdFiles.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgrdFiles.ImportAllowFixedLengthFile = False
        Me.qgrdFiles.ImportAppendData = True
        Me.qgrdFiles.ImportBypassRowsWithDuplicateData = False
        Me.qgrdFiles.ImportColumns = 0
        Me.qgrdFiles.ImportFileLocation = Nothing
        Me.qgrdFiles.ImportFixedLengthFileFilter = ""
        Me.qgrdFiles.ImportFixedLengthFileFilterCol = -1
        Me.qgrdFiles.ImportMaximumRows = 10000
        Me.qgrdFiles.ImportProcessEveryAcctLine = False
        Me.qgrdFiles.ImportRemoveHeader = True
        Me.qgrdFiles.ImportReturnFixedLengthFileRow = False
        Me.qgrdFiles.InterceptTabs = True
        Me.qgrdFiles.JustCalculateNoOfPages = False
        Me.qgrdFiles.Location = New System.Drawing.Point(73, 144)
        Me.qgrdFiles.Name = "qgrdFiles"
        Me.qgrdFiles.Persistence = False
        Me.qgrdFiles.PresetNewAccountClassColumnWithWildCards = False
        Me.qgrdFiles.ProcessBackTabKeyPressed = False
        Me.qgrdFiles.RowHeadersVisible = False
        Me.qgrdFiles.RowHeadersWidth = 25
        Me.qgrdFiles.RowHeight = 22
        Me.qgrdFiles.Size = New System.Drawing.Size(503, 114)
        Me.qgrdFiles.SmartCombo = False
        Me.qgrdFiles.TabIndex = 10
        Me.qgrdFiles.WordWrap = True
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.AutoSize = True
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.Location = New System.Drawing.Point(178, 58)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(153, 13)
        Me.TeltanorLabel5.TabIndex = 71
        Me.TeltanorLabel5.Text = "Earnings are for service period:"
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'qtxtServicePeriod
        '
        Me.qtxtServicePeriod.AllowNegativeNumbers = False
        Me.qtxtServicePeriod.AssociateLabel = Nothing
        Me.qtxtServicePeriod.AssociateLabelAutoSize = False
        Me.qtxtServicePeriod.AssociateLabelHighlightOnFocus = False
        Me.qtxtServicePeriod.AssociateLabelPadding = 0
        Me.qtxtServicePeriod.AssociateLabelPosition = Nothing
        Me.qtxtServicePeriod.AssociateLabelText = Nothing
        Me.qtxtServicePeriod.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtServicePeriod.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtServicePeriod.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtServicePeriod.ChangeBackColorOnFocus = True
        Me.qtxtServicePeriod.ContentSpec = Nothing
        Me.qtxtServicePeriod.Editable = True
        Me.qtxtServicePeriod.EnforceLowerCase = False
        Me.qtxtServicePeriod.EnforceNormalCase = False
        Me.qtxtServicePeriod.EnforceUpperCase = False
        Me.qtxtServicePeriod.HasAssociateLabel = False
        Me.qtxtServicePeriod.Location = New System.Drawing.Point(337, 55)
        Me.qtxtServicePeriod.MaxLength = 4
        Me.qtxtServicePeriod.MoneyPrecision = 2
        Me.qtxtServicePeriod.Name = "qtxtServicePeriod"
        Me.qtxtServicePeriod.Size = New System.Drawing.Size(51, 20)
        Me.qtxtServicePeriod.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtServicePeriod.StripTabsFromClipboardText = True
        Me.qtxtServicePeriod.TabIndex = 70
        '
        'qchckDeletePrevious
        '
        Me.qchckDeletePrevious.AutoSize = True
        Me.qchckDeletePrevious.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchckDeletePrevious.Editable = True
        Me.qchckDeletePrevious.Location = New System.Drawing.Point(220, 81)
        Me.qchckDeletePrevious.Name = "qchckDeletePrevious"
        Me.qchckDeletePrevious.Size = New System.Drawing.Size(130, 17)
        Me.qchckDeletePrevious.TabIndex = 72
        Me.qchckDeletePrevious.Text = "Delete previous data?"
        Me.qchckDeletePrevious.UseVisualStyleBackColor = True
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = 1.3!
        Me.TeltanorLabel6.Location = New System.Drawing.Point(70, 125)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(136, 13)
        Me.TeltanorLabel6.TabIndex = 178
        Me.TeltanorLabel6.Text = "Payroll History Files to Load"
        Me.TeltanorLabel6.WillDrawBorder = True
        '
        'ucRUT010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TeltanorLabel6)
        Me.Controls.Add(Me.qchckDeletePrevious)
        Me.Controls.Add(Me.TeltanorLabel5)
        Me.Controls.Add(Me.qtxtServicePeriod)
        Me.Controls.Add(Me.qgrdFiles)
        Me.Name = "ucRUT010"
        Me.Size = New System.Drawing.Size(655, 340)
        CType(Me.qgrdFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents qgrdFiles As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents TeltanorLabel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtxtServicePeriod As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qchckDeletePrevious As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents TeltanorLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
End Class
