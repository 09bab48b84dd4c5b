<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA740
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
        Me.qlDiName = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlOldFY = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbOldFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qlNewFY = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbNewFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qlEmployeeSelectionCriteria = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlDistrict = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcbDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.ucRetSys1 = New SolteZa.ucRetSysOrig()
        Me.qlRulesforDollarAmount = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcbMaximumEarnings = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qcbRetirementBase = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qlRetirementBase = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlMaximumEarnings = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.qlDiName)
        Me.grpGroupBox.Controls.Add(Me.qlOldFY)
        Me.grpGroupBox.Controls.Add(Me.qtbOldFY)
        Me.grpGroupBox.Controls.Add(Me.qlNewFY)
        Me.grpGroupBox.Controls.Add(Me.qtbNewFY)
        Me.grpGroupBox.Controls.Add(Me.qlEmployeeSelectionCriteria)
        Me.grpGroupBox.Controls.Add(Me.qlDistrict)
        Me.grpGroupBox.Controls.Add(Me.qcbDistricts)
        Me.grpGroupBox.Controls.Add(Me.ucRetSys1)
        Me.grpGroupBox.Controls.Add(Me.qlRulesforDollarAmount)
        Me.grpGroupBox.Controls.Add(Me.qcbMaximumEarnings)
        Me.grpGroupBox.Controls.Add(Me.qcbRetirementBase)
        Me.grpGroupBox.Controls.Add(Me.qlRetirementBase)
        Me.grpGroupBox.Controls.Add(Me.qlMaximumEarnings)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(402, 280)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'qlDiName
        '
        Me.qlDiName.AutoSize = True
        Me.qlDiName.BorderColor = System.Drawing.Color.Blue
        Me.qlDiName.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlDiName.BorderWidth = 1.3!
        Me.qlDiName.Location = New System.Drawing.Point(190, 113)
        Me.qlDiName.Name = "qlDiName"
        Me.qlDiName.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlDiName.Size = New System.Drawing.Size(110, 13)
        Me.qlDiName.TabIndex = 13
        Me.qlDiName.Text = "<district not selected>"
        Me.qlDiName.WillDrawBorder = True
        '
        'qlOldFY
        '
        Me.qlOldFY.BorderColor = System.Drawing.Color.Blue
        Me.qlOldFY.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlOldFY.BorderWidth = 1.3!
        Me.qlOldFY.Location = New System.Drawing.Point(15, 23)
        Me.qlOldFY.Name = "qlOldFY"
        Me.qlOldFY.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlOldFY.Size = New System.Drawing.Size(128, 13)
        Me.qlOldFY.TabIndex = 0
        Me.qlOldFY.Text = "Old Fiscal Year:"
        Me.qlOldFY.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlOldFY.WillDrawBorder = True
        '
        'qtbOldFY
        '
        Me.qtbOldFY.AllowNegativeNumbers = False
        Me.qtbOldFY.AssociateLabel = Nothing
        Me.qtbOldFY.AssociateLabelAutoSize = False
        Me.qtbOldFY.AssociateLabelHighlightOnFocus = False
        Me.qtbOldFY.AssociateLabelPadding = 0
        Me.qtbOldFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qtbOldFY.AssociateLabelText = Nothing
        Me.qtbOldFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbOldFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbOldFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbOldFY.ChangeBackColorOnFocus = True
        Me.qtbOldFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qtsNormal
        Me.qtbOldFY.Editable = True
        Me.qtbOldFY.EnforceLowerCase = False
        Me.qtbOldFY.EnforceNormalCase = False
        Me.qtbOldFY.EnforceUpperCase = False
        Me.qtbOldFY.HasAssociateLabel = False
        Me.qtbOldFY.Location = New System.Drawing.Point(144, 20)
        Me.qtbOldFY.MaxLength = 2
        Me.qtbOldFY.MoneyPrecision = 2
        Me.qtbOldFY.Name = "qtbOldFY"
        Me.qtbOldFY.Size = New System.Drawing.Size(30, 20)
        Me.qtbOldFY.TabIndex = 1
        Me.qtbOldFY.Tag = "R"
        '
        'qlNewFY
        '
        Me.qlNewFY.BorderColor = System.Drawing.Color.Blue
        Me.qlNewFY.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlNewFY.BorderWidth = 1.3!
        Me.qlNewFY.Location = New System.Drawing.Point(15, 53)
        Me.qlNewFY.Name = "qlNewFY"
        Me.qlNewFY.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlNewFY.Size = New System.Drawing.Size(128, 13)
        Me.qlNewFY.TabIndex = 2
        Me.qlNewFY.Text = "New Fiscal Year:"
        Me.qlNewFY.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlNewFY.WillDrawBorder = True
        '
        'qtbNewFY
        '
        Me.qtbNewFY.AllowNegativeNumbers = False
        Me.qtbNewFY.AssociateLabel = Nothing
        Me.qtbNewFY.AssociateLabelAutoSize = False
        Me.qtbNewFY.AssociateLabelHighlightOnFocus = False
        Me.qtbNewFY.AssociateLabelPadding = 0
        Me.qtbNewFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qtbNewFY.AssociateLabelText = Nothing
        Me.qtbNewFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbNewFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbNewFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbNewFY.ChangeBackColorOnFocus = True
        Me.qtbNewFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qtsNormal
        Me.qtbNewFY.Editable = True
        Me.qtbNewFY.EnforceLowerCase = False
        Me.qtbNewFY.EnforceNormalCase = False
        Me.qtbNewFY.EnforceUpperCase = False
        Me.qtbNewFY.HasAssociateLabel = False
        Me.qtbNewFY.Location = New System.Drawing.Point(144, 50)
        Me.qtbNewFY.MaxLength = 2
        Me.qtbNewFY.MoneyPrecision = 2
        Me.qtbNewFY.Name = "qtbNewFY"
        Me.qtbNewFY.Size = New System.Drawing.Size(30, 20)
        Me.qtbNewFY.TabIndex = 3
        Me.qtbNewFY.Tag = "R"
        '
        'qlEmployeeSelectionCriteria
        '
        Me.qlEmployeeSelectionCriteria.BorderColor = System.Drawing.Color.Blue
        Me.qlEmployeeSelectionCriteria.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlEmployeeSelectionCriteria.BorderWidth = 1.3!
        Me.qlEmployeeSelectionCriteria.Location = New System.Drawing.Point(141, 85)
        Me.qlEmployeeSelectionCriteria.Name = "qlEmployeeSelectionCriteria"
        Me.qlEmployeeSelectionCriteria.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlEmployeeSelectionCriteria.Size = New System.Drawing.Size(145, 13)
        Me.qlEmployeeSelectionCriteria.TabIndex = 4
        Me.qlEmployeeSelectionCriteria.Text = "Employee Selection Criteria:"
        Me.qlEmployeeSelectionCriteria.WillDrawBorder = True
        '
        'qlDistrict
        '
        Me.qlDistrict.BorderColor = System.Drawing.Color.Blue
        Me.qlDistrict.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlDistrict.BorderWidth = 1.3!
        Me.qlDistrict.Location = New System.Drawing.Point(15, 113)
        Me.qlDistrict.Name = "qlDistrict"
        Me.qlDistrict.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlDistrict.Size = New System.Drawing.Size(128, 13)
        Me.qlDistrict.TabIndex = 5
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
        Me.qcbDistricts.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qcbDistricts.AssociateLabelText = Nothing
        Me.qcbDistricts.BackColor = System.Drawing.Color.White
        Me.qcbDistricts.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbDistricts.Editable = True
        Me.qcbDistricts.FormattingEnabled = True
        Me.qcbDistricts.GrowOnGotFocus = False
        Me.qcbDistricts.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.qautofitOff
        Me.qcbDistricts.HasAssociateLabel = False
        Me.qcbDistricts.IsMasterFile = False
        Me.qcbDistricts.Location = New System.Drawing.Point(144, 110)
        Me.qcbDistricts.Name = "qcbDistricts"
        Me.qcbDistricts.Size = New System.Drawing.Size(40, 21)
        Me.qcbDistricts.TabIndex = 6
        '
        'ucRetSys1
        '
        Me.ucRetSys1.Location = New System.Drawing.Point(11, 140)
        Me.ucRetSys1.Margin = New System.Windows.Forms.Padding(5)
        Me.ucRetSys1.MaximumSize = New System.Drawing.Size(0, 0)
        Me.ucRetSys1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ucRetSys1.Name = "ucRetSys1"
        Me.ucRetSys1.Size = New System.Drawing.Size(265, 26)
        Me.ucRetSys1.TabIndex = 7
        '
        'qlRulesforDollarAmount
        '
        Me.qlRulesforDollarAmount.BorderColor = System.Drawing.Color.Blue
        Me.qlRulesforDollarAmount.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlRulesforDollarAmount.BorderWidth = 1.3!
        Me.qlRulesforDollarAmount.Location = New System.Drawing.Point(141, 185)
        Me.qlRulesforDollarAmount.Name = "qlRulesforDollarAmount"
        Me.qlRulesforDollarAmount.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlRulesforDollarAmount.Size = New System.Drawing.Size(128, 13)
        Me.qlRulesforDollarAmount.TabIndex = 8
        Me.qlRulesforDollarAmount.Text = "Rules for Dollar Amounts:"
        Me.qlRulesforDollarAmount.WillDrawBorder = True
        '
        'qcbMaximumEarnings
        '
        Me.qcbMaximumEarnings.AssociateLabel = Nothing
        Me.qcbMaximumEarnings.AssociateLabelAutoSize = False
        Me.qcbMaximumEarnings.AssociateLabelHighlightOnFocus = False
        Me.qcbMaximumEarnings.AssociateLabelPadding = 0
        Me.qcbMaximumEarnings.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qcbMaximumEarnings.AssociateLabelText = Nothing
        Me.qcbMaximumEarnings.BackColor = System.Drawing.Color.White
        Me.qcbMaximumEarnings.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbMaximumEarnings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbMaximumEarnings.Editable = True
        Me.qcbMaximumEarnings.FormattingEnabled = True
        Me.qcbMaximumEarnings.GrowOnGotFocus = False
        Me.qcbMaximumEarnings.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.qautofitOff
        Me.qcbMaximumEarnings.HasAssociateLabel = False
        Me.qcbMaximumEarnings.IsMasterFile = False
        Me.qcbMaximumEarnings.Items.AddRange(New Object() {"1 - No change; Leave current values", "2 - Zero current values", "3 - Copy values from Payroll (new fiscal year)"})
        Me.qcbMaximumEarnings.Location = New System.Drawing.Point(144, 240)
        Me.qcbMaximumEarnings.Name = "qcbMaximumEarnings"
        Me.qcbMaximumEarnings.Size = New System.Drawing.Size(241, 21)
        Me.qcbMaximumEarnings.TabIndex = 12
        Me.qcbMaximumEarnings.Tag = "R"
        '
        'qcbRetirementBase
        '
        Me.qcbRetirementBase.AssociateLabel = Nothing
        Me.qcbRetirementBase.AssociateLabelAutoSize = False
        Me.qcbRetirementBase.AssociateLabelHighlightOnFocus = False
        Me.qcbRetirementBase.AssociateLabelPadding = 0
        Me.qcbRetirementBase.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qcpLeft
        Me.qcbRetirementBase.AssociateLabelText = Nothing
        Me.qcbRetirementBase.BackColor = System.Drawing.Color.White
        Me.qcbRetirementBase.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbRetirementBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbRetirementBase.Editable = True
        Me.qcbRetirementBase.FormattingEnabled = True
        Me.qcbRetirementBase.GrowOnGotFocus = False
        Me.qcbRetirementBase.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.qautofitOff
        Me.qcbRetirementBase.HasAssociateLabel = False
        Me.qcbRetirementBase.IsMasterFile = False
        Me.qcbRetirementBase.Items.AddRange(New Object() {"1 - No change; Leave current values", "2 - Zero current values", "3 - Copy values from Payroll (new fiscal year)"})
        Me.qcbRetirementBase.Location = New System.Drawing.Point(144, 210)
        Me.qcbRetirementBase.Name = "qcbRetirementBase"
        Me.qcbRetirementBase.Size = New System.Drawing.Size(241, 21)
        Me.qcbRetirementBase.TabIndex = 10
        Me.qcbRetirementBase.Tag = "R"
        '
        'qlRetirementBase
        '
        Me.qlRetirementBase.BorderColor = System.Drawing.Color.Blue
        Me.qlRetirementBase.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlRetirementBase.BorderWidth = 1.3!
        Me.qlRetirementBase.Location = New System.Drawing.Point(14, 213)
        Me.qlRetirementBase.Name = "qlRetirementBase"
        Me.qlRetirementBase.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlRetirementBase.Size = New System.Drawing.Size(128, 13)
        Me.qlRetirementBase.TabIndex = 9
        Me.qlRetirementBase.Text = "Retirement Base:"
        Me.qlRetirementBase.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlRetirementBase.WillDrawBorder = True
        '
        'qlMaximumEarnings
        '
        Me.qlMaximumEarnings.BorderColor = System.Drawing.Color.Blue
        Me.qlMaximumEarnings.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlMaximumEarnings.BorderWidth = 1.3!
        Me.qlMaximumEarnings.Location = New System.Drawing.Point(14, 243)
        Me.qlMaximumEarnings.Name = "qlMaximumEarnings"
        Me.qlMaximumEarnings.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlMaximumEarnings.Size = New System.Drawing.Size(128, 13)
        Me.qlMaximumEarnings.TabIndex = 11
        Me.qlMaximumEarnings.Text = "Maximum Earnings:"
        Me.qlMaximumEarnings.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlMaximumEarnings.WillDrawBorder = True
        '
        'ucRCA740
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA740"
        Me.Size = New System.Drawing.Size(430, 308)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents qlOldFY As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbOldFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qlNewFY As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbNewFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qlEmployeeSelectionCriteria As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlDistrict As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcbDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents ucRetSys1 As SolteZa.ucRetSysOrig
    Friend WithEvents qlRulesforDollarAmount As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcbRetirementBase As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlRetirementBase As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlMaximumEarnings As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcbMaximumEarnings As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlDiName As TELTANORSystem.GUI.Controls.TELTANORLabel

End Class
