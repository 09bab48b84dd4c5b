<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA682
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
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcmbMode = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel34 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlBatchNo = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbBatchNo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.SuspendLayout()
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(90, 120)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(260, 59)
        Me.TeltanorLabel1.TabIndex = 3
        Me.TeltanorLabel1.Text = "Clicking the Submit button will generate the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CalS" & _
    "TRS Employment File." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "All Pending transactions" & _
    " will be included."
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'qcmbMode
        '
        Me.qcmbMode.AssociateLabel = Nothing
        Me.qcmbMode.AssociateLabelAutoSize = False
        Me.qcmbMode.AssociateLabelHighlightOnFocus = False
        Me.qcmbMode.AssociateLabelPadding = 0
        Me.qcmbMode.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcmbMode.AssociateLabelText = Nothing
        Me.qcmbMode.BackColor = System.Drawing.Color.White
        Me.qcmbMode.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcmbMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcmbMode.Editable = True
        Me.qcmbMode.FormattingEnabled = True
        Me.qcmbMode.GrowOnGotFocus = False
        Me.qcmbMode.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.Right
        Me.qcmbMode.HasAssociateLabel = False
        Me.qcmbMode.IsMasterFile = False
        Me.qcmbMode.Location = New System.Drawing.Point(123, 76)
        Me.qcmbMode.Name = "qcmbMode"
        Me.qcmbMode.Size = New System.Drawing.Size(300, 21)
        Me.qcmbMode.TabIndex = 193
        '
        'TeltanorLabel34
        '
        Me.TeltanorLabel34.AutoSize = True
        Me.TeltanorLabel34.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel34.BorderWidth = 1.3!
        Me.TeltanorLabel34.Location = New System.Drawing.Point(56, 79)
        Me.TeltanorLabel34.Name = "TeltanorLabel34"
        Me.TeltanorLabel34.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel34.Size = New System.Drawing.Size(60, 13)
        Me.TeltanorLabel34.TabIndex = 194
        Me.TeltanorLabel34.Text = "Run Mode:"
        Me.TeltanorLabel34.WillDrawBorder = True
        '
        'qlBatchNo
        '
        Me.qlBatchNo.BorderColor = System.Drawing.Color.Blue
        Me.qlBatchNo.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlBatchNo.BorderWidth = 1.3!
        Me.qlBatchNo.Location = New System.Drawing.Point(62, 53)
        Me.qlBatchNo.Name = "qlBatchNo"
        Me.qlBatchNo.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlBatchNo.Size = New System.Drawing.Size(60, 13)
        Me.qlBatchNo.TabIndex = 195
        Me.qlBatchNo.Text = "Batch #"
        Me.qlBatchNo.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlBatchNo.WillDrawBorder = True
        '
        'qtbBatchNo
        '
        Me.qtbBatchNo.AllowNegativeNumbers = False
        Me.qtbBatchNo.AssociateLabel = Nothing
        Me.qtbBatchNo.AssociateLabelAutoSize = False
        Me.qtbBatchNo.AssociateLabelHighlightOnFocus = False
        Me.qtbBatchNo.AssociateLabelPadding = 0
        Me.qtbBatchNo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbBatchNo.AssociateLabelText = Nothing
        Me.qtbBatchNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbBatchNo.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbBatchNo.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbBatchNo.ChangeBackColorOnFocus = True
        Me.qtbBatchNo.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtbBatchNo.Editable = True
        Me.qtbBatchNo.EnforceLowerCase = False
        Me.qtbBatchNo.EnforceNormalCase = False
        Me.qtbBatchNo.EnforceUpperCase = False
        Me.qtbBatchNo.HasAssociateLabel = False
        Me.qtbBatchNo.Location = New System.Drawing.Point(123, 50)
        Me.qtbBatchNo.MaxLength = 3
        Me.qtbBatchNo.MoneyPrecision = CType(0, Byte)
        Me.qtbBatchNo.Name = "qtbBatchNo"
        Me.qtbBatchNo.Size = New System.Drawing.Size(50, 20)
        Me.qtbBatchNo.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbBatchNo.StripTabsFromClipboardText = True
        Me.qtbBatchNo.TabIndex = 196
        '
        'ucRCA682
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.qlBatchNo)
        Me.Controls.Add(Me.qtbBatchNo)
        Me.Controls.Add(Me.qcmbMode)
        Me.Controls.Add(Me.TeltanorLabel34)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.Name = "ucRCA682"
        Me.Size = New System.Drawing.Size(485, 244)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcmbMode As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel34 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlBatchNo As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbBatchNo As TELTANORSystem.GUI.Controls.TELTANORTextBox
End Class
