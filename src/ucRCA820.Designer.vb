Imports TELTANORSystem.GUI.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucRCA820
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.grpGroupBox = New System.Windows.Forms.GroupBox()
        Me.qcboMonthID = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qlMonthID = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcboMonth = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qtxtYear = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlReportTitle = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qlDiName = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlDistrict = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcbDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.qcboMonthID)
        Me.grpGroupBox.Controls.Add(Me.qlMonthID)
        Me.grpGroupBox.Controls.Add(Me.qcboMonth)
        Me.grpGroupBox.Controls.Add(Me.qtxtYear)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel2)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel1)
        Me.grpGroupBox.Controls.Add(Me.qlReportTitle)
        Me.grpGroupBox.Controls.Add(Me.qtbReportTitle)
        Me.grpGroupBox.Controls.Add(Me.qlDiName)
        Me.grpGroupBox.Controls.Add(Me.qlDistrict)
        Me.grpGroupBox.Controls.Add(Me.qcbDistricts)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(616, 170)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'qcboMonthID
        '
        Me.qcboMonthID.AssociateLabel = Nothing
        Me.qcboMonthID.AssociateLabelAutoSize = False
        Me.qcboMonthID.AssociateLabelHighlightOnFocus = False
        Me.qcboMonthID.AssociateLabelPadding = 0
        Me.qcboMonthID.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CaptionTopLeft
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
        Me.qcboMonthID.Location = New System.Drawing.Point(437, 104)
        Me.qcboMonthID.Name = "qcboMonthID"
        Me.qcboMonthID.Size = New System.Drawing.Size(165, 21)
        Me.qcboMonthID.TabIndex = 10
        '
        'qlMonthID
        '
        Me.qlMonthID.BorderColor = System.Drawing.Color.Blue
        Me.qlMonthID.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlMonthID.BorderWidth = 1.3!
        Me.qlMonthID.Location = New System.Drawing.Point(370, 108)
        Me.qlMonthID.Name = "qlMonthID"
        Me.qlMonthID.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlMonthID.Size = New System.Drawing.Size(64, 16)
        Me.qlMonthID.TabIndex = 9
        Me.qlMonthID.Text = "Month ID:"
        Me.qlMonthID.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlMonthID.WillDrawBorder = True
        '
        'qcboMonth
        '
        Me.qcboMonth.AssociateLabel = Nothing
        Me.qcboMonth.AssociateLabelAutoSize = False
        Me.qcboMonth.AssociateLabelHighlightOnFocus = False
        Me.qcboMonth.AssociateLabelPadding = 0
        Me.qcboMonth.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CaptionTopLeft
        Me.qcboMonth.AssociateLabelText = Nothing
        Me.qcboMonth.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcboMonth.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcboMonth.BackColor = System.Drawing.Color.White
        Me.qcboMonth.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboMonth.Editable = True
        Me.qcboMonth.FormattingEnabled = True
        Me.qcboMonth.GrowOnGotFocus = False
        Me.qcboMonth.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcboMonth.HasAssociateLabel = False
        Me.qcboMonth.IsMasterFile = False
        Me.qcboMonth.Location = New System.Drawing.Point(249, 104)
        Me.qcboMonth.Name = "qcboMonth"
        Me.qcboMonth.Size = New System.Drawing.Size(117, 21)
        Me.qcboMonth.TabIndex = 8
        '
        'qtxtYear
        '
        Me.qtxtYear.AllowNegativeNumbers = False
        Me.qtxtYear.AssociateLabel = Nothing
        Me.qtxtYear.AssociateLabelAutoSize = False
        Me.qtxtYear.AssociateLabelHighlightOnFocus = False
        Me.qtxtYear.AssociateLabelPadding = 0
        Me.qtxtYear.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CaptionTopLeft
        Me.qtxtYear.AssociateLabelText = Nothing
        Me.qtxtYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtYear.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtYear.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtYear.ChangeBackColorOnFocus = True
        Me.qtxtYear.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numbers
        Me.qtxtYear.Editable = True
        Me.qtxtYear.EnforceLowerCase = False
        Me.qtxtYear.EnforceNormalCase = False
        Me.qtxtYear.EnforceUpperCase = False
        Me.qtxtYear.HasAssociateLabel = False
        Me.qtxtYear.Location = New System.Drawing.Point(146, 105)
        Me.qtxtYear.MaxLength = 4
        Me.qtxtYear.MoneyPrecision = 0
        Me.qtxtYear.Name = "qtxtYear"
        Me.qtxtYear.Size = New System.Drawing.Size(50, 20)
        Me.qtxtYear.TabIndex = 6
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(198, 108)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(48, 16)
        Me.TeltanorLabel2.TabIndex = 7
        Me.TeltanorLabel2.Text = "Month:"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(3, 108)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(141, 16)
        Me.TeltanorLabel1.TabIndex = 5
        Me.TeltanorLabel1.Text = "Reporting Period - Year:"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'qlReportTitle
        '
        Me.qlReportTitle.BorderColor = System.Drawing.Color.Blue
        Me.qlReportTitle.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlReportTitle.BorderWidth = 1.3!
        Me.qlReportTitle.Location = New System.Drawing.Point(3, 25)
        Me.qlReportTitle.Name = "qlReportTitle"
        Me.qlReportTitle.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlReportTitle.Size = New System.Drawing.Size(99, 13)
        Me.qlReportTitle.TabIndex = 0
        Me.qlReportTitle.Text = "Report Title:"
        Me.qlReportTitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlReportTitle.WillDrawBorder = True
        '
        'qtbReportTitle
        '
        Me.qtbReportTitle.AllowNegativeNumbers = False
        Me.qtbReportTitle.AssociateLabel = Nothing
        Me.qtbReportTitle.AssociateLabelAutoSize = False
        Me.qtbReportTitle.AssociateLabelHighlightOnFocus = False
        Me.qtbReportTitle.AssociateLabelPadding = 0
        Me.qtbReportTitle.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CaptionTopLeft
        Me.qtbReportTitle.AssociateLabelText = Nothing
        Me.qtbReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportTitle.ChangeBackColorOnFocus = True
        Me.qtbReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbReportTitle.Editable = True
        Me.qtbReportTitle.EnforceLowerCase = False
        Me.qtbReportTitle.EnforceNormalCase = False
        Me.qtbReportTitle.EnforceUpperCase = True
        Me.qtbReportTitle.HasAssociateLabel = False
        Me.qtbReportTitle.Location = New System.Drawing.Point(102, 22)
        Me.qtbReportTitle.MaxLength = 30
        Me.qtbReportTitle.MoneyPrecision = 2
        Me.qtbReportTitle.Name = "qtbReportTitle"
        Me.qtbReportTitle.Size = New System.Drawing.Size(341, 20)
        Me.qtbReportTitle.TabIndex = 1
        '
        'qlDiName
        '
        Me.qlDiName.AutoSize = True
        Me.qlDiName.BorderColor = System.Drawing.Color.Blue
        Me.qlDiName.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlDiName.BorderWidth = 1.3!
        Me.qlDiName.Location = New System.Drawing.Point(153, 65)
        Me.qlDiName.Name = "qlDiName"
        Me.qlDiName.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlDiName.Size = New System.Drawing.Size(110, 13)
        Me.qlDiName.TabIndex = 4
        Me.qlDiName.Text = "<district not selected>"
        Me.qlDiName.WillDrawBorder = True
        '
        'qlDistrict
        '
        Me.qlDistrict.BorderColor = System.Drawing.Color.Blue
        Me.qlDistrict.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlDistrict.BorderWidth = 1.3!
        Me.qlDistrict.Location = New System.Drawing.Point(3, 65)
        Me.qlDistrict.Name = "qlDistrict"
        Me.qlDistrict.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlDistrict.Size = New System.Drawing.Size(99, 13)
        Me.qlDistrict.TabIndex = 2
        Me.qlDistrict.Text = "District:"
        Me.qlDistrict.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlDistrict.WillDrawBorder = True
        '
        'qcbDistricts
        '
        Me.qcbDistricts.AssociateLabel = Nothing
        Me.qcbDistricts.AssociateLabelAutoSize = False
        Me.qcbDistricts.AssociateLabelHighlightOnFocus = False
        Me.qcbDistricts.AssociateLabelPadding = 0
        Me.qcbDistricts.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CaptionTopLeft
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
        Me.qcbDistricts.Location = New System.Drawing.Point(102, 62)
        Me.qcbDistricts.Name = "qcbDistricts"
        Me.qcbDistricts.Size = New System.Drawing.Size(45, 21)
        Me.qcbDistricts.TabIndex = 3
        Me.qcbDistricts.Tag = "R"
        '
        'ucRCA820
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA820"
        Me.Size = New System.Drawing.Size(645, 200)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox As GroupBox
    Friend WithEvents qlReportTitle As TELTANORLabel
    Friend WithEvents qtbReportTitle As TELTANORTextBox
    Friend WithEvents qlDistrict As TELTANORLabel
    Friend WithEvents qcbDistricts As TELTANORComboBox
    Friend WithEvents qlDiName As TELTANORLabel
    Friend WithEvents qcboMonthID As TELTANORComboBox
    Friend WithEvents qlMonthID As TELTANORLabel
    Friend WithEvents qcboMonth As TELTANORComboBox
    Friend WithEvents qtxtYear As TELTANORTextBox
    Friend WithEvents TeltanorLabel2 As TELTANORLabel
    Friend WithEvents TeltanorLabel1 As TELTANORLabel
End Class
