<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSMFBMR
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
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.SuspendLayout()
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = CType(1.3!, Single)
        Me.TeltanorLabel2.Location = New System.Drawing.Point(60, 52)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(65, 13)
        Me.TeltanorLabel2.TabIndex = 202
        Me.TeltanorLabel2.Text = "Report Title:"
        Me.TeltanorLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'qtbReportTitle
        '
        Me.qtbReportTitle.AllowNegativeNumbers = False
        Me.qtbReportTitle.AssociateLabel = Nothing
        Me.qtbReportTitle.AssociateLabelAutoSize = False
        Me.qtbReportTitle.AssociateLabelHighlightOnFocus = False
        Me.qtbReportTitle.AssociateLabelPadding = 0
        Me.qtbReportTitle.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbReportTitle.AssociateLabelText = Nothing
        Me.qtbReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbReportTitle.ChangeBackColorOnFocus = True
        Me.qtbReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbReportTitle.Editable = True
        Me.qtbReportTitle.EnforceLowerCase = False
        Me.qtbReportTitle.EnforceNormalCase = False
        Me.qtbReportTitle.EnforceUpperCase = False
        Me.qtbReportTitle.HasAssociateLabel = False
        Me.qtbReportTitle.Location = New System.Drawing.Point(131, 49)
        Me.qtbReportTitle.MaxLength = 30
        Me.qtbReportTitle.MoneyPrecision = 2
        Me.qtbReportTitle.Name = "qtbReportTitle"
        Me.qtbReportTitle.Size = New System.Drawing.Size(417, 20)
        Me.qtbReportTitle.StripTabsAndNewlinesFromClipboardText = False
        Me.qtbReportTitle.StripTabsFromClipboardText = True
        Me.qtbReportTitle.TabIndex = 201
        '
        'ucSMFBMR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TeltanorLabel2)
        Me.Controls.Add(Me.qtbReportTitle)
        Me.Name = "ucSMFBMR"
        Me.Size = New System.Drawing.Size(643, 145)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbReportTitle As TELTANORSystem.GUI.Controls.TELTANORTextBox
End Class
