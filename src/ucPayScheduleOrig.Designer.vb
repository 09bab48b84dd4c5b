<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucPayScheduleOrig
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
        Me.qtbPaySchedule5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPaySchedule4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPaySchedule3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPaySchedule2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPaySchedule1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.btnPayScheduleSelections = New System.Windows.Forms.Button()
        Me.lblPaySchedule = New System.Windows.Forms.Label()
        Me.qtbPaySchedule6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPaySchedule7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPaySchedule8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPaySchedule9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPaySchedule10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.SuspendLayout()
        '
        'qtbPaySchedule5
        '
        Me.qtbPaySchedule5.AllowNegativeNumbers = False
        Me.qtbPaySchedule5.AssociateLabel = Nothing
        Me.qtbPaySchedule5.AssociateLabelAutoSize = False
        Me.qtbPaySchedule5.AssociateLabelHighlightOnFocus = False
        Me.qtbPaySchedule5.AssociateLabelPadding = 0
        Me.qtbPaySchedule5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.West
        Me.qtbPaySchedule5.AssociateLabelText = Nothing
        Me.qtbPaySchedule5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPaySchedule5.ChangeBackColorOnFocus = True
        Me.qtbPaySchedule5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbPaySchedule5.Editable = True
        Me.qtbPaySchedule5.EnforceLowerCase = False
        Me.qtbPaySchedule5.EnforceNormalCase = False
        Me.qtbPaySchedule5.EnforceUpperCase = False
        Me.qtbPaySchedule5.HasAssociateLabel = False
        Me.qtbPaySchedule5.Location = New System.Drawing.Point(435, 3)
        Me.qtbPaySchedule5.MaxLength = 6
        Me.qtbPaySchedule5.MoneyPrecision = 2
        Me.qtbPaySchedule5.Name = "qtbPaySchedule5"
        Me.qtbPaySchedule5.Size = New System.Drawing.Size(75, 20)
        Me.qtbPaySchedule5.TabIndex = 6
        '
        'qtbPaySchedule4
        '
        Me.qtbPaySchedule4.AllowNegativeNumbers = False
        Me.qtbPaySchedule4.AssociateLabel = Nothing
        Me.qtbPaySchedule4.AssociateLabelAutoSize = False
        Me.qtbPaySchedule4.AssociateLabelHighlightOnFocus = False
        Me.qtbPaySchedule4.AssociateLabelPadding = 0
        Me.qtbPaySchedule4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.West
        Me.qtbPaySchedule4.AssociateLabelText = Nothing
        Me.qtbPaySchedule4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPaySchedule4.ChangeBackColorOnFocus = True
        Me.qtbPaySchedule4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbPaySchedule4.Editable = True
        Me.qtbPaySchedule4.EnforceLowerCase = False
        Me.qtbPaySchedule4.EnforceNormalCase = False
        Me.qtbPaySchedule4.EnforceUpperCase = False
        Me.qtbPaySchedule4.HasAssociateLabel = False
        Me.qtbPaySchedule4.Location = New System.Drawing.Point(354, 3)
        Me.qtbPaySchedule4.MaxLength = 6
        Me.qtbPaySchedule4.MoneyPrecision = 2
        Me.qtbPaySchedule4.Name = "qtbPaySchedule4"
        Me.qtbPaySchedule4.Size = New System.Drawing.Size(75, 20)
        Me.qtbPaySchedule4.TabIndex = 5
        '
        'qtbPaySchedule3
        '
        Me.qtbPaySchedule3.AllowNegativeNumbers = False
        Me.qtbPaySchedule3.AssociateLabel = Nothing
        Me.qtbPaySchedule3.AssociateLabelAutoSize = False
        Me.qtbPaySchedule3.AssociateLabelHighlightOnFocus = False
        Me.qtbPaySchedule3.AssociateLabelPadding = 0
        Me.qtbPaySchedule3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.West
        Me.qtbPaySchedule3.AssociateLabelText = Nothing
        Me.qtbPaySchedule3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPaySchedule3.ChangeBackColorOnFocus = True
        Me.qtbPaySchedule3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbPaySchedule3.Editable = True
        Me.qtbPaySchedule3.EnforceLowerCase = False
        Me.qtbPaySchedule3.EnforceNormalCase = False
        Me.qtbPaySchedule3.EnforceUpperCase = False
        Me.qtbPaySchedule3.HasAssociateLabel = False
        Me.qtbPaySchedule3.Location = New System.Drawing.Point(273, 3)
        Me.qtbPaySchedule3.MaxLength = 6
        Me.qtbPaySchedule3.MoneyPrecision = 2
        Me.qtbPaySchedule3.Name = "qtbPaySchedule3"
        Me.qtbPaySchedule3.Size = New System.Drawing.Size(75, 20)
        Me.qtbPaySchedule3.TabIndex = 4
        '
        'qtbPaySchedule2
        '
        Me.qtbPaySchedule2.AllowNegativeNumbers = False
        Me.qtbPaySchedule2.AssociateLabel = Nothing
        Me.qtbPaySchedule2.AssociateLabelAutoSize = False
        Me.qtbPaySchedule2.AssociateLabelHighlightOnFocus = False
        Me.qtbPaySchedule2.AssociateLabelPadding = 0
        Me.qtbPaySchedule2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.West
        Me.qtbPaySchedule2.AssociateLabelText = Nothing
        Me.qtbPaySchedule2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPaySchedule2.ChangeBackColorOnFocus = True
        Me.qtbPaySchedule2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbPaySchedule2.Editable = True
        Me.qtbPaySchedule2.EnforceLowerCase = False
        Me.qtbPaySchedule2.EnforceNormalCase = False
        Me.qtbPaySchedule2.EnforceUpperCase = False
        Me.qtbPaySchedule2.HasAssociateLabel = False
        Me.qtbPaySchedule2.Location = New System.Drawing.Point(192, 3)
        Me.qtbPaySchedule2.MaxLength = 6
        Me.qtbPaySchedule2.MoneyPrecision = 2
        Me.qtbPaySchedule2.Name = "qtbPaySchedule2"
        Me.qtbPaySchedule2.Size = New System.Drawing.Size(75, 20)
        Me.qtbPaySchedule2.TabIndex = 3
        '
        'qtbPaySchedule1
        '
        Me.qtbPaySchedule1.AllowNegativeNumbers = False
        Me.qtbPaySchedule1.AssociateLabel = Nothing
        Me.qtbPaySchedule1.AssociateLabelAutoSize = False
        Me.qtbPaySchedule1.AssociateLabelHighlightOnFocus = False
        Me.qtbPaySchedule1.AssociateLabelPadding = 0
        Me.qtbPaySchedule1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.West
        Me.qtbPaySchedule1.AssociateLabelText = Nothing
        Me.qtbPaySchedule1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPaySchedule1.ChangeBackColorOnFocus = True
        Me.qtbPaySchedule1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbPaySchedule1.Editable = True
        Me.qtbPaySchedule1.EnforceLowerCase = False
        Me.qtbPaySchedule1.EnforceNormalCase = False
        Me.qtbPaySchedule1.EnforceUpperCase = False
        Me.qtbPaySchedule1.HasAssociateLabel = False
        Me.qtbPaySchedule1.Location = New System.Drawing.Point(111, 3)
        Me.qtbPaySchedule1.MaxLength = 6
        Me.qtbPaySchedule1.MoneyPrecision = 2
        Me.qtbPaySchedule1.Name = "qtbPaySchedule1"
        Me.qtbPaySchedule1.Size = New System.Drawing.Size(75, 20)
        Me.qtbPaySchedule1.TabIndex = 2
        '
        'btnPayScheduleSelections
        '
        Me.btnPayScheduleSelections.Location = New System.Drawing.Point(0, 0)
        Me.btnPayScheduleSelections.Name = "btnPayScheduleSelections"
        Me.btnPayScheduleSelections.Size = New System.Drawing.Size(26, 26)
        Me.btnPayScheduleSelections.TabIndex = 0
        Me.btnPayScheduleSelections.UseVisualStyleBackColor = True
        '
        'lblPaySchedule
        '
        Me.lblPaySchedule.Location = New System.Drawing.Point(25, 6)
        Me.lblPaySchedule.Name = "lblPaySchedule"
        Me.lblPaySchedule.Size = New System.Drawing.Size(84, 13)
        Me.lblPaySchedule.TabIndex = 1
        Me.lblPaySchedule.Text = "Pay Schedules:"
        Me.lblPaySchedule.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtbPaySchedule6
        '
        Me.qtbPaySchedule6.AllowNegativeNumbers = False
        Me.qtbPaySchedule6.AssociateLabel = Nothing
        Me.qtbPaySchedule6.AssociateLabelAutoSize = False
        Me.qtbPaySchedule6.AssociateLabelHighlightOnFocus = False
        Me.qtbPaySchedule6.AssociateLabelPadding = 0
        Me.qtbPaySchedule6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.West
        Me.qtbPaySchedule6.AssociateLabelText = Nothing
        Me.qtbPaySchedule6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPaySchedule6.ChangeBackColorOnFocus = True
        Me.qtbPaySchedule6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbPaySchedule6.Editable = True
        Me.qtbPaySchedule6.EnforceLowerCase = False
        Me.qtbPaySchedule6.EnforceNormalCase = False
        Me.qtbPaySchedule6.EnforceUpperCase = False
        Me.qtbPaySchedule6.HasAssociateLabel = False
        Me.qtbPaySchedule6.Location = New System.Drawing.Point(111, 29)
        Me.qtbPaySchedule6.MaxLength = 6
        Me.qtbPaySchedule6.MoneyPrecision = 2
        Me.qtbPaySchedule6.Name = "qtbPaySchedule6"
        Me.qtbPaySchedule6.Size = New System.Drawing.Size(75, 20)
        Me.qtbPaySchedule6.TabIndex = 7
        '
        'qtbPaySchedule7
        '
        Me.qtbPaySchedule7.AllowNegativeNumbers = False
        Me.qtbPaySchedule7.AssociateLabel = Nothing
        Me.qtbPaySchedule7.AssociateLabelAutoSize = False
        Me.qtbPaySchedule7.AssociateLabelHighlightOnFocus = False
        Me.qtbPaySchedule7.AssociateLabelPadding = 0
        Me.qtbPaySchedule7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.West
        Me.qtbPaySchedule7.AssociateLabelText = Nothing
        Me.qtbPaySchedule7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPaySchedule7.ChangeBackColorOnFocus = True
        Me.qtbPaySchedule7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbPaySchedule7.Editable = True
        Me.qtbPaySchedule7.EnforceLowerCase = False
        Me.qtbPaySchedule7.EnforceNormalCase = False
        Me.qtbPaySchedule7.EnforceUpperCase = False
        Me.qtbPaySchedule7.HasAssociateLabel = False
        Me.qtbPaySchedule7.Location = New System.Drawing.Point(192, 29)
        Me.qtbPaySchedule7.MaxLength = 6
        Me.qtbPaySchedule7.MoneyPrecision = 2
        Me.qtbPaySchedule7.Name = "qtbPaySchedule7"
        Me.qtbPaySchedule7.Size = New System.Drawing.Size(75, 20)
        Me.qtbPaySchedule7.TabIndex = 8
        '
        'qtbPaySchedule8
        '
        Me.qtbPaySchedule8.AllowNegativeNumbers = False
        Me.qtbPaySchedule8.AssociateLabel = Nothing
        Me.qtbPaySchedule8.AssociateLabelAutoSize = False
        Me.qtbPaySchedule8.AssociateLabelHighlightOnFocus = False
        Me.qtbPaySchedule8.AssociateLabelPadding = 0
        Me.qtbPaySchedule8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.West
        Me.qtbPaySchedule8.AssociateLabelText = Nothing
        Me.qtbPaySchedule8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPaySchedule8.ChangeBackColorOnFocus = True
        Me.qtbPaySchedule8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbPaySchedule8.Editable = True
        Me.qtbPaySchedule8.EnforceLowerCase = False
        Me.qtbPaySchedule8.EnforceNormalCase = False
        Me.qtbPaySchedule8.EnforceUpperCase = False
        Me.qtbPaySchedule8.HasAssociateLabel = False
        Me.qtbPaySchedule8.Location = New System.Drawing.Point(273, 29)
        Me.qtbPaySchedule8.MaxLength = 6
        Me.qtbPaySchedule8.MoneyPrecision = 2
        Me.qtbPaySchedule8.Name = "qtbPaySchedule8"
        Me.qtbPaySchedule8.Size = New System.Drawing.Size(75, 20)
        Me.qtbPaySchedule8.TabIndex = 9
        '
        'qtbPaySchedule9
        '
        Me.qtbPaySchedule9.AllowNegativeNumbers = False
        Me.qtbPaySchedule9.AssociateLabel = Nothing
        Me.qtbPaySchedule9.AssociateLabelAutoSize = False
        Me.qtbPaySchedule9.AssociateLabelHighlightOnFocus = False
        Me.qtbPaySchedule9.AssociateLabelPadding = 0
        Me.qtbPaySchedule9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.West
        Me.qtbPaySchedule9.AssociateLabelText = Nothing
        Me.qtbPaySchedule9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPaySchedule9.ChangeBackColorOnFocus = True
        Me.qtbPaySchedule9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbPaySchedule9.Editable = True
        Me.qtbPaySchedule9.EnforceLowerCase = False
        Me.qtbPaySchedule9.EnforceNormalCase = False
        Me.qtbPaySchedule9.EnforceUpperCase = False
        Me.qtbPaySchedule9.HasAssociateLabel = False
        Me.qtbPaySchedule9.Location = New System.Drawing.Point(354, 29)
        Me.qtbPaySchedule9.MaxLength = 6
        Me.qtbPaySchedule9.MoneyPrecision = 2
        Me.qtbPaySchedule9.Name = "qtbPaySchedule9"
        Me.qtbPaySchedule9.Size = New System.Drawing.Size(75, 20)
        Me.qtbPaySchedule9.TabIndex = 10
        '
        'qtbPaySchedule10
        '
        Me.qtbPaySchedule10.AllowNegativeNumbers = False
        Me.qtbPaySchedule10.AssociateLabel = Nothing
        Me.qtbPaySchedule10.AssociateLabelAutoSize = False
        Me.qtbPaySchedule10.AssociateLabelHighlightOnFocus = False
        Me.qtbPaySchedule10.AssociateLabelPadding = 0
        Me.qtbPaySchedule10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.West
        Me.qtbPaySchedule10.AssociateLabelText = Nothing
        Me.qtbPaySchedule10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPaySchedule10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPaySchedule10.ChangeBackColorOnFocus = True
        Me.qtbPaySchedule10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtbPaySchedule10.Editable = True
        Me.qtbPaySchedule10.EnforceLowerCase = False
        Me.qtbPaySchedule10.EnforceNormalCase = False
        Me.qtbPaySchedule10.EnforceUpperCase = False
        Me.qtbPaySchedule10.HasAssociateLabel = False
        Me.qtbPaySchedule10.Location = New System.Drawing.Point(435, 29)
        Me.qtbPaySchedule10.MaxLength = 6
        Me.qtbPaySchedule10.MoneyPrecision = 2
        Me.qtbPaySchedule10.Name = "qtbPaySchedule10"
        Me.qtbPaySchedule10.Size = New System.Drawing.Size(75, 20)
        Me.qtbPaySchedule10.TabIndex = 11
        '
        'ucPayScheduleOrig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.qtbPaySchedule10)
        Me.Controls.Add(Me.qtbPaySchedule5)
        Me.Controls.Add(Me.qtbPaySchedule9)
        Me.Controls.Add(Me.qtbPaySchedule4)
        Me.Controls.Add(Me.qtbPaySchedule8)
        Me.Controls.Add(Me.qtbPaySchedule3)
        Me.Controls.Add(Me.qtbPaySchedule7)
        Me.Controls.Add(Me.qtbPaySchedule2)
        Me.Controls.Add(Me.qtbPaySchedule6)
        Me.Controls.Add(Me.qtbPaySchedule1)
        Me.Controls.Add(Me.btnPayScheduleSelections)
        Me.Controls.Add(Me.lblPaySchedule)
        Me.Name = "ucPayScheduleOrig"
        Me.Size = New System.Drawing.Size(513, 52)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents qtbPaySchedule5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPaySchedule4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPaySchedule3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPaySchedule2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPaySchedule1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents btnPayScheduleSelections As System.Windows.Forms.Button
    Friend WithEvents lblPaySchedule As System.Windows.Forms.Label
    Friend WithEvents qtbPaySchedule6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPaySchedule7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPaySchedule8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPaySchedule9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPaySchedule10 As TELTANORSystem.GUI.Controls.TELTANORTextBox

End Class
