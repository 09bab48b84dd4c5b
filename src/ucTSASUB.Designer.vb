<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucTSASUB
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
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qdtpDateEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.qlblPayDate = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qdtpDateStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qdtpDateYTDEnd = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qdtpDateYTDStart = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
        Me.SuspendLayout()
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.AutoSize = True
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(122, 71)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(88, 13)
        Me.TeltanorLabel1.TabIndex = 14
        Me.TeltanorLabel1.Text = "Period End Date:"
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
        Me.qdtpDateEnd.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ReturnEmptyDate
        Me.qdtpDateEnd.DateOnScreen = New Date(2007, 6, 11, 0, 0, 0, 0)
        Me.qdtpDateEnd.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMddyyyy
        Me.qdtpDateEnd.Editable = True
        Me.qdtpDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtpDateEnd.HasAssociateLabel = False
        Me.qdtpDateEnd.Location = New System.Drawing.Point(216, 75)
        Me.qdtpDateEnd.Name = "qdtpDateEnd"
        Me.qdtpDateEnd.Size = New System.Drawing.Size(105, 20)
        Me.qdtpDateEnd.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Normal
        Me.qdtpDateEnd.TabIndex = 13
        Me.qdtpDateEnd.TabStop = False
        Me.qdtpDateEnd.Value = New Date(2007, 6, 11, 0, 0, 0, 0)
        '
        'qlblPayDate
        '
        Me.qlblPayDate.AutoSize = True
        Me.qlblPayDate.BorderColor = System.Drawing.Color.Blue
        Me.qlblPayDate.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlblPayDate.BorderWidth = 1.3!
        Me.qlblPayDate.Location = New System.Drawing.Point(114, 51)
        Me.qlblPayDate.Name = "qlblPayDate"
        Me.qlblPayDate.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlblPayDate.Size = New System.Drawing.Size(96, 13)
        Me.qlblPayDate.TabIndex = 12
        Me.qlblPayDate.Text = "Period Begin Date:"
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
        Me.qdtpDateStart.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ReturnEmptyDate
        Me.qdtpDateStart.DateOnScreen = New Date(2007, 6, 11, 0, 0, 0, 0)
        Me.qdtpDateStart.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMddyyyy
        Me.qdtpDateStart.Editable = True
        Me.qdtpDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtpDateStart.HasAssociateLabel = False
        Me.qdtpDateStart.Location = New System.Drawing.Point(216, 49)
        Me.qdtpDateStart.Name = "qdtpDateStart"
        Me.qdtpDateStart.Size = New System.Drawing.Size(105, 20)
        Me.qdtpDateStart.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Normal
        Me.qdtpDateStart.TabIndex = 11
        Me.qdtpDateStart.TabStop = False
        Me.qdtpDateStart.Value = New Date(2007, 6, 11, 0, 0, 0, 0)
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(130, 157)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(80, 13)
        Me.TeltanorLabel2.TabIndex = 18
        Me.TeltanorLabel2.Text = "YTD End Date:"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'qdtpDateYTDEnd
        '
        Me.qdtpDateYTDEnd.AssociateLabel = Nothing
        Me.qdtpDateYTDEnd.AssociateLabelAutoSize = False
        Me.qdtpDateYTDEnd.AssociateLabelHighlightOnFocus = False
        Me.qdtpDateYTDEnd.AssociateLabelPadding = 0
        Me.qdtpDateYTDEnd.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdtpDateYTDEnd.AssociateLabelText = Nothing
        Me.qdtpDateYTDEnd.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtpDateYTDEnd.ChangeBackColorOnFocus = True
        Me.qdtpDateYTDEnd.CustomFormat = "MM/dd/yyyy"
        Me.qdtpDateYTDEnd.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ReturnEmptyDate
        Me.qdtpDateYTDEnd.DateOnScreen = New Date(2007, 6, 11, 0, 0, 0, 0)
        Me.qdtpDateYTDEnd.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMddyyyy
        Me.qdtpDateYTDEnd.Editable = True
        Me.qdtpDateYTDEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtpDateYTDEnd.HasAssociateLabel = False
        Me.qdtpDateYTDEnd.Location = New System.Drawing.Point(216, 155)
        Me.qdtpDateYTDEnd.Name = "qdtpDateYTDEnd"
        Me.qdtpDateYTDEnd.Size = New System.Drawing.Size(105, 20)
        Me.qdtpDateYTDEnd.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Normal
        Me.qdtpDateYTDEnd.TabIndex = 17
        Me.qdtpDateYTDEnd.TabStop = False
        Me.qdtpDateYTDEnd.Value = New Date(2007, 6, 11, 0, 0, 0, 0)
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(122, 131)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(88, 13)
        Me.TeltanorLabel3.TabIndex = 16
        Me.TeltanorLabel3.Text = "YTD Begin Date:"
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'qdtpDateYTDStart
        '
        Me.qdtpDateYTDStart.AssociateLabel = Nothing
        Me.qdtpDateYTDStart.AssociateLabelAutoSize = False
        Me.qdtpDateYTDStart.AssociateLabelHighlightOnFocus = False
        Me.qdtpDateYTDStart.AssociateLabelPadding = 0
        Me.qdtpDateYTDStart.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qdtpDateYTDStart.AssociateLabelText = Nothing
        Me.qdtpDateYTDStart.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdtpDateYTDStart.ChangeBackColorOnFocus = True
        Me.qdtpDateYTDStart.CustomFormat = "MM/dd/yyyy"
        Me.qdtpDateYTDStart.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ReturnEmptyDate
        Me.qdtpDateYTDStart.DateOnScreen = New Date(2007, 6, 11, 0, 0, 0, 0)
        Me.qdtpDateYTDStart.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMddyyyy
        Me.qdtpDateYTDStart.Editable = True
        Me.qdtpDateYTDStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdtpDateYTDStart.HasAssociateLabel = False
        Me.qdtpDateYTDStart.Location = New System.Drawing.Point(216, 129)
        Me.qdtpDateYTDStart.Name = "qdtpDateYTDStart"
        Me.qdtpDateYTDStart.Size = New System.Drawing.Size(105, 20)
        Me.qdtpDateYTDStart.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Normal
        Me.qdtpDateYTDStart.TabIndex = 15
        Me.qdtpDateYTDStart.TabStop = False
        Me.qdtpDateYTDStart.Value = New Date(2007, 6, 11, 0, 0, 0, 0)
        '
        'ucTSASUB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TeltanorLabel2)
        Me.Controls.Add(Me.qdtpDateYTDEnd)
        Me.Controls.Add(Me.TeltanorLabel3)
        Me.Controls.Add(Me.qdtpDateYTDStart)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.Controls.Add(Me.qdtpDateEnd)
        Me.Controls.Add(Me.qlblPayDate)
        Me.Controls.Add(Me.qdtpDateStart)
        Me.Name = "ucTSASUB"
        Me.Size = New System.Drawing.Size(485, 224)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdtpDateEnd As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents qlblPayDate As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdtpDateStart As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdtpDateYTDEnd As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdtpDateYTDStart As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
End Class
