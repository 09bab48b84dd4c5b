<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSMFPMR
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
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qcbSortOption = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel34 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.qchkErrorsOnly = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.SuspendLayout()
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel2.Location = New System.Drawing.Point(102, 52)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(65, 13)
        Me.TeltanorLabel2.TabIndex = 204
        Me.TeltanorLabel2.Text = "Report Title:"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'qtbReportTitle
        '
        Me.qtbReportTitle.AllowNegativeNumbers = False
        Me.qtbReportTitle.AssociateLabel = Nothing
        Me.qtbReportTitle.AssociateLabelAutoSize = False
        Me.qtbReportTitle.AssociateLabelHighlightOnFocus = False
        Me.qtbReportTitle.AssociateLabelPadding = 0
        Me.qtbReportTitle.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbReportTitle.AssociateLabelText = Nothing
        Me.qtbReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportTitle.ChangeBackColorOnFocus = True
        Me.qtbReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbReportTitle.Editable = True
        Me.qtbReportTitle.EnforceLowerCase = False
        Me.qtbReportTitle.EnforceNormalCase = False
        Me.qtbReportTitle.EnforceUpperCase = False
        Me.qtbReportTitle.HasAssociateLabel = False
        Me.qtbReportTitle.Location = New System.Drawing.Point(175, 49)
        Me.qtbReportTitle.MaxLength = 30
        Me.qtbReportTitle.MoneyPrecision = 2
        Me.qtbReportTitle.Name = "qtbReportTitle"
        Me.qtbReportTitle.Size = New System.Drawing.Size(417, 20)
        Me.qtbReportTitle.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbReportTitle.StripTabsFromClipboardText = True
        Me.qtbReportTitle.TabIndex = 203
        '
        'qcbSortOption
        '
        Me.qcbSortOption.AssociateLabel = Nothing
        Me.qcbSortOption.AssociateLabelAutoSize = False
        Me.qcbSortOption.AssociateLabelHighlightOnFocus = False
        Me.qcbSortOption.AssociateLabelPadding = 0
        Me.qcbSortOption.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbSortOption.AssociateLabelText = Nothing
        Me.qcbSortOption.BackColor = System.Drawing.Color.White
        Me.qcbSortOption.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbSortOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbSortOption.Editable = True
        Me.qcbSortOption.FormattingEnabled = True
        Me.qcbSortOption.GrowOnGotFocus = False
        Me.qcbSortOption.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbSortOption.HasAssociateLabel = False
        Me.qcbSortOption.IsMasterFile = False
        Me.qcbSortOption.Location = New System.Drawing.Point(175, 75)
        Me.qcbSortOption.Name = "qcbSortOption"
        Me.qcbSortOption.Size = New System.Drawing.Size(120, 21)
        Me.qcbSortOption.TabIndex = 205
        '
        'TeltanorLabel34
        '
        Me.TeltanorLabel34.AutoSize = True
        Me.TeltanorLabel34.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel34.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel34.Location = New System.Drawing.Point(104, 78)
        Me.TeltanorLabel34.Name = "TeltanorLabel34"
        Me.TeltanorLabel34.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.Size = New System.Drawing.Size(63, 13)
        Me.TeltanorLabel34.TabIndex = 206
        Me.TeltanorLabel34.Text = "Sort Option:"
        Me.TeltanorLabel34.WillDrawBorder = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(64, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 20)
        Me.Label7.TabIndex = 208
        Me.Label7.Text = "Report Errors Only:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qchkErrorsOnly
        '
        Me.qchkErrorsOnly.AutoSize = True
        Me.qchkErrorsOnly.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkErrorsOnly.Editable = True
        Me.qchkErrorsOnly.Location = New System.Drawing.Point(175, 102)
        Me.qchkErrorsOnly.Name = "qchkErrorsOnly"
        Me.qchkErrorsOnly.Size = New System.Drawing.Size(15, 14)
        Me.qchkErrorsOnly.TabIndex = 207
        Me.qchkErrorsOnly.UseVisualStyleBackColor = True
        '
        'ucSMFPMR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.qchkErrorsOnly)
        Me.Controls.Add(Me.qcbSortOption)
        Me.Controls.Add(Me.TeltanorLabel34)
        Me.Controls.Add(Me.TeltanorLabel2)
        Me.Controls.Add(Me.qtbReportTitle)
        Me.Name = "ucSMFPMR"
        Me.Size = New System.Drawing.Size(667, 266)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbReportTitle As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qcbSortOption As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel34 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents qchkErrorsOnly As TELTANORSystem.GUI.Controls.TELTANORCheckBox
End Class
