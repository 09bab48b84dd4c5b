<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA680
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
        Me.grpGroupBox = New System.Windows.Forms.GroupBox()
        Me.lblSep = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.qtbReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtleportTitle = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcboSortBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qlSortBy = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlTRCode = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbTRCode1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbTRCode2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbTRCode3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbTRCode4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbTRCode5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qlStatus = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcbStatus = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qlReportedDateFrom = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qdpReportedDateFrom = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qlReportedDateTo = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qdpReportedDateTo = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qlSSN = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.mskSSN1 = New System.Windows.Forms.MaskedTextBox()
        Me.mskSSN2 = New System.Windows.Forms.MaskedTextBox()
        Me.mskSSN3 = New System.Windows.Forms.MaskedTextBox()
        Me.mskSSN4 = New System.Windows.Forms.MaskedTextBox()
        Me.mskSSN5 = New System.Windows.Forms.MaskedTextBox()
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.lblSep)
        Me.grpGroupBox.Controls.Add(Me.Label3)
        Me.grpGroupBox.Controls.Add(Me.qtbReportTitle)
        Me.grpGroupBox.Controls.Add(Me.qtleportTitle)
        Me.grpGroupBox.Controls.Add(Me.qcboSortBy)
        Me.grpGroupBox.Controls.Add(Me.qlSortBy)
        Me.grpGroupBox.Controls.Add(Me.qlTRCode)
        Me.grpGroupBox.Controls.Add(Me.qtbTRCode1)
        Me.grpGroupBox.Controls.Add(Me.qtbTRCode2)
        Me.grpGroupBox.Controls.Add(Me.qtbTRCode3)
        Me.grpGroupBox.Controls.Add(Me.qtbTRCode4)
        Me.grpGroupBox.Controls.Add(Me.qtbTRCode5)
        Me.grpGroupBox.Controls.Add(Me.qlStatus)
        Me.grpGroupBox.Controls.Add(Me.qcbStatus)
        Me.grpGroupBox.Controls.Add(Me.qlReportedDateFrom)
        Me.grpGroupBox.Controls.Add(Me.qdpReportedDateFrom)
        Me.grpGroupBox.Controls.Add(Me.qlReportedDateTo)
        Me.grpGroupBox.Controls.Add(Me.qdpReportedDateTo)
        Me.grpGroupBox.Controls.Add(Me.qlSSN)
        Me.grpGroupBox.Controls.Add(Me.mskSSN1)
        Me.grpGroupBox.Controls.Add(Me.mskSSN2)
        Me.grpGroupBox.Controls.Add(Me.mskSSN3)
        Me.grpGroupBox.Controls.Add(Me.mskSSN4)
        Me.grpGroupBox.Controls.Add(Me.mskSSN5)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(555, 265)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'lblSep
        '
        Me.lblSep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSep.Location = New System.Drawing.Point(1, 88)
        Me.lblSep.Name = "lblSep"
        Me.lblSep.Size = New System.Drawing.Size(554, 1)
        Me.lblSep.TabIndex = 24
        Me.lblSep.Text = " "
        Me.lblSep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(195, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Optional Selection Criteria (Blank for all):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.qtbReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbReportTitle.Editable = True
        Me.qtbReportTitle.EnforceLowerCase = False
        Me.qtbReportTitle.EnforceNormalCase = False
        Me.qtbReportTitle.EnforceUpperCase = False
        Me.qtbReportTitle.HasAssociateLabel = False
        Me.qtbReportTitle.Location = New System.Drawing.Point(130, 20)
        Me.qtbReportTitle.MaxLength = 30
        Me.qtbReportTitle.MoneyPrecision = 2
        Me.qtbReportTitle.Name = "qtbReportTitle"
        Me.qtbReportTitle.Size = New System.Drawing.Size(288, 20)
        Me.qtbReportTitle.TabIndex = 1
        '
        'qtleportTitle
        '
        Me.qtleportTitle.BorderColor = System.Drawing.Color.Blue
        Me.qtleportTitle.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qtleportTitle.BorderWidth = 1.3!
        Me.qtleportTitle.Location = New System.Drawing.Point(1, 23)
        Me.qtleportTitle.Name = "qtleportTitle"
        Me.qtleportTitle.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qtleportTitle.Size = New System.Drawing.Size(127, 13)
        Me.qtleportTitle.TabIndex = 2
        Me.qtleportTitle.Text = "Report Title:"
        Me.qtleportTitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qtleportTitle.WillDrawBorder = True
        '
        'qcboSortBy
        '
        Me.qcboSortBy.AssociateLabel = Nothing
        Me.qcboSortBy.AssociateLabelAutoSize = False
        Me.qcboSortBy.AssociateLabelHighlightOnFocus = False
        Me.qcboSortBy.AssociateLabelPadding = 0
        Me.qcboSortBy.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcboSortBy.AssociateLabelText = Nothing
        Me.qcboSortBy.BackColor = System.Drawing.Color.White
        Me.qcboSortBy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboSortBy.Editable = True
        Me.qcboSortBy.FormattingEnabled = True
        Me.qcboSortBy.GrowOnGotFocus = False
        Me.qcboSortBy.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcboSortBy.HasAssociateLabel = False
        Me.qcboSortBy.IsMasterFile = False
        Me.qcboSortBy.Items.AddRange(New Object() {"1 - TR Code, Employee Name", "2 - Employee Name, TR Code", "3 - Employee Name, Date Reported", "4 - Employee SSN, TR Code"})
        Me.qcboSortBy.Location = New System.Drawing.Point(130, 55)
        Me.qcboSortBy.Name = "qcboSortBy"
        Me.qcboSortBy.Size = New System.Drawing.Size(303, 21)
        Me.qcboSortBy.TabIndex = 3
        '
        'qlSortBy
        '
        Me.qlSortBy.BorderColor = System.Drawing.Color.Blue
        Me.qlSortBy.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlSortBy.BorderWidth = 1.3!
        Me.qlSortBy.Location = New System.Drawing.Point(1, 55)
        Me.qlSortBy.Name = "qlSortBy"
        Me.qlSortBy.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlSortBy.Size = New System.Drawing.Size(127, 13)
        Me.qlSortBy.TabIndex = 4
        Me.qlSortBy.Text = "Sort Report By:"
        Me.qlSortBy.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlSortBy.WillDrawBorder = True
        '
        'qlTRCode
        '
        Me.qlTRCode.BorderColor = System.Drawing.Color.Blue
        Me.qlTRCode.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlTRCode.BorderWidth = 1.3!
        Me.qlTRCode.Location = New System.Drawing.Point(1, 126)
        Me.qlTRCode.Name = "qlTRCode"
        Me.qlTRCode.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlTRCode.Size = New System.Drawing.Size(127, 13)
        Me.qlTRCode.TabIndex = 6
        Me.qlTRCode.Text = "TR Code:"
        Me.qlTRCode.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlTRCode.WillDrawBorder = True
        '
        'qtbTRCode1
        '
        Me.qtbTRCode1.AllowNegativeNumbers = False
        Me.qtbTRCode1.AssociateLabel = Nothing
        Me.qtbTRCode1.AssociateLabelAutoSize = False
        Me.qtbTRCode1.AssociateLabelHighlightOnFocus = False
        Me.qtbTRCode1.AssociateLabelPadding = 0
        Me.qtbTRCode1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbTRCode1.AssociateLabelText = Nothing
        Me.qtbTRCode1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTRCode1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTRCode1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTRCode1.ChangeBackColorOnFocus = True
        Me.qtbTRCode1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbTRCode1.Editable = True
        Me.qtbTRCode1.EnforceLowerCase = False
        Me.qtbTRCode1.EnforceNormalCase = False
        Me.qtbTRCode1.EnforceUpperCase = False
        Me.qtbTRCode1.HasAssociateLabel = False
        Me.qtbTRCode1.Location = New System.Drawing.Point(130, 123)
        Me.qtbTRCode1.MaxLength = 2
        Me.qtbTRCode1.MoneyPrecision = 2
        Me.qtbTRCode1.Name = "qtbTRCode1"
        Me.qtbTRCode1.Size = New System.Drawing.Size(25, 20)
        Me.qtbTRCode1.TabIndex = 7
        '
        'qtbTRCode2
        '
        Me.qtbTRCode2.AllowNegativeNumbers = False
        Me.qtbTRCode2.AssociateLabel = Nothing
        Me.qtbTRCode2.AssociateLabelAutoSize = False
        Me.qtbTRCode2.AssociateLabelHighlightOnFocus = False
        Me.qtbTRCode2.AssociateLabelPadding = 0
        Me.qtbTRCode2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbTRCode2.AssociateLabelText = Nothing
        Me.qtbTRCode2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTRCode2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTRCode2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTRCode2.ChangeBackColorOnFocus = True
        Me.qtbTRCode2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbTRCode2.Editable = True
        Me.qtbTRCode2.EnforceLowerCase = False
        Me.qtbTRCode2.EnforceNormalCase = False
        Me.qtbTRCode2.EnforceUpperCase = False
        Me.qtbTRCode2.HasAssociateLabel = False
        Me.qtbTRCode2.Location = New System.Drawing.Point(160, 123)
        Me.qtbTRCode2.MaxLength = 2
        Me.qtbTRCode2.MoneyPrecision = 2
        Me.qtbTRCode2.Name = "qtbTRCode2"
        Me.qtbTRCode2.Size = New System.Drawing.Size(25, 20)
        Me.qtbTRCode2.TabIndex = 8
        '
        'qtbTRCode3
        '
        Me.qtbTRCode3.AllowNegativeNumbers = False
        Me.qtbTRCode3.AssociateLabel = Nothing
        Me.qtbTRCode3.AssociateLabelAutoSize = False
        Me.qtbTRCode3.AssociateLabelHighlightOnFocus = False
        Me.qtbTRCode3.AssociateLabelPadding = 0
        Me.qtbTRCode3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbTRCode3.AssociateLabelText = Nothing
        Me.qtbTRCode3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTRCode3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTRCode3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTRCode3.ChangeBackColorOnFocus = True
        Me.qtbTRCode3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbTRCode3.Editable = True
        Me.qtbTRCode3.EnforceLowerCase = False
        Me.qtbTRCode3.EnforceNormalCase = False
        Me.qtbTRCode3.EnforceUpperCase = False
        Me.qtbTRCode3.HasAssociateLabel = False
        Me.qtbTRCode3.Location = New System.Drawing.Point(190, 123)
        Me.qtbTRCode3.MaxLength = 2
        Me.qtbTRCode3.MoneyPrecision = 2
        Me.qtbTRCode3.Name = "qtbTRCode3"
        Me.qtbTRCode3.Size = New System.Drawing.Size(25, 20)
        Me.qtbTRCode3.TabIndex = 9
        '
        'qtbTRCode4
        '
        Me.qtbTRCode4.AllowNegativeNumbers = False
        Me.qtbTRCode4.AssociateLabel = Nothing
        Me.qtbTRCode4.AssociateLabelAutoSize = False
        Me.qtbTRCode4.AssociateLabelHighlightOnFocus = False
        Me.qtbTRCode4.AssociateLabelPadding = 0
        Me.qtbTRCode4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbTRCode4.AssociateLabelText = Nothing
        Me.qtbTRCode4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTRCode4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTRCode4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTRCode4.ChangeBackColorOnFocus = True
        Me.qtbTRCode4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbTRCode4.Editable = True
        Me.qtbTRCode4.EnforceLowerCase = False
        Me.qtbTRCode4.EnforceNormalCase = False
        Me.qtbTRCode4.EnforceUpperCase = False
        Me.qtbTRCode4.HasAssociateLabel = False
        Me.qtbTRCode4.Location = New System.Drawing.Point(220, 123)
        Me.qtbTRCode4.MaxLength = 2
        Me.qtbTRCode4.MoneyPrecision = 2
        Me.qtbTRCode4.Name = "qtbTRCode4"
        Me.qtbTRCode4.Size = New System.Drawing.Size(25, 20)
        Me.qtbTRCode4.TabIndex = 10
        '
        'qtbTRCode5
        '
        Me.qtbTRCode5.AllowNegativeNumbers = False
        Me.qtbTRCode5.AssociateLabel = Nothing
        Me.qtbTRCode5.AssociateLabelAutoSize = False
        Me.qtbTRCode5.AssociateLabelHighlightOnFocus = False
        Me.qtbTRCode5.AssociateLabelPadding = 0
        Me.qtbTRCode5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbTRCode5.AssociateLabelText = Nothing
        Me.qtbTRCode5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTRCode5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbTRCode5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbTRCode5.ChangeBackColorOnFocus = True
        Me.qtbTRCode5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbTRCode5.Editable = True
        Me.qtbTRCode5.EnforceLowerCase = False
        Me.qtbTRCode5.EnforceNormalCase = False
        Me.qtbTRCode5.EnforceUpperCase = False
        Me.qtbTRCode5.HasAssociateLabel = False
        Me.qtbTRCode5.Location = New System.Drawing.Point(250, 123)
        Me.qtbTRCode5.MaxLength = 2
        Me.qtbTRCode5.MoneyPrecision = 2
        Me.qtbTRCode5.Name = "qtbTRCode5"
        Me.qtbTRCode5.Size = New System.Drawing.Size(25, 20)
        Me.qtbTRCode5.TabIndex = 11
        '
        'qlStatus
        '
        Me.qlStatus.BorderColor = System.Drawing.Color.Blue
        Me.qlStatus.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlStatus.BorderWidth = 1.3!
        Me.qlStatus.Location = New System.Drawing.Point(1, 161)
        Me.qlStatus.Name = "qlStatus"
        Me.qlStatus.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlStatus.Size = New System.Drawing.Size(127, 13)
        Me.qlStatus.TabIndex = 12
        Me.qlStatus.Text = "Status:"
        Me.qlStatus.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlStatus.WillDrawBorder = True
        '
        'qcbStatus
        '
        Me.qcbStatus.AssociateLabel = Nothing
        Me.qcbStatus.AssociateLabelAutoSize = False
        Me.qcbStatus.AssociateLabelHighlightOnFocus = False
        Me.qcbStatus.AssociateLabelPadding = 0
        Me.qcbStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbStatus.AssociateLabelText = Nothing
        Me.qcbStatus.BackColor = System.Drawing.Color.White
        Me.qcbStatus.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbStatus.Editable = True
        Me.qcbStatus.FormattingEnabled = True
        Me.qcbStatus.GrowOnGotFocus = False
        Me.qcbStatus.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbStatus.HasAssociateLabel = False
        Me.qcbStatus.IsMasterFile = False
        Me.qcbStatus.Items.AddRange(New Object() {" ", "P - Pending", "R - Reported"})
        Me.qcbStatus.Location = New System.Drawing.Point(130, 158)
        Me.qcbStatus.Name = "qcbStatus"
        Me.qcbStatus.Size = New System.Drawing.Size(100, 21)
        Me.qcbStatus.TabIndex = 13
        '
        'qlReportedDateFrom
        '
        Me.qlReportedDateFrom.BorderColor = System.Drawing.Color.Blue
        Me.qlReportedDateFrom.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlReportedDateFrom.BorderWidth = 1.3!
        Me.qlReportedDateFrom.Location = New System.Drawing.Point(1, 196)
        Me.qlReportedDateFrom.Name = "qlReportedDateFrom"
        Me.qlReportedDateFrom.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlReportedDateFrom.Size = New System.Drawing.Size(127, 13)
        Me.qlReportedDateFrom.TabIndex = 16
        Me.qlReportedDateFrom.Text = "Reported Date From:"
        Me.qlReportedDateFrom.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlReportedDateFrom.WillDrawBorder = True
        '
        'qdpReportedDateFrom
        '
        Me.qdpReportedDateFrom.AssociateLabel = Nothing
        Me.qdpReportedDateFrom.AssociateLabelAutoSize = False
        Me.qdpReportedDateFrom.AssociateLabelHighlightOnFocus = False
        Me.qdpReportedDateFrom.AssociateLabelPadding = 0
        Me.qdpReportedDateFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdpReportedDateFrom.AssociateLabelText = Nothing
        Me.qdpReportedDateFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpReportedDateFrom.CustomFormat = "MM/dd/yyyy"
        Me.qdpReportedDateFrom.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.CurrentDate
        Me.qdpReportedDateFrom.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMDDYYYY
        Me.qdpReportedDateFrom.Editable = True
        Me.qdpReportedDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpReportedDateFrom.HasAssociateLabel = False
        Me.qdpReportedDateFrom.Location = New System.Drawing.Point(130, 193)
        Me.qdpReportedDateFrom.Name = "qdpReportedDateFrom"
        Me.qdpReportedDateFrom.Size = New System.Drawing.Size(90, 20)
        Me.qdpReportedDateFrom.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Normal
        Me.qdpReportedDateFrom.TabIndex = 14
        Me.qdpReportedDateFrom.TabStop = False
        Me.qdpReportedDateFrom.Value = New Date(2010, 8, 9, 0, 0, 0, 0)
        '
        'qlReportedDateTo
        '
        Me.qlReportedDateTo.BorderColor = System.Drawing.Color.Blue
        Me.qlReportedDateTo.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlReportedDateTo.BorderWidth = 1.3!
        Me.qlReportedDateTo.Location = New System.Drawing.Point(225, 196)
        Me.qlReportedDateTo.Name = "qlReportedDateTo"
        Me.qlReportedDateTo.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlReportedDateTo.Size = New System.Drawing.Size(20, 13)
        Me.qlReportedDateTo.TabIndex = 17
        Me.qlReportedDateTo.Text = "To:"
        Me.qlReportedDateTo.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlReportedDateTo.WillDrawBorder = True
        '
        'qdpReportedDateTo
        '
        Me.qdpReportedDateTo.AssociateLabel = Nothing
        Me.qdpReportedDateTo.AssociateLabelAutoSize = False
        Me.qdpReportedDateTo.AssociateLabelHighlightOnFocus = False
        Me.qdpReportedDateTo.AssociateLabelPadding = 0
        Me.qdpReportedDateTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdpReportedDateTo.AssociateLabelText = Nothing
        Me.qdpReportedDateTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpReportedDateTo.CustomFormat = "MM/dd/yyyy"
        Me.qdpReportedDateTo.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.CurrentDate
        Me.qdpReportedDateTo.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMDDYYYY
        Me.qdpReportedDateTo.Editable = True
        Me.qdpReportedDateTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpReportedDateTo.HasAssociateLabel = False
        Me.qdpReportedDateTo.Location = New System.Drawing.Point(245, 193)
        Me.qdpReportedDateTo.Name = "qdpReportedDateTo"
        Me.qdpReportedDateTo.Size = New System.Drawing.Size(90, 20)
        Me.qdpReportedDateTo.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Normal
        Me.qdpReportedDateTo.TabIndex = 15
        Me.qdpReportedDateTo.TabStop = False
        Me.qdpReportedDateTo.Value = New Date(2010, 8, 9, 0, 0, 0, 0)
        '
        'qlSSN
        '
        Me.qlSSN.BorderColor = System.Drawing.Color.Blue
        Me.qlSSN.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlSSN.BorderWidth = 1.3!
        Me.qlSSN.Location = New System.Drawing.Point(1, 231)
        Me.qlSSN.Name = "qlSSN"
        Me.qlSSN.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlSSN.Size = New System.Drawing.Size(127, 13)
        Me.qlSSN.TabIndex = 18
        Me.qlSSN.Text = "Employees:"
        Me.qlSSN.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlSSN.WillDrawBorder = True
        '
        'mskSSN1
        '
        Me.mskSSN1.Location = New System.Drawing.Point(130, 228)
        Me.mskSSN1.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN1.Mask = "000-00-0000"
        Me.mskSSN1.Name = "mskSSN1"
        Me.mskSSN1.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN1.TabIndex = 19
        Me.mskSSN1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN2
        '
        Me.mskSSN2.Location = New System.Drawing.Point(214, 228)
        Me.mskSSN2.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN2.Mask = "000-00-0000"
        Me.mskSSN2.Name = "mskSSN2"
        Me.mskSSN2.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN2.TabIndex = 20
        Me.mskSSN2.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN3
        '
        Me.mskSSN3.Location = New System.Drawing.Point(298, 228)
        Me.mskSSN3.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN3.Mask = "000-00-0000"
        Me.mskSSN3.Name = "mskSSN3"
        Me.mskSSN3.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN3.TabIndex = 21
        Me.mskSSN3.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN4
        '
        Me.mskSSN4.Location = New System.Drawing.Point(382, 228)
        Me.mskSSN4.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN4.Mask = "000-00-0000"
        Me.mskSSN4.Name = "mskSSN4"
        Me.mskSSN4.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN4.TabIndex = 22
        Me.mskSSN4.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN5
        '
        Me.mskSSN5.Location = New System.Drawing.Point(466, 228)
        Me.mskSSN5.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN5.Mask = "000-00-0000"
        Me.mskSSN5.Name = "mskSSN5"
        Me.mskSSN5.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN5.TabIndex = 23
        Me.mskSSN5.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'ucRCA680
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA680"
        Me.Size = New System.Drawing.Size(583, 293)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents qtbReportTitle As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtleportTitle As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcboSortBy As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlSortBy As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlTRCode As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbTRCode1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbTRCode2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbTRCode3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbTRCode4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbTRCode5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qlStatus As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcbStatus As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlReportedDateFrom As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdpReportedDateFrom As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qlReportedDateTo As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdpReportedDateTo As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qlSSN As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents mskSSN1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblSep As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
