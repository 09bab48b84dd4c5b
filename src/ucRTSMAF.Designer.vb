<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRTSMAF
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
        Me.qtbDistrict = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblDistrictName = New System.Windows.Forms.Label()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qdtpEffectiveDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.UcPayCodes1 = New SolteZa.ucPayCodes()
        Me.SuspendLayout()
        '
        'qtbDistrict
        '
        Me.qtbDistrict.AllowNegativeNumbers = False
        Me.qtbDistrict.AssociateLabel = Nothing
        Me.qtbDistrict.AssociateLabelAutoSize = False
        Me.qtbDistrict.AssociateLabelHighlightOnFocus = False
        Me.qtbDistrict.AssociateLabelPadding = 0
        Me.qtbDistrict.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.qtbDistrict.AssociateLabelText = Nothing
        Me.qtbDistrict.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDistrict.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDistrict.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbDistrict.ChangeBackColorOnFocus = True
        Me.qtbDistrict.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Custom
        Me.qtbDistrict.Editable = True
        Me.qtbDistrict.EnforceLowerCase = False
        Me.qtbDistrict.EnforceNormalCase = False
        Me.qtbDistrict.EnforceUpperCase = True
        Me.qtbDistrict.HasAssociateLabel = False
        Me.qtbDistrict.Location = New System.Drawing.Point(307, 35)
        Me.qtbDistrict.MaxLength = 3
        Me.qtbDistrict.MoneyPrecision = 2
        Me.qtbDistrict.Name = "qtbDistrict"
        Me.qtbDistrict.Size = New System.Drawing.Size(39, 20)
        Me.qtbDistrict.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbDistrict.StripTabsFromClipboardText = True
        Me.qtbDistrict.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(139, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(164, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "District:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDistrictName
        '
        Me.lblDistrictName.Location = New System.Drawing.Point(352, 38)
        Me.lblDistrictName.Name = "lblDistrictName"
        Me.lblDistrictName.Size = New System.Drawing.Size(236, 13)
        Me.lblDistrictName.TabIndex = 25
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(223, 97)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(78, 13)
        Me.TeltanorLabel2.TabIndex = 28
        Me.TeltanorLabel2.Text = "Effective Date:"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'qdtpEffectiveDate
        '
        Me.qdtpEffectiveDate.AssociateLabel = Nothing
        Me.qdtpEffectiveDate.AssociateLabelAutoSize = False
        Me.qdtpEffectiveDate.AssociateLabelHighlightOnFocus = False
        Me.qdtpEffectiveDate.AssociateLabelPadding = 0
        Me.qdtpEffectiveDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.TopLeft
        Me.qdtpEffectiveDate.AssociateLabelText = Nothing
        Me.qdtpEffectiveDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtpEffectiveDate.ChangeBackColorOnFocus = True
        Me.qdtpEffectiveDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtpEffectiveDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.None
        Me.qdtpEffectiveDate.DateOnScreen = New Date(2007, 6, 11, 0, 0, 0, 0)
        Me.qdtpEffectiveDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMDDCCYY
        Me.qdtpEffectiveDate.Editable = True
        Me.qdtpEffectiveDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtpEffectiveDate.HasAssociateLabel = False
        Me.qdtpEffectiveDate.Location = New System.Drawing.Point(307, 93)
        Me.qdtpEffectiveDate.Name = "qdtpEffectiveDate"
        Me.qdtpEffectiveDate.Size = New System.Drawing.Size(105, 20)
        Me.qdtpEffectiveDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Default
        Me.qdtpEffectiveDate.TabIndex = 27
        Me.qdtpEffectiveDate.TabStop = False
        Me.qdtpEffectiveDate.Value = New Date(2007, 6, 11, 0, 0, 0, 0)
        '
        'UcPayCodes1
        '
        Me.UcPayCodes1.Count = 5
        Me.UcPayCodes1.Location = New System.Drawing.Point(217, 61)
        Me.UcPayCodes1.Name = "UcPayCodes1"
        Me.UcPayCodes1.Size = New System.Drawing.Size(221, 26)
        Me.UcPayCodes1.TabIndex = 26
        '
        'ucRTSMAF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TeltanorLabel2)
        Me.Controls.Add(Me.qdtpEffectiveDate)
        Me.Controls.Add(Me.UcPayCodes1)
        Me.Controls.Add(Me.lblDistrictName)
        Me.Controls.Add(Me.qtbDistrict)
        Me.Controls.Add(Me.Label5)
        Me.Name = "ucRTSMAF"
        Me.Size = New System.Drawing.Size(665, 185)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents qtbDistrict As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblDistrictName As System.Windows.Forms.Label
    Friend WithEvents UcPayCodes1 As ucPayCodes
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdtpEffectiveDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2

End Class
