<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPayType
    Inherits System.Windows.Forms.UserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.qtbPayType5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.btnPayTypeSelections = New System.Windows.Forms.Button()
        Me.lblPayType = New System.Windows.Forms.Label()
        Me.qtbPayType6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.SuspendLayout()
        '
        'qtbPayType5
        '
        Me.qtbPayType5.AllowNegativeNumbers = False
        Me.qtbPayType5.AssociateLabel = Nothing
        Me.qtbPayType5.AssociateLabelAutoSize = False
        Me.qtbPayType5.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType5.AssociateLabelPadding = 0
        Me.qtbPayType5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsslabelTOP
        Me.qtbPayType5.AssociateLabelText = Nothing
        Me.qtbPayType5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType5.ChangeBackColorOnFocus = True
        Me.qtbPayType5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.text
        Me.qtbPayType5.Editable = True
        Me.qtbPayType5.EnforceLowerCase = False
        Me.qtbPayType5.EnforceNormalCase = False
        Me.qtbPayType5.EnforceUpperCase = False
        Me.qtbPayType5.HasAssociateLabel = False
        Me.qtbPayType5.Location = New System.Drawing.Point(315, 3)
        Me.qtbPayType5.MaxLength = 4
        Me.qtbPayType5.MoneyPrecision = 2
        Me.qtbPayType5.Name = "qtbPayType5"
        Me.qtbPayType5.Size = New System.Drawing.Size(50, 20)
        Me.qtbPayType5.TabIndex = 6
        '
        'qtbPayType4
        '
        Me.qtbPayType4.AllowNegativeNumbers = False
        Me.qtbPayType4.AssociateLabel = Nothing
        Me.qtbPayType4.AssociateLabelAutoSize = False
        Me.qtbPayType4.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType4.AssociateLabelPadding = 0
        Me.qtbPayType4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsslabelTOP
        Me.qtbPayType4.AssociateLabelText = Nothing
        Me.qtbPayType4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType4.ChangeBackColorOnFocus = True
        Me.qtbPayType4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.text
        Me.qtbPayType4.Editable = True
        Me.qtbPayType4.EnforceLowerCase = False
        Me.qtbPayType4.EnforceNormalCase = False
        Me.qtbPayType4.EnforceUpperCase = False
        Me.qtbPayType4.HasAssociateLabel = False
        Me.qtbPayType4.Location = New System.Drawing.Point(259, 3)
        Me.qtbPayType4.MaxLength = 4
        Me.qtbPayType4.MoneyPrecision = 2
        Me.qtbPayType4.Name = "qtbPayType4"
        Me.qtbPayType4.Size = New System.Drawing.Size(50, 20)
        Me.qtbPayType4.TabIndex = 5
        '
        'qtbPayType3
        '
        Me.qtbPayType3.AllowNegativeNumbers = False
        Me.qtbPayType3.AssociateLabel = Nothing
        Me.qtbPayType3.AssociateLabelAutoSize = False
        Me.qtbPayType3.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType3.AssociateLabelPadding = 0
        Me.qtbPayType3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsslabelTOP
        Me.qtbPayType3.AssociateLabelText = Nothing
        Me.qtbPayType3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType3.ChangeBackColorOnFocus = True
        Me.qtbPayType3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.text
        Me.qtbPayType3.Editable = True
        Me.qtbPayType3.EnforceLowerCase = False
        Me.qtbPayType3.EnforceNormalCase = False
        Me.qtbPayType3.EnforceUpperCase = False
        Me.qtbPayType3.HasAssociateLabel = False
        Me.qtbPayType3.Location = New System.Drawing.Point(203, 3)
        Me.qtbPayType3.MaxLength = 4
        Me.qtbPayType3.MoneyPrecision = 2
        Me.qtbPayType3.Name = "qtbPayType3"
        Me.qtbPayType3.Size = New System.Drawing.Size(50, 20)
        Me.qtbPayType3.TabIndex = 4
        '
        'qtbPayType2
        '
        Me.qtbPayType2.AllowNegativeNumbers = False
        Me.qtbPayType2.AssociateLabel = Nothing
        Me.qtbPayType2.AssociateLabelAutoSize = False
        Me.qtbPayType2.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType2.AssociateLabelPadding = 0
        Me.qtbPayType2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsslabelTOP
        Me.qtbPayType2.AssociateLabelText = Nothing
        Me.qtbPayType2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType2.ChangeBackColorOnFocus = True
        Me.qtbPayType2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.text
        Me.qtbPayType2.Editable = True
        Me.qtbPayType2.EnforceLowerCase = False
        Me.qtbPayType2.EnforceNormalCase = False
        Me.qtbPayType2.EnforceUpperCase = False
        Me.qtbPayType2.HasAssociateLabel = False
        Me.qtbPayType2.Location = New System.Drawing.Point(147, 3)
        Me.qtbPayType2.MaxLength = 4
        Me.qtbPayType2.MoneyPrecision = 2
        Me.qtbPayType2.Name = "qtbPayType2"
        Me.qtbPayType2.Size = New System.Drawing.Size(50, 20)
        Me.qtbPayType2.TabIndex = 3
        '
        'qtbPayType1
        '
        Me.qtbPayType1.AllowNegativeNumbers = False
        Me.qtbPayType1.AssociateLabel = Nothing
        Me.qtbPayType1.AssociateLabelAutoSize = False
        Me.qtbPayType1.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType1.AssociateLabelPadding = 0
        Me.qtbPayType1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsslabelTOP
        Me.qtbPayType1.AssociateLabelText = Nothing
        Me.qtbPayType1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType1.ChangeBackColorOnFocus = True
        Me.qtbPayType1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.text
        Me.qtbPayType1.Editable = True
        Me.qtbPayType1.EnforceLowerCase = False
        Me.qtbPayType1.EnforceNormalCase = False
        Me.qtbPayType1.EnforceUpperCase = False
        Me.qtbPayType1.HasAssociateLabel = False
        Me.qtbPayType1.Location = New System.Drawing.Point(91, 3)
        Me.qtbPayType1.MaxLength = 4
        Me.qtbPayType1.MoneyPrecision = 2
        Me.qtbPayType1.Name = "qtbPayType1"
        Me.qtbPayType1.Size = New System.Drawing.Size(50, 20)
        Me.qtbPayType1.TabIndex = 2
        '
        'btnPayTypeSelections
        '
        Me.btnPayTypeSelections.Location = New System.Drawing.Point(0, 0)
        Me.btnPayTypeSelections.Name = "btnPayTypeSelections"
        Me.btnPayTypeSelections.Size = New System.Drawing.Size(26, 26)
        Me.btnPayTypeSelections.TabIndex = 0
        Me.btnPayTypeSelections.UseVisualStyleBackColor = True
        '
        'lblPayType
        '
        Me.lblPayType.Location = New System.Drawing.Point(25, 6)
        Me.lblPayType.Name = "lblPayType"
        Me.lblPayType.Size = New System.Drawing.Size(64, 13)
        Me.lblPayType.TabIndex = 1
        Me.lblPayType.Text = "Pay Types:"
        Me.lblPayType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtbPayType6
        '
        Me.qtbPayType6.AllowNegativeNumbers = False
        Me.qtbPayType6.AssociateLabel = Nothing
        Me.qtbPayType6.AssociateLabelAutoSize = False
        Me.qtbPayType6.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType6.AssociateLabelPadding = 0
        Me.qtbPayType6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsslabelTOP
        Me.qtbPayType6.AssociateLabelText = Nothing
        Me.qtbPayType6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType6.ChangeBackColorOnFocus = True
        Me.qtbPayType6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.text
        Me.qtbPayType6.Editable = True
        Me.qtbPayType6.EnforceLowerCase = False
        Me.qtbPayType6.EnforceNormalCase = False
        Me.qtbPayType6.EnforceUpperCase = False
        Me.qtbPayType6.HasAssociateLabel = False
        Me.qtbPayType6.Location = New System.Drawing.Point(91, 29)
        Me.qtbPayType6.MaxLength = 4
        Me.qtbPayType6.MoneyPrecision = 2
        Me.qtbPayType6.Name = "qtbPayType6"
        Me.qtbPayType6.Size = New System.Drawing.Size(50, 20)
        Me.qtbPayType6.TabIndex = 7
        '
        'qtbPayType7
        '
        Me.qtbPayType7.AllowNegativeNumbers = False
        Me.qtbPayType7.AssociateLabel = Nothing
        Me.qtbPayType7.AssociateLabelAutoSize = False
        Me.qtbPayType7.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType7.AssociateLabelPadding = 0
        Me.qtbPayType7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsslabelTOP
        Me.qtbPayType7.AssociateLabelText = Nothing
        Me.qtbPayType7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType7.ChangeBackColorOnFocus = True
        Me.qtbPayType7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.text
        Me.qtbPayType7.Editable = True
        Me.qtbPayType7.EnforceLowerCase = False
        Me.qtbPayType7.EnforceNormalCase = False
        Me.qtbPayType7.EnforceUpperCase = False
        Me.qtbPayType7.HasAssociateLabel = False
        Me.qtbPayType7.Location = New System.Drawing.Point(147, 29)
        Me.qtbPayType7.MaxLength = 4
        Me.qtbPayType7.MoneyPrecision = 2
        Me.qtbPayType7.Name = "qtbPayType7"
        Me.qtbPayType7.Size = New System.Drawing.Size(50, 20)
        Me.qtbPayType7.TabIndex = 8
        '
        'qtbPayType8
        '
        Me.qtbPayType8.AllowNegativeNumbers = False
        Me.qtbPayType8.AssociateLabel = Nothing
        Me.qtbPayType8.AssociateLabelAutoSize = False
        Me.qtbPayType8.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType8.AssociateLabelPadding = 0
        Me.qtbPayType8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsslabelTOP
        Me.qtbPayType8.AssociateLabelText = Nothing
        Me.qtbPayType8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType8.ChangeBackColorOnFocus = True
        Me.qtbPayType8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.text
        Me.qtbPayType8.Editable = True
        Me.qtbPayType8.EnforceLowerCase = False
        Me.qtbPayType8.EnforceNormalCase = False
        Me.qtbPayType8.EnforceUpperCase = False
        Me.qtbPayType8.HasAssociateLabel = False
        Me.qtbPayType8.Location = New System.Drawing.Point(203, 29)
        Me.qtbPayType8.MaxLength = 4
        Me.qtbPayType8.MoneyPrecision = 2
        Me.qtbPayType8.Name = "qtbPayType8"
        Me.qtbPayType8.Size = New System.Drawing.Size(50, 20)
        Me.qtbPayType8.TabIndex = 9
        '
        'qtbPayType9
        '
        Me.qtbPayType9.AllowNegativeNumbers = False
        Me.qtbPayType9.AssociateLabel = Nothing
        Me.qtbPayType9.AssociateLabelAutoSize = False
        Me.qtbPayType9.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType9.AssociateLabelPadding = 0
        Me.qtbPayType9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsslabelTOP
        Me.qtbPayType9.AssociateLabelText = Nothing
        Me.qtbPayType9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType9.ChangeBackColorOnFocus = True
        Me.qtbPayType9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.text
        Me.qtbPayType9.Editable = True
        Me.qtbPayType9.EnforceLowerCase = False
        Me.qtbPayType9.EnforceNormalCase = False
        Me.qtbPayType9.EnforceUpperCase = False
        Me.qtbPayType9.HasAssociateLabel = False
        Me.qtbPayType9.Location = New System.Drawing.Point(259, 29)
        Me.qtbPayType9.MaxLength = 4
        Me.qtbPayType9.MoneyPrecision = 2
        Me.qtbPayType9.Name = "qtbPayType9"
        Me.qtbPayType9.Size = New System.Drawing.Size(50, 20)
        Me.qtbPayType9.TabIndex = 10
        '
        'qtbPayType10
        '
        Me.qtbPayType10.AllowNegativeNumbers = False
        Me.qtbPayType10.AssociateLabel = Nothing
        Me.qtbPayType10.AssociateLabelAutoSize = False
        Me.qtbPayType10.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType10.AssociateLabelPadding = 0
        Me.qtbPayType10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qsslabelTOP
        Me.qtbPayType10.AssociateLabelText = Nothing
        Me.qtbPayType10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType10.ChangeBackColorOnFocus = True
        Me.qtbPayType10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.text
        Me.qtbPayType10.Editable = True
        Me.qtbPayType10.EnforceLowerCase = False
        Me.qtbPayType10.EnforceNormalCase = False
        Me.qtbPayType10.EnforceUpperCase = False
        Me.qtbPayType10.HasAssociateLabel = False
        Me.qtbPayType10.Location = New System.Drawing.Point(315, 29)
        Me.qtbPayType10.MaxLength = 4
        Me.qtbPayType10.MoneyPrecision = 2
        Me.qtbPayType10.Name = "qtbPayType10"
        Me.qtbPayType10.Size = New System.Drawing.Size(50, 20)
        Me.qtbPayType10.TabIndex = 11
        '
        'ucPayType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.qtbPayType10)
        Me.Controls.Add(Me.qtbPayType5)
        Me.Controls.Add(Me.qtbPayType9)
        Me.Controls.Add(Me.qtbPayType4)
        Me.Controls.Add(Me.qtbPayType8)
        Me.Controls.Add(Me.qtbPayType3)
        Me.Controls.Add(Me.qtbPayType7)
        Me.Controls.Add(Me.qtbPayType2)
        Me.Controls.Add(Me.qtbPayType6)
        Me.Controls.Add(Me.qtbPayType1)
        Me.Controls.Add(Me.btnPayTypeSelections)
        Me.Controls.Add(Me.lblPayType)
        Me.Name = "ucPayType"
        Me.Size = New System.Drawing.Size(368, 52)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents qtbPayType5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents btnPayTypeSelections As System.Windows.Forms.Button
    Friend WithEvents lblPayType As System.Windows.Forms.Label
    Friend WithEvents qtbPayType6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType10 As TELTANORSystem.GUI.Controls.TELTANORTextBox

End Class
