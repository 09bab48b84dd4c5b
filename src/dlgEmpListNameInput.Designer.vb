<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgEmpListNameInput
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
      Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
      Me.OK_Button = New System.Windows.Forms.Button()
      Me.Cancel_Button = New System.Windows.Forms.Button()
      Me.GroupBox1 = New System.Windows.Forms.GroupBox()
      Me.Label2 = New System.Windows.Forms.Label()
      Me.txtEmployeeListName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
      Me.Label1 = New System.Windows.Forms.Label()
      Me.txtCollectionName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
      Me.TableLayoutPanel1.SuspendLayout()
      Me.GroupBox1.SuspendLayout()
      Me.SuspendLayout()
      '
      'TableLayoutPanel1
      '
      Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.TableLayoutPanel1.ColumnCount = 2
      Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
      Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
      Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
      Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
      Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 178)
      Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
      Me.TableLayoutPanel1.RowCount = 1
      Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
      Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
      Me.TableLayoutPanel1.TabIndex = 1
      '
      'OK_Button
      '
      Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
      Me.OK_Button.Location = New System.Drawing.Point(3, 3)
      Me.OK_Button.Name = "OK_Button"
      Me.OK_Button.Size = New System.Drawing.Size(67, 23)
      Me.OK_Button.TabIndex = 0
      Me.OK_Button.Text = "OK"
      '
      'Cancel_Button
      '
      Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
      Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
      Me.Cancel_Button.Name = "Cancel_Button"
      Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
      Me.Cancel_Button.TabIndex = 1
      Me.Cancel_Button.Text = "Cancel"
      '
      'GroupBox1
      '
      Me.GroupBox1.Controls.Add(Me.Label2)
      Me.GroupBox1.Controls.Add(Me.txtEmployeeListName)
      Me.GroupBox1.Controls.Add(Me.Label1)
      Me.GroupBox1.Controls.Add(Me.txtCollectionName)
      Me.GroupBox1.Location = New System.Drawing.Point(37, 27)
      Me.GroupBox1.Name = "GroupBox1"
      Me.GroupBox1.Size = New System.Drawing.Size(361, 134)
      Me.GroupBox1.TabIndex = 0
      Me.GroupBox1.TabStop = False
      Me.GroupBox1.Text = "Enter Collection/Employee List Name"
      '
      'Label2
      '
      Me.Label2.AutoSize = True
      Me.Label2.Location = New System.Drawing.Point(19, 81)
      Me.Label2.Name = "Label2"
      Me.Label2.Size = New System.Drawing.Size(75, 13)
      Me.Label2.TabIndex = 3
      Me.Label2.Text = "Employee List:"
      '
      'txtEmployeeListName
      '
      Me.txtEmployeeListName.AllowNegativeNumbers = False
      Me.txtEmployeeListName.AssociateLabel = Nothing
      Me.txtEmployeeListName.AssociateLabelAutoSize = False
      Me.txtEmployeeListName.AssociateLabelHighlightOnFocus = False
      Me.txtEmployeeListName.AssociateLabelPadding = 0
      Me.txtEmployeeListName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
      Me.txtEmployeeListName.AssociateLabelText = Nothing
      Me.txtEmployeeListName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
      Me.txtEmployeeListName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
      Me.txtEmployeeListName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
      Me.txtEmployeeListName.ChangeBackColorOnFocus = True
      Me.txtEmployeeListName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
      Me.txtEmployeeListName.Editable = True
      Me.txtEmployeeListName.EnforceLowerCase = False
      Me.txtEmployeeListName.EnforceNormalCase = False
      Me.txtEmployeeListName.EnforceUpperCase = False
      Me.txtEmployeeListName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.txtEmployeeListName.HasAssociateLabel = False
      Me.txtEmployeeListName.Location = New System.Drawing.Point(100, 77)
      Me.txtEmployeeListName.MaxLength = 30
      Me.txtEmployeeListName.MoneyPrecision = 2
      Me.txtEmployeeListName.Name = "txtEmployeeListName"
      Me.txtEmployeeListName.Size = New System.Drawing.Size(215, 21)
      Me.txtEmployeeListName.TabIndex = 1
      '
      'Label1
      '
      Me.Label1.AutoSize = True
      Me.Label1.Location = New System.Drawing.Point(38, 36)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(56, 13)
      Me.Label1.TabIndex = 1
      Me.Label1.Text = "Collection:"
      '
      'txtCollectionName
      '
      Me.txtCollectionName.AllowNegativeNumbers = False
      Me.txtCollectionName.AssociateLabel = Nothing
      Me.txtCollectionName.AssociateLabelAutoSize = False
      Me.txtCollectionName.AssociateLabelHighlightOnFocus = False
      Me.txtCollectionName.AssociateLabelPadding = 0
      Me.txtCollectionName.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
      Me.txtCollectionName.AssociateLabelText = Nothing
      Me.txtCollectionName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
      Me.txtCollectionName.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
      Me.txtCollectionName.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
      Me.txtCollectionName.ChangeBackColorOnFocus = True
      Me.txtCollectionName.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.None
      Me.txtCollectionName.Editable = True
      Me.txtCollectionName.EnforceLowerCase = False
      Me.txtCollectionName.EnforceNormalCase = False
      Me.txtCollectionName.EnforceUpperCase = False
      Me.txtCollectionName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.txtCollectionName.HasAssociateLabel = False
      Me.txtCollectionName.Location = New System.Drawing.Point(100, 32)
      Me.txtCollectionName.MaxLength = 30
      Me.txtCollectionName.MoneyPrecision = 2
      Me.txtCollectionName.Name = "txtCollectionName"
      Me.txtCollectionName.Size = New System.Drawing.Size(215, 21)
      Me.txtCollectionName.TabIndex = 0
      '
      'dlgEmpListNameInput
      '
      Me.AcceptButton = Me.OK_Button
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.CancelButton = Me.Cancel_Button
      Me.ClientSize = New System.Drawing.Size(435, 219)
      Me.Controls.Add(Me.GroupBox1)
      Me.Controls.Add(Me.TableLayoutPanel1)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "dlgEmpListNameInput"
      Me.ShowInTaskbar = False
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
      Me.Text = "Employee List/Collection Name Entry"
      Me.TableLayoutPanel1.ResumeLayout(False)
      Me.GroupBox1.ResumeLayout(False)
      Me.GroupBox1.PerformLayout()
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
   Friend WithEvents OK_Button As System.Windows.Forms.Button
   Friend WithEvents Cancel_Button As System.Windows.Forms.Button
   Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
   Friend WithEvents txtCollectionName As TELTANORSystem.GUI.Controls.TELTANORTextBox
   Friend WithEvents Label2 As System.Windows.Forms.Label
   Friend WithEvents txtEmployeeListName As TELTANORSystem.GUI.Controls.TELTANORTextBox
   Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
