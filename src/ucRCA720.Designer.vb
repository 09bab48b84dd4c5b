<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA720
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
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.grpGroupBox = New System.Windows.Forms.GroupBox()
    Me.UcRetSys1 = New ucRetSysOrig()
    Me.qcbDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
    Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
    Me.qlDiName = New System.Windows.Forms.Label()
    Me.qlOptionalSelectionCriteria = New TELTANORSystem.GUI.Controls.TELTANORLabel()
    Me.qlEmployees = New TELTANORSystem.GUI.Controls.TELTANORLabel()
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
    Me.grpGroupBox.Controls.Add(Me.UcRetSys1)
    Me.grpGroupBox.Controls.Add(Me.qcbDistricts)
    Me.grpGroupBox.Controls.Add(Me.TeltanorLabel2)
    Me.grpGroupBox.Controls.Add(Me.qlDiName)
    Me.grpGroupBox.Controls.Add(Me.qlOptionalSelectionCriteria)
    Me.grpGroupBox.Controls.Add(Me.qlEmployees)
    Me.grpGroupBox.Controls.Add(Me.mskSSN1)
    Me.grpGroupBox.Controls.Add(Me.mskSSN2)
    Me.grpGroupBox.Controls.Add(Me.mskSSN3)
    Me.grpGroupBox.Controls.Add(Me.mskSSN4)
    Me.grpGroupBox.Controls.Add(Me.mskSSN5)
    Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
    Me.grpGroupBox.Name = "grpGroupBox"
    Me.grpGroupBox.Size = New System.Drawing.Size(559, 152)
    Me.grpGroupBox.TabIndex = 0
    Me.grpGroupBox.TabStop = False
    '
    'UcRetSys1
    '
    Me.UcRetSys1.Location = New System.Drawing.Point(1, 82)
    Me.UcRetSys1.Name = "UcRetSys1"
    Me.UcRetSys1.Size = New System.Drawing.Size(265, 26)
    Me.UcRetSys1.TabIndex = 4
    '
    'qcbDistricts
    '
    Me.qcbDistricts.AssociateLabel = Nothing
    Me.qcbDistricts.AssociateLabelAutoSize = False
    Me.qcbDistricts.AssociateLabelHighlightOnFocus = False
    Me.qcbDistricts.AssociateLabelPadding = 0
    Me.qcbDistricts.AssociateLabelPosition = Nothing
    Me.qcbDistricts.AssociateLabelText = Nothing
    Me.qcbDistricts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
    Me.qcbDistricts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.qcbDistricts.BackColor = System.Drawing.Color.White
    Me.qcbDistricts.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
    Me.qcbDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.qcbDistricts.Editable = True
    Me.qcbDistricts.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.qcbDistricts.FormattingEnabled = True
    Me.qcbDistricts.GrowOnGotFocus = False
    Me.qcbDistricts.GrowToFit = Nothing
    Me.qcbDistricts.HasAssociateLabel = False
    Me.qcbDistricts.IsMasterFile = False
    Me.qcbDistricts.Location = New System.Drawing.Point(134, 50)
    Me.qcbDistricts.Name = "qcbDistricts"
    Me.qcbDistricts.Size = New System.Drawing.Size(42, 23)
    Me.qcbDistricts.TabIndex = 2
    '
    'TeltanorLabel2
    '
    Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
    Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
    Me.TeltanorLabel2.BorderWidth = 1.3!
    Me.TeltanorLabel2.Location = New System.Drawing.Point(82, 54)
    Me.TeltanorLabel2.Name = "TeltanorLabel2"
    Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
    Me.TeltanorLabel2.Size = New System.Drawing.Size(47, 13)
    Me.TeltanorLabel2.TabIndex = 1
    Me.TeltanorLabel2.Text = "District:"
    Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
    Me.TeltanorLabel2.WillDrawBorder = True
    '
    'qlDiName
    '
    Me.qlDiName.AutoSize = True
    Me.qlDiName.Location = New System.Drawing.Point(182, 54)
    Me.qlDiName.Name = "qlDiName"
    Me.qlDiName.Size = New System.Drawing.Size(110, 13)
    Me.qlDiName.TabIndex = 3
    Me.qlDiName.Text = "<district not selected>"
    '
    'qlOptionalSelectionCriteria
    '
    Me.qlOptionalSelectionCriteria.BorderColor = System.Drawing.Color.Blue
    Me.qlOptionalSelectionCriteria.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
    Me.qlOptionalSelectionCriteria.BorderWidth = 1.3!
    Me.qlOptionalSelectionCriteria.Location = New System.Drawing.Point(1, 17)
    Me.qlOptionalSelectionCriteria.Name = "qlOptionalSelectionCriteria"
    Me.qlOptionalSelectionCriteria.OnFocusForeColor = System.Drawing.Color.Blue
    Me.qlOptionalSelectionCriteria.Size = New System.Drawing.Size(220, 13)
    Me.qlOptionalSelectionCriteria.TabIndex = 0
    Me.qlOptionalSelectionCriteria.Text = "Optional Selection Criteria (Blank for all)"
    Me.qlOptionalSelectionCriteria.TextAlign = System.Drawing.ContentAlignment.TopRight
    Me.qlOptionalSelectionCriteria.WillDrawBorder = True
    '
    'qlEmployees
    '
    Me.qlEmployees.BorderColor = System.Drawing.Color.Blue
    Me.qlEmployees.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
    Me.qlEmployees.BorderWidth = 1.3!
    Me.qlEmployees.Location = New System.Drawing.Point(59, 120)
    Me.qlEmployees.Name = "qlEmployees"
    Me.qlEmployees.OnFocusForeColor = System.Drawing.Color.Blue
    Me.qlEmployees.Size = New System.Drawing.Size(75, 13)
    Me.qlEmployees.TabIndex = 5
    Me.qlEmployees.Text = "Employees:"
    Me.qlEmployees.TextAlign = System.Drawing.ContentAlignment.TopRight
    Me.qlEmployees.WillDrawBorder = True
    '
    'mskSSN1
    '
    Me.mskSSN1.Location = New System.Drawing.Point(134, 117)
    Me.mskSSN1.Margin = New System.Windows.Forms.Padding(5)
    Me.mskSSN1.Mask = "000-00-0000"
    Me.mskSSN1.Name = "mskSSN1"
    Me.mskSSN1.Size = New System.Drawing.Size(74, 20)
    Me.mskSSN1.TabIndex = 6
    Me.mskSSN1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'mskSSN2
    '
    Me.mskSSN2.Location = New System.Drawing.Point(218, 117)
    Me.mskSSN2.Margin = New System.Windows.Forms.Padding(5)
    Me.mskSSN2.Mask = "000-00-0000"
    Me.mskSSN2.Name = "mskSSN2"
    Me.mskSSN2.Size = New System.Drawing.Size(74, 20)
    Me.mskSSN2.TabIndex = 7
    Me.mskSSN2.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'mskSSN3
    '
    Me.mskSSN3.Location = New System.Drawing.Point(302, 117)
    Me.mskSSN3.Margin = New System.Windows.Forms.Padding(5)
    Me.mskSSN3.Mask = "000-00-0000"
    Me.mskSSN3.Name = "mskSSN3"
    Me.mskSSN3.Size = New System.Drawing.Size(74, 20)
    Me.mskSSN3.TabIndex = 8
    Me.mskSSN3.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'mskSSN4
    '
    Me.mskSSN4.Location = New System.Drawing.Point(386, 117)
    Me.mskSSN4.Margin = New System.Windows.Forms.Padding(5)
    Me.mskSSN4.Mask = "000-00-0000"
    Me.mskSSN4.Name = "mskSSN4"
    Me.mskSSN4.Size = New System.Drawing.Size(74, 20)
    Me.mskSSN4.TabIndex = 9
    Me.mskSSN4.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'mskSSN5
    '
    Me.mskSSN5.Location = New System.Drawing.Point(470, 117)
    Me.mskSSN5.Margin = New System.Windows.Forms.Padding(5)
    Me.mskSSN5.Mask = "000-00-0000"
    Me.mskSSN5.Name = "mskSSN5"
    Me.mskSSN5.Size = New System.Drawing.Size(74, 20)
    Me.mskSSN5.TabIndex = 10
    Me.mskSSN5.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'ucRCA720
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.grpGroupBox)
    Me.Name = "ucRCA720"
    Me.Size = New System.Drawing.Size(587, 180)
    Me.grpGroupBox.ResumeLayout(False)
    Me.grpGroupBox.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents qcbDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
  Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
  Friend WithEvents qlDiName As System.Windows.Forms.Label
  Friend WithEvents qlOptionalSelectionCriteria As TELTANORSystem.GUI.Controls.TELTANORLabel
  Friend WithEvents qlEmployees As TELTANORSystem.GUI.Controls.TELTANORLabel
  Friend WithEvents mskSSN1 As System.Windows.Forms.MaskedTextBox
  Friend WithEvents mskSSN2 As System.Windows.Forms.MaskedTextBox
  Friend WithEvents mskSSN3 As System.Windows.Forms.MaskedTextBox
  Friend WithEvents mskSSN4 As System.Windows.Forms.MaskedTextBox
  Friend WithEvents mskSSN5 As System.Windows.Forms.MaskedTextBox
  Friend WithEvents UcRetSys1 As ucRetSysOrig

End Class
