<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRAZ310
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
        Me.qtxtSaveId = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtPeriodEnd15 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qdtPeriodEnd14 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qtxtPyYr15 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtPyYr14 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtPeriodEnd13 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qtxtPyYr13 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtPeriodEnd12 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qdtPeriodEnd11 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qtxtPyYr12 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtPyYr11 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtPeriodEnd10 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qtxtPyYr10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtPeriodEnd9 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qdtPeriodEnd8 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qtxtPyYr9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtPyYr8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtPeriodEnd7 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qtxtPyYr7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtPeriodEnd6 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qtxtPyYr6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtxtPyYr5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qdtPeriodEnd5 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qdtPeriodEnd4 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qtxtPyYr4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel6 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qdtPeriodEnd3 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qtxtPyYr3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel7 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qdtPeriodEnd2 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qtxtPyYr2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qdtPeriodEnd1 = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qtxtPyYr1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.qcmbFileOption = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel34 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.SuspendLayout()
        '
        'qtxtSaveId
        '
        Me.qtxtSaveId.AllowNegativeNumbers = False
        Me.qtxtSaveId.AssociateLabel = Nothing
        Me.qtxtSaveId.AssociateLabelAutoSize = False
        Me.qtxtSaveId.AssociateLabelHighlightOnFocus = False
        Me.qtxtSaveId.AssociateLabelPadding = 0
        Me.qtxtSaveId.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtSaveId.AssociateLabelText = Nothing
        Me.qtxtSaveId.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtSaveId.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtSaveId.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtSaveId.ChangeBackColorOnFocus = True
        Me.qtxtSaveId.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtxtSaveId.Editable = True
        Me.qtxtSaveId.EnforceLowerCase = False
        Me.qtxtSaveId.EnforceNormalCase = False
        Me.qtxtSaveId.EnforceUpperCase = False
        Me.qtxtSaveId.HasAssociateLabel = False
        Me.qtxtSaveId.Location = New System.Drawing.Point(238, 46)
        Me.qtxtSaveId.MaxLength = 8
        Me.qtxtSaveId.MoneyPrecision = 2
        Me.qtxtSaveId.Name = "qtxtSaveId"
        Me.qtxtSaveId.Size = New System.Drawing.Size(71, 20)
        Me.qtxtSaveId.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtSaveId.StripTabsFromClipboardText = True
        Me.qtxtSaveId.TabIndex = 0
        '
        'qdtPeriodEnd15
        '
        Me.qdtPeriodEnd15.AssociateLabel = Nothing
        Me.qdtPeriodEnd15.AssociateLabelAutoSize = False
        Me.qdtPeriodEnd15.AssociateLabelHighlightOnFocus = False
        Me.qdtPeriodEnd15.AssociateLabelPadding = 0
        Me.qdtPeriodEnd15.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qdtPeriodEnd15.AssociateLabelText = Nothing
        Me.qdtPeriodEnd15.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtPeriodEnd15.ChangeBackColorOnFocus = True
        Me.qdtPeriodEnd15.CustomFormat = "MM/dd/yyyy"
        Me.qdtPeriodEnd15.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtPeriodEnd15.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdtPeriodEnd15.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UsaDateFormat
        Me.qdtPeriodEnd15.Editable = True
        Me.qdtPeriodEnd15.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtPeriodEnd15.HasAssociateLabel = False
        Me.qdtPeriodEnd15.Location = New System.Drawing.Point(487, 212)
        Me.qdtPeriodEnd15.Name = "qdtPeriodEnd15"
        Me.qdtPeriodEnd15.Size = New System.Drawing.Size(85, 20)
        Me.qdtPeriodEnd15.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Free
        Me.qdtPeriodEnd15.TabIndex = 31
        Me.qdtPeriodEnd15.TabStop = False
        Me.qdtPeriodEnd15.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qdtPeriodEnd14
        '
        Me.qdtPeriodEnd14.AssociateLabel = Nothing
        Me.qdtPeriodEnd14.AssociateLabelAutoSize = False
        Me.qdtPeriodEnd14.AssociateLabelHighlightOnFocus = False
        Me.qdtPeriodEnd14.AssociateLabelPadding = 0
        Me.qdtPeriodEnd14.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qdtPeriodEnd14.AssociateLabelText = Nothing
        Me.qdtPeriodEnd14.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtPeriodEnd14.ChangeBackColorOnFocus = True
        Me.qdtPeriodEnd14.CustomFormat = "MM/dd/yyyy"
        Me.qdtPeriodEnd14.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtPeriodEnd14.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdtPeriodEnd14.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UsaDateFormat
        Me.qdtPeriodEnd14.Editable = True
        Me.qdtPeriodEnd14.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtPeriodEnd14.HasAssociateLabel = False
        Me.qdtPeriodEnd14.Location = New System.Drawing.Point(299, 212)
        Me.qdtPeriodEnd14.Name = "qdtPeriodEnd14"
        Me.qdtPeriodEnd14.Size = New System.Drawing.Size(85, 20)
        Me.qdtPeriodEnd14.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Free
        Me.qdtPeriodEnd14.TabIndex = 21
        Me.qdtPeriodEnd14.TabStop = False
        Me.qdtPeriodEnd14.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qtxtPyYr15
        '
        Me.qtxtPyYr15.AllowNegativeNumbers = False
        Me.qtxtPyYr15.AssociateLabel = Nothing
        Me.qtxtPyYr15.AssociateLabelAutoSize = False
        Me.qtxtPyYr15.AssociateLabelHighlightOnFocus = False
        Me.qtxtPyYr15.AssociateLabelPadding = 0
        Me.qtxtPyYr15.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtPyYr15.AssociateLabelText = Nothing
        Me.qtxtPyYr15.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr15.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr15.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPyYr15.ChangeBackColorOnFocus = True
        Me.qtxtPyYr15.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtxtPyYr15.Editable = True
        Me.qtxtPyYr15.EnforceLowerCase = False
        Me.qtxtPyYr15.EnforceNormalCase = False
        Me.qtxtPyYr15.EnforceUpperCase = False
        Me.qtxtPyYr15.HasAssociateLabel = False
        Me.qtxtPyYr15.Location = New System.Drawing.Point(426, 212)
        Me.qtxtPyYr15.MaxLength = 6
        Me.qtxtPyYr15.MoneyPrecision = 2
        Me.qtxtPyYr15.Name = "qtxtPyYr15"
        Me.qtxtPyYr15.Size = New System.Drawing.Size(43, 20)
        Me.qtxtPyYr15.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPyYr15.StripTabsFromClipboardText = True
        Me.qtxtPyYr15.TabIndex = 30
        '
        'qtxtPyYr14
        '
        Me.qtxtPyYr14.AllowNegativeNumbers = False
        Me.qtxtPyYr14.AssociateLabel = Nothing
        Me.qtxtPyYr14.AssociateLabelAutoSize = False
        Me.qtxtPyYr14.AssociateLabelHighlightOnFocus = False
        Me.qtxtPyYr14.AssociateLabelPadding = 0
        Me.qtxtPyYr14.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtPyYr14.AssociateLabelText = Nothing
        Me.qtxtPyYr14.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr14.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr14.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPyYr14.ChangeBackColorOnFocus = True
        Me.qtxtPyYr14.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtxtPyYr14.Editable = True
        Me.qtxtPyYr14.EnforceLowerCase = False
        Me.qtxtPyYr14.EnforceNormalCase = False
        Me.qtxtPyYr14.EnforceUpperCase = False
        Me.qtxtPyYr14.HasAssociateLabel = False
        Me.qtxtPyYr14.Location = New System.Drawing.Point(238, 212)
        Me.qtxtPyYr14.MaxLength = 6
        Me.qtxtPyYr14.MoneyPrecision = 2
        Me.qtxtPyYr14.Name = "qtxtPyYr14"
        Me.qtxtPyYr14.Size = New System.Drawing.Size(43, 20)
        Me.qtxtPyYr14.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPyYr14.StripTabsFromClipboardText = True
        Me.qtxtPyYr14.TabIndex = 20
        '
        'qdtPeriodEnd13
        '
        Me.qdtPeriodEnd13.AssociateLabel = Nothing
        Me.qdtPeriodEnd13.AssociateLabelAutoSize = False
        Me.qdtPeriodEnd13.AssociateLabelHighlightOnFocus = False
        Me.qdtPeriodEnd13.AssociateLabelPadding = 0
        Me.qdtPeriodEnd13.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qdtPeriodEnd13.AssociateLabelText = Nothing
        Me.qdtPeriodEnd13.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtPeriodEnd13.ChangeBackColorOnFocus = True
        Me.qdtPeriodEnd13.CustomFormat = "MM/dd/yyyy"
        Me.qdtPeriodEnd13.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtPeriodEnd13.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdtPeriodEnd13.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UsaDateFormat
        Me.qdtPeriodEnd13.Editable = True
        Me.qdtPeriodEnd13.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtPeriodEnd13.HasAssociateLabel = False
        Me.qdtPeriodEnd13.Location = New System.Drawing.Point(117, 212)
        Me.qdtPeriodEnd13.Name = "qdtPeriodEnd13"
        Me.qdtPeriodEnd13.Size = New System.Drawing.Size(85, 20)
        Me.qdtPeriodEnd13.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Free
        Me.qdtPeriodEnd13.TabIndex = 11
        Me.qdtPeriodEnd13.TabStop = False
        Me.qdtPeriodEnd13.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qtxtPyYr13
        '
        Me.qtxtPyYr13.AllowNegativeNumbers = False
        Me.qtxtPyYr13.AssociateLabel = Nothing
        Me.qtxtPyYr13.AssociateLabelAutoSize = False
        Me.qtxtPyYr13.AssociateLabelHighlightOnFocus = False
        Me.qtxtPyYr13.AssociateLabelPadding = 0
        Me.qtxtPyYr13.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtPyYr13.AssociateLabelText = Nothing
        Me.qtxtPyYr13.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr13.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr13.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPyYr13.ChangeBackColorOnFocus = True
        Me.qtxtPyYr13.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtxtPyYr13.Editable = True
        Me.qtxtPyYr13.EnforceLowerCase = False
        Me.qtxtPyYr13.EnforceNormalCase = False
        Me.qtxtPyYr13.EnforceUpperCase = False
        Me.qtxtPyYr13.HasAssociateLabel = False
        Me.qtxtPyYr13.Location = New System.Drawing.Point(56, 212)
        Me.qtxtPyYr13.MaxLength = 6
        Me.qtxtPyYr13.MoneyPrecision = 2
        Me.qtxtPyYr13.Name = "qtxtPyYr13"
        Me.qtxtPyYr13.Size = New System.Drawing.Size(43, 20)
        Me.qtxtPyYr13.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPyYr13.StripTabsFromClipboardText = True
        Me.qtxtPyYr13.TabIndex = 10
        '
        'qdtPeriodEnd12
        '
        Me.qdtPeriodEnd12.AssociateLabel = Nothing
        Me.qdtPeriodEnd12.AssociateLabelAutoSize = False
        Me.qdtPeriodEnd12.AssociateLabelHighlightOnFocus = False
        Me.qdtPeriodEnd12.AssociateLabelPadding = 0
        Me.qdtPeriodEnd12.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qdtPeriodEnd12.AssociateLabelText = Nothing
        Me.qdtPeriodEnd12.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtPeriodEnd12.ChangeBackColorOnFocus = True
        Me.qdtPeriodEnd12.CustomFormat = "MM/dd/yyyy"
        Me.qdtPeriodEnd12.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtPeriodEnd12.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdtPeriodEnd12.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UsaDateFormat
        Me.qdtPeriodEnd12.Editable = True
        Me.qdtPeriodEnd12.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtPeriodEnd12.HasAssociateLabel = False
        Me.qdtPeriodEnd12.Location = New System.Drawing.Point(487, 186)
        Me.qdtPeriodEnd12.Name = "qdtPeriodEnd12"
        Me.qdtPeriodEnd12.Size = New System.Drawing.Size(85, 20)
        Me.qdtPeriodEnd12.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Free
        Me.qdtPeriodEnd12.TabIndex = 29
        Me.qdtPeriodEnd12.TabStop = False
        Me.qdtPeriodEnd12.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qdtPeriodEnd11
        '
        Me.qdtPeriodEnd11.AssociateLabel = Nothing
        Me.qdtPeriodEnd11.AssociateLabelAutoSize = False
        Me.qdtPeriodEnd11.AssociateLabelHighlightOnFocus = False
        Me.qdtPeriodEnd11.AssociateLabelPadding = 0
        Me.qdtPeriodEnd11.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qdtPeriodEnd11.AssociateLabelText = Nothing
        Me.qdtPeriodEnd11.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtPeriodEnd11.ChangeBackColorOnFocus = True
        Me.qdtPeriodEnd11.CustomFormat = "MM/dd/yyyy"
        Me.qdtPeriodEnd11.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtPeriodEnd11.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdtPeriodEnd11.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UsaDateFormat
        Me.qdtPeriodEnd11.Editable = True
        Me.qdtPeriodEnd11.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtPeriodEnd11.HasAssociateLabel = False
        Me.qdtPeriodEnd11.Location = New System.Drawing.Point(299, 186)
        Me.qdtPeriodEnd11.Name = "qdtPeriodEnd11"
        Me.qdtPeriodEnd11.Size = New System.Drawing.Size(85, 20)
        Me.qdtPeriodEnd11.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Free
        Me.qdtPeriodEnd11.TabIndex = 19
        Me.qdtPeriodEnd11.TabStop = False
        Me.qdtPeriodEnd11.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qtxtPyYr12
        '
        Me.qtxtPyYr12.AllowNegativeNumbers = False
        Me.qtxtPyYr12.AssociateLabel = Nothing
        Me.qtxtPyYr12.AssociateLabelAutoSize = False
        Me.qtxtPyYr12.AssociateLabelHighlightOnFocus = False
        Me.qtxtPyYr12.AssociateLabelPadding = 0
        Me.qtxtPyYr12.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtPyYr12.AssociateLabelText = Nothing
        Me.qtxtPyYr12.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr12.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr12.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPyYr12.ChangeBackColorOnFocus = True
        Me.qtxtPyYr12.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtxtPyYr12.Editable = True
        Me.qtxtPyYr12.EnforceLowerCase = False
        Me.qtxtPyYr12.EnforceNormalCase = False
        Me.qtxtPyYr12.EnforceUpperCase = False
        Me.qtxtPyYr12.HasAssociateLabel = False
        Me.qtxtPyYr12.Location = New System.Drawing.Point(426, 186)
        Me.qtxtPyYr12.MaxLength = 6
        Me.qtxtPyYr12.MoneyPrecision = 2
        Me.qtxtPyYr12.Name = "qtxtPyYr12"
        Me.qtxtPyYr12.Size = New System.Drawing.Size(43, 20)
        Me.qtxtPyYr12.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPyYr12.StripTabsFromClipboardText = True
        Me.qtxtPyYr12.TabIndex = 28
        '
        'qtxtPyYr11
        '
        Me.qtxtPyYr11.AllowNegativeNumbers = False
        Me.qtxtPyYr11.AssociateLabel = Nothing
        Me.qtxtPyYr11.AssociateLabelAutoSize = False
        Me.qtxtPyYr11.AssociateLabelHighlightOnFocus = False
        Me.qtxtPyYr11.AssociateLabelPadding = 0
        Me.qtxtPyYr11.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtPyYr11.AssociateLabelText = Nothing
        Me.qtxtPyYr11.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr11.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr11.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPyYr11.ChangeBackColorOnFocus = True
        Me.qtxtPyYr11.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtxtPyYr11.Editable = True
        Me.qtxtPyYr11.EnforceLowerCase = False
        Me.qtxtPyYr11.EnforceNormalCase = False
        Me.qtxtPyYr11.EnforceUpperCase = False
        Me.qtxtPyYr11.HasAssociateLabel = False
        Me.qtxtPyYr11.Location = New System.Drawing.Point(238, 186)
        Me.qtxtPyYr11.MaxLength = 6
        Me.qtxtPyYr11.MoneyPrecision = 2
        Me.qtxtPyYr11.Name = "qtxtPyYr11"
        Me.qtxtPyYr11.Size = New System.Drawing.Size(43, 20)
        Me.qtxtPyYr11.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPyYr11.StripTabsFromClipboardText = True
        Me.qtxtPyYr11.TabIndex = 18
        '
        'qdtPeriodEnd10
        '
        Me.qdtPeriodEnd10.AssociateLabel = Nothing
        Me.qdtPeriodEnd10.AssociateLabelAutoSize = False
        Me.qdtPeriodEnd10.AssociateLabelHighlightOnFocus = False
        Me.qdtPeriodEnd10.AssociateLabelPadding = 0
        Me.qdtPeriodEnd10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qdtPeriodEnd10.AssociateLabelText = Nothing
        Me.qdtPeriodEnd10.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtPeriodEnd10.ChangeBackColorOnFocus = True
        Me.qdtPeriodEnd10.CustomFormat = "MM/dd/yyyy"
        Me.qdtPeriodEnd10.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtPeriodEnd10.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdtPeriodEnd10.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UsaDateFormat
        Me.qdtPeriodEnd10.Editable = True
        Me.qdtPeriodEnd10.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtPeriodEnd10.HasAssociateLabel = False
        Me.qdtPeriodEnd10.Location = New System.Drawing.Point(117, 186)
        Me.qdtPeriodEnd10.Name = "qdtPeriodEnd10"
        Me.qdtPeriodEnd10.Size = New System.Drawing.Size(85, 20)
        Me.qdtPeriodEnd10.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Free
        Me.qdtPeriodEnd10.TabIndex = 9
        Me.qdtPeriodEnd10.TabStop = False
        Me.qdtPeriodEnd10.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qtxtPyYr10
        '
        Me.qtxtPyYr10.AllowNegativeNumbers = False
        Me.qtxtPyYr10.AssociateLabel = Nothing
        Me.qtxtPyYr10.AssociateLabelAutoSize = False
        Me.qtxtPyYr10.AssociateLabelHighlightOnFocus = False
        Me.qtxtPyYr10.AssociateLabelPadding = 0
        Me.qtxtPyYr10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtPyYr10.AssociateLabelText = Nothing
        Me.qtxtPyYr10.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPyYr10.ChangeBackColorOnFocus = True
        Me.qtxtPyYr10.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtxtPyYr10.Editable = True
        Me.qtxtPyYr10.EnforceLowerCase = False
        Me.qtxtPyYr10.EnforceNormalCase = False
        Me.qtxtPyYr10.EnforceUpperCase = False
        Me.qtxtPyYr10.HasAssociateLabel = False
        Me.qtxtPyYr10.Location = New System.Drawing.Point(56, 186)
        Me.qtxtPyYr10.MaxLength = 6
        Me.qtxtPyYr10.MoneyPrecision = 2
        Me.qtxtPyYr10.Name = "qtxtPyYr10"
        Me.qtxtPyYr10.Size = New System.Drawing.Size(43, 20)
        Me.qtxtPyYr10.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPyYr10.StripTabsFromClipboardText = True
        Me.qtxtPyYr10.TabIndex = 8
        '
        'qdtPeriodEnd9
        '
        Me.qdtPeriodEnd9.AssociateLabel = Nothing
        Me.qdtPeriodEnd9.AssociateLabelAutoSize = False
        Me.qdtPeriodEnd9.AssociateLabelHighlightOnFocus = False
        Me.qdtPeriodEnd9.AssociateLabelPadding = 0
        Me.qdtPeriodEnd9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qdtPeriodEnd9.AssociateLabelText = Nothing
        Me.qdtPeriodEnd9.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtPeriodEnd9.ChangeBackColorOnFocus = True
        Me.qdtPeriodEnd9.CustomFormat = "MM/dd/yyyy"
        Me.qdtPeriodEnd9.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtPeriodEnd9.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdtPeriodEnd9.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UsaDateFormat
        Me.qdtPeriodEnd9.Editable = True
        Me.qdtPeriodEnd9.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtPeriodEnd9.HasAssociateLabel = False
        Me.qdtPeriodEnd9.Location = New System.Drawing.Point(487, 160)
        Me.qdtPeriodEnd9.Name = "qdtPeriodEnd9"
        Me.qdtPeriodEnd9.Size = New System.Drawing.Size(85, 20)
        Me.qdtPeriodEnd9.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Free
        Me.qdtPeriodEnd9.TabIndex = 27
        Me.qdtPeriodEnd9.TabStop = False
        Me.qdtPeriodEnd9.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qdtPeriodEnd8
        '
        Me.qdtPeriodEnd8.AssociateLabel = Nothing
        Me.qdtPeriodEnd8.AssociateLabelAutoSize = False
        Me.qdtPeriodEnd8.AssociateLabelHighlightOnFocus = False
        Me.qdtPeriodEnd8.AssociateLabelPadding = 0
        Me.qdtPeriodEnd8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qdtPeriodEnd8.AssociateLabelText = Nothing
        Me.qdtPeriodEnd8.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtPeriodEnd8.ChangeBackColorOnFocus = True
        Me.qdtPeriodEnd8.CustomFormat = "MM/dd/yyyy"
        Me.qdtPeriodEnd8.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtPeriodEnd8.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdtPeriodEnd8.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UsaDateFormat
        Me.qdtPeriodEnd8.Editable = True
        Me.qdtPeriodEnd8.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtPeriodEnd8.HasAssociateLabel = False
        Me.qdtPeriodEnd8.Location = New System.Drawing.Point(299, 160)
        Me.qdtPeriodEnd8.Name = "qdtPeriodEnd8"
        Me.qdtPeriodEnd8.Size = New System.Drawing.Size(85, 20)
        Me.qdtPeriodEnd8.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Free
        Me.qdtPeriodEnd8.TabIndex = 17
        Me.qdtPeriodEnd8.TabStop = False
        Me.qdtPeriodEnd8.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qtxtPyYr9
        '
        Me.qtxtPyYr9.AllowNegativeNumbers = False
        Me.qtxtPyYr9.AssociateLabel = Nothing
        Me.qtxtPyYr9.AssociateLabelAutoSize = False
        Me.qtxtPyYr9.AssociateLabelHighlightOnFocus = False
        Me.qtxtPyYr9.AssociateLabelPadding = 0
        Me.qtxtPyYr9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtPyYr9.AssociateLabelText = Nothing
        Me.qtxtPyYr9.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPyYr9.ChangeBackColorOnFocus = True
        Me.qtxtPyYr9.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtxtPyYr9.Editable = True
        Me.qtxtPyYr9.EnforceLowerCase = False
        Me.qtxtPyYr9.EnforceNormalCase = False
        Me.qtxtPyYr9.EnforceUpperCase = False
        Me.qtxtPyYr9.HasAssociateLabel = False
        Me.qtxtPyYr9.Location = New System.Drawing.Point(426, 160)
        Me.qtxtPyYr9.MaxLength = 6
        Me.qtxtPyYr9.MoneyPrecision = 2
        Me.qtxtPyYr9.Name = "qtxtPyYr9"
        Me.qtxtPyYr9.Size = New System.Drawing.Size(43, 20)
        Me.qtxtPyYr9.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPyYr9.StripTabsFromClipboardText = True
        Me.qtxtPyYr9.TabIndex = 26
        '
        'qtxtPyYr8
        '
        Me.qtxtPyYr8.AllowNegativeNumbers = False
        Me.qtxtPyYr8.AssociateLabel = Nothing
        Me.qtxtPyYr8.AssociateLabelAutoSize = False
        Me.qtxtPyYr8.AssociateLabelHighlightOnFocus = False
        Me.qtxtPyYr8.AssociateLabelPadding = 0
        Me.qtxtPyYr8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtPyYr8.AssociateLabelText = Nothing
        Me.qtxtPyYr8.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPyYr8.ChangeBackColorOnFocus = True
        Me.qtxtPyYr8.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtxtPyYr8.Editable = True
        Me.qtxtPyYr8.EnforceLowerCase = False
        Me.qtxtPyYr8.EnforceNormalCase = False
        Me.qtxtPyYr8.EnforceUpperCase = False
        Me.qtxtPyYr8.HasAssociateLabel = False
        Me.qtxtPyYr8.Location = New System.Drawing.Point(238, 160)
        Me.qtxtPyYr8.MaxLength = 6
        Me.qtxtPyYr8.MoneyPrecision = 2
        Me.qtxtPyYr8.Name = "qtxtPyYr8"
        Me.qtxtPyYr8.Size = New System.Drawing.Size(43, 20)
        Me.qtxtPyYr8.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPyYr8.StripTabsFromClipboardText = True
        Me.qtxtPyYr8.TabIndex = 16
        '
        'qdtPeriodEnd7
        '
        Me.qdtPeriodEnd7.AssociateLabel = Nothing
        Me.qdtPeriodEnd7.AssociateLabelAutoSize = False
        Me.qdtPeriodEnd7.AssociateLabelHighlightOnFocus = False
        Me.qdtPeriodEnd7.AssociateLabelPadding = 0
        Me.qdtPeriodEnd7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qdtPeriodEnd7.AssociateLabelText = Nothing
        Me.qdtPeriodEnd7.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtPeriodEnd7.ChangeBackColorOnFocus = True
        Me.qdtPeriodEnd7.CustomFormat = "MM/dd/yyyy"
        Me.qdtPeriodEnd7.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtPeriodEnd7.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdtPeriodEnd7.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UsaDateFormat
        Me.qdtPeriodEnd7.Editable = True
        Me.qdtPeriodEnd7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtPeriodEnd7.HasAssociateLabel = False
        Me.qdtPeriodEnd7.Location = New System.Drawing.Point(117, 160)
        Me.qdtPeriodEnd7.Name = "qdtPeriodEnd7"
        Me.qdtPeriodEnd7.Size = New System.Drawing.Size(85, 20)
        Me.qdtPeriodEnd7.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Free
        Me.qdtPeriodEnd7.TabIndex = 7
        Me.qdtPeriodEnd7.TabStop = False
        Me.qdtPeriodEnd7.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qtxtPyYr7
        '
        Me.qtxtPyYr7.AllowNegativeNumbers = False
        Me.qtxtPyYr7.AssociateLabel = Nothing
        Me.qtxtPyYr7.AssociateLabelAutoSize = False
        Me.qtxtPyYr7.AssociateLabelHighlightOnFocus = False
        Me.qtxtPyYr7.AssociateLabelPadding = 0
        Me.qtxtPyYr7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtPyYr7.AssociateLabelText = Nothing
        Me.qtxtPyYr7.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPyYr7.ChangeBackColorOnFocus = True
        Me.qtxtPyYr7.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtxtPyYr7.Editable = True
        Me.qtxtPyYr7.EnforceLowerCase = False
        Me.qtxtPyYr7.EnforceNormalCase = False
        Me.qtxtPyYr7.EnforceUpperCase = False
        Me.qtxtPyYr7.HasAssociateLabel = False
        Me.qtxtPyYr7.Location = New System.Drawing.Point(56, 160)
        Me.qtxtPyYr7.MaxLength = 6
        Me.qtxtPyYr7.MoneyPrecision = 2
        Me.qtxtPyYr7.Name = "qtxtPyYr7"
        Me.qtxtPyYr7.Size = New System.Drawing.Size(43, 20)
        Me.qtxtPyYr7.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPyYr7.StripTabsFromClipboardText = True
        Me.qtxtPyYr7.TabIndex = 6
        '
        'qdtPeriodEnd6
        '
        Me.qdtPeriodEnd6.AssociateLabel = Nothing
        Me.qdtPeriodEnd6.AssociateLabelAutoSize = False
        Me.qdtPeriodEnd6.AssociateLabelHighlightOnFocus = False
        Me.qdtPeriodEnd6.AssociateLabelPadding = 0
        Me.qdtPeriodEnd6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qdtPeriodEnd6.AssociateLabelText = Nothing
        Me.qdtPeriodEnd6.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtPeriodEnd6.ChangeBackColorOnFocus = True
        Me.qdtPeriodEnd6.CustomFormat = "MM/dd/yyyy"
        Me.qdtPeriodEnd6.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtPeriodEnd6.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdtPeriodEnd6.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UsaDateFormat
        Me.qdtPeriodEnd6.Editable = True
        Me.qdtPeriodEnd6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtPeriodEnd6.HasAssociateLabel = False
        Me.qdtPeriodEnd6.Location = New System.Drawing.Point(487, 134)
        Me.qdtPeriodEnd6.Name = "qdtPeriodEnd6"
        Me.qdtPeriodEnd6.Size = New System.Drawing.Size(85, 20)
        Me.qdtPeriodEnd6.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Free
        Me.qdtPeriodEnd6.TabIndex = 25
        Me.qdtPeriodEnd6.TabStop = False
        Me.qdtPeriodEnd6.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qtxtPyYr6
        '
        Me.qtxtPyYr6.AllowNegativeNumbers = False
        Me.qtxtPyYr6.AssociateLabel = Nothing
        Me.qtxtPyYr6.AssociateLabelAutoSize = False
        Me.qtxtPyYr6.AssociateLabelHighlightOnFocus = False
        Me.qtxtPyYr6.AssociateLabelPadding = 0
        Me.qtxtPyYr6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtPyYr6.AssociateLabelText = Nothing
        Me.qtxtPyYr6.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPyYr6.ChangeBackColorOnFocus = True
        Me.qtxtPyYr6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtxtPyYr6.Editable = True
        Me.qtxtPyYr6.EnforceLowerCase = False
        Me.qtxtPyYr6.EnforceNormalCase = False
        Me.qtxtPyYr6.EnforceUpperCase = False
        Me.qtxtPyYr6.HasAssociateLabel = False
        Me.qtxtPyYr6.Location = New System.Drawing.Point(426, 134)
        Me.qtxtPyYr6.MaxLength = 6
        Me.qtxtPyYr6.MoneyPrecision = 2
        Me.qtxtPyYr6.Name = "qtxtPyYr6"
        Me.qtxtPyYr6.Size = New System.Drawing.Size(43, 20)
        Me.qtxtPyYr6.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPyYr6.StripTabsFromClipboardText = True
        Me.qtxtPyYr6.TabIndex = 24
        '
        'qtxtPyYr5
        '
        Me.qtxtPyYr5.AllowNegativeNumbers = False
        Me.qtxtPyYr5.AssociateLabel = Nothing
        Me.qtxtPyYr5.AssociateLabelAutoSize = False
        Me.qtxtPyYr5.AssociateLabelHighlightOnFocus = False
        Me.qtxtPyYr5.AssociateLabelPadding = 0
        Me.qtxtPyYr5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtPyYr5.AssociateLabelText = Nothing
        Me.qtxtPyYr5.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPyYr5.ChangeBackColorOnFocus = True
        Me.qtxtPyYr5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtxtPyYr5.Editable = True
        Me.qtxtPyYr5.EnforceLowerCase = False
        Me.qtxtPyYr5.EnforceNormalCase = False
        Me.qtxtPyYr5.EnforceUpperCase = False
        Me.qtxtPyYr5.HasAssociateLabel = False
        Me.qtxtPyYr5.Location = New System.Drawing.Point(238, 134)
        Me.qtxtPyYr5.MaxLength = 6
        Me.qtxtPyYr5.MoneyPrecision = 2
        Me.qtxtPyYr5.Name = "qtxtPyYr5"
        Me.qtxtPyYr5.Size = New System.Drawing.Size(43, 20)
        Me.qtxtPyYr5.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPyYr5.StripTabsFromClipboardText = True
        Me.qtxtPyYr5.TabIndex = 14
        '
        'qdtPeriodEnd5
        '
        Me.qdtPeriodEnd5.AssociateLabel = Nothing
        Me.qdtPeriodEnd5.AssociateLabelAutoSize = False
        Me.qdtPeriodEnd5.AssociateLabelHighlightOnFocus = False
        Me.qdtPeriodEnd5.AssociateLabelPadding = 0
        Me.qdtPeriodEnd5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qdtPeriodEnd5.AssociateLabelText = Nothing
        Me.qdtPeriodEnd5.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtPeriodEnd5.ChangeBackColorOnFocus = True
        Me.qdtPeriodEnd5.CustomFormat = "MM/dd/yyyy"
        Me.qdtPeriodEnd5.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtPeriodEnd5.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdtPeriodEnd5.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UsaDateFormat
        Me.qdtPeriodEnd5.Editable = True
        Me.qdtPeriodEnd5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtPeriodEnd5.HasAssociateLabel = False
        Me.qdtPeriodEnd5.Location = New System.Drawing.Point(299, 134)
        Me.qdtPeriodEnd5.Name = "qdtPeriodEnd5"
        Me.qdtPeriodEnd5.Size = New System.Drawing.Size(85, 20)
        Me.qdtPeriodEnd5.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Free
        Me.qdtPeriodEnd5.TabIndex = 15
        Me.qdtPeriodEnd5.TabStop = False
        Me.qdtPeriodEnd5.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qdtPeriodEnd4
        '
        Me.qdtPeriodEnd4.AssociateLabel = Nothing
        Me.qdtPeriodEnd4.AssociateLabelAutoSize = False
        Me.qdtPeriodEnd4.AssociateLabelHighlightOnFocus = False
        Me.qdtPeriodEnd4.AssociateLabelPadding = 0
        Me.qdtPeriodEnd4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qdtPeriodEnd4.AssociateLabelText = Nothing
        Me.qdtPeriodEnd4.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtPeriodEnd4.ChangeBackColorOnFocus = True
        Me.qdtPeriodEnd4.CustomFormat = "MM/dd/yyyy"
        Me.qdtPeriodEnd4.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtPeriodEnd4.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdtPeriodEnd4.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UsaDateFormat
        Me.qdtPeriodEnd4.Editable = True
        Me.qdtPeriodEnd4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtPeriodEnd4.HasAssociateLabel = False
        Me.qdtPeriodEnd4.Location = New System.Drawing.Point(117, 134)
        Me.qdtPeriodEnd4.Name = "qdtPeriodEnd4"
        Me.qdtPeriodEnd4.Size = New System.Drawing.Size(85, 20)
        Me.qdtPeriodEnd4.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Free
        Me.qdtPeriodEnd4.TabIndex = 5
        Me.qdtPeriodEnd4.TabStop = False
        Me.qdtPeriodEnd4.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qtxtPyYr4
        '
        Me.qtxtPyYr4.AllowNegativeNumbers = False
        Me.qtxtPyYr4.AssociateLabel = Nothing
        Me.qtxtPyYr4.AssociateLabelAutoSize = False
        Me.qtxtPyYr4.AssociateLabelHighlightOnFocus = False
        Me.qtxtPyYr4.AssociateLabelPadding = 0
        Me.qtxtPyYr4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtPyYr4.AssociateLabelText = Nothing
        Me.qtxtPyYr4.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPyYr4.ChangeBackColorOnFocus = True
        Me.qtxtPyYr4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtxtPyYr4.Editable = True
        Me.qtxtPyYr4.EnforceLowerCase = False
        Me.qtxtPyYr4.EnforceNormalCase = False
        Me.qtxtPyYr4.EnforceUpperCase = False
        Me.qtxtPyYr4.HasAssociateLabel = False
        Me.qtxtPyYr4.Location = New System.Drawing.Point(56, 134)
        Me.qtxtPyYr4.MaxLength = 6
        Me.qtxtPyYr4.MoneyPrecision = 2
        Me.qtxtPyYr4.Name = "qtxtPyYr4"
        Me.qtxtPyYr4.Size = New System.Drawing.Size(43, 20)
        Me.qtxtPyYr4.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPyYr4.StripTabsFromClipboardText = True
        Me.qtxtPyYr4.TabIndex = 4
        '
        'TeltanorLabel6
        '
        Me.TeltanorLabel6.AutoSize = True
        Me.TeltanorLabel6.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel6.BorderWidth = 1.3!
        Me.TeltanorLabel6.Location = New System.Drawing.Point(497, 83)
        Me.TeltanorLabel6.Name = "TeltanorLabel6"
        Me.TeltanorLabel6.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel6.Size = New System.Drawing.Size(59, 13)
        Me.TeltanorLabel6.TabIndex = 342
        Me.TeltanorLabel6.Text = "Period End"
        Me.TeltanorLabel6.WillDrawBorder = True
        '
        'qdtPeriodEnd3
        '
        Me.qdtPeriodEnd3.AssociateLabel = Nothing
        Me.qdtPeriodEnd3.AssociateLabelAutoSize = False
        Me.qdtPeriodEnd3.AssociateLabelHighlightOnFocus = False
        Me.qdtPeriodEnd3.AssociateLabelPadding = 0
        Me.qdtPeriodEnd3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qdtPeriodEnd3.AssociateLabelText = Nothing
        Me.qdtPeriodEnd3.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtPeriodEnd3.ChangeBackColorOnFocus = True
        Me.qdtPeriodEnd3.CustomFormat = "MM/dd/yyyy"
        Me.qdtPeriodEnd3.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtPeriodEnd3.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdtPeriodEnd3.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UsaDateFormat
        Me.qdtPeriodEnd3.Editable = True
        Me.qdtPeriodEnd3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtPeriodEnd3.HasAssociateLabel = False
        Me.qdtPeriodEnd3.Location = New System.Drawing.Point(487, 108)
        Me.qdtPeriodEnd3.Name = "qdtPeriodEnd3"
        Me.qdtPeriodEnd3.Size = New System.Drawing.Size(85, 20)
        Me.qdtPeriodEnd3.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Free
        Me.qdtPeriodEnd3.TabIndex = 23
        Me.qdtPeriodEnd3.TabStop = False
        Me.qdtPeriodEnd3.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qtxtPyYr3
        '
        Me.qtxtPyYr3.AllowNegativeNumbers = False
        Me.qtxtPyYr3.AssociateLabel = Nothing
        Me.qtxtPyYr3.AssociateLabelAutoSize = False
        Me.qtxtPyYr3.AssociateLabelHighlightOnFocus = False
        Me.qtxtPyYr3.AssociateLabelPadding = 0
        Me.qtxtPyYr3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtPyYr3.AssociateLabelText = Nothing
        Me.qtxtPyYr3.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPyYr3.ChangeBackColorOnFocus = True
        Me.qtxtPyYr3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtxtPyYr3.Editable = True
        Me.qtxtPyYr3.EnforceLowerCase = False
        Me.qtxtPyYr3.EnforceNormalCase = False
        Me.qtxtPyYr3.EnforceUpperCase = False
        Me.qtxtPyYr3.HasAssociateLabel = False
        Me.qtxtPyYr3.Location = New System.Drawing.Point(426, 108)
        Me.qtxtPyYr3.MaxLength = 6
        Me.qtxtPyYr3.MoneyPrecision = 2
        Me.qtxtPyYr3.Name = "qtxtPyYr3"
        Me.qtxtPyYr3.Size = New System.Drawing.Size(43, 20)
        Me.qtxtPyYr3.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPyYr3.StripTabsFromClipboardText = True
        Me.qtxtPyYr3.TabIndex = 22
        '
        'TeltanorLabel7
        '
        Me.TeltanorLabel7.AutoSize = True
        Me.TeltanorLabel7.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel7.BorderWidth = 1.3!
        Me.TeltanorLabel7.Location = New System.Drawing.Point(414, 83)
        Me.TeltanorLabel7.Name = "TeltanorLabel7"
        Me.TeltanorLabel7.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.Size = New System.Drawing.Size(65, 13)
        Me.TeltanorLabel7.TabIndex = 341
        Me.TeltanorLabel7.Text = "Payroll/Year"
        Me.TeltanorLabel7.WillDrawBorder = True
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(309, 83)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(59, 13)
        Me.TeltanorLabel3.TabIndex = 340
        Me.TeltanorLabel3.Text = "Period End"
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'qdtPeriodEnd2
        '
        Me.qdtPeriodEnd2.AssociateLabel = Nothing
        Me.qdtPeriodEnd2.AssociateLabelAutoSize = False
        Me.qdtPeriodEnd2.AssociateLabelHighlightOnFocus = False
        Me.qdtPeriodEnd2.AssociateLabelPadding = 0
        Me.qdtPeriodEnd2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qdtPeriodEnd2.AssociateLabelText = Nothing
        Me.qdtPeriodEnd2.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtPeriodEnd2.ChangeBackColorOnFocus = True
        Me.qdtPeriodEnd2.CustomFormat = "MM/dd/yyyy"
        Me.qdtPeriodEnd2.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtPeriodEnd2.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdtPeriodEnd2.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UsaDateFormat
        Me.qdtPeriodEnd2.Editable = True
        Me.qdtPeriodEnd2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtPeriodEnd2.HasAssociateLabel = False
        Me.qdtPeriodEnd2.Location = New System.Drawing.Point(299, 108)
        Me.qdtPeriodEnd2.Name = "qdtPeriodEnd2"
        Me.qdtPeriodEnd2.Size = New System.Drawing.Size(85, 20)
        Me.qdtPeriodEnd2.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Free
        Me.qdtPeriodEnd2.TabIndex = 13
        Me.qdtPeriodEnd2.TabStop = False
        Me.qdtPeriodEnd2.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qtxtPyYr2
        '
        Me.qtxtPyYr2.AllowNegativeNumbers = False
        Me.qtxtPyYr2.AssociateLabel = Nothing
        Me.qtxtPyYr2.AssociateLabelAutoSize = False
        Me.qtxtPyYr2.AssociateLabelHighlightOnFocus = False
        Me.qtxtPyYr2.AssociateLabelPadding = 0
        Me.qtxtPyYr2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtPyYr2.AssociateLabelText = Nothing
        Me.qtxtPyYr2.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPyYr2.ChangeBackColorOnFocus = True
        Me.qtxtPyYr2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtxtPyYr2.Editable = True
        Me.qtxtPyYr2.EnforceLowerCase = False
        Me.qtxtPyYr2.EnforceNormalCase = False
        Me.qtxtPyYr2.EnforceUpperCase = False
        Me.qtxtPyYr2.HasAssociateLabel = False
        Me.qtxtPyYr2.Location = New System.Drawing.Point(238, 108)
        Me.qtxtPyYr2.MaxLength = 6
        Me.qtxtPyYr2.MoneyPrecision = 2
        Me.qtxtPyYr2.Name = "qtxtPyYr2"
        Me.qtxtPyYr2.Size = New System.Drawing.Size(43, 20)
        Me.qtxtPyYr2.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPyYr2.StripTabsFromClipboardText = True
        Me.qtxtPyYr2.TabIndex = 12
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(127, 83)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(59, 13)
        Me.TeltanorLabel2.TabIndex = 338
        Me.TeltanorLabel2.Text = "Period End"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.AutoSize = True
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Location = New System.Drawing.Point(226, 83)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(65, 13)
        Me.TeltanorLabel4.TabIndex = 339
        Me.TeltanorLabel4.Text = "Payroll/Year"
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'qdtPeriodEnd1
        '
        Me.qdtPeriodEnd1.AssociateLabel = Nothing
        Me.qdtPeriodEnd1.AssociateLabelAutoSize = False
        Me.qdtPeriodEnd1.AssociateLabelHighlightOnFocus = False
        Me.qdtPeriodEnd1.AssociateLabelPadding = 0
        Me.qdtPeriodEnd1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qdtPeriodEnd1.AssociateLabelText = Nothing
        Me.qdtPeriodEnd1.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtPeriodEnd1.ChangeBackColorOnFocus = True
        Me.qdtPeriodEnd1.CustomFormat = "MM/dd/yyyy"
        Me.qdtPeriodEnd1.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtPeriodEnd1.DateOnScreen = New Date(2013, 3, 19, 0, 0, 0, 0)
        Me.qdtPeriodEnd1.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.UsaDateFormat
        Me.qdtPeriodEnd1.Editable = True
        Me.qdtPeriodEnd1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtPeriodEnd1.HasAssociateLabel = False
        Me.qdtPeriodEnd1.Location = New System.Drawing.Point(117, 108)
        Me.qdtPeriodEnd1.Name = "qdtPeriodEnd1"
        Me.qdtPeriodEnd1.Size = New System.Drawing.Size(85, 20)
        Me.qdtPeriodEnd1.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Free
        Me.qdtPeriodEnd1.TabIndex = 3
        Me.qdtPeriodEnd1.TabStop = False
        Me.qdtPeriodEnd1.Value = New Date(2013, 3, 19, 0, 0, 0, 0)
        '
        'qtxtPyYr1
        '
        Me.qtxtPyYr1.AllowNegativeNumbers = False
        Me.qtxtPyYr1.AssociateLabel = Nothing
        Me.qtxtPyYr1.AssociateLabelAutoSize = False
        Me.qtxtPyYr1.AssociateLabelHighlightOnFocus = False
        Me.qtxtPyYr1.AssociateLabelPadding = 0
        Me.qtxtPyYr1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qtxtPyYr1.AssociateLabelText = Nothing
        Me.qtxtPyYr1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtPyYr1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtPyYr1.ChangeBackColorOnFocus = True
        Me.qtxtPyYr1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.NumbersOnly
        Me.qtxtPyYr1.Editable = True
        Me.qtxtPyYr1.EnforceLowerCase = False
        Me.qtxtPyYr1.EnforceNormalCase = False
        Me.qtxtPyYr1.EnforceUpperCase = False
        Me.qtxtPyYr1.HasAssociateLabel = False
        Me.qtxtPyYr1.Location = New System.Drawing.Point(56, 108)
        Me.qtxtPyYr1.MaxLength = 6
        Me.qtxtPyYr1.MoneyPrecision = 2
        Me.qtxtPyYr1.Name = "qtxtPyYr1"
        Me.qtxtPyYr1.Size = New System.Drawing.Size(43, 20)
        Me.qtxtPyYr1.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtPyYr1.StripTabsFromClipboardText = True
        Me.qtxtPyYr1.TabIndex = 2
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(44, 83)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(65, 13)
        Me.TeltanorLabel1.TabIndex = 337
        Me.TeltanorLabel1.Text = "Payroll/Year"
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(135, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(97, 12)
        Me.Label18.TabIndex = 336
        Me.Label18.Text = "Save Id:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qcmbFileOption
        '
        Me.qcmbFileOption.AssociateLabel = Nothing
        Me.qcmbFileOption.AssociateLabelAutoSize = False
        Me.qcmbFileOption.AssociateLabelHighlightOnFocus = False
        Me.qcmbFileOption.AssociateLabelPadding = 0
        Me.qcmbFileOption.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CPNone
        Me.qcmbFileOption.AssociateLabelText = Nothing
        Me.qcmbFileOption.BackColor = System.Drawing.Color.White
        Me.qcmbFileOption.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcmbFileOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcmbFileOption.Editable = True
        Me.qcmbFileOption.FormattingEnabled = True
        Me.qcmbFileOption.GrowOnGotFocus = False
        Me.qcmbFileOption.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.GrowOnTabIn
        Me.qcmbFileOption.HasAssociateLabel = False
        Me.qcmbFileOption.IsMasterFile = False
        Me.qcmbFileOption.Location = New System.Drawing.Point(426, 45)
        Me.qcmbFileOption.Name = "qcmbFileOption"
        Me.qcmbFileOption.Size = New System.Drawing.Size(120, 21)
        Me.qcmbFileOption.TabIndex = 1
        '
        'TeltanorLabel34
        '
        Me.TeltanorLabel34.AutoSize = True
        Me.TeltanorLabel34.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel34.BorderWidth = 1.3!
        Me.TeltanorLabel34.Location = New System.Drawing.Point(351, 49)
        Me.TeltanorLabel34.Name = "TeltanorLabel34"
        Me.TeltanorLabel34.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.Size = New System.Drawing.Size(69, 13)
        Me.TeltanorLabel34.TabIndex = 344
        Me.TeltanorLabel34.Text = "Report Type:"
        Me.TeltanorLabel34.WillDrawBorder = True
        '
        'ucRAZ310
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.qcmbFileOption)
        Me.Controls.Add(Me.TeltanorLabel34)
        Me.Controls.Add(Me.qtxtSaveId)
        Me.Controls.Add(Me.qdtPeriodEnd15)
        Me.Controls.Add(Me.qdtPeriodEnd14)
        Me.Controls.Add(Me.qtxtPyYr15)
        Me.Controls.Add(Me.qtxtPyYr14)
        Me.Controls.Add(Me.qdtPeriodEnd13)
        Me.Controls.Add(Me.qtxtPyYr13)
        Me.Controls.Add(Me.qdtPeriodEnd12)
        Me.Controls.Add(Me.qdtPeriodEnd11)
        Me.Controls.Add(Me.qtxtPyYr12)
        Me.Controls.Add(Me.qtxtPyYr11)
        Me.Controls.Add(Me.qdtPeriodEnd10)
        Me.Controls.Add(Me.qtxtPyYr10)
        Me.Controls.Add(Me.qdtPeriodEnd9)
        Me.Controls.Add(Me.qdtPeriodEnd8)
        Me.Controls.Add(Me.qtxtPyYr9)
        Me.Controls.Add(Me.qtxtPyYr8)
        Me.Controls.Add(Me.qdtPeriodEnd7)
        Me.Controls.Add(Me.qtxtPyYr7)
        Me.Controls.Add(Me.qdtPeriodEnd6)
        Me.Controls.Add(Me.qtxtPyYr6)
        Me.Controls.Add(Me.qtxtPyYr5)
        Me.Controls.Add(Me.qdtPeriodEnd5)
        Me.Controls.Add(Me.qdtPeriodEnd4)
        Me.Controls.Add(Me.qtxtPyYr4)
        Me.Controls.Add(Me.TeltanorLabel6)
        Me.Controls.Add(Me.qdtPeriodEnd3)
        Me.Controls.Add(Me.qtxtPyYr3)
        Me.Controls.Add(Me.TeltanorLabel7)
        Me.Controls.Add(Me.TeltanorLabel3)
        Me.Controls.Add(Me.qdtPeriodEnd2)
        Me.Controls.Add(Me.qtxtPyYr2)
        Me.Controls.Add(Me.TeltanorLabel2)
        Me.Controls.Add(Me.TeltanorLabel4)
        Me.Controls.Add(Me.qdtPeriodEnd1)
        Me.Controls.Add(Me.qtxtPyYr1)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.Controls.Add(Me.Label18)
        Me.Name = "ucRAZ310"
        Me.Size = New System.Drawing.Size(667, 285)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents qtxtSaveId As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qdtPeriodEnd15 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qdtPeriodEnd14 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qtxtPyYr15 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtPyYr14 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qdtPeriodEnd13 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qtxtPyYr13 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qdtPeriodEnd12 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qdtPeriodEnd11 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qtxtPyYr12 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtPyYr11 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qdtPeriodEnd10 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qtxtPyYr10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qdtPeriodEnd9 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qdtPeriodEnd8 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qtxtPyYr9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtPyYr8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qdtPeriodEnd7 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qtxtPyYr7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qdtPeriodEnd6 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qtxtPyYr6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtPyYr5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qdtPeriodEnd5 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qdtPeriodEnd4 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qtxtPyYr4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdtPeriodEnd3 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qtxtPyYr3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel7 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdtPeriodEnd2 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qtxtPyYr2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdtPeriodEnd1 As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qtxtPyYr1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents qcmbFileOption As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel34 As TELTANORSystem.GUI.Controls.TELTANORLabel

End Class
