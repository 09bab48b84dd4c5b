<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucRCA630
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
        Me.grpGroupBox = New System.Windows.Forms.GroupBox()
        Me.UcPayCodes1 = New SolteZa.ucPayCodes()
        Me.UcRetSys1 = New SolteZa.ucRetSysOrig()
        Me.lblSep = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.qcbDistricts = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlDiName = New System.Windows.Forms.Label()
        Me.lblSortBy = New System.Windows.Forms.Label()
        Me.lblReptName = New System.Windows.Forms.Label()
        Me.qtxtReportName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qcboSortBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.UcPayCodes1)
        Me.grpGroupBox.Controls.Add(Me.UcRetSys1)
        Me.grpGroupBox.Controls.Add(Me.lblSep)
        Me.grpGroupBox.Controls.Add(Me.Label3)
        Me.grpGroupBox.Controls.Add(Me.qcbDistricts)
        Me.grpGroupBox.Controls.Add(Me.TeltanorLabel2)
        Me.grpGroupBox.Controls.Add(Me.qlDiName)
        Me.grpGroupBox.Controls.Add(Me.lblSortBy)
        Me.grpGroupBox.Controls.Add(Me.lblReptName)
        Me.grpGroupBox.Controls.Add(Me.qtxtReportName)
        Me.grpGroupBox.Controls.Add(Me.qcboSortBy)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(574, 225)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'UcPayCodes1
        '
        Me.UcPayCodes1.Count = 5
        Me.UcPayCodes1.Location = New System.Drawing.Point(99, 183)
        Me.UcPayCodes1.Name = "UcPayCodes1"
        Me.UcPayCodes1.Size = New System.Drawing.Size(233, 26)
        Me.UcPayCodes1.TabIndex = 10
        '
        'UcRetSys1
        '
        Me.UcRetSys1.Location = New System.Drawing.Point(57, 151)
        Me.UcRetSys1.Name = "UcRetSys1"
        Me.UcRetSys1.Size = New System.Drawing.Size(265, 26)
        Me.UcRetSys1.TabIndex = 9
        '
        'lblSep
        '
        Me.lblSep.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSep.Location = New System.Drawing.Point(0, 88)
        Me.lblSep.Name = "lblSep"
        Me.lblSep.Size = New System.Drawing.Size(574, 1)
        Me.lblSep.TabIndex = 4
        Me.lblSep.Text = " "
        Me.lblSep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(195, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Optional Selection Criteria (Blank for all):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'qcbDistricts
        '
        Me.qcbDistricts.AssociateLabel = Nothing
        Me.qcbDistricts.AssociateLabelAutoSize = False
        Me.qcbDistricts.AssociateLabelHighlightOnFocus = False
        Me.qcbDistricts.AssociateLabelPadding = 0
        Me.qcbDistricts.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcbDistricts.AssociateLabelText = Nothing
        Me.qcbDistricts.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.qcbDistricts.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbDistricts.BackColor = System.Drawing.Color.White
        Me.qcbDistricts.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbDistricts.Editable = True
        Me.qcbDistricts.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbDistricts.FormattingEnabled = True
        Me.qcbDistricts.GrowOnGotFocus = False
        Me.qcbDistricts.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbDistricts.HasAssociateLabel = False
        Me.qcbDistricts.IsMasterFile = False
        Me.qcbDistricts.Location = New System.Drawing.Point(190, 120)
        Me.qcbDistricts.Name = "qcbDistricts"
        Me.qcbDistricts.Size = New System.Drawing.Size(42, 23)
        Me.qcbDistricts.TabIndex = 7
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.AutoSize = True
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(143, 124)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(42, 13)
        Me.TeltanorLabel2.TabIndex = 6
        Me.TeltanorLabel2.Text = "District:"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'qlDiName
        '
        Me.qlDiName.AutoSize = True
        Me.qlDiName.Location = New System.Drawing.Point(238, 124)
        Me.qlDiName.Name = "qlDiName"
        Me.qlDiName.Size = New System.Drawing.Size(110, 13)
        Me.qlDiName.TabIndex = 8
        Me.qlDiName.Text = "<district not selected>"
        '
        'lblSortBy
        '
        Me.lblSortBy.Location = New System.Drawing.Point(75, 55)
        Me.lblSortBy.Name = "lblSortBy"
        Me.lblSortBy.Size = New System.Drawing.Size(111, 13)
        Me.lblSortBy.TabIndex = 2
        Me.lblSortBy.Text = "Sort By:"
        Me.lblSortBy.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblReptName
        '
        Me.lblReptName.Location = New System.Drawing.Point(75, 25)
        Me.lblReptName.Name = "lblReptName"
        Me.lblReptName.Size = New System.Drawing.Size(111, 13)
        Me.lblReptName.TabIndex = 0
        Me.lblReptName.Text = "Report Title:"
        Me.lblReptName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtxtReportName
        '
        Me.qtxtReportName.AllowNegativeNumbers = False
        Me.qtxtReportName.AssociateLabel = Nothing
        Me.qtxtReportName.AssociateLabelAutoSize = False
        Me.qtxtReportName.AssociateLabelHighlightOnFocus = False
        Me.qtxtReportName.AssociateLabelPadding = 0
        Me.qtxtReportName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtxtReportName.AssociateLabelText = Nothing
        Me.qtxtReportName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtReportName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtReportName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtReportName.ChangeBackColorOnFocus = True
        Me.qtxtReportName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
        Me.qtxtReportName.Editable = True
        Me.qtxtReportName.EnforceLowerCase = False
        Me.qtxtReportName.EnforceNormalCase = False
        Me.qtxtReportName.EnforceUpperCase = False
        Me.qtxtReportName.HasAssociateLabel = False
        Me.qtxtReportName.Location = New System.Drawing.Point(190, 21)
        Me.qtxtReportName.MaxLength = 30
        Me.qtxtReportName.MoneyPrecision = 2
        Me.qtxtReportName.Name = "qtxtReportName"
        Me.qtxtReportName.Size = New System.Drawing.Size(288, 20)
        Me.qtxtReportName.TabIndex = 1
        '
        'qcboSortBy
        '
        Me.qcboSortBy.AssociateLabel = Nothing
        Me.qcboSortBy.AssociateLabelAutoSize = False
        Me.qcboSortBy.AssociateLabelHighlightOnFocus = False
        Me.qcboSortBy.AssociateLabelPadding = 0
        Me.qcboSortBy.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qcboSortBy.AssociateLabelText = Nothing
        Me.qcboSortBy.BackColor = System.Drawing.Color.White
        Me.qcboSortBy.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcboSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcboSortBy.Editable = True
        Me.qcboSortBy.FormattingEnabled = True
        Me.qcboSortBy.GrowOnGotFocus = False
        Me.qcboSortBy.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcboSortBy.HasAssociateLabel = False
        Me.qcboSortBy.IsMasterFile = False
        Me.qcboSortBy.Items.AddRange(New Object() {"1 - District/Name", "2 - District/Ret System/Name", "3 - District/Pay Code/Name"})
        Me.qcboSortBy.Location = New System.Drawing.Point(190, 51)
        Me.qcboSortBy.Name = "qcboSortBy"
        Me.qcboSortBy.Size = New System.Drawing.Size(288, 21)
        Me.qcboSortBy.TabIndex = 3
        Me.qcboSortBy.Tag = "R"
        '
        'ucRCA630
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucRCA630"
        Me.Size = New System.Drawing.Size(602, 252)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents lblSortBy As System.Windows.Forms.Label
    Friend WithEvents lblReptName As System.Windows.Forms.Label
    Friend WithEvents qtxtReportName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qcboSortBy As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlDiName As System.Windows.Forms.Label
    Friend WithEvents lblSep As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UcPayCodes1 As SolteZa.ucPayCodes
    Friend WithEvents UcRetSys1 As SolteZa.ucRetSysOrig

End Class
