<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRetAC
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
        Me.qtbRetAC5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRetAC4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRetAC3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRetAC2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRetAC1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.btnRetACSelections = New System.Windows.Forms.Button()
        Me.lblRetAC = New System.Windows.Forms.Label()
        Me.qtbRetAC6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRetAC7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRetAC8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRetAC9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRetAC10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.SuspendLayout()
        '
        'qtbRetAC5
        '
        Me.qtbRetAC5.AllowNegativeNumbers = False
        Me.qtbRetAC5.AssociateLabel = Nothing
        Me.qtbRetAC5.AssociateLabelAutoSize = False
        Me.qtbRetAC5.AssociateLabelHighlightOnFocus = False
        Me.qtbRetAC5.AssociateLabelPadding = 0
        Me.qtbRetAC5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.qtbRetAC5.AssociateLabelText = Nothing
        Me.qtbRetAC5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetAC5.ChangeBackColorOnFocus = True
        Me.qtbRetAC5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.StandardText
        Me.qtbRetAC5.Editable = True
        Me.qtbRetAC5.EnforceLowerCase = False
        Me.qtbRetAC5.EnforceNormalCase = False
        Me.qtbRetAC5.EnforceUpperCase = False
        Me.qtbRetAC5.HasAssociateLabel = False
        Me.qtbRetAC5.Location = New System.Drawing.Point(276, 3)
        Me.qtbRetAC5.MaxLength = 2
        Me.qtbRetAC5.MoneyPrecision = 2
        Me.qtbRetAC5.Name = "qtbRetAC5"
        Me.qtbRetAC5.Size = New System.Drawing.Size(21, 20)
        Me.qtbRetAC5.TabIndex = 6
        '
        'qtbRetAC4
        '
        Me.qtbRetAC4.AllowNegativeNumbers = False
        Me.qtbRetAC4.AssociateLabel = Nothing
        Me.qtbRetAC4.AssociateLabelAutoSize = False
        Me.qtbRetAC4.AssociateLabelHighlightOnFocus = False
        Me.qtbRetAC4.AssociateLabelPadding = 0
        Me.qtbRetAC4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.qtbRetAC4.AssociateLabelText = Nothing
        Me.qtbRetAC4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetAC4.ChangeBackColorOnFocus = True
        Me.qtbRetAC4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.StandardText
        Me.qtbRetAC4.Editable = True
        Me.qtbRetAC4.EnforceLowerCase = False
        Me.qtbRetAC4.EnforceNormalCase = False
        Me.qtbRetAC4.EnforceUpperCase = False
        Me.qtbRetAC4.HasAssociateLabel = False
        Me.qtbRetAC4.Location = New System.Drawing.Point(249, 3)
        Me.qtbRetAC4.MaxLength = 2
        Me.qtbRetAC4.MoneyPrecision = 2
        Me.qtbRetAC4.Name = "qtbRetAC4"
        Me.qtbRetAC4.Size = New System.Drawing.Size(21, 20)
        Me.qtbRetAC4.TabIndex = 5
        '
        'qtbRetAC3
        '
        Me.qtbRetAC3.AllowNegativeNumbers = False
        Me.qtbRetAC3.AssociateLabel = Nothing
        Me.qtbRetAC3.AssociateLabelAutoSize = False
        Me.qtbRetAC3.AssociateLabelHighlightOnFocus = False
        Me.qtbRetAC3.AssociateLabelPadding = 0
        Me.qtbRetAC3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.qtbRetAC3.AssociateLabelText = Nothing
        Me.qtbRetAC3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetAC3.ChangeBackColorOnFocus = True
        Me.qtbRetAC3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.StandardText
        Me.qtbRetAC3.Editable = True
        Me.qtbRetAC3.EnforceLowerCase = False
        Me.qtbRetAC3.EnforceNormalCase = False
        Me.qtbRetAC3.EnforceUpperCase = False
        Me.qtbRetAC3.HasAssociateLabel = False
        Me.qtbRetAC3.Location = New System.Drawing.Point(222, 3)
        Me.qtbRetAC3.MaxLength = 2
        Me.qtbRetAC3.MoneyPrecision = 2
        Me.qtbRetAC3.Name = "qtbRetAC3"
        Me.qtbRetAC3.Size = New System.Drawing.Size(21, 20)
        Me.qtbRetAC3.TabIndex = 4
        '
        'qtbRetAC2
        '
        Me.qtbRetAC2.AllowNegativeNumbers = False
        Me.qtbRetAC2.AssociateLabel = Nothing
        Me.qtbRetAC2.AssociateLabelAutoSize = False
        Me.qtbRetAC2.AssociateLabelHighlightOnFocus = False
        Me.qtbRetAC2.AssociateLabelPadding = 0
        Me.qtbRetAC2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.qtbRetAC2.AssociateLabelText = Nothing
        Me.qtbRetAC2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetAC2.ChangeBackColorOnFocus = True
        Me.qtbRetAC2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.StandardText
        Me.qtbRetAC2.Editable = True
        Me.qtbRetAC2.EnforceLowerCase = False
        Me.qtbRetAC2.EnforceNormalCase = False
        Me.qtbRetAC2.EnforceUpperCase = False
        Me.qtbRetAC2.HasAssociateLabel = False
        Me.qtbRetAC2.Location = New System.Drawing.Point(195, 3)
        Me.qtbRetAC2.MaxLength = 2
        Me.qtbRetAC2.MoneyPrecision = 2
        Me.qtbRetAC2.Name = "qtbRetAC2"
        Me.qtbRetAC2.Size = New System.Drawing.Size(21, 20)
        Me.qtbRetAC2.TabIndex = 3
        '
        'qtbRetAC1
        '
        Me.qtbRetAC1.AllowNegativeNumbers = False
        Me.qtbRetAC1.AssociateLabel = Nothing
        Me.qtbRetAC1.AssociateLabelAutoSize = False
        Me.qtbRetAC1.AssociateLabelHighlightOnFocus = False
        Me.qtbRetAC1.AssociateLabelPadding = 0
        Me.qtbRetAC1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.qtbRetAC1.AssociateLabelText = Nothing
        Me.qtbRetAC1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetAC1.ChangeBackColorOnFocus = True
        Me.qtbRetAC1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.StandardText
        Me.qtbRetAC1.Editable = True
        Me.qtbRetAC1.EnforceLowerCase = False
        Me.qtbRetAC1.EnforceNormalCase = False
        Me.qtbRetAC1.EnforceUpperCase = False
        Me.qtbRetAC1.HasAssociateLabel = False
        Me.qtbRetAC1.Location = New System.Drawing.Point(168, 3)
        Me.qtbRetAC1.MaxLength = 2
        Me.qtbRetAC1.MoneyPrecision = 2
        Me.qtbRetAC1.Name = "qtbRetAC1"
        Me.qtbRetAC1.Size = New System.Drawing.Size(21, 20)
        Me.qtbRetAC1.TabIndex = 2
        '
        'btnRetACSelections
        '
        Me.btnRetACSelections.Location = New System.Drawing.Point(0, 0)
        Me.btnRetACSelections.Name = "btnRetACSelections"
        Me.btnRetACSelections.Size = New System.Drawing.Size(26, 26)
        Me.btnRetACSelections.TabIndex = 0
        Me.btnRetACSelections.UseVisualStyleBackColor = True
        '
        'lblRetAC
        '
        Me.lblRetAC.Location = New System.Drawing.Point(25, 6)
        Me.lblRetAC.Name = "lblRetAC"
        Me.lblRetAC.Size = New System.Drawing.Size(141, 13)
        Me.lblRetAC.TabIndex = 1
        Me.lblRetAC.Text = "Retirement Account Codes:"
        Me.lblRetAC.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtbRetAC6
        '
        Me.qtbRetAC6.AllowNegativeNumbers = False
        Me.qtbRetAC6.AssociateLabel = Nothing
        Me.qtbRetAC6.AssociateLabelAutoSize = False
        Me.qtbRetAC6.AssociateLabelHighlightOnFocus = False
        Me.qtbRetAC6.AssociateLabelPadding = 0
        Me.qtbRetAC6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.qtbRetAC6.AssociateLabelText = Nothing
        Me.qtbRetAC6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetAC6.ChangeBackColorOnFocus = True
        Me.qtbRetAC6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.StandardText
        Me.qtbRetAC6.Editable = True
        Me.qtbRetAC6.EnforceLowerCase = False
        Me.qtbRetAC6.EnforceNormalCase = False
        Me.qtbRetAC6.EnforceUpperCase = False
        Me.qtbRetAC6.HasAssociateLabel = False
        Me.qtbRetAC6.Location = New System.Drawing.Point(303, 3)
        Me.qtbRetAC6.MaxLength = 2
        Me.qtbRetAC6.MoneyPrecision = 2
        Me.qtbRetAC6.Name = "qtbRetAC6"
        Me.qtbRetAC6.Size = New System.Drawing.Size(21, 20)
        Me.qtbRetAC6.TabIndex = 7
        '
        'qtbRetAC7
        '
        Me.qtbRetAC7.AllowNegativeNumbers = False
        Me.qtbRetAC7.AssociateLabel = Nothing
        Me.qtbRetAC7.AssociateLabelAutoSize = False
        Me.qtbRetAC7.AssociateLabelHighlightOnFocus = False
        Me.qtbRetAC7.AssociateLabelPadding = 0
        Me.qtbRetAC7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.qtbRetAC7.AssociateLabelText = Nothing
        Me.qtbRetAC7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetAC7.ChangeBackColorOnFocus = True
        Me.qtbRetAC7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.StandardText
        Me.qtbRetAC7.Editable = True
        Me.qtbRetAC7.EnforceLowerCase = False
        Me.qtbRetAC7.EnforceNormalCase = False
        Me.qtbRetAC7.EnforceUpperCase = False
        Me.qtbRetAC7.HasAssociateLabel = False
        Me.qtbRetAC7.Location = New System.Drawing.Point(330, 3)
        Me.qtbRetAC7.MaxLength = 2
        Me.qtbRetAC7.MoneyPrecision = 2
        Me.qtbRetAC7.Name = "qtbRetAC7"
        Me.qtbRetAC7.Size = New System.Drawing.Size(21, 20)
        Me.qtbRetAC7.TabIndex = 8
        '
        'qtbRetAC8
        '
        Me.qtbRetAC8.AllowNegativeNumbers = False
        Me.qtbRetAC8.AssociateLabel = Nothing
        Me.qtbRetAC8.AssociateLabelAutoSize = False
        Me.qtbRetAC8.AssociateLabelHighlightOnFocus = False
        Me.qtbRetAC8.AssociateLabelPadding = 0
        Me.qtbRetAC8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.qtbRetAC8.AssociateLabelText = Nothing
        Me.qtbRetAC8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetAC8.ChangeBackColorOnFocus = True
        Me.qtbRetAC8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.StandardText
        Me.qtbRetAC8.Editable = True
        Me.qtbRetAC8.EnforceLowerCase = False
        Me.qtbRetAC8.EnforceNormalCase = False
        Me.qtbRetAC8.EnforceUpperCase = False
        Me.qtbRetAC8.HasAssociateLabel = False
        Me.qtbRetAC8.Location = New System.Drawing.Point(357, 3)
        Me.qtbRetAC8.MaxLength = 2
        Me.qtbRetAC8.MoneyPrecision = 2
        Me.qtbRetAC8.Name = "qtbRetAC8"
        Me.qtbRetAC8.Size = New System.Drawing.Size(21, 20)
        Me.qtbRetAC8.TabIndex = 9
        '
        'qtbRetAC9
        '
        Me.qtbRetAC9.AllowNegativeNumbers = False
        Me.qtbRetAC9.AssociateLabel = Nothing
        Me.qtbRetAC9.AssociateLabelAutoSize = False
        Me.qtbRetAC9.AssociateLabelHighlightOnFocus = False
        Me.qtbRetAC9.AssociateLabelPadding = 0
        Me.qtbRetAC9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.qtbRetAC9.AssociateLabelText = Nothing
        Me.qtbRetAC9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetAC9.ChangeBackColorOnFocus = True
        Me.qtbRetAC9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.StandardText
        Me.qtbRetAC9.Editable = True
        Me.qtbRetAC9.EnforceLowerCase = False
        Me.qtbRetAC9.EnforceNormalCase = False
        Me.qtbRetAC9.EnforceUpperCase = False
        Me.qtbRetAC9.HasAssociateLabel = False
        Me.qtbRetAC9.Location = New System.Drawing.Point(384, 3)
        Me.qtbRetAC9.MaxLength = 2
        Me.qtbRetAC9.MoneyPrecision = 2
        Me.qtbRetAC9.Name = "qtbRetAC9"
        Me.qtbRetAC9.Size = New System.Drawing.Size(21, 20)
        Me.qtbRetAC9.TabIndex = 10
        '
        'qtbRetAC10
        '
        Me.qtbRetAC10.AllowNegativeNumbers = False
        Me.qtbRetAC10.AssociateLabel = Nothing
        Me.qtbRetAC10.AssociateLabelAutoSize = False
        Me.qtbRetAC10.AssociateLabelHighlightOnFocus = False
        Me.qtbRetAC10.AssociateLabelPadding = 0
        Me.qtbRetAC10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.qtbRetAC10.AssociateLabelText = Nothing
        Me.qtbRetAC10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRetAC10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRetAC10.ChangeBackColorOnFocus = True
        Me.qtbRetAC10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.StandardText
        Me.qtbRetAC10.Editable = True
        Me.qtbRetAC10.EnforceLowerCase = False
        Me.qtbRetAC10.EnforceNormalCase = False
        Me.qtbRetAC10.EnforceUpperCase = False
        Me.qtbRetAC10.HasAssociateLabel = False
        Me.qtbRetAC10.Location = New System.Drawing.Point(411, 3)
        Me.qtbRetAC10.MaxLength = 2
        Me.qtbRetAC10.MoneyPrecision = 2
        Me.qtbRetAC10.Name = "qtbRetAC10"
        Me.qtbRetAC10.Size = New System.Drawing.Size(21, 20)
        Me.qtbRetAC10.TabIndex = 11
        '
        'ucRetAC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.qtbRetAC10)
        Me.Controls.Add(Me.qtbRetAC5)
        Me.Controls.Add(Me.qtbRetAC9)
        Me.Controls.Add(Me.qtbRetAC4)
        Me.Controls.Add(Me.qtbRetAC8)
        Me.Controls.Add(Me.qtbRetAC3)
        Me.Controls.Add(Me.qtbRetAC7)
        Me.Controls.Add(Me.qtbRetAC2)
        Me.Controls.Add(Me.qtbRetAC6)
        Me.Controls.Add(Me.qtbRetAC1)
        Me.Controls.Add(Me.btnRetACSelections)
        Me.Controls.Add(Me.lblRetAC)
        Me.Name = "ucRetAC"
        Me.Size = New System.Drawing.Size(435, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents qtbRetAC5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbRetAC4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbRetAC3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbRetAC2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbRetAC1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents btnRetACSelections As System.Windows.Forms.Button
    Friend WithEvents lblRetAC As System.Windows.Forms.Label
    Friend WithEvents qtbRetAC6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbRetAC7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbRetAC8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbRetAC9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbRetAC10 As TELTANORSystem.GUI.Controls.TELTANORTextBox

End Class
