<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRAZ010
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
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtxtSaveId = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qchkPurgePrior = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.AutoSize = True
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.Location = New System.Drawing.Point(154, 79)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(135, 13)
        Me.TeltanorLabel5.TabIndex = 73
        Me.TeltanorLabel5.Text = "Payroll History File Save Id:"
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'qtxtSaveId
        '
        Me.qtxtSaveId.AllowNegativeNumbers = False
        Me.qtxtSaveId.AssociateLabel = Nothing
        Me.qtxtSaveId.AssociateLabelAutoSize = False
        Me.qtxtSaveId.AssociateLabelHighlightOnFocus = False
        Me.qtxtSaveId.AssociateLabelPadding = 0
        Me.qtxtSaveId.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.qLabelLeftCenter
        Me.qtxtSaveId.AssociateLabelText = Nothing
        Me.qtxtSaveId.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtSaveId.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtSaveId.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtSaveId.ChangeBackColorOnFocus = True
        Me.qtxtSaveId.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.AlphaNumeric
        Me.qtxtSaveId.Editable = True
        Me.qtxtSaveId.EnforceLowerCase = False
        Me.qtxtSaveId.EnforceNormalCase = False
        Me.qtxtSaveId.EnforceUpperCase = False
        Me.qtxtSaveId.HasAssociateLabel = False
        Me.qtxtSaveId.Location = New System.Drawing.Point(300, 76)
        Me.qtxtSaveId.MaxLength = 8
        Me.qtxtSaveId.MoneyPrecision = 2
        Me.qtxtSaveId.Name = "qtxtSaveId"
        Me.qtxtSaveId.Size = New System.Drawing.Size(69, 20)
        Me.qtxtSaveId.StripTabsAndNewlinesFromClipboardText = False
        Me.qtxtSaveId.StripTabsFromClipboardText = True
        Me.qtxtSaveId.TabIndex = 72
        '
        'qchkPurgePrior
        '
        Me.qchkPurgePrior.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkPurgePrior.Location = New System.Drawing.Point(24, 102)
        Me.qchkPurgePrior.Name = "qchkPurgePrior"
        Me.qchkPurgePrior.Size = New System.Drawing.Size(290, 30)
        Me.qchkPurgePrior.TabIndex = 74
        Me.qchkPurgePrior.Text = "Purge ALL prior periods from the Retirement File:"
        Me.qchkPurgePrior.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkPurgePrior.UseVisualStyleBackColor = True
        '
        'ucRAZ010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.qchkPurgePrior)
        Me.Controls.Add(Me.TeltanorLabel5)
        Me.Controls.Add(Me.qtxtSaveId)
        Me.Name = "ucRAZ010"
        Me.Size = New System.Drawing.Size(551, 195)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TeltanorLabel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtxtSaveId As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qchkPurgePrior As CheckBox
End Class
