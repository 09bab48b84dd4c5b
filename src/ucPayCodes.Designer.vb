<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPayCodes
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
        Me.qtbPayCode10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayCode9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayCode8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayCode7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayCode6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayCode5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayCode4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayCode3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayCode2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayCode1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.btnPayCodeSelections = New System.Windows.Forms.Button()
        Me.lblEmployer = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'qtbPayCode10
        '
        Me.qtbPayCode10.AllowNegativeNumbers = False
        Me.qtbPayCode10.AssociateLabel = Nothing
        Me.qtbPayCode10.AssociateLabelAutoSize = False
        Me.qtbPayCode10.AssociateLabelHighlightOnFocus = False
        Me.qtbPayCode10.AssociateLabelPadding = 0
        Me.qtbPayCode10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbPayCode10.AssociateLabelText = Nothing
        Me.qtbPayCode10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayCode10.ChangeBackColorOnFocus = True
        Me.qtbPayCode10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbPayCode10.Editable = True
        Me.qtbPayCode10.EnforceLowerCase = False
        Me.qtbPayCode10.EnforceNormalCase = False
        Me.qtbPayCode10.EnforceUpperCase = False
        Me.qtbPayCode10.HasAssociateLabel = False
        Me.qtbPayCode10.Location = New System.Drawing.Point(334, 3)
        Me.qtbPayCode10.MaxLength = 2
        Me.qtbPayCode10.MoneyPrecision = 2
        Me.qtbPayCode10.Name = "qtbPayCode10"
        Me.qtbPayCode10.Size = New System.Drawing.Size(21, 20)
        Me.qtbPayCode10.TabIndex = 55
        '
        'qtbPayCode9
        '
        Me.qtbPayCode9.AllowNegativeNumbers = False
        Me.qtbPayCode9.AssociateLabel = Nothing
        Me.qtbPayCode9.AssociateLabelAutoSize = False
        Me.qtbPayCode9.AssociateLabelHighlightOnFocus = False
        Me.qtbPayCode9.AssociateLabelPadding = 0
        Me.qtbPayCode9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbPayCode9.AssociateLabelText = Nothing
        Me.qtbPayCode9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayCode9.ChangeBackColorOnFocus = True
        Me.qtbPayCode9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbPayCode9.Editable = True
        Me.qtbPayCode9.EnforceLowerCase = False
        Me.qtbPayCode9.EnforceNormalCase = False
        Me.qtbPayCode9.EnforceUpperCase = False
        Me.qtbPayCode9.HasAssociateLabel = False
        Me.qtbPayCode9.Location = New System.Drawing.Point(307, 3)
        Me.qtbPayCode9.MaxLength = 2
        Me.qtbPayCode9.MoneyPrecision = 2
        Me.qtbPayCode9.Name = "qtbPayCode9"
        Me.qtbPayCode9.Size = New System.Drawing.Size(21, 20)
        Me.qtbPayCode9.TabIndex = 54
        '
        'qtbPayCode8
        '
        Me.qtbPayCode8.AllowNegativeNumbers = False
        Me.qtbPayCode8.AssociateLabel = Nothing
        Me.qtbPayCode8.AssociateLabelAutoSize = False
        Me.qtbPayCode8.AssociateLabelHighlightOnFocus = False
        Me.qtbPayCode8.AssociateLabelPadding = 0
        Me.qtbPayCode8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbPayCode8.AssociateLabelText = Nothing
        Me.qtbPayCode8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayCode8.ChangeBackColorOnFocus = True
        Me.qtbPayCode8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbPayCode8.Editable = True
        Me.qtbPayCode8.EnforceLowerCase = False
        Me.qtbPayCode8.EnforceNormalCase = False
        Me.qtbPayCode8.EnforceUpperCase = False
        Me.qtbPayCode8.HasAssociateLabel = False
        Me.qtbPayCode8.Location = New System.Drawing.Point(280, 3)
        Me.qtbPayCode8.MaxLength = 2
        Me.qtbPayCode8.MoneyPrecision = 2
        Me.qtbPayCode8.Name = "qtbPayCode8"
        Me.qtbPayCode8.Size = New System.Drawing.Size(21, 20)
        Me.qtbPayCode8.TabIndex = 53
        '
        'qtbPayCode7
        '
        Me.qtbPayCode7.AllowNegativeNumbers = False
        Me.qtbPayCode7.AssociateLabel = Nothing
        Me.qtbPayCode7.AssociateLabelAutoSize = False
        Me.qtbPayCode7.AssociateLabelHighlightOnFocus = False
        Me.qtbPayCode7.AssociateLabelPadding = 0
        Me.qtbPayCode7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbPayCode7.AssociateLabelText = Nothing
        Me.qtbPayCode7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayCode7.ChangeBackColorOnFocus = True
        Me.qtbPayCode7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbPayCode7.Editable = True
        Me.qtbPayCode7.EnforceLowerCase = False
        Me.qtbPayCode7.EnforceNormalCase = False
        Me.qtbPayCode7.EnforceUpperCase = False
        Me.qtbPayCode7.HasAssociateLabel = False
        Me.qtbPayCode7.Location = New System.Drawing.Point(253, 3)
        Me.qtbPayCode7.MaxLength = 2
        Me.qtbPayCode7.MoneyPrecision = 2
        Me.qtbPayCode7.Name = "qtbPayCode7"
        Me.qtbPayCode7.Size = New System.Drawing.Size(21, 20)
        Me.qtbPayCode7.TabIndex = 52
        '
        'qtbPayCode6
        '
        Me.qtbPayCode6.AllowNegativeNumbers = False
        Me.qtbPayCode6.AssociateLabel = Nothing
        Me.qtbPayCode6.AssociateLabelAutoSize = False
        Me.qtbPayCode6.AssociateLabelHighlightOnFocus = False
        Me.qtbPayCode6.AssociateLabelPadding = 0
        Me.qtbPayCode6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbPayCode6.AssociateLabelText = Nothing
        Me.qtbPayCode6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayCode6.ChangeBackColorOnFocus = True
        Me.qtbPayCode6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbPayCode6.Editable = True
        Me.qtbPayCode6.EnforceLowerCase = False
        Me.qtbPayCode6.EnforceNormalCase = False
        Me.qtbPayCode6.EnforceUpperCase = False
        Me.qtbPayCode6.HasAssociateLabel = False
        Me.qtbPayCode6.Location = New System.Drawing.Point(226, 3)
        Me.qtbPayCode6.MaxLength = 2
        Me.qtbPayCode6.MoneyPrecision = 2
        Me.qtbPayCode6.Name = "qtbPayCode6"
        Me.qtbPayCode6.Size = New System.Drawing.Size(21, 20)
        Me.qtbPayCode6.TabIndex = 51
        '
        'qtbPayCode5
        '
        Me.qtbPayCode5.AllowNegativeNumbers = False
        Me.qtbPayCode5.AssociateLabel = Nothing
        Me.qtbPayCode5.AssociateLabelAutoSize = False
        Me.qtbPayCode5.AssociateLabelHighlightOnFocus = False
        Me.qtbPayCode5.AssociateLabelPadding = 0
        Me.qtbPayCode5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbPayCode5.AssociateLabelText = Nothing
        Me.qtbPayCode5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayCode5.ChangeBackColorOnFocus = True
        Me.qtbPayCode5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbPayCode5.Editable = True
        Me.qtbPayCode5.EnforceLowerCase = False
        Me.qtbPayCode5.EnforceNormalCase = False
        Me.qtbPayCode5.EnforceUpperCase = False
        Me.qtbPayCode5.HasAssociateLabel = False
        Me.qtbPayCode5.Location = New System.Drawing.Point(199, 3)
        Me.qtbPayCode5.MaxLength = 2
        Me.qtbPayCode5.MoneyPrecision = 2
        Me.qtbPayCode5.Name = "qtbPayCode5"
        Me.qtbPayCode5.Size = New System.Drawing.Size(21, 20)
        Me.qtbPayCode5.TabIndex = 50
        '
        'qtbPayCode4
        '
        Me.qtbPayCode4.AllowNegativeNumbers = False
        Me.qtbPayCode4.AssociateLabel = Nothing
        Me.qtbPayCode4.AssociateLabelAutoSize = False
        Me.qtbPayCode4.AssociateLabelHighlightOnFocus = False
        Me.qtbPayCode4.AssociateLabelPadding = 0
        Me.qtbPayCode4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbPayCode4.AssociateLabelText = Nothing
        Me.qtbPayCode4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayCode4.ChangeBackColorOnFocus = True
        Me.qtbPayCode4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbPayCode4.Editable = True
        Me.qtbPayCode4.EnforceLowerCase = False
        Me.qtbPayCode4.EnforceNormalCase = False
        Me.qtbPayCode4.EnforceUpperCase = False
        Me.qtbPayCode4.HasAssociateLabel = False
        Me.qtbPayCode4.Location = New System.Drawing.Point(172, 3)
        Me.qtbPayCode4.MaxLength = 2
        Me.qtbPayCode4.MoneyPrecision = 2
        Me.qtbPayCode4.Name = "qtbPayCode4"
        Me.qtbPayCode4.Size = New System.Drawing.Size(21, 20)
        Me.qtbPayCode4.TabIndex = 49
        '
        'qtbPayCode3
        '
        Me.qtbPayCode3.AllowNegativeNumbers = False
        Me.qtbPayCode3.AssociateLabel = Nothing
        Me.qtbPayCode3.AssociateLabelAutoSize = False
        Me.qtbPayCode3.AssociateLabelHighlightOnFocus = False
        Me.qtbPayCode3.AssociateLabelPadding = 0
        Me.qtbPayCode3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbPayCode3.AssociateLabelText = Nothing
        Me.qtbPayCode3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayCode3.ChangeBackColorOnFocus = True
        Me.qtbPayCode3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbPayCode3.Editable = True
        Me.qtbPayCode3.EnforceLowerCase = False
        Me.qtbPayCode3.EnforceNormalCase = False
        Me.qtbPayCode3.EnforceUpperCase = False
        Me.qtbPayCode3.HasAssociateLabel = False
        Me.qtbPayCode3.Location = New System.Drawing.Point(145, 3)
        Me.qtbPayCode3.MaxLength = 2
        Me.qtbPayCode3.MoneyPrecision = 2
        Me.qtbPayCode3.Name = "qtbPayCode3"
        Me.qtbPayCode3.Size = New System.Drawing.Size(21, 20)
        Me.qtbPayCode3.TabIndex = 48
        '
        'qtbPayCode2
        '
        Me.qtbPayCode2.AllowNegativeNumbers = False
        Me.qtbPayCode2.AssociateLabel = Nothing
        Me.qtbPayCode2.AssociateLabelAutoSize = False
        Me.qtbPayCode2.AssociateLabelHighlightOnFocus = False
        Me.qtbPayCode2.AssociateLabelPadding = 0
        Me.qtbPayCode2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbPayCode2.AssociateLabelText = Nothing
        Me.qtbPayCode2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayCode2.ChangeBackColorOnFocus = True
        Me.qtbPayCode2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbPayCode2.Editable = True
        Me.qtbPayCode2.EnforceLowerCase = False
        Me.qtbPayCode2.EnforceNormalCase = False
        Me.qtbPayCode2.EnforceUpperCase = False
        Me.qtbPayCode2.HasAssociateLabel = False
        Me.qtbPayCode2.Location = New System.Drawing.Point(118, 3)
        Me.qtbPayCode2.MaxLength = 2
        Me.qtbPayCode2.MoneyPrecision = 2
        Me.qtbPayCode2.Name = "qtbPayCode2"
        Me.qtbPayCode2.Size = New System.Drawing.Size(21, 20)
        Me.qtbPayCode2.TabIndex = 47
        '
        'qtbPayCode1
        '
        Me.qtbPayCode1.AllowNegativeNumbers = False
        Me.qtbPayCode1.AssociateLabel = Nothing
        Me.qtbPayCode1.AssociateLabelAutoSize = False
        Me.qtbPayCode1.AssociateLabelHighlightOnFocus = False
        Me.qtbPayCode1.AssociateLabelPadding = 0
        Me.qtbPayCode1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbPayCode1.AssociateLabelText = Nothing
        Me.qtbPayCode1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayCode1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayCode1.ChangeBackColorOnFocus = True
        Me.qtbPayCode1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbPayCode1.Editable = True
        Me.qtbPayCode1.EnforceLowerCase = False
        Me.qtbPayCode1.EnforceNormalCase = False
        Me.qtbPayCode1.EnforceUpperCase = False
        Me.qtbPayCode1.HasAssociateLabel = False
        Me.qtbPayCode1.Location = New System.Drawing.Point(91, 3)
        Me.qtbPayCode1.MaxLength = 2
        Me.qtbPayCode1.MoneyPrecision = 2
        Me.qtbPayCode1.Name = "qtbPayCode1"
        Me.qtbPayCode1.Size = New System.Drawing.Size(21, 20)
        Me.qtbPayCode1.TabIndex = 46
        '
        'btnPayCodeSelections
        '
        Me.btnPayCodeSelections.Location = New System.Drawing.Point(0, 0)
        Me.btnPayCodeSelections.Name = "btnPayCodeSelections"
        Me.btnPayCodeSelections.Size = New System.Drawing.Size(26, 26)
        Me.btnPayCodeSelections.TabIndex = 45
        Me.btnPayCodeSelections.UseVisualStyleBackColor = True
        '
        'lblEmployer
        '
        Me.lblEmployer.Location = New System.Drawing.Point(24, 6)
        Me.lblEmployer.Name = "lblEmployer"
        Me.lblEmployer.Size = New System.Drawing.Size(65, 13)
        Me.lblEmployer.TabIndex = 44
        Me.lblEmployer.Text = "Pay Codes:"
        Me.lblEmployer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ucPayCodes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.qtbPayCode10)
        Me.Controls.Add(Me.qtbPayCode9)
        Me.Controls.Add(Me.qtbPayCode8)
        Me.Controls.Add(Me.qtbPayCode7)
        Me.Controls.Add(Me.qtbPayCode6)
        Me.Controls.Add(Me.qtbPayCode5)
        Me.Controls.Add(Me.qtbPayCode4)
        Me.Controls.Add(Me.qtbPayCode3)
        Me.Controls.Add(Me.qtbPayCode2)
        Me.Controls.Add(Me.qtbPayCode1)
        Me.Controls.Add(Me.btnPayCodeSelections)
        Me.Controls.Add(Me.lblEmployer)
        Me.Name = "ucPayCodes"
        Me.Size = New System.Drawing.Size(358, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents qtbPayCode10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayCode9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayCode8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayCode7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayCode6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayCode5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayCode4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayCode3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayCode2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayCode1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents btnPayCodeSelections As System.Windows.Forms.Button
    Friend WithEvents lblEmployer As System.Windows.Forms.Label

End Class
