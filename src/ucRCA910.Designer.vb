<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA910
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.qtbReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.grpGroupBox = New System.Windows.Forms.GroupBox()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcboMonthID = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qcboMonth = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qtxtYear = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcbReportMode = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel34 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcbDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qlReportingPeriod = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlReportingPeriodYear = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlReportingPeriodMonth = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcbProcessMode = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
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
        Me.qtbReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric_All
        Me.qtbReportTitle.Editable = True
        Me.qtbReportTitle.EnforceLowerCase = False
        Me.qtbReportTitle.EnforceNormalCase = False
        Me.qtbReportTitle.EnforceUpperCase = True
        Me.qtbReportTitle.HasAssociateLabel = False
        Me.qtbReportTitle.Location = New System.Drawing.Point(107, 20)
        Me.qtbReportTitle.MaxLength = 30
        Me.qtbReportTitle.MoneyPrecision = 2
        Me.qtbReportTitle.Name = "qtbReportTitle"
        Me.qtbReportTitle.Size = New System.Drawing.Size(341, 20)
        Me.qtbReportTitle.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbReportTitle.StripTabsFromClipboardText = True
        Me.qtbReportTitle.TabIndex = 0
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.qcbProcessMode)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel4)
        Me.grpGroupBox.Controls.Add(Me.qcboMonthID)
        Me.grpGroupBox.Controls.Add(Me.qcboMonth)
        Me.grpGroupBox.Controls.Add(Me.qtxtYear)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel2)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel1)
        Me.grpGroupBox.Controls.Add(Me.qcbReportMode)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel34)
        Me.grpGroupBox.Controls.Add(Me.qtbReportTitle)
        Me.grpGroupBox.Controls.Add(Me.qcbDistricts)
        Me.grpGroupBox.Controls.Add(Me.qlReportingPeriod)
        Me.grpGroupBox.Controls.Add(Me.qlReportingPeriodYear)
        Me.grpGroupBox.Controls.Add(Me.qlReportingPeriodMonth)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel3)
        Me.grpGroupBox.Location = New System.Drawing.Point(12, 3)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(460, 209)
        Me.grpGroupBox.TabIndex = 1
        Me.grpGroupBox.TabStop = False
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(273, 88)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(51, 13)
        Me.TeltanorLabel3.TabIndex = 204
        Me.TeltanorLabel3.Text = "Month ID"
        Me.TeltanorLabel3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'qcboMonthID
        '
        Me.qcboMonthID.AssociateLabel = Nothing
        Me.qcboMonthID.AssociateLabelAutoSize = False
        Me.qcboMonthID.AssociateLabelHighlightOnFocus = False
        Me.qcboMonthID.AssociateLabelPadding = 0
        Me.qcboMonthID.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcboMonthID.AssociateLabelText = Nothing
        Me.qcboMonthID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcboMonthID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcboMonthID.BackColor = System.Drawing.Color.White
        Me.qcboMonthID.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboMonthID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboMonthID.Editable = True
        Me.qcboMonthID.FormattingEnabled = True
        Me.qcboMonthID.GrowOnGotFocus = False
        Me.qcboMonthID.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcboMonthID.HasAssociateLabel = False
        Me.qcboMonthID.IsMasterFile = False
        Me.qcboMonthID.Items.AddRange(New Object() {"Monthly", "Supplemental 1", "Supplemental 2", "Supplemental 3", "Supplemental 4"})
        Me.qcboMonthID.Location = New System.Drawing.Point(276, 104)
        Me.qcboMonthID.Name = "qcboMonthID"
        Me.qcboMonthID.Size = New System.Drawing.Size(165, 21)
        Me.qcboMonthID.TabIndex = 4
        '
        'qcboMonth
        '
        Me.qcboMonth.AssociateLabel = Nothing
        Me.qcboMonth.AssociateLabelAutoSize = False
        Me.qcboMonth.AssociateLabelHighlightOnFocus = False
        Me.qcboMonth.AssociateLabelPadding = 0
        Me.qcboMonth.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcboMonth.AssociateLabelText = Nothing
        Me.qcboMonth.BackColor = System.Drawing.Color.White
        Me.qcboMonth.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboMonth.Editable = True
        Me.qcboMonth.FormattingEnabled = True
        Me.qcboMonth.GrowOnGotFocus = False
        Me.qcboMonth.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcboMonth.HasAssociateLabel = False
        Me.qcboMonth.IsMasterFile = False
        Me.qcboMonth.Location = New System.Drawing.Point(154, 104)
        Me.qcboMonth.Name = "qcboMonth"
        Me.qcboMonth.Size = New System.Drawing.Size(116, 21)
        Me.qcboMonth.TabIndex = 3
        '
        'qtxtYear
        '
        Me.qtxtYear.AllowNegativeNumbers = False
        Me.qtxtYear.AssociateLabel = Nothing
        Me.qtxtYear.AssociateLabelAutoSize = False
        Me.qtxtYear.AssociateLabelHighlightOnFocus = False
        Me.qtxtYear.AssociateLabelPadding = 0
        Me.qtxtYear.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtYear.AssociateLabelText = Nothing
        Me.qtxtYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtYear.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtYear.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtYear.ChangeBackColorOnFocus = True
        Me.qtxtYear.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric_All
        Me.qtxtYear.Editable = True
        Me.qtxtYear.EnforceLowerCase = False
        Me.qtxtYear.EnforceNormalCase = False
        Me.qtxtYear.EnforceUpperCase = False
        Me.qtxtYear.HasAssociateLabel = False
        Me.qtxtYear.Location = New System.Drawing.Point(108, 104)
        Me.qtxtYear.MaxLength = 4
        Me.qtxtYear.MoneyPrecision = 0
        Me.qtxtYear.Name = "qtxtYear"
        Me.qtxtYear.Size = New System.Drawing.Size(40, 20)
        Me.qtxtYear.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtYear.StripTabsFromClipboardText = True
        Me.qtxtYear.TabIndex = 2
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(36, 23)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(65, 13)
        Me.TeltanorLabel2.TabIndex = 200
        Me.TeltanorLabel2.Text = "Report Title:"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(59, 56)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(42, 13)
        Me.TeltanorLabel1.TabIndex = 199
        Me.TeltanorLabel1.Text = "District:"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'qcbReportMode
        '
        Me.qcbReportMode.AssociateLabel = Nothing
        Me.qcbReportMode.AssociateLabelAutoSize = False
        Me.qcbReportMode.AssociateLabelHighlightOnFocus = False
        Me.qcbReportMode.AssociateLabelPadding = 0
        Me.qcbReportMode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbReportMode.AssociateLabelText = Nothing
        Me.qcbReportMode.BackColor = System.Drawing.Color.White
        Me.qcbReportMode.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbReportMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbReportMode.Editable = True
        Me.qcbReportMode.FormattingEnabled = True
        Me.qcbReportMode.GrowOnGotFocus = False
        Me.qcbReportMode.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbReportMode.HasAssociateLabel = False
        Me.qcbReportMode.IsMasterFile = False
        Me.qcbReportMode.Location = New System.Drawing.Point(108, 136)
        Me.qcbReportMode.Name = "qcbReportMode"
        Me.qcbReportMode.Size = New System.Drawing.Size(120, 21)
        Me.qcbReportMode.TabIndex = 5
        '
        'TeltanorLabel34
        '
        Me.TeltanorLabel34.AutoSize = True
        Me.TeltanorLabel34.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel34.BorderWidth = 1.3!
        Me.TeltanorLabel34.Location = New System.Drawing.Point(30, 139)
        Me.TeltanorLabel34.Name = "TeltanorLabel34"
        Me.TeltanorLabel34.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.Size = New System.Drawing.Size(72, 13)
        Me.TeltanorLabel34.TabIndex = 198
        Me.TeltanorLabel34.Text = "Report Mode:"
        Me.TeltanorLabel34.WillDrawBorder = True
        '
        'qcbDistricts
        '
        Me.qcbDistricts.AssociateLabel = Nothing
        Me.qcbDistricts.AssociateLabelAutoSize = False
        Me.qcbDistricts.AssociateLabelHighlightOnFocus = False
        Me.qcbDistricts.AssociateLabelPadding = 0
        Me.qcbDistricts.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbDistricts.AssociateLabelText = Nothing
        Me.qcbDistricts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcbDistricts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbDistricts.BackColor = System.Drawing.Color.White
        Me.qcbDistricts.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbDistricts.Editable = True
        Me.qcbDistricts.FormattingEnabled = True
        Me.qcbDistricts.GrowOnGotFocus = False
        Me.qcbDistricts.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbDistricts.HasAssociateLabel = False
        Me.qcbDistricts.IsMasterFile = False
        Me.qcbDistricts.Items.AddRange(New Object() {"1 - Reference (PO) Number, Payables Number", "2 - Reference (PO) Number, Vendor Name", "3 - Payable Number Only", "4 - Vendor Name Only"})
        Me.qcbDistricts.Location = New System.Drawing.Point(107, 53)
        Me.qcbDistricts.Name = "qcbDistricts"
        Me.qcbDistricts.Size = New System.Drawing.Size(341, 21)
        Me.qcbDistricts.TabIndex = 1
        '
        'qlReportingPeriod
        '
        Me.qlReportingPeriod.AutoSize = True
        Me.qlReportingPeriod.BorderColor = System.Drawing.Color.Blue
        Me.qlReportingPeriod.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlReportingPeriod.BorderWidth = 1.3!
        Me.qlReportingPeriod.Location = New System.Drawing.Point(12, 107)
        Me.qlReportingPeriod.Name = "qlReportingPeriod"
        Me.qlReportingPeriod.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlReportingPeriod.Size = New System.Drawing.Size(89, 13)
        Me.qlReportingPeriod.TabIndex = 6
        Me.qlReportingPeriod.Text = "Reporting Period:"
        Me.qlReportingPeriod.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlReportingPeriod.WillDrawBorder = True
        '
        'qlReportingPeriodYear
        '
        Me.qlReportingPeriodYear.AutoSize = True
        Me.qlReportingPeriodYear.BorderColor = System.Drawing.Color.Blue
        Me.qlReportingPeriodYear.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlReportingPeriodYear.BorderWidth = 1.3!
        Me.qlReportingPeriodYear.Location = New System.Drawing.Point(105, 88)
        Me.qlReportingPeriodYear.Name = "qlReportingPeriodYear"
        Me.qlReportingPeriodYear.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlReportingPeriodYear.Size = New System.Drawing.Size(29, 13)
        Me.qlReportingPeriodYear.TabIndex = 7
        Me.qlReportingPeriodYear.Text = "Year"
        Me.qlReportingPeriodYear.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlReportingPeriodYear.WillDrawBorder = True
        '
        'qlReportingPeriodMonth
        '
        Me.qlReportingPeriodMonth.AutoSize = True
        Me.qlReportingPeriodMonth.BorderColor = System.Drawing.Color.Blue
        Me.qlReportingPeriodMonth.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlReportingPeriodMonth.BorderWidth = 1.3!
        Me.qlReportingPeriodMonth.Location = New System.Drawing.Point(151, 88)
        Me.qlReportingPeriodMonth.Name = "qlReportingPeriodMonth"
        Me.qlReportingPeriodMonth.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlReportingPeriodMonth.Size = New System.Drawing.Size(37, 13)
        Me.qlReportingPeriodMonth.TabIndex = 8
        Me.qlReportingPeriodMonth.Text = "Month"
        Me.qlReportingPeriodMonth.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlReportingPeriodMonth.WillDrawBorder = True
        '
        'qcbProcessMode
        '
        Me.qcbProcessMode.AssociateLabel = Nothing
        Me.qcbProcessMode.AssociateLabelAutoSize = False
        Me.qcbProcessMode.AssociateLabelHighlightOnFocus = False
        Me.qcbProcessMode.AssociateLabelPadding = 0
        Me.qcbProcessMode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbProcessMode.AssociateLabelText = Nothing
        Me.qcbProcessMode.BackColor = System.Drawing.Color.White
        Me.qcbProcessMode.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbProcessMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbProcessMode.DropDownWidth = 350
        Me.qcbProcessMode.Editable = True
        Me.qcbProcessMode.FormattingEnabled = True
        Me.qcbProcessMode.GrowOnGotFocus = False
        Me.qcbProcessMode.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbProcessMode.HasAssociateLabel = False
        Me.qcbProcessMode.IsMasterFile = False
        Me.qcbProcessMode.Location = New System.Drawing.Point(108, 168)
        Me.qcbProcessMode.Name = "qcbProcessMode"
        Me.qcbProcessMode.Size = New System.Drawing.Size(64, 21)
        Me.qcbProcessMode.TabIndex = 205
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Location = New System.Drawing.Point(24, 171)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(78, 13)
        Me.TeltanorLabel4.TabIndex = 206
        Me.TeltanorLabel4.Text = "Process Mode:"
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'ucRCA910
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA910"
        Me.Size = New System.Drawing.Size(485, 224)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents qtbReportTitle As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents qcbDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlReportingPeriod As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlReportingPeriodYear As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlReportingPeriodMonth As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcbReportMode As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel34 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtxtYear As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qcboMonth As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcboMonthID As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcbProcessMode As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel

End Class
