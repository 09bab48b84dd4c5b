<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCARTCTLEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCARTCTLEdit))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.qtbPayType20 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType19 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType18 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType17 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType16 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType15 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType14 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType13 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType12 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType11 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType10 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType9 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType8 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType7 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbPayType1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbListType = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbUserNote = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qmbEarnings = New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl()
        Me.qmbRetBase = New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl()
        Me.qcbStatDed4 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qcbStatDed3 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qcbStatDed2 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qcbStatDed1 = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qcbPseudo = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.TeltanorLabel9 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlStatDed4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlStatDed3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlStatDed2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlStatDed1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel12 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel11 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel10 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSortListsByCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSortListsByName = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmClearScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrintForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbSaveClose = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSortListsByCode = New System.Windows.Forms.ToolStripButton()
        Me.tsbSortListsByName = New System.Windows.Forms.ToolStripButton()
        Me.tsbClearScreen = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintForm = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.qtbPayType20)
        Me.GroupBox2.Controls.Add(Me.qtbPayType19)
        Me.GroupBox2.Controls.Add(Me.qtbPayType18)
        Me.GroupBox2.Controls.Add(Me.qtbPayType17)
        Me.GroupBox2.Controls.Add(Me.qtbPayType16)
        Me.GroupBox2.Controls.Add(Me.qtbPayType15)
        Me.GroupBox2.Controls.Add(Me.qtbPayType14)
        Me.GroupBox2.Controls.Add(Me.qtbPayType13)
        Me.GroupBox2.Controls.Add(Me.qtbPayType12)
        Me.GroupBox2.Controls.Add(Me.qtbPayType11)
        Me.GroupBox2.Controls.Add(Me.qtbPayType10)
        Me.GroupBox2.Controls.Add(Me.qtbPayType9)
        Me.GroupBox2.Controls.Add(Me.qtbPayType8)
        Me.GroupBox2.Controls.Add(Me.qtbPayType7)
        Me.GroupBox2.Controls.Add(Me.qtbPayType6)
        Me.GroupBox2.Controls.Add(Me.qtbPayType5)
        Me.GroupBox2.Controls.Add(Me.qtbPayType4)
        Me.GroupBox2.Controls.Add(Me.qtbPayType3)
        Me.GroupBox2.Controls.Add(Me.qtbPayType2)
        Me.GroupBox2.Controls.Add(Me.qtbPayType1)
        Me.GroupBox2.Controls.Add(Me.qtbListType)
        Me.GroupBox2.Controls.Add(Me.qtbUserNote)
        Me.GroupBox2.Controls.Add(Me.qmbEarnings)
        Me.GroupBox2.Controls.Add(Me.qmbRetBase)
        Me.GroupBox2.Controls.Add(Me.qcbStatDed4)
        Me.GroupBox2.Controls.Add(Me.qcbStatDed3)
        Me.GroupBox2.Controls.Add(Me.qcbStatDed2)
        Me.GroupBox2.Controls.Add(Me.qcbStatDed1)
        Me.GroupBox2.Controls.Add(Me.qcbPseudo)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel9)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel8)
        Me.GroupBox2.Controls.Add(Me.qlStatDed4)
        Me.GroupBox2.Controls.Add(Me.qlStatDed3)
        Me.GroupBox2.Controls.Add(Me.qlStatDed2)
        Me.GroupBox2.Controls.Add(Me.qlStatDed1)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel12)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel11)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel10)
        Me.GroupBox2.Controls.Add(Me.TeltanorLabel1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 108)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(973, 277)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Edit Payroll Codes"
        '
        'qtbPayType20
        '
        Me.qtbPayType20.AllowNegativeNumbers = False
        Me.qtbPayType20.AssociateLabel = Nothing
        Me.qtbPayType20.AssociateLabelAutoSize = False
        Me.qtbPayType20.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType20.AssociateLabelPadding = 0
        Me.qtbPayType20.AssociateLabelPosition = Nothing
        Me.qtbPayType20.AssociateLabelText = Nothing
        Me.qtbPayType20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType20.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType20.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType20.ChangeBackColorOnFocus = True
        Me.qtbPayType20.ContentSpec = Nothing
        Me.qtbPayType20.Editable = False
        Me.qtbPayType20.EnforceLowerCase = False
        Me.qtbPayType20.EnforceNormalCase = False
        Me.qtbPayType20.EnforceUpperCase = False
        Me.qtbPayType20.HasAssociateLabel = False
        Me.qtbPayType20.Location = New System.Drawing.Point(886, 97)
        Me.qtbPayType20.MaxLength = 6
        Me.qtbPayType20.MoneyPrecision = 2
        Me.qtbPayType20.Name = "qtbPayType20"
        Me.qtbPayType20.ReadOnly = True
        Me.qtbPayType20.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType20.TabIndex = 38
        Me.qtbPayType20.TabStop = False
        '
        'qtbPayType19
        '
        Me.qtbPayType19.AllowNegativeNumbers = False
        Me.qtbPayType19.AssociateLabel = Nothing
        Me.qtbPayType19.AssociateLabelAutoSize = False
        Me.qtbPayType19.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType19.AssociateLabelPadding = 0
        Me.qtbPayType19.AssociateLabelPosition = Nothing
        Me.qtbPayType19.AssociateLabelText = Nothing
        Me.qtbPayType19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType19.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType19.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType19.ChangeBackColorOnFocus = True
        Me.qtbPayType19.ContentSpec = Nothing
        Me.qtbPayType19.Editable = False
        Me.qtbPayType19.EnforceLowerCase = False
        Me.qtbPayType19.EnforceNormalCase = False
        Me.qtbPayType19.EnforceUpperCase = False
        Me.qtbPayType19.HasAssociateLabel = False
        Me.qtbPayType19.Location = New System.Drawing.Point(811, 97)
        Me.qtbPayType19.MaxLength = 6
        Me.qtbPayType19.MoneyPrecision = 2
        Me.qtbPayType19.Name = "qtbPayType19"
        Me.qtbPayType19.ReadOnly = True
        Me.qtbPayType19.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType19.TabIndex = 37
        Me.qtbPayType19.TabStop = False
        '
        'qtbPayType18
        '
        Me.qtbPayType18.AllowNegativeNumbers = False
        Me.qtbPayType18.AssociateLabel = Nothing
        Me.qtbPayType18.AssociateLabelAutoSize = False
        Me.qtbPayType18.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType18.AssociateLabelPadding = 0
        Me.qtbPayType18.AssociateLabelPosition = Nothing
        Me.qtbPayType18.AssociateLabelText = Nothing
        Me.qtbPayType18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType18.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType18.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType18.ChangeBackColorOnFocus = True
        Me.qtbPayType18.ContentSpec = Nothing
        Me.qtbPayType18.Editable = False
        Me.qtbPayType18.EnforceLowerCase = False
        Me.qtbPayType18.EnforceNormalCase = False
        Me.qtbPayType18.EnforceUpperCase = False
        Me.qtbPayType18.HasAssociateLabel = False
        Me.qtbPayType18.Location = New System.Drawing.Point(736, 97)
        Me.qtbPayType18.MaxLength = 6
        Me.qtbPayType18.MoneyPrecision = 2
        Me.qtbPayType18.Name = "qtbPayType18"
        Me.qtbPayType18.ReadOnly = True
        Me.qtbPayType18.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType18.TabIndex = 36
        Me.qtbPayType18.TabStop = False
        '
        'qtbPayType17
        '
        Me.qtbPayType17.AllowNegativeNumbers = False
        Me.qtbPayType17.AssociateLabel = Nothing
        Me.qtbPayType17.AssociateLabelAutoSize = False
        Me.qtbPayType17.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType17.AssociateLabelPadding = 0
        Me.qtbPayType17.AssociateLabelPosition = Nothing
        Me.qtbPayType17.AssociateLabelText = Nothing
        Me.qtbPayType17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType17.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType17.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType17.ChangeBackColorOnFocus = True
        Me.qtbPayType17.ContentSpec = Nothing
        Me.qtbPayType17.Editable = False
        Me.qtbPayType17.EnforceLowerCase = False
        Me.qtbPayType17.EnforceNormalCase = False
        Me.qtbPayType17.EnforceUpperCase = False
        Me.qtbPayType17.HasAssociateLabel = False
        Me.qtbPayType17.Location = New System.Drawing.Point(661, 97)
        Me.qtbPayType17.MaxLength = 6
        Me.qtbPayType17.MoneyPrecision = 2
        Me.qtbPayType17.Name = "qtbPayType17"
        Me.qtbPayType17.ReadOnly = True
        Me.qtbPayType17.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType17.TabIndex = 35
        Me.qtbPayType17.TabStop = False
        '
        'qtbPayType16
        '
        Me.qtbPayType16.AllowNegativeNumbers = False
        Me.qtbPayType16.AssociateLabel = Nothing
        Me.qtbPayType16.AssociateLabelAutoSize = False
        Me.qtbPayType16.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType16.AssociateLabelPadding = 0
        Me.qtbPayType16.AssociateLabelPosition = Nothing
        Me.qtbPayType16.AssociateLabelText = Nothing
        Me.qtbPayType16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType16.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType16.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType16.ChangeBackColorOnFocus = True
        Me.qtbPayType16.ContentSpec = Nothing
        Me.qtbPayType16.Editable = False
        Me.qtbPayType16.EnforceLowerCase = False
        Me.qtbPayType16.EnforceNormalCase = False
        Me.qtbPayType16.EnforceUpperCase = False
        Me.qtbPayType16.HasAssociateLabel = False
        Me.qtbPayType16.Location = New System.Drawing.Point(586, 97)
        Me.qtbPayType16.MaxLength = 6
        Me.qtbPayType16.MoneyPrecision = 2
        Me.qtbPayType16.Name = "qtbPayType16"
        Me.qtbPayType16.ReadOnly = True
        Me.qtbPayType16.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType16.TabIndex = 34
        Me.qtbPayType16.TabStop = False
        '
        'qtbPayType15
        '
        Me.qtbPayType15.AllowNegativeNumbers = False
        Me.qtbPayType15.AssociateLabel = Nothing
        Me.qtbPayType15.AssociateLabelAutoSize = False
        Me.qtbPayType15.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType15.AssociateLabelPadding = 0
        Me.qtbPayType15.AssociateLabelPosition = Nothing
        Me.qtbPayType15.AssociateLabelText = Nothing
        Me.qtbPayType15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType15.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType15.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType15.ChangeBackColorOnFocus = True
        Me.qtbPayType15.ContentSpec = Nothing
        Me.qtbPayType15.Editable = False
        Me.qtbPayType15.EnforceLowerCase = False
        Me.qtbPayType15.EnforceNormalCase = False
        Me.qtbPayType15.EnforceUpperCase = False
        Me.qtbPayType15.HasAssociateLabel = False
        Me.qtbPayType15.Location = New System.Drawing.Point(886, 75)
        Me.qtbPayType15.MaxLength = 6
        Me.qtbPayType15.MoneyPrecision = 2
        Me.qtbPayType15.Name = "qtbPayType15"
        Me.qtbPayType15.ReadOnly = True
        Me.qtbPayType15.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType15.TabIndex = 33
        Me.qtbPayType15.TabStop = False
        '
        'qtbPayType14
        '
        Me.qtbPayType14.AllowNegativeNumbers = False
        Me.qtbPayType14.AssociateLabel = Nothing
        Me.qtbPayType14.AssociateLabelAutoSize = False
        Me.qtbPayType14.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType14.AssociateLabelPadding = 0
        Me.qtbPayType14.AssociateLabelPosition = Nothing
        Me.qtbPayType14.AssociateLabelText = Nothing
        Me.qtbPayType14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType14.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType14.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType14.ChangeBackColorOnFocus = True
        Me.qtbPayType14.ContentSpec = Nothing
        Me.qtbPayType14.Editable = False
        Me.qtbPayType14.EnforceLowerCase = False
        Me.qtbPayType14.EnforceNormalCase = False
        Me.qtbPayType14.EnforceUpperCase = False
        Me.qtbPayType14.HasAssociateLabel = False
        Me.qtbPayType14.Location = New System.Drawing.Point(811, 75)
        Me.qtbPayType14.MaxLength = 6
        Me.qtbPayType14.MoneyPrecision = 2
        Me.qtbPayType14.Name = "qtbPayType14"
        Me.qtbPayType14.ReadOnly = True
        Me.qtbPayType14.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType14.TabIndex = 32
        Me.qtbPayType14.TabStop = False
        '
        'qtbPayType13
        '
        Me.qtbPayType13.AllowNegativeNumbers = False
        Me.qtbPayType13.AssociateLabel = Nothing
        Me.qtbPayType13.AssociateLabelAutoSize = False
        Me.qtbPayType13.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType13.AssociateLabelPadding = 0
        Me.qtbPayType13.AssociateLabelPosition = Nothing
        Me.qtbPayType13.AssociateLabelText = Nothing
        Me.qtbPayType13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType13.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType13.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType13.ChangeBackColorOnFocus = True
        Me.qtbPayType13.ContentSpec = Nothing
        Me.qtbPayType13.Editable = False
        Me.qtbPayType13.EnforceLowerCase = False
        Me.qtbPayType13.EnforceNormalCase = False
        Me.qtbPayType13.EnforceUpperCase = False
        Me.qtbPayType13.HasAssociateLabel = False
        Me.qtbPayType13.Location = New System.Drawing.Point(736, 75)
        Me.qtbPayType13.MaxLength = 6
        Me.qtbPayType13.MoneyPrecision = 2
        Me.qtbPayType13.Name = "qtbPayType13"
        Me.qtbPayType13.ReadOnly = True
        Me.qtbPayType13.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType13.TabIndex = 31
        Me.qtbPayType13.TabStop = False
        '
        'qtbPayType12
        '
        Me.qtbPayType12.AllowNegativeNumbers = False
        Me.qtbPayType12.AssociateLabel = Nothing
        Me.qtbPayType12.AssociateLabelAutoSize = False
        Me.qtbPayType12.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType12.AssociateLabelPadding = 0
        Me.qtbPayType12.AssociateLabelPosition = Nothing
        Me.qtbPayType12.AssociateLabelText = Nothing
        Me.qtbPayType12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType12.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType12.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType12.ChangeBackColorOnFocus = True
        Me.qtbPayType12.ContentSpec = Nothing
        Me.qtbPayType12.Editable = False
        Me.qtbPayType12.EnforceLowerCase = False
        Me.qtbPayType12.EnforceNormalCase = False
        Me.qtbPayType12.EnforceUpperCase = False
        Me.qtbPayType12.HasAssociateLabel = False
        Me.qtbPayType12.Location = New System.Drawing.Point(661, 75)
        Me.qtbPayType12.MaxLength = 6
        Me.qtbPayType12.MoneyPrecision = 2
        Me.qtbPayType12.Name = "qtbPayType12"
        Me.qtbPayType12.ReadOnly = True
        Me.qtbPayType12.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType12.TabIndex = 30
        Me.qtbPayType12.TabStop = False
        '
        'qtbPayType11
        '
        Me.qtbPayType11.AllowNegativeNumbers = False
        Me.qtbPayType11.AssociateLabel = Nothing
        Me.qtbPayType11.AssociateLabelAutoSize = False
        Me.qtbPayType11.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType11.AssociateLabelPadding = 0
        Me.qtbPayType11.AssociateLabelPosition = Nothing
        Me.qtbPayType11.AssociateLabelText = Nothing
        Me.qtbPayType11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType11.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType11.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType11.ChangeBackColorOnFocus = True
        Me.qtbPayType11.ContentSpec = Nothing
        Me.qtbPayType11.Editable = False
        Me.qtbPayType11.EnforceLowerCase = False
        Me.qtbPayType11.EnforceNormalCase = False
        Me.qtbPayType11.EnforceUpperCase = False
        Me.qtbPayType11.HasAssociateLabel = False
        Me.qtbPayType11.Location = New System.Drawing.Point(586, 75)
        Me.qtbPayType11.MaxLength = 6
        Me.qtbPayType11.MoneyPrecision = 2
        Me.qtbPayType11.Name = "qtbPayType11"
        Me.qtbPayType11.ReadOnly = True
        Me.qtbPayType11.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType11.TabIndex = 29
        Me.qtbPayType11.TabStop = False
        '
        'qtbPayType10
        '
        Me.qtbPayType10.AllowNegativeNumbers = False
        Me.qtbPayType10.AssociateLabel = Nothing
        Me.qtbPayType10.AssociateLabelAutoSize = False
        Me.qtbPayType10.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType10.AssociateLabelPadding = 0
        Me.qtbPayType10.AssociateLabelPosition = Nothing
        Me.qtbPayType10.AssociateLabelText = Nothing
        Me.qtbPayType10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType10.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType10.ChangeBackColorOnFocus = True
        Me.qtbPayType10.ContentSpec = Nothing
        Me.qtbPayType10.Editable = False
        Me.qtbPayType10.EnforceLowerCase = False
        Me.qtbPayType10.EnforceNormalCase = False
        Me.qtbPayType10.EnforceUpperCase = False
        Me.qtbPayType10.HasAssociateLabel = False
        Me.qtbPayType10.Location = New System.Drawing.Point(886, 53)
        Me.qtbPayType10.MaxLength = 6
        Me.qtbPayType10.MoneyPrecision = 2
        Me.qtbPayType10.Name = "qtbPayType10"
        Me.qtbPayType10.ReadOnly = True
        Me.qtbPayType10.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType10.TabIndex = 28
        Me.qtbPayType10.TabStop = False
        '
        'qtbPayType9
        '
        Me.qtbPayType9.AllowNegativeNumbers = False
        Me.qtbPayType9.AssociateLabel = Nothing
        Me.qtbPayType9.AssociateLabelAutoSize = False
        Me.qtbPayType9.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType9.AssociateLabelPadding = 0
        Me.qtbPayType9.AssociateLabelPosition = Nothing
        Me.qtbPayType9.AssociateLabelText = Nothing
        Me.qtbPayType9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType9.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType9.ChangeBackColorOnFocus = True
        Me.qtbPayType9.ContentSpec = Nothing
        Me.qtbPayType9.Editable = False
        Me.qtbPayType9.EnforceLowerCase = False
        Me.qtbPayType9.EnforceNormalCase = False
        Me.qtbPayType9.EnforceUpperCase = False
        Me.qtbPayType9.HasAssociateLabel = False
        Me.qtbPayType9.Location = New System.Drawing.Point(811, 53)
        Me.qtbPayType9.MaxLength = 6
        Me.qtbPayType9.MoneyPrecision = 2
        Me.qtbPayType9.Name = "qtbPayType9"
        Me.qtbPayType9.ReadOnly = True
        Me.qtbPayType9.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType9.TabIndex = 27
        Me.qtbPayType9.TabStop = False
        '
        'qtbPayType8
        '
        Me.qtbPayType8.AllowNegativeNumbers = False
        Me.qtbPayType8.AssociateLabel = Nothing
        Me.qtbPayType8.AssociateLabelAutoSize = False
        Me.qtbPayType8.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType8.AssociateLabelPadding = 0
        Me.qtbPayType8.AssociateLabelPosition = Nothing
        Me.qtbPayType8.AssociateLabelText = Nothing
        Me.qtbPayType8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType8.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType8.ChangeBackColorOnFocus = True
        Me.qtbPayType8.ContentSpec = Nothing
        Me.qtbPayType8.Editable = False
        Me.qtbPayType8.EnforceLowerCase = False
        Me.qtbPayType8.EnforceNormalCase = False
        Me.qtbPayType8.EnforceUpperCase = False
        Me.qtbPayType8.HasAssociateLabel = False
        Me.qtbPayType8.Location = New System.Drawing.Point(736, 53)
        Me.qtbPayType8.MaxLength = 6
        Me.qtbPayType8.MoneyPrecision = 2
        Me.qtbPayType8.Name = "qtbPayType8"
        Me.qtbPayType8.ReadOnly = True
        Me.qtbPayType8.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType8.TabIndex = 26
        Me.qtbPayType8.TabStop = False
        '
        'qtbPayType7
        '
        Me.qtbPayType7.AllowNegativeNumbers = False
        Me.qtbPayType7.AssociateLabel = Nothing
        Me.qtbPayType7.AssociateLabelAutoSize = False
        Me.qtbPayType7.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType7.AssociateLabelPadding = 0
        Me.qtbPayType7.AssociateLabelPosition = Nothing
        Me.qtbPayType7.AssociateLabelText = Nothing
        Me.qtbPayType7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType7.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType7.ChangeBackColorOnFocus = True
        Me.qtbPayType7.ContentSpec = Nothing
        Me.qtbPayType7.Editable = False
        Me.qtbPayType7.EnforceLowerCase = False
        Me.qtbPayType7.EnforceNormalCase = False
        Me.qtbPayType7.EnforceUpperCase = False
        Me.qtbPayType7.HasAssociateLabel = False
        Me.qtbPayType7.Location = New System.Drawing.Point(661, 53)
        Me.qtbPayType7.MaxLength = 6
        Me.qtbPayType7.MoneyPrecision = 2
        Me.qtbPayType7.Name = "qtbPayType7"
        Me.qtbPayType7.ReadOnly = True
        Me.qtbPayType7.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType7.TabIndex = 25
        Me.qtbPayType7.TabStop = False
        '
        'qtbPayType6
        '
        Me.qtbPayType6.AllowNegativeNumbers = False
        Me.qtbPayType6.AssociateLabel = Nothing
        Me.qtbPayType6.AssociateLabelAutoSize = False
        Me.qtbPayType6.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType6.AssociateLabelPadding = 0
        Me.qtbPayType6.AssociateLabelPosition = Nothing
        Me.qtbPayType6.AssociateLabelText = Nothing
        Me.qtbPayType6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType6.ChangeBackColorOnFocus = True
        Me.qtbPayType6.ContentSpec = Nothing
        Me.qtbPayType6.Editable = False
        Me.qtbPayType6.EnforceLowerCase = False
        Me.qtbPayType6.EnforceNormalCase = False
        Me.qtbPayType6.EnforceUpperCase = False
        Me.qtbPayType6.HasAssociateLabel = False
        Me.qtbPayType6.Location = New System.Drawing.Point(586, 53)
        Me.qtbPayType6.MaxLength = 6
        Me.qtbPayType6.MoneyPrecision = 2
        Me.qtbPayType6.Name = "qtbPayType6"
        Me.qtbPayType6.ReadOnly = True
        Me.qtbPayType6.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType6.TabIndex = 24
        Me.qtbPayType6.TabStop = False
        '
        'qtbPayType5
        '
        Me.qtbPayType5.AllowNegativeNumbers = False
        Me.qtbPayType5.AssociateLabel = Nothing
        Me.qtbPayType5.AssociateLabelAutoSize = False
        Me.qtbPayType5.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType5.AssociateLabelPadding = 0
        Me.qtbPayType5.AssociateLabelPosition = Nothing
        Me.qtbPayType5.AssociateLabelText = Nothing
        Me.qtbPayType5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType5.ChangeBackColorOnFocus = True
        Me.qtbPayType5.ContentSpec = Nothing
        Me.qtbPayType5.Editable = False
        Me.qtbPayType5.EnforceLowerCase = False
        Me.qtbPayType5.EnforceNormalCase = False
        Me.qtbPayType5.EnforceUpperCase = False
        Me.qtbPayType5.HasAssociateLabel = False
        Me.qtbPayType5.Location = New System.Drawing.Point(886, 31)
        Me.qtbPayType5.MaxLength = 6
        Me.qtbPayType5.MoneyPrecision = 2
        Me.qtbPayType5.Name = "qtbPayType5"
        Me.qtbPayType5.ReadOnly = True
        Me.qtbPayType5.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType5.TabIndex = 23
        Me.qtbPayType5.TabStop = False
        '
        'qtbPayType4
        '
        Me.qtbPayType4.AllowNegativeNumbers = False
        Me.qtbPayType4.AssociateLabel = Nothing
        Me.qtbPayType4.AssociateLabelAutoSize = False
        Me.qtbPayType4.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType4.AssociateLabelPadding = 0
        Me.qtbPayType4.AssociateLabelPosition = Nothing
        Me.qtbPayType4.AssociateLabelText = Nothing
        Me.qtbPayType4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType4.ChangeBackColorOnFocus = True
        Me.qtbPayType4.ContentSpec = Nothing
        Me.qtbPayType4.Editable = False
        Me.qtbPayType4.EnforceLowerCase = False
        Me.qtbPayType4.EnforceNormalCase = False
        Me.qtbPayType4.EnforceUpperCase = False
        Me.qtbPayType4.HasAssociateLabel = False
        Me.qtbPayType4.Location = New System.Drawing.Point(811, 31)
        Me.qtbPayType4.MaxLength = 6
        Me.qtbPayType4.MoneyPrecision = 2
        Me.qtbPayType4.Name = "qtbPayType4"
        Me.qtbPayType4.ReadOnly = True
        Me.qtbPayType4.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType4.TabIndex = 22
        Me.qtbPayType4.TabStop = False
        '
        'qtbPayType3
        '
        Me.qtbPayType3.AllowNegativeNumbers = False
        Me.qtbPayType3.AssociateLabel = Nothing
        Me.qtbPayType3.AssociateLabelAutoSize = False
        Me.qtbPayType3.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType3.AssociateLabelPadding = 0
        Me.qtbPayType3.AssociateLabelPosition = Nothing
        Me.qtbPayType3.AssociateLabelText = Nothing
        Me.qtbPayType3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType3.ChangeBackColorOnFocus = True
        Me.qtbPayType3.ContentSpec = Nothing
        Me.qtbPayType3.Editable = False
        Me.qtbPayType3.EnforceLowerCase = False
        Me.qtbPayType3.EnforceNormalCase = False
        Me.qtbPayType3.EnforceUpperCase = False
        Me.qtbPayType3.HasAssociateLabel = False
        Me.qtbPayType3.Location = New System.Drawing.Point(736, 31)
        Me.qtbPayType3.MaxLength = 6
        Me.qtbPayType3.MoneyPrecision = 2
        Me.qtbPayType3.Name = "qtbPayType3"
        Me.qtbPayType3.ReadOnly = True
        Me.qtbPayType3.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType3.TabIndex = 21
        Me.qtbPayType3.TabStop = False
        '
        'qtbPayType2
        '
        Me.qtbPayType2.AllowNegativeNumbers = False
        Me.qtbPayType2.AssociateLabel = Nothing
        Me.qtbPayType2.AssociateLabelAutoSize = False
        Me.qtbPayType2.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType2.AssociateLabelPadding = 0
        Me.qtbPayType2.AssociateLabelPosition = Nothing
        Me.qtbPayType2.AssociateLabelText = Nothing
        Me.qtbPayType2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType2.ChangeBackColorOnFocus = True
        Me.qtbPayType2.ContentSpec = Nothing
        Me.qtbPayType2.Editable = False
        Me.qtbPayType2.EnforceLowerCase = False
        Me.qtbPayType2.EnforceNormalCase = False
        Me.qtbPayType2.EnforceUpperCase = False
        Me.qtbPayType2.HasAssociateLabel = False
        Me.qtbPayType2.Location = New System.Drawing.Point(661, 31)
        Me.qtbPayType2.MaxLength = 6
        Me.qtbPayType2.MoneyPrecision = 2
        Me.qtbPayType2.Name = "qtbPayType2"
        Me.qtbPayType2.ReadOnly = True
        Me.qtbPayType2.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType2.TabIndex = 20
        Me.qtbPayType2.TabStop = False
        '
        'qtbPayType1
        '
        Me.qtbPayType1.AllowNegativeNumbers = False
        Me.qtbPayType1.AssociateLabel = Nothing
        Me.qtbPayType1.AssociateLabelAutoSize = False
        Me.qtbPayType1.AssociateLabelHighlightOnFocus = False
        Me.qtbPayType1.AssociateLabelPadding = 0
        Me.qtbPayType1.AssociateLabelPosition = Nothing
        Me.qtbPayType1.AssociateLabelText = Nothing
        Me.qtbPayType1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbPayType1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbPayType1.ChangeBackColorOnFocus = True
        Me.qtbPayType1.ContentSpec = Nothing
        Me.qtbPayType1.Editable = False
        Me.qtbPayType1.EnforceLowerCase = False
        Me.qtbPayType1.EnforceNormalCase = False
        Me.qtbPayType1.EnforceUpperCase = False
        Me.qtbPayType1.HasAssociateLabel = False
        Me.qtbPayType1.Location = New System.Drawing.Point(586, 31)
        Me.qtbPayType1.MaxLength = 6
        Me.qtbPayType1.MoneyPrecision = 2
        Me.qtbPayType1.Name = "qtbPayType1"
        Me.qtbPayType1.ReadOnly = True
        Me.qtbPayType1.Size = New System.Drawing.Size(75, 20)
        Me.qtbPayType1.TabIndex = 19
        Me.qtbPayType1.TabStop = False
        '
        'qtbListType
        '
        Me.qtbListType.AllowNegativeNumbers = False
        Me.qtbListType.AssociateLabel = Nothing
        Me.qtbListType.AssociateLabelAutoSize = False
        Me.qtbListType.AssociateLabelHighlightOnFocus = False
        Me.qtbListType.AssociateLabelPadding = 0
        Me.qtbListType.AssociateLabelPosition = Nothing
        Me.qtbListType.AssociateLabelText = Nothing
        Me.qtbListType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbListType.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbListType.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbListType.ChangeBackColorOnFocus = True
        Me.qtbListType.ContentSpec = Nothing
        Me.qtbListType.Editable = False
        Me.qtbListType.EnforceLowerCase = False
        Me.qtbListType.EnforceNormalCase = False
        Me.qtbListType.EnforceUpperCase = False
        Me.qtbListType.HasAssociateLabel = False
        Me.qtbListType.Location = New System.Drawing.Point(661, 9)
        Me.qtbListType.MoneyPrecision = 2
        Me.qtbListType.Name = "qtbListType"
        Me.qtbListType.ReadOnly = True
        Me.qtbListType.Size = New System.Drawing.Size(17, 20)
        Me.qtbListType.TabIndex = 17
        Me.qtbListType.TabStop = False
        '
        'qtbUserNote
        '
        Me.qtbUserNote.AllowNegativeNumbers = False
        Me.qtbUserNote.AssociateLabel = Nothing
        Me.qtbUserNote.AssociateLabelAutoSize = False
        Me.qtbUserNote.AssociateLabelHighlightOnFocus = False
        Me.qtbUserNote.AssociateLabelPadding = 0
        Me.qtbUserNote.AssociateLabelPosition = Nothing
        Me.qtbUserNote.AssociateLabelText = Nothing
        Me.qtbUserNote.BackColor = System.Drawing.Color.White
        Me.qtbUserNote.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbUserNote.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbUserNote.ChangeBackColorOnFocus = True
        Me.qtbUserNote.ContentSpec = Nothing
        Me.qtbUserNote.Editable = True
        Me.qtbUserNote.EnforceLowerCase = False
        Me.qtbUserNote.EnforceNormalCase = False
        Me.qtbUserNote.EnforceUpperCase = False
        Me.qtbUserNote.HasAssociateLabel = False
        Me.qtbUserNote.Location = New System.Drawing.Point(100, 241)
        Me.qtbUserNote.MaxLength = 30
        Me.qtbUserNote.MoneyPrecision = 2
        Me.qtbUserNote.Name = "qtbUserNote"
        Me.qtbUserNote.Size = New System.Drawing.Size(346, 20)
        Me.qtbUserNote.TabIndex = 15
        '
        'qmbEarnings
        '
        Me.qmbEarnings.AutoCompleteCustomSource = False
        Me.qmbEarnings.AutoCompleteMode = False
        Me.qmbEarnings.AutoCompleteSource = False
        Me.qmbEarnings.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qmbEarnings.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qmbEarnings.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qmbEarnings.ChangeBackColorOnFocus = True
        Me.qmbEarnings.CharacterCasing = False
        Me.qmbEarnings.DisplayCommas = True
        Me.qmbEarnings.Editable = True
        Me.qmbEarnings.FormattedValue = "0.00"
        Me.qmbEarnings.GridReturnUnformatted = False
        Me.qmbEarnings.HideSelection = False
        Me.qmbEarnings.Lines = False
        Me.qmbEarnings.Location = New System.Drawing.Point(100, 211)
        Me.qmbEarnings.MaxAmount = 99999.99R
        Me.qmbEarnings.MaxLength = 9
        Me.qmbEarnings.MinAmount = 0R
        Me.qmbEarnings.Name = "qmbEarnings"
        Me.qmbEarnings.ScrollBars = False
        Me.qmbEarnings.Size = New System.Drawing.Size(75, 20)
        Me.qmbEarnings.TabIndex = 13
        Me.qmbEarnings.Text = "0.00"
        Me.qmbEarnings.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.qmbEarnings.UnformattedValue = "0000000000"
        Me.qmbEarnings.WordWrap = False
        '
        'qmbRetBase
        '
        Me.qmbRetBase.AutoCompleteCustomSource = False
        Me.qmbRetBase.AutoCompleteMode = False
        Me.qmbRetBase.AutoCompleteSource = False
        Me.qmbRetBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qmbRetBase.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qmbRetBase.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qmbRetBase.ChangeBackColorOnFocus = True
        Me.qmbRetBase.CharacterCasing = False
        Me.qmbRetBase.DisplayCommas = True
        Me.qmbRetBase.Editable = True
        Me.qmbRetBase.FormattedValue = "0.00"
        Me.qmbRetBase.GridReturnUnformatted = False
        Me.qmbRetBase.HideSelection = False
        Me.qmbRetBase.Lines = False
        Me.qmbRetBase.Location = New System.Drawing.Point(100, 181)
        Me.qmbRetBase.MaxAmount = 99999.99R
        Me.qmbRetBase.MaxLength = 9
        Me.qmbRetBase.MinAmount = 0R
        Me.qmbRetBase.Name = "qmbRetBase"
        Me.qmbRetBase.ScrollBars = False
        Me.qmbRetBase.Size = New System.Drawing.Size(75, 20)
        Me.qmbRetBase.TabIndex = 11
        Me.qmbRetBase.Text = "0.00"
        Me.qmbRetBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.qmbRetBase.UnformattedValue = "0000000000"
        Me.qmbRetBase.WordWrap = False
        '
        'qcbStatDed4
        '
        Me.qcbStatDed4.AssociateLabel = Nothing
        Me.qcbStatDed4.AssociateLabelAutoSize = False
        Me.qcbStatDed4.AssociateLabelHighlightOnFocus = False
        Me.qcbStatDed4.AssociateLabelPadding = 0
        Me.qcbStatDed4.AssociateLabelPosition = Nothing
        Me.qcbStatDed4.AssociateLabelText = Nothing
        Me.qcbStatDed4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbStatDed4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbStatDed4.BackColor = System.Drawing.Color.White
        Me.qcbStatDed4.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbStatDed4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbStatDed4.Editable = True
        Me.qcbStatDed4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbStatDed4.FormattingEnabled = True
        Me.qcbStatDed4.GrowOnGotFocus = False
        Me.qcbStatDed4.GrowToFit = Nothing
        Me.qcbStatDed4.HasAssociateLabel = False
        Me.qcbStatDed4.IsMasterFile = False
        Me.qcbStatDed4.Location = New System.Drawing.Point(100, 151)
        Me.qcbStatDed4.Name = "qcbStatDed4"
        Me.qcbStatDed4.Size = New System.Drawing.Size(313, 22)
        Me.qcbStatDed4.TabIndex = 9
        '
        'qcbStatDed3
        '
        Me.qcbStatDed3.AssociateLabel = Nothing
        Me.qcbStatDed3.AssociateLabelAutoSize = False
        Me.qcbStatDed3.AssociateLabelHighlightOnFocus = False
        Me.qcbStatDed3.AssociateLabelPadding = 0
        Me.qcbStatDed3.AssociateLabelPosition = Nothing
        Me.qcbStatDed3.AssociateLabelText = Nothing
        Me.qcbStatDed3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbStatDed3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbStatDed3.BackColor = System.Drawing.Color.White
        Me.qcbStatDed3.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbStatDed3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbStatDed3.Editable = True
        Me.qcbStatDed3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbStatDed3.FormattingEnabled = True
        Me.qcbStatDed3.GrowOnGotFocus = False
        Me.qcbStatDed3.GrowToFit = Nothing
        Me.qcbStatDed3.HasAssociateLabel = False
        Me.qcbStatDed3.IsMasterFile = False
        Me.qcbStatDed3.Location = New System.Drawing.Point(100, 121)
        Me.qcbStatDed3.Name = "qcbStatDed3"
        Me.qcbStatDed3.Size = New System.Drawing.Size(313, 22)
        Me.qcbStatDed3.TabIndex = 7
        '
        'qcbStatDed2
        '
        Me.qcbStatDed2.AssociateLabel = Nothing
        Me.qcbStatDed2.AssociateLabelAutoSize = False
        Me.qcbStatDed2.AssociateLabelHighlightOnFocus = False
        Me.qcbStatDed2.AssociateLabelPadding = 0
        Me.qcbStatDed2.AssociateLabelPosition = Nothing
        Me.qcbStatDed2.AssociateLabelText = Nothing
        Me.qcbStatDed2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbStatDed2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbStatDed2.BackColor = System.Drawing.Color.White
        Me.qcbStatDed2.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbStatDed2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbStatDed2.Editable = True
        Me.qcbStatDed2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbStatDed2.FormattingEnabled = True
        Me.qcbStatDed2.GrowOnGotFocus = False
        Me.qcbStatDed2.GrowToFit = Nothing
        Me.qcbStatDed2.HasAssociateLabel = False
        Me.qcbStatDed2.IsMasterFile = False
        Me.qcbStatDed2.Location = New System.Drawing.Point(100, 91)
        Me.qcbStatDed2.Name = "qcbStatDed2"
        Me.qcbStatDed2.Size = New System.Drawing.Size(313, 22)
        Me.qcbStatDed2.TabIndex = 5
        '
        'qcbStatDed1
        '
        Me.qcbStatDed1.AssociateLabel = Nothing
        Me.qcbStatDed1.AssociateLabelAutoSize = False
        Me.qcbStatDed1.AssociateLabelHighlightOnFocus = False
        Me.qcbStatDed1.AssociateLabelPadding = 0
        Me.qcbStatDed1.AssociateLabelPosition = Nothing
        Me.qcbStatDed1.AssociateLabelText = Nothing
        Me.qcbStatDed1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbStatDed1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbStatDed1.BackColor = System.Drawing.Color.White
        Me.qcbStatDed1.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbStatDed1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbStatDed1.Editable = True
        Me.qcbStatDed1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbStatDed1.FormattingEnabled = True
        Me.qcbStatDed1.GrowOnGotFocus = False
        Me.qcbStatDed1.GrowToFit = Nothing
        Me.qcbStatDed1.HasAssociateLabel = False
        Me.qcbStatDed1.IsMasterFile = False
        Me.qcbStatDed1.Location = New System.Drawing.Point(100, 61)
        Me.qcbStatDed1.Name = "qcbStatDed1"
        Me.qcbStatDed1.Size = New System.Drawing.Size(313, 22)
        Me.qcbStatDed1.TabIndex = 3
        '
        'qcbPseudo
        '
        Me.qcbPseudo.AssociateLabel = Nothing
        Me.qcbPseudo.AssociateLabelAutoSize = False
        Me.qcbPseudo.AssociateLabelHighlightOnFocus = False
        Me.qcbPseudo.AssociateLabelPadding = 0
        Me.qcbPseudo.AssociateLabelPosition = Nothing
        Me.qcbPseudo.AssociateLabelText = Nothing
        Me.qcbPseudo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.qcbPseudo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.qcbPseudo.BackColor = System.Drawing.Color.White
        Me.qcbPseudo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbPseudo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbPseudo.Editable = True
        Me.qcbPseudo.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qcbPseudo.FormattingEnabled = True
        Me.qcbPseudo.GrowOnGotFocus = False
        Me.qcbPseudo.GrowToFit = Nothing
        Me.qcbPseudo.HasAssociateLabel = False
        Me.qcbPseudo.IsMasterFile = False
        Me.qcbPseudo.Location = New System.Drawing.Point(100, 31)
        Me.qcbPseudo.Name = "qcbPseudo"
        Me.qcbPseudo.Size = New System.Drawing.Size(121, 22)
        Me.qcbPseudo.TabIndex = 1
        '
        'TeltanorLabel9
        '
        Me.TeltanorLabel9.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel9.BorderWidth = 1.3!
        Me.TeltanorLabel9.Location = New System.Drawing.Point(7, 214)
        Me.TeltanorLabel9.Name = "TeltanorLabel9"
        Me.TeltanorLabel9.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.Size = New System.Drawing.Size(91, 13)
        Me.TeltanorLabel9.TabIndex = 12
        Me.TeltanorLabel9.Text = "Earnings:"
        Me.TeltanorLabel9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel9.WillDrawBorder = True
        '
        'TeltanorLabel8
        '
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = 1.3!
        Me.TeltanorLabel8.Location = New System.Drawing.Point(7, 184)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(91, 13)
        Me.TeltanorLabel8.TabIndex = 10
        Me.TeltanorLabel8.Text = "Ret Base:"
        Me.TeltanorLabel8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel8.WillDrawBorder = True
        '
        'qlStatDed4
        '
        Me.qlStatDed4.BorderColor = System.Drawing.Color.Blue
        Me.qlStatDed4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlStatDed4.BorderWidth = 1.3!
        Me.qlStatDed4.Location = New System.Drawing.Point(7, 154)
        Me.qlStatDed4.Name = "qlStatDed4"
        Me.qlStatDed4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlStatDed4.Size = New System.Drawing.Size(91, 13)
        Me.qlStatDed4.TabIndex = 8
        Me.qlStatDed4.Text = "Stat Ded 4:"
        Me.qlStatDed4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlStatDed4.WillDrawBorder = True
        '
        'qlStatDed3
        '
        Me.qlStatDed3.BorderColor = System.Drawing.Color.Blue
        Me.qlStatDed3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlStatDed3.BorderWidth = 1.3!
        Me.qlStatDed3.Location = New System.Drawing.Point(7, 124)
        Me.qlStatDed3.Name = "qlStatDed3"
        Me.qlStatDed3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlStatDed3.Size = New System.Drawing.Size(91, 13)
        Me.qlStatDed3.TabIndex = 6
        Me.qlStatDed3.Text = "Stat Ded 3:"
        Me.qlStatDed3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlStatDed3.WillDrawBorder = True
        '
        'qlStatDed2
        '
        Me.qlStatDed2.BorderColor = System.Drawing.Color.Blue
        Me.qlStatDed2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlStatDed2.BorderWidth = 1.3!
        Me.qlStatDed2.Location = New System.Drawing.Point(7, 94)
        Me.qlStatDed2.Name = "qlStatDed2"
        Me.qlStatDed2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlStatDed2.Size = New System.Drawing.Size(91, 13)
        Me.qlStatDed2.TabIndex = 4
        Me.qlStatDed2.Text = "Stat Ded 2:"
        Me.qlStatDed2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlStatDed2.WillDrawBorder = True
        '
        'qlStatDed1
        '
        Me.qlStatDed1.BorderColor = System.Drawing.Color.Blue
        Me.qlStatDed1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlStatDed1.BorderWidth = 1.3!
        Me.qlStatDed1.Location = New System.Drawing.Point(7, 64)
        Me.qlStatDed1.Name = "qlStatDed1"
        Me.qlStatDed1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlStatDed1.Size = New System.Drawing.Size(91, 13)
        Me.qlStatDed1.TabIndex = 2
        Me.qlStatDed1.Text = "Stat Ded 1:"
        Me.qlStatDed1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlStatDed1.WillDrawBorder = True
        '
        'TeltanorLabel12
        '
        Me.TeltanorLabel12.AutoSize = True
        Me.TeltanorLabel12.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel12.BorderWidth = 1.3!
        Me.TeltanorLabel12.Location = New System.Drawing.Point(742, 12)
        Me.TeltanorLabel12.Name = "TeltanorLabel12"
        Me.TeltanorLabel12.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.Size = New System.Drawing.Size(57, 13)
        Me.TeltanorLabel12.TabIndex = 18
        Me.TeltanorLabel12.Text = "Pay Types"
        Me.TeltanorLabel12.WillDrawBorder = True
        '
        'TeltanorLabel11
        '
        Me.TeltanorLabel11.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel11.BorderWidth = 1.3!
        Me.TeltanorLabel11.Location = New System.Drawing.Point(586, 12)
        Me.TeltanorLabel11.Name = "TeltanorLabel11"
        Me.TeltanorLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.Size = New System.Drawing.Size(75, 13)
        Me.TeltanorLabel11.TabIndex = 16
        Me.TeltanorLabel11.Text = "List Type"
        Me.TeltanorLabel11.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel11.WillDrawBorder = True
        '
        'TeltanorLabel10
        '
        Me.TeltanorLabel10.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel10.BorderWidth = 1.3!
        Me.TeltanorLabel10.Location = New System.Drawing.Point(7, 244)
        Me.TeltanorLabel10.Name = "TeltanorLabel10"
        Me.TeltanorLabel10.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.Size = New System.Drawing.Size(91, 13)
        Me.TeltanorLabel10.TabIndex = 14
        Me.TeltanorLabel10.Text = "User Note:"
        Me.TeltanorLabel10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel10.WillDrawBorder = True
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(7, 34)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(91, 13)
        Me.TeltanorLabel1.TabIndex = 0
        Me.TeltanorLabel1.Text = "Pseudo:"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmOptions})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1008, 24)
        Me.mnuMain.TabIndex = 1
        Me.mnuMain.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClose})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmFile.Text = "&File"
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeyDisplayString = "F12"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(128, 22)
        Me.tsmClose.Text = "Close"
        Me.tsmClose.ToolTipText = "Close this Form"
        '
        'tsmOptions
        '
        Me.tsmOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSaveClose, Me.tsmSave, Me.ToolStripSeparator3, Me.tsmSortListsByCode, Me.tsmSortListsByName, Me.ToolStripSeparator2, Me.tsmClearScreen, Me.tsmPrintForm})
        Me.tsmOptions.Name = "tsmOptions"
        Me.tsmOptions.Size = New System.Drawing.Size(61, 20)
        Me.tsmOptions.Text = "&Options"
        '
        'tsmSaveClose
        '
        Me.tsmSaveClose.Name = "tsmSaveClose"
        Me.tsmSaveClose.ShortcutKeyDisplayString = "F2"
        Me.tsmSaveClose.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmSaveClose.Size = New System.Drawing.Size(247, 22)
        Me.tsmSaveClose.Text = "Save and Return"
        Me.tsmSaveClose.ToolTipText = "Save and Close this Form"
        '
        'tsmSave
        '
        Me.tsmSave.Name = "tsmSave"
        Me.tsmSave.ShortcutKeyDisplayString = "F9"
        Me.tsmSave.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSave.Size = New System.Drawing.Size(247, 22)
        Me.tsmSave.Text = "Save and Stay"
        Me.tsmSave.ToolTipText = "Save this Form"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(244, 6)
        '
        'tsmSortListsByCode
        '
        Me.tsmSortListsByCode.Name = "tsmSortListsByCode"
        Me.tsmSortListsByCode.ShortcutKeyDisplayString = "Ctrl+Shift+C"
        Me.tsmSortListsByCode.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.tsmSortListsByCode.Size = New System.Drawing.Size(247, 22)
        Me.tsmSortListsByCode.Text = "Sort Lists by Code"
        '
        'tsmSortListsByName
        '
        Me.tsmSortListsByName.Name = "tsmSortListsByName"
        Me.tsmSortListsByName.ShortcutKeyDisplayString = "Ctrl+Shift+N"
        Me.tsmSortListsByName.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmSortListsByName.Size = New System.Drawing.Size(247, 22)
        Me.tsmSortListsByName.Text = "Sort Lists by Name"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(244, 6)
        '
        'tsmClearScreen
        '
        Me.tsmClearScreen.Name = "tsmClearScreen"
        Me.tsmClearScreen.ShortcutKeyDisplayString = "Ctrl+F1"
        Me.tsmClearScreen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClearScreen.Size = New System.Drawing.Size(247, 22)
        Me.tsmClearScreen.Text = "Clear Screen"
        '
        'tsmPrintForm
        '
        Me.tsmPrintForm.Name = "tsmPrintForm"
        Me.tsmPrintForm.ShortcutKeyDisplayString = "F11"
        Me.tsmPrintForm.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintForm.Size = New System.Drawing.Size(247, 22)
        Me.tsmPrintForm.Text = "Print"
        Me.tsmPrintForm.ToolTipText = "Print this Form"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveClose, Me.tsbSave, Me.tsbClose, Me.ToolStripSeparator5, Me.tsbSortListsByCode, Me.tsbSortListsByName, Me.tsbClearScreen, Me.tsbPrintForm})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1008, 46)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbSaveClose
        '
        Me.tsbSaveClose.Image = CType(resources.GetObject("tsbSaveClose.Image"), System.Drawing.Image)
        Me.tsbSaveClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveClose.Name = "tsbSaveClose"
        Me.tsbSaveClose.Size = New System.Drawing.Size(116, 43)
        Me.tsbSaveClose.Text = "Commit and Return"
        Me.tsbSaveClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSave
        '
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(103, 43)
        Me.tsbSave.Text = "Commit and Stay"
        Me.tsbSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbClose
        '
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(40, 43)
        Me.tsbClose.Text = "Close"
        Me.tsbClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 46)
        '
        'tsbSortListsByCode
        '
        Me.tsbSortListsByCode.Image = CType(resources.GetObject("tsbSortListsByCode.Image"), System.Drawing.Image)
        Me.tsbSortListsByCode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSortListsByCode.Name = "tsbSortListsByCode"
        Me.tsbSortListsByCode.Size = New System.Drawing.Size(79, 43)
        Me.tsbSortListsByCode.Text = "Sort by Code"
        Me.tsbSortListsByCode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSortListsByName
        '
        Me.tsbSortListsByName.Image = CType(resources.GetObject("tsbSortListsByName.Image"), System.Drawing.Image)
        Me.tsbSortListsByName.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSortListsByName.Name = "tsbSortListsByName"
        Me.tsbSortListsByName.Size = New System.Drawing.Size(83, 43)
        Me.tsbSortListsByName.Text = "Sort by Name"
        Me.tsbSortListsByName.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbClearScreen
        '
        Me.tsbClearScreen.Image = CType(resources.GetObject("tsbClearScreen.Image"), System.Drawing.Image)
        Me.tsbClearScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClearScreen.Name = "tsbClearScreen"
        Me.tsbClearScreen.Size = New System.Drawing.Size(38, 43)
        Me.tsbClearScreen.Text = "Clear"
        Me.tsbClearScreen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbPrintForm
        '
        Me.tsbPrintForm.Image = CType(resources.GetObject("tsbPrintForm.Image"), System.Drawing.Image)
        Me.tsbPrintForm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintForm.Name = "tsbPrintForm"
        Me.tsbPrintForm.Size = New System.Drawing.Size(36, 43)
        Me.tsbPrintForm.Text = "Print"
        Me.tsbPrintForm.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmCARTCTLEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 416)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "frmCARTCTLEdit"
        Me.Text = "frmCARTCTLEdit"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents qtbPayType20 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType19 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType18 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType17 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType16 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType15 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType14 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType13 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType12 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType11 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType9 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType8 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType7 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayType1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbListType As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbUserNote As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qmbEarnings As TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl
    Friend WithEvents qmbRetBase As TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl
    Friend WithEvents qcbStatDed4 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbStatDed3 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbStatDed2 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbStatDed1 As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcbPseudo As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents TeltanorLabel9 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel8 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlStatDed4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlStatDed3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlStatDed2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlStatDed1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel12 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel11 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel10 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents mnuMain As MenuStrip
    Friend WithEvents tsmFile As ToolStripMenuItem
    Friend WithEvents tsmClose As ToolStripMenuItem
    Friend WithEvents tsmOptions As ToolStripMenuItem
    Friend WithEvents tsmSaveClose As ToolStripMenuItem
    Friend WithEvents tsmSave As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents tsmSortListsByName As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tsmClearScreen As ToolStripMenuItem
    Friend WithEvents tsmPrintForm As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents tsbSaveClose As ToolStripButton
    Friend WithEvents tsbClose As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents tsbClearScreen As ToolStripButton
    Friend WithEvents tsbPrintForm As ToolStripButton
    Friend WithEvents tsmSortListsByCode As ToolStripMenuItem
    Friend WithEvents tsbSortListsByCode As ToolStripButton
    Friend WithEvents tsbSortListsByName As ToolStripButton
    Friend WithEvents tsbSave As ToolStripButton
End Class
