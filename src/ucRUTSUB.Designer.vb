<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRUTSUB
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
        Me.qlblPayDate = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qdtpDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qdtpDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qdtpCaptureDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2()
        Me.qlblYr = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtxtBxYr = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qcmbFileOption = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel34 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.SuspendLayout()
        '
        'qlblPayDate
        '
        Me.qlblPayDate.AutoSize = True
        Me.qlblPayDate.BorderColor = System.Drawing.Color.Blue
        Me.qlblPayDate.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlblPayDate.BorderWidth = 1.3!
        Me.qlblPayDate.Location = New System.Drawing.Point(95, 46)
        Me.qlblPayDate.Name = "qlblPayDate"
        Me.qlblPayDate.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlblPayDate.Size = New System.Drawing.Size(114, 13)
        Me.qlblPayDate.TabIndex = 8
        Me.qlblPayDate.Text = "Reporting Period Start:"
        Me.qlblPayDate.WillDrawBorder = True
        '
        'qdtpDateStart
        '
        Me.qdtpDateStart.AssociateLabel = Nothing
        Me.qdtpDateStart.AssociateLabelAutoSize = False
        Me.qdtpDateStart.AssociateLabelHighlightOnFocus = False
        Me.qdtpDateStart.AssociateLabelPadding = 0
        Me.qdtpDateStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdtpDateStart.AssociateLabelText = Nothing
        Me.qdtpDateStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtpDateStart.ChangeBackColorOnFocus = True
        Me.qdtpDateStart.CustomFormat = "MM/dd/yyyy"
        Me.qdtpDateStart.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Nothing
        Me.qdtpDateStart.DateOnScreen = New Date(2007, 6, 11, 0, 0, 0, 0)
        Me.qdtpDateStart.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.AmericanDate
        Me.qdtpDateStart.Editable = True
        Me.qdtpDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtpDateStart.HasAssociateLabel = False
        Me.qdtpDateStart.Location = New System.Drawing.Point(215, 43)
        Me.qdtpDateStart.Name = "qdtpDateStart"
        Me.qdtpDateStart.Size = New System.Drawing.Size(105, 20)
        Me.qdtpDateStart.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.TELTANORCalendar
        Me.qdtpDateStart.TabIndex = 7
        Me.qdtpDateStart.TabStop = False
        Me.qdtpDateStart.Value = New Date(2007, 6, 11, 0, 0, 0, 0)
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(101, 71)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(108, 13)
        Me.TeltanorLabel1.TabIndex = 10
        Me.TeltanorLabel1.Text = "Reporting Period End"
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'qdtpDateEnd
        '
        Me.qdtpDateEnd.AssociateLabel = Nothing
        Me.qdtpDateEnd.AssociateLabelAutoSize = False
        Me.qdtpDateEnd.AssociateLabelHighlightOnFocus = False
        Me.qdtpDateEnd.AssociateLabelPadding = 0
        Me.qdtpDateEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdtpDateEnd.AssociateLabelText = Nothing
        Me.qdtpDateEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtpDateEnd.ChangeBackColorOnFocus = True
        Me.qdtpDateEnd.CustomFormat = "MM/dd/yyyy"
        Me.qdtpDateEnd.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Nothing
        Me.qdtpDateEnd.DateOnScreen = New Date(2007, 6, 11, 0, 0, 0, 0)
        Me.qdtpDateEnd.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.AmericanDate
        Me.qdtpDateEnd.Editable = True
        Me.qdtpDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtpDateEnd.HasAssociateLabel = False
        Me.qdtpDateEnd.Location = New System.Drawing.Point(215, 69)
        Me.qdtpDateEnd.Name = "qdtpDateEnd"
        Me.qdtpDateEnd.Size = New System.Drawing.Size(105, 20)
        Me.qdtpDateEnd.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.TELTANORCalendar
        Me.qdtpDateEnd.TabIndex = 9
        Me.qdtpDateEnd.TabStop = False
        Me.qdtpDateEnd.Value = New Date(2007, 6, 11, 0, 0, 0, 0)
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(41, 107)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(168, 13)
        Me.TeltanorLabel2.TabIndex = 12
        Me.TeltanorLabel2.Text = "Capture personnel changes since:"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'qdtpCaptureDate
        '
        Me.qdtpCaptureDate.AssociateLabel = Nothing
        Me.qdtpCaptureDate.AssociateLabelAutoSize = False
        Me.qdtpCaptureDate.AssociateLabelHighlightOnFocus = False
        Me.qdtpCaptureDate.AssociateLabelPadding = 0
        Me.qdtpCaptureDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdtpCaptureDate.AssociateLabelText = Nothing
        Me.qdtpCaptureDate.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtpCaptureDate.ChangeBackColorOnFocus = True
        Me.qdtpCaptureDate.CustomFormat = "MM/dd/yyyy"
        Me.qdtpCaptureDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.Nothing
        Me.qdtpCaptureDate.DateOnScreen = New Date(2007, 6, 11, 0, 0, 0, 0)
        Me.qdtpCaptureDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.AmericanDate
        Me.qdtpCaptureDate.Editable = True
        Me.qdtpCaptureDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtpCaptureDate.HasAssociateLabel = False
        Me.qdtpCaptureDate.Location = New System.Drawing.Point(215, 105)
        Me.qdtpCaptureDate.Name = "qdtpCaptureDate"
        Me.qdtpCaptureDate.Size = New System.Drawing.Size(105, 20)
        Me.qdtpCaptureDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.TELTANORCalendar
        Me.qdtpCaptureDate.TabIndex = 11
        Me.qdtpCaptureDate.TabStop = False
        Me.qdtpCaptureDate.Value = New Date(2007, 6, 11, 0, 0, 0, 0)
        '
        'qlblYr
        '
        Me.qlblYr.AutoSize = True
        Me.qlblYr.BorderColor = System.Drawing.Color.Blue
        Me.qlblYr.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlblYr.BorderWidth = 1.3!
        Me.qlblYr.Location = New System.Drawing.Point(90, 146)
        Me.qlblYr.Name = "qlblYr"
        Me.qlblYr.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlblYr.Size = New System.Drawing.Size(119, 13)
        Me.qlblYr.TabIndex = 14
        Me.qlblYr.Text = "Tax year for total salary:"
        Me.qlblYr.WillDrawBorder = True
        '
        'qtxtBxYr
        '
        Me.qtxtBxYr.AllowNegativeNumbers = False
        Me.qtxtBxYr.AssociateLabel = Nothing
        Me.qtxtBxYr.AssociateLabelAutoSize = False
        Me.qtxtBxYr.AssociateLabelHighlightOnFocus = False
        Me.qtxtBxYr.AssociateLabelPadding = 0
        Me.qtxtBxYr.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtBxYr.AssociateLabelText = Nothing
        Me.qtxtBxYr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtBxYr.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtBxYr.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtBxYr.ChangeBackColorOnFocus = True
        Me.qtxtBxYr.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numeric
        Me.qtxtBxYr.Editable = True
        Me.qtxtBxYr.EnforceLowerCase = False
        Me.qtxtBxYr.EnforceNormalCase = False
        Me.qtxtBxYr.EnforceUpperCase = False
        Me.qtxtBxYr.HasAssociateLabel = False
        Me.qtxtBxYr.Location = New System.Drawing.Point(215, 143)
        Me.qtxtBxYr.MaxLength = 4
        Me.qtxtBxYr.MoneyPrecision = 2
        Me.qtxtBxYr.Name = "qtxtBxYr"
        Me.qtxtBxYr.Size = New System.Drawing.Size(34, 20)
        Me.qtxtBxYr.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtBxYr.StripTabsFromClipboardText = True
        Me.qtxtBxYr.TabIndex = 13
        '
        'qcmbFileOption
        '
        Me.qcmbFileOption.AssociateLabel = Nothing
        Me.qcmbFileOption.AssociateLabelAutoSize = False
        Me.qcmbFileOption.AssociateLabelHighlightOnFocus = False
        Me.qcmbFileOption.AssociateLabelPadding = 0
        Me.qcmbFileOption.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcmbFileOption.AssociateLabelText = Nothing
        Me.qcmbFileOption.BackColor = System.Drawing.Color.White
        Me.qcmbFileOption.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcmbFileOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcmbFileOption.Editable = True
        Me.qcmbFileOption.FormattingEnabled = True
        Me.qcmbFileOption.GrowOnGotFocus = False
        Me.qcmbFileOption.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.GrowToKeepValueIntact
        Me.qcmbFileOption.HasAssociateLabel = False
        Me.qcmbFileOption.IsMasterFile = False
        Me.qcmbFileOption.Location = New System.Drawing.Point(215, 178)
        Me.qcmbFileOption.Name = "qcmbFileOption"
        Me.qcmbFileOption.Size = New System.Drawing.Size(120, 21)
        Me.qcmbFileOption.TabIndex = 195
        '
        'TeltanorLabel34
        '
        Me.TeltanorLabel34.AutoSize = True
        Me.TeltanorLabel34.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel34.BorderWidth = 1.3!
        Me.TeltanorLabel34.Location = New System.Drawing.Point(121, 181)
        Me.TeltanorLabel34.Name = "TeltanorLabel34"
        Me.TeltanorLabel34.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.Size = New System.Drawing.Size(91, 13)
        Me.TeltanorLabel34.TabIndex = 196
        Me.TeltanorLabel34.Text = "USRS File option:"
        Me.TeltanorLabel34.WillDrawBorder = True
        '
        'ucRUTSUB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.qcmbFileOption)
        Me.Controls.Add(Me.TeltanorLabel34)
        Me.Controls.Add(Me.qlblYr)
        Me.Controls.Add(Me.qtxtBxYr)
        Me.Controls.Add(Me.TeltanorLabel2)
        Me.Controls.Add(Me.qdtpCaptureDate)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.Controls.Add(Me.qdtpDateEnd)
        Me.Controls.Add(Me.qlblPayDate)
        Me.Controls.Add(Me.qdtpDateStart)
        Me.Name = "ucRUTSUB"
        Me.Size = New System.Drawing.Size(601, 238)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents qlblPayDate As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdtpDateStart As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdtpDateEnd As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdtpCaptureDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qlblYr As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtxtBxYr As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qcmbFileOption As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel34 As TELTANORSystem.GUI.Controls.TELTANORLabel

End Class
