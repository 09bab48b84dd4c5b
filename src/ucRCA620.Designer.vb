<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA620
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
        Me.qcbDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.lblSep = New System.Windows.Forms.Label()
        Me.UcRetSys1 = New SolteZa.ucRetSysOrig()
        Me.qlDiName = New System.Windows.Forms.Label()
        Me.qdpRetTo = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qdpRetFrom = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qchkMR87Flag = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mskSSN5 = New System.Windows.Forms.MaskedTextBox()
        Me.mskSSN4 = New System.Windows.Forms.MaskedTextBox()
        Me.mskSSN3 = New System.Windows.Forms.MaskedTextBox()
        Me.mskSSN2 = New System.Windows.Forms.MaskedTextBox()
        Me.mskSSN1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblSortBy = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblDistrict = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblReptName = New System.Windows.Forms.Label()
        Me.qtxtReportName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qcbCommentsOption = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qcboSortBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.qcbDistricts)
        Me.grpGroupBox.Controls.Add(Me.lblSep)
        Me.grpGroupBox.Controls.Add(Me.UcRetSys1)
        Me.grpGroupBox.Controls.Add(Me.qlDiName)
        Me.grpGroupBox.Controls.Add(Me.qdpRetTo)
        Me.grpGroupBox.Controls.Add(Me.qdpRetFrom)
        Me.grpGroupBox.Controls.Add(Me.qchkMR87Flag)
        Me.grpGroupBox.Controls.Add(Me.Label3)
        Me.grpGroupBox.Controls.Add(Me.mskSSN5)
        Me.grpGroupBox.Controls.Add(Me.mskSSN4)
        Me.grpGroupBox.Controls.Add(Me.mskSSN3)
        Me.grpGroupBox.Controls.Add(Me.mskSSN2)
        Me.grpGroupBox.Controls.Add(Me.mskSSN1)
        Me.grpGroupBox.Controls.Add(Me.Label2)
        Me.grpGroupBox.Controls.Add(Me.lblSortBy)
        Me.grpGroupBox.Controls.Add(Me.Label7)
        Me.grpGroupBox.Controls.Add(Me.Label6)
        Me.grpGroupBox.Controls.Add(Me.Label5)
        Me.grpGroupBox.Controls.Add(Me.lblDistrict)
        Me.grpGroupBox.Controls.Add(Me.Label1)
        Me.grpGroupBox.Controls.Add(Me.lblReptName)
        Me.grpGroupBox.Controls.Add(Me.qtxtReportName)
        Me.grpGroupBox.Controls.Add(Me.qcbCommentsOption)
        Me.grpGroupBox.Controls.Add(Me.qcboSortBy)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(543, 296)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'qcbDistricts
        '
        Me.qcbDistricts.AssociateLabel = Nothing
        Me.qcbDistricts.AssociateLabelAutoSize = False
        Me.qcbDistricts.AssociateLabelHighlightOnFocus = False
        Me.qcbDistricts.AssociateLabelPadding = 0
        Me.qcbDistricts.AssociateLabelPosition = CType(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.qcbDistricts.AssociateLabelText = Nothing
        Me.qcbDistricts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcbDistricts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbDistricts.BackColor = System.Drawing.Color.White
        Me.qcbDistricts.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbDistricts.Editable = True
        Me.qcbDistricts.FormattingEnabled = True
        Me.qcbDistricts.GrowOnGotFocus = False
        Me.qcbDistricts.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Right
        Me.qcbDistricts.HasAssociateLabel = False
        Me.qcbDistricts.IsMasterFile = False
        Me.qcbDistricts.Location = New System.Drawing.Point(202, 130)
        Me.qcbDistricts.Name = "qcbDistricts"
        Me.qcbDistricts.Size = New System.Drawing.Size(45, 21)
        Me.qcbDistricts.TabIndex = 9
        '
        'lblSep
        '
        Me.lblSep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSep.Location = New System.Drawing.Point(0, 104)
        Me.lblSep.Name = "lblSep"
        Me.lblSep.Size = New System.Drawing.Size(543, 1)
        Me.lblSep.TabIndex = 6
        Me.lblSep.Text = " "
        Me.lblSep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UcRetSys1
        '
        Me.UcRetSys1.Location = New System.Drawing.Point(69, 157)
        Me.UcRetSys1.Name = "UcRetSys1"
        Me.UcRetSys1.Size = New System.Drawing.Size(265, 26)
        Me.UcRetSys1.TabIndex = 11
        '
        'qlDiName
        '
        Me.qlDiName.AutoSize = True
        Me.qlDiName.Location = New System.Drawing.Point(252, 133)
        Me.qlDiName.Name = "qlDiName"
        Me.qlDiName.Size = New System.Drawing.Size(110, 13)
        Me.qlDiName.TabIndex = 10
        Me.qlDiName.Text = "<district not selected>"
        '
        'qdpRetTo
        '
        Me.qdpRetTo.AssociateLabel = Nothing
        Me.qdpRetTo.AssociateLabelAutoSize = False
        Me.qdpRetTo.AssociateLabelHighlightOnFocus = False
        Me.qdpRetTo.AssociateLabelPadding = 0
        Me.qdpRetTo.AssociateLabelPosition = CType(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.qdpRetTo.AssociateLabelText = Nothing
        Me.qdpRetTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpRetTo.CustomFormat = "MM/dd/yyyy"
        Me.qdpRetTo.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.UseCurrentDate
        Me.qdpRetTo.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.dateOnly
        Me.qdpRetTo.Editable = True
        Me.qdpRetTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpRetTo.HasAssociateLabel = False
        Me.qdpRetTo.Location = New System.Drawing.Point(334, 225)
        Me.qdpRetTo.Name = "qdpRetTo"
        Me.qdpRetTo.Size = New System.Drawing.Size(94, 20)
        Me.qdpRetTo.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Modern
        Me.qdpRetTo.TabIndex = 15
        Me.qdpRetTo.TabStop = False
        Me.qdpRetTo.Value = New Date(2010, 7, 15, 0, 0, 0, 0)
        '
        'qdpRetFrom
        '
        Me.qdpRetFrom.AssociateLabel = Nothing
        Me.qdpRetFrom.AssociateLabelAutoSize = False
        Me.qdpRetFrom.AssociateLabelHighlightOnFocus = False
        Me.qdpRetFrom.AssociateLabelPadding = 0
        Me.qdpRetFrom.AssociateLabelPosition = CType(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.qdpRetFrom.AssociateLabelText = Nothing
        Me.qdpRetFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpRetFrom.CustomFormat = "MM/dd/yyyy"
        Me.qdpRetFrom.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.UseCurrentDate
        Me.qdpRetFrom.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.dateOnly
        Me.qdpRetFrom.Editable = True
        Me.qdpRetFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpRetFrom.HasAssociateLabel = False
        Me.qdpRetFrom.Location = New System.Drawing.Point(202, 225)
        Me.qdpRetFrom.Name = "qdpRetFrom"
        Me.qdpRetFrom.Size = New System.Drawing.Size(94, 20)
        Me.qdpRetFrom.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Modern
        Me.qdpRetFrom.TabIndex = 14
        Me.qdpRetFrom.TabStop = False
        Me.qdpRetFrom.Value = New Date(2010, 7, 15, 0, 0, 0, 0)
        '
        'qchkMR87Flag
        '
        Me.qchkMR87Flag.AutoSize = True
        Me.qchkMR87Flag.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkMR87Flag.Editable = True
        Me.qchkMR87Flag.Location = New System.Drawing.Point(135, 190)
        Me.qchkMR87Flag.Name = "qchkMR87Flag"
        Me.qchkMR87Flag.Size = New System.Drawing.Size(81, 17)
        Me.qchkMR87Flag.TabIndex = 12
        Me.qchkMR87Flag.Text = "MR-87 Flag"
        Me.qchkMR87Flag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkMR87Flag.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(195, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Optional Selection Criteria (Blank for all):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mskSSN5
        '
        Me.mskSSN5.Location = New System.Drawing.Point(454, 260)
        Me.mskSSN5.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN5.Mask = "000-00-0000"
        Me.mskSSN5.Name = "mskSSN5"
        Me.mskSSN5.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN5.TabIndex = 23
        Me.mskSSN5.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN4
        '
        Me.mskSSN4.Location = New System.Drawing.Point(370, 260)
        Me.mskSSN4.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN4.Mask = "000-00-0000"
        Me.mskSSN4.Name = "mskSSN4"
        Me.mskSSN4.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN4.TabIndex = 22
        Me.mskSSN4.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN3
        '
        Me.mskSSN3.Location = New System.Drawing.Point(286, 260)
        Me.mskSSN3.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN3.Mask = "000-00-0000"
        Me.mskSSN3.Name = "mskSSN3"
        Me.mskSSN3.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN3.TabIndex = 21
        Me.mskSSN3.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN2
        '
        Me.mskSSN2.Location = New System.Drawing.Point(202, 260)
        Me.mskSSN2.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN2.Mask = "000-00-0000"
        Me.mskSSN2.Name = "mskSSN2"
        Me.mskSSN2.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN2.TabIndex = 20
        Me.mskSSN2.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskSSN1
        '
        Me.mskSSN1.Location = New System.Drawing.Point(118, 260)
        Me.mskSSN1.Margin = New System.Windows.Forms.Padding(5)
        Me.mskSSN1.Mask = "000-00-0000"
        Me.mskSSN1.Name = "mskSSN1"
        Me.mskSSN1.Size = New System.Drawing.Size(74, 20)
        Me.mskSSN1.TabIndex = 19
        Me.mskSSN1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(56, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Comments Option:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSortBy
        '
        Me.lblSortBy.Location = New System.Drawing.Point(123, 51)
        Me.lblSortBy.Name = "lblSortBy"
        Me.lblSortBy.Size = New System.Drawing.Size(78, 13)
        Me.lblSortBy.TabIndex = 2
        Me.lblSortBy.Text = "Sort By:"
        Me.lblSortBy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(307, 229)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "to:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(87, 229)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Retire Date from:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(222, 191)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(237, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "(Check to print only pending MR-87 transactions)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDistrict
        '
        Me.lblDistrict.Location = New System.Drawing.Point(140, 133)
        Me.lblDistrict.Name = "lblDistrict"
        Me.lblDistrict.Size = New System.Drawing.Size(61, 13)
        Me.lblDistrict.TabIndex = 8
        Me.lblDistrict.Text = "&District:"
        Me.lblDistrict.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(31, 263)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Employees:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblReptName
        '
        Me.lblReptName.Location = New System.Drawing.Point(123, 25)
        Me.lblReptName.Name = "lblReptName"
        Me.lblReptName.Size = New System.Drawing.Size(78, 13)
        Me.lblReptName.TabIndex = 0
        Me.lblReptName.Text = "Report Title:"
        Me.lblReptName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'qtxtReportName
        '
        Me.qtxtReportName.AllowNegativeNumbers = False
        Me.qtxtReportName.AssociateLabel = Nothing
        Me.qtxtReportName.AssociateLabelAutoSize = False
        Me.qtxtReportName.AssociateLabelHighlightOnFocus = False
        Me.qtxtReportName.AssociateLabelPadding = 0
        Me.qtxtReportName.AssociateLabelPosition = CType(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.qtxtReportName.AssociateLabelText = Nothing
        Me.qtxtReportName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtReportName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtReportName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtReportName.ChangeBackColorOnFocus = True
        Me.qtxtReportName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Any
        Me.qtxtReportName.Editable = True
        Me.qtxtReportName.EnforceLowerCase = False
        Me.qtxtReportName.EnforceNormalCase = False
        Me.qtxtReportName.EnforceUpperCase = False
        Me.qtxtReportName.HasAssociateLabel = False
        Me.qtxtReportName.Location = New System.Drawing.Point(202, 21)
        Me.qtxtReportName.MaxLength = 30
        Me.qtxtReportName.MoneyPrecision = 2
        Me.qtxtReportName.Name = "qtxtReportName"
        Me.qtxtReportName.Size = New System.Drawing.Size(288, 20)
        Me.qtxtReportName.TabIndex = 1
        '
        'qcbCommentsOption
        '
        Me.qcbCommentsOption.AssociateLabel = Nothing
        Me.qcbCommentsOption.AssociateLabelAutoSize = False
        Me.qcbCommentsOption.AssociateLabelHighlightOnFocus = False
        Me.qcbCommentsOption.AssociateLabelPadding = 0
        Me.qcbCommentsOption.AssociateLabelPosition = CType(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.qcbCommentsOption.AssociateLabelText = Nothing
        Me.qcbCommentsOption.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcbCommentsOption.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbCommentsOption.BackColor = System.Drawing.Color.White
        Me.qcbCommentsOption.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbCommentsOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbCommentsOption.Editable = True
        Me.qcbCommentsOption.FormattingEnabled = True
        Me.qcbCommentsOption.GrowOnGotFocus = False
        Me.qcbCommentsOption.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Right
        Me.qcbCommentsOption.HasAssociateLabel = False
        Me.qcbCommentsOption.IsMasterFile = False
        Me.qcbCommentsOption.Items.AddRange(New Object() {"1 - Print all comments", "2 - Print key comments", "3 - Do not print comments"})
        Me.qcbCommentsOption.Location = New System.Drawing.Point(202, 74)
        Me.qcbCommentsOption.Name = "qcbCommentsOption"
        Me.qcbCommentsOption.Size = New System.Drawing.Size(298, 21)
        Me.qcbCommentsOption.TabIndex = 5
        Me.qcbCommentsOption.Tag = "R"
        '
        'qcboSortBy
        '
        Me.qcboSortBy.AssociateLabel = Nothing
        Me.qcboSortBy.AssociateLabelAutoSize = False
        Me.qcboSortBy.AssociateLabelHighlightOnFocus = False
        Me.qcboSortBy.AssociateLabelPadding = 0
        Me.qcboSortBy.AssociateLabelPosition = CType(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition)
        Me.qcboSortBy.AssociateLabelText = Nothing
        Me.qcboSortBy.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcboSortBy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcboSortBy.BackColor = System.Drawing.Color.White
        Me.qcboSortBy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboSortBy.Editable = True
        Me.qcboSortBy.FormattingEnabled = True
        Me.qcboSortBy.GrowOnGotFocus = False
        Me.qcboSortBy.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Right
        Me.qcboSortBy.HasAssociateLabel = False
        Me.qcboSortBy.IsMasterFile = False
        Me.qcboSortBy.Items.AddRange(New Object() {"1 - District/Name", "2 - District/Ret System/Name", "3 - District/Pay Code/Name"})
        Me.qcboSortBy.Location = New System.Drawing.Point(202, 47)
        Me.qcboSortBy.Name = "qcboSortBy"
        Me.qcboSortBy.Size = New System.Drawing.Size(298, 21)
        Me.qcboSortBy.TabIndex = 3
        Me.qcboSortBy.Tag = "R"
        '
        'ucRCA620
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA620"
        Me.Size = New System.Drawing.Size(571, 324)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents lblSortBy As System.Windows.Forms.Label
    Friend WithEvents lblReptName As System.Windows.Forms.Label
    Friend WithEvents qtxtReportName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qcboSortBy As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents lblDistrict As System.Windows.Forms.Label
    Friend WithEvents mskSSN5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskSSN1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qcbDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qchkMR87Flag As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents lblSep As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents qcbCommentsOption As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qdpRetTo As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qdpRetFrom As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qlDiName As System.Windows.Forms.Label
    Friend WithEvents UcRetSys1 As SolteZa.ucRetSysOrig


End Class
