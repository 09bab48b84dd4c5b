' Shows and edits one master record for the current employee: a formatted SSN plus last name,
' first name and middle initial. Form1_Load prepares icons, dropdowns, saved settings, status
' strips and caption, then calls GetMasterData with _InitialLoad set, so that filling the text
' boxes does not mark the form dirty. GetMasterData keeps the fetched record in _holdRetMasterData
' and switches Mode to add or update depending on whether an SSN came back. SaveData validates the
' names, copies them into that same held record and sends it as an add or a change. FormClosing
' asks the user about unsaved edits and can cancel the close if saving fails.
Imports System.Text
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal

Friend Class frmAZMaster

    ''' <summary>
    ''' The Mode setter also reconfigures the status strips and, outside the initial load, the save
    ''' buttons.
    ''' </summary>
    Private _Mode As TELTANOREnumerations.DATA_FORM_MODE
    ''' <summary>
    ''' Set by the three name TextChanged handlers once loading is finished. Cleared after each load
    ''' and each successful save; checked in FormClosing.
    ''' </summary>
    Private _IsDirty As Boolean = False
    ''' <summary>
    ''' Supplies the caption text through Description; when it is Nothing, _DEFAULTDESC is used
    ''' instead.
    ''' </summary>
    Private _LN As LinkNode

    Private _SSManager As TELTANORStatusStripManager

    ''' <summary>
    ''' While True, name edits do not set _IsDirty and Mode changes do not reach
    ''' EnableDisableFields. Form1_Load and the reload in SaveData raise it around GetMasterData.
    ''' </summary>
    Private _InitialLoad As Boolean = False
    Private _SearchPerformed As Boolean = False
    Private _tspProgress As ToolStripProgressBar
    Private _DEFAULTDESC As String = "Update Arizona Retirement Master Record"
    Private _CurrentEmployee As Employee.EMP_DATA
    Private _SSNClass As SSNClass = New SSNClass
    ''' <summary>
    ''' Filled by GetMasterData and reused by SaveData, which writes into its Record. A save
    ''' therefore depends on a prior load having created this object.
    ''' </summary>
    Private _holdRetMasterData As ArizonaServerCalls.RetMasterData
    Private _holdRetDetailData As ArizonaServerCalls.RetDetailData
    Private _RptPayrollCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    Private _RptYearCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    Private _RSCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    Private _ACCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    Private _CCCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    Private _PayrollGrossCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    Private _EmployeeContributionCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    Private _EmployerContributionCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    Private _EmployeeLTDContributionCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    Private _EmployerLTDContributionCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    Private _EmployeeTypeCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    Private _PayTypeCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    Private _ACRCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    Private _HourlyRateCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    Private _HoursWorkedCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    Private _PayrollTaxableGrossCol As TELTANORMoneyTextBoxColumn2 = New TELTANORMoneyTextBoxColumn2()
    ''' <summary>
    ''' The only two grid columns given a data source here; LoadDropdowns binds each one to a
    ''' blank/Y/N table.
    ''' </summary>
    Private _ExRtCol As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn()
    Private _OACol As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn()
    Private _PayPeriodEndCol As TELTANORDateTimePicker2Column = New TELTANORDateTimePicker2Column()
    ''' <summary>
    ''' Fixed column indices, 0 through 16, one per named column position.
    ''' </summary>
    Private Const CTransactionType As Integer = 0
    Private Const CPayPeriodend As Integer = 1
    Private Const CRptPayroll As Integer = 2
    Private Const CRptYear As Integer = 3
    Private Const CWarNo As Integer = 4
    Private Const CContract As Integer = 5
    Private Const CPayrollGross As Integer = 6
    Private Const CEmpeRetAmt As Integer = 7
    Private Const CEmprRetAmt As Integer = 8
    Private Const CEmpeLtdAmt As Integer = 9
    Private Const CEmprLtdAmt As Integer = 10
    Private Const CACRAmt As Integer = 11
    Private Const CRTW As Integer = 12
    Private Const CHoursWorked As Integer = 13
    Private Const CPayType As Integer = 14
    Private Const CEmpType As Integer = 15
    Private Const CSeqNo As Integer = 16

    ''' <summary>
    ''' Returns the link node's trimmed description, or the default text when no node was passed to
    ''' the constructor.
    ''' </summary>
    Private Function Description() As String
        If _LN Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_LN.Description)
        End If
    End Function

    Public Property Mode() As TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _Mode
        End Get
        Set(ByVal value As TELTANOREnumerations.DATA_FORM_MODE)
            _Mode = value

            Try
                ' The constructor sets Mode before Form1_Load creates _SSManager, so on that first
                ' assignment this call fails and the empty Catch absorbs it. Later assignments
                ' reset the strips in Standard mode with the current Mode.
                _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Standard, Mode)
            Catch ex As Exception
            End Try

            ' When GetMasterData changes Mode during Form1_Load, _InitialLoad is True, so the save
            ' buttons keep the state set when the constructor assigned Mode.
            If Not _InitialLoad Then
                EnableDisableFields()
            End If
        End Set
    End Property

    Public Sub New(ByVal pMode As TELTANOREnumerations.DATA_FORM_MODE, ByVal pLN As LinkNode, ByVal pCurrEmp As Employee.EMP_DATA)
        InitializeComponent()
        ' Mode is assigned while _InitialLoad is still False, so EnableDisableFields runs here and
        ' sets the first enabled state of the save entries.
        Me.Mode = pMode
        _LN = pLN
        _CurrentEmployee = pCurrEmp
    End Sub

    Private Sub frmPayTrans_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Any key press or click on the form clears the status message, such as "Add Successful"
        ' left by SaveData.
        SetFormDisplayStatus(Me, "")
    End Sub

    Private Sub frmPayTrans_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        SetFormDisplayStatus(Me, "")
    End Sub

    ''' <summary>
    ''' Order matters: SetUpStatusStrips must create _SSManager before GetMasterData changes Mode.
    ''' _InitialLoad is raised just before the load so that filling the name boxes is not counted as
    ''' a user edit.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetupIcons()
        LoadDropdowns()
        LoadSettings()
        SetUpStatusStrips()
        SetupCaption()
        _InitialLoad = True
        GetMasterData()

        _IsDirty = False
        _InitialLoad = False
    End Sub

    Private Sub frmPayTrans_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If _IsDirty Then
            ' Only asks when there are edits. Cancel keeps the form open, Yes saves and keeps the
            ' form open if that save fails, and No closes without saving.
            Dim x As DialogResult = MessageBox.Show("You have unsaved changes. Do you want to save them before closing?",
                                                    "Save Dialog",
                                                    MessageBoxButtons.YesNoCancel,
                                                    MessageBoxIcon.Question,
                                                    MessageBoxDefaultButton.Button1,
                                                    "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                                    0, Nothing,
                                                    ContentAlignment.TopLeft,
                                                    ImageLayout.Center)
            If x = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
            If x = DialogResult.Yes Then
                If Not SaveData(True) Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
        ' Runs on every close that was not cancelled, including after a No answer.
        SaveSettings()
    End Sub

    Private Sub txtLastName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLastName.TextChanged
        ' Each of the three name boxes marks the form dirty the same way; SSN changes are not
        ' tracked.
        If Not _InitialLoad Then _IsDirty = True
    End Sub

    Private Sub txtFirstName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFirstName.TextChanged
        If Not _InitialLoad Then _IsDirty = True
    End Sub

    Private Sub txtMiddleInit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMiddleInit.TextChanged
        If Not _InitialLoad Then _IsDirty = True
    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, mnuSave.Click
        ' The wait cursor doubles as a busy flag, so a second click during a save is ignored.
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The result is not used here. SaveData shows its own messages, and any exception is
            ' shown while the cursor is still restored.
            SaveData(False)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tsbSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveClose.Click, mnuSaveClose.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Closes only when SaveData returns True. A validation or server failure leaves the
            ' form open with its message shown.
            If SaveData(True) Then Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click, mnuClose.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Close raises FormClosing, so with unsaved edits the save prompt appears while the
            ' wait cursor is still set.
            Me.Close()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tsbPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click, mnuPrint.Click
        '=================================================
        'Purpose: Prints this form.
        'Called by: tsbPrintForm.Click, mnuPrint.Click
        'Calls: PrintForm Class. 
        '==== Parameter Definition =======================
        '[none]
        '==== Returns ====================================
        'None
        '=================================================
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            TELTANORFormPrinter.PrintForm(Me, True, True)
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub GetMasterData()
        ' The request is keyed by the employee's district and SSN. If GetRetMasterRecord returns
        ' False, the text boxes and Mode are left unchanged.
        _holdRetMasterData = Nothing
        _holdRetMasterData = New ArizonaServerCalls.RetMasterData
        With _holdRetMasterData
            .District = _CurrentEmployee.District
            .SSN = _CurrentEmployee.SSN
        End With
        If ArizonaServerCalls.GetRetMasterRecord(_holdRetMasterData) Then
            With _holdRetMasterData.Record
                ' A non-Nothing DrmSsn is how an existing record is told apart from a missing one.
                If IsNothing(.DrmSsn) = False Then
                    ' Mid is 1-based, so a nine-character value such as "123456789" becomes
                    ' "123-45-6789".
                    txtSSN.Text = Mid(.DrmSsn, 1, 3) & "-" & Mid(.DrmSsn, 4, 2) & "-" & Mid(.DrmSsn, 6, 4)
                    txtLastName.Text = .DrmLastName
                    txtFirstName.Text = .DrmFirstName
                    txtMiddleInit.Text = .DrmMidInit
                    ' DisplayOnly is never upgraded. Any other mode becomes UpdateMode because a
                    ' record exists.
                    If Mode <> TELTANOREnumerations.DATA_FORM_MODE.DisplayOnly Then
                        Mode = TELTANOREnumerations.DATA_FORM_MODE.UpdateMode
                    End If
                Else
                    ' In DisplayOnly with no record, the boxes stay blank and Record is not
                    ' seeded.
                    If Mode <> TELTANOREnumerations.DATA_FORM_MODE.DisplayOnly Then
                        Mode = TELTANOREnumerations.DATA_FORM_MODE.AddMode
                        txtSSN.Text = Mid(_CurrentEmployee.SSN, 1, 3) & "-" & Mid(_CurrentEmployee.SSN, 4, 2) & "-" & Mid(_CurrentEmployee.SSN, 6, 4)
                        ' Seeds the record so that SaveData later has the SSN and district to send
                        ' with an Add.
                        With _holdRetMasterData.Record
                            .DrmSsn = _CurrentEmployee.SSN
                            .DrmDiNo = _CurrentEmployee.District
                            .DrmFirstName = ""
                            .DrmLastName = ""
                            .DrmMidInit = ""
                        End With
                    End If
                End If
            End With

        End If
    End Sub

    Private Function SaveData(ByVal SaveAndClose As Boolean) As Boolean
        'save to ret_master
        If Not ValidData() Then
            Return False
        End If
        With _holdRetMasterData.Record
            .DrmLastName = Me.txtLastName.Text.Trim
            .DrmFirstName = Me.txtFirstName.Text.Trim
            .DrmMidInit = Me.txtMiddleInit.Text.Trim
            .DrmSsn = _CurrentEmployee.SSN
            ' The district written comes from TELTANORClass.UserDiNo, not from
            ' _CurrentEmployee.District as used when loading.
            .DrmDiNo = TELTANORClass.UserDiNo
        End With

        ' Add versus Change follows the current Mode, which GetMasterData set from whether a
        ' record was found.
        If Mode = TELTANOREnumerations.DATA_FORM_MODE.AddMode Then
            _holdRetMasterData.UpdateType = ArizonaServerCalls.RetMasterData.TypeOfUpdate.Add
        Else
            _holdRetMasterData.UpdateType = ArizonaServerCalls.RetMasterData.TypeOfUpdate.Change
        End If

        ' On failure, the server's DBError text is shown and the form stays dirty.
        If ArizonaServerCalls.UpdateRetMasterRecord(_holdRetMasterData) = False Then
            MsgBox(_holdRetMasterData.DBError)
            Return False
        End If

        ' Captured before the reload below, because GetMasterData switches Mode from AddMode to
        ' UpdateMode once the new record is found.
        Dim wasAddMode As Boolean = (Mode = TELTANOREnumerations.DATA_FORM_MODE.AddMode)
        ' Save-and-close skips the reload because the form is about to close. A plain save
        ' re-reads the record under _InitialLoad, so refilling the boxes does not mark the form
        ' dirty again.
        If SaveAndClose Then
            _IsDirty = False
        Else
            _InitialLoad = True
            GetMasterData()
            _InitialLoad = False
            _IsDirty = False
        End If

        If wasAddMode Then
            SetFormDisplayStatus(Me, "Add Successful")
            Return True
        Else
            SetFormDisplayStatus(Me, "Update Successful")
            Return True
        End If

    End Function

    ''' <summary>
    ''' Only last and first names are required; a blank or all-space entry fails. The middle initial
    ''' may be empty.
    ''' </summary>
    Private Function ValidData() As Boolean
        If txtLastName.Text.Trim = "" Then
            MsgBox("The Last Name field cannot be space.")
            Return False
        End If
        If txtFirstName.Text.Trim = "" Then
            MsgBox("The First Name field cannot be space.")
            Return False
        End If
        Return True
    End Function

    Private Sub EnableDisableFields()
        ' AddMode and UpdateMode enable all four save entries (menu and toolbar). Any other mode,
        ' such as DisplayOnly, disables them.
        Select Case Mode
            Case TELTANOREnumerations.DATA_FORM_MODE.UpdateMode
                mnuSave.Enabled = True
                tsbSave.Enabled = True
                mnuSaveClose.Enabled = True
                tsbSaveClose.Enabled = True
            Case TELTANOREnumerations.DATA_FORM_MODE.AddMode
                mnuSave.Enabled = True
                tsbSave.Enabled = True
                mnuSaveClose.Enabled = True
                tsbSaveClose.Enabled = True
            Case Else
                mnuSave.Enabled = False
                tsbSave.Enabled = False
                mnuSaveClose.Enabled = False
                tsbSaveClose.Enabled = False
        End Select
    End Sub

    Private Sub LoadSettings()
        ' Restores saved form settings through the shared helper, passing fixed numbers and an
        ' empty key; SaveSettings writes them back with the same empty key.
        SaveCustomSettings.LoadFormSettings(Me, 1025, 527, "")
    End Sub

    Private Sub SaveSettings()
        SaveCustomSettings.SaveFormSettings(Me, "")
    End Sub

    Private Sub SetupCaption()
        ' The caption joins Description() with the district string and a fixed product label.
        SetupFormCaption(Me, Description(), GetDistrictString(), "HSS/OASIS")
    End Sub

#Region " Status Strips "
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        ' This first setup uses Employee strip mode with UpdateMode. Each later Mode assignment
        ' redoes it in Standard mode.
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Employee, TELTANOREnumerations.DATA_FORM_MODE.UpdateMode)
        Try
            Dim MessagePanel As ToolStripItem = _SSManager.MessagePanel
            Dim ProgressbarPanel As ToolStripItem = _SSManager.ProgressbarPanel
            Dim DataAccessModePanel As ToolStripItem = _SSManager.DataAccessModePanel
            ' The new label is added only to obtain an item, which the TryCast lines expect to be
            ' a ToolStripStatusLabel. The strip is then cleared and refilled in a fixed order:
            ' employee panel, message, progress bar, data access mode.
            Dim UpperPanel As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(UpperPanel, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(UpperPanel, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            UpperPanel.DisplayStyle = ToolStripItemDisplayStyle.Text
            UpperPanel.Name = "EmployeePanel"
            UpperPanel.AutoSize = True
            UpperPanel.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            UpperPanel.Text = "Employee Name"
            ' The panels captured above remain valid after Clear and are re-added in the new
            ' order; any error in this block is ignored.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(UpperPanel)
            _SSManager.UpperStatusStrip.Items.Add(MessagePanel)
            _SSManager.UpperStatusStrip.Items.Add(ProgressbarPanel)
            _SSManager.UpperStatusStrip.Items.Add(DataAccessModePanel)
        Catch ex As Exception

        End Try
        ' Add Progress Bar to "Working..." Status Bar Panel

        _SSManager.DataAccessModePanel.Text = "Change"
        ' The progress bar starts hidden in marquee style, so Minimum, Maximum and Value do not
        ' drive what it shows.
        _tspProgress = _SSManager.ProgressbarPanel
        With _tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
        End With
        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(181, 207, 248)
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(181, 207, 248)
        ' Builds the panel text as the displayed name, five spaces, then the two SSN parts trimmed
        ' and joined by one space.
        Dim sb As StringBuilder = New StringBuilder
        Dim SSN(1) As String
        sb.Append(Employee.getDisplayedName(_CurrentEmployee))
        sb.Append(Space(5))
        SSN(0) = ""
        SSN(1) = ""
        ' Both parts are preset to empty strings, so a part that GetSSN_ExtRef does not fill adds
        ' only blanks.
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, SSN)
        sb.Append(Trim(SSN(0)))
        sb.Append(Space(1))
        sb.Append(Trim(SSN(1)))
        DisplayEmployeeName(sb.ToString)
    End Sub
    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            'Update "Employee Name" StatusBar Panel on Fly.
            _SSManager.UpperStatusStrip.Items.Item("EmployeePanel").Text = EmpName
        Catch ex As Exception
        End Try
    End Sub
#End Region

    Private Sub LoadDropdowns()

        ' Builds a Key/Description table whose blank first row lets a cell hold an empty value,
        ' followed by Y and N.
        Dim dt As DataTable = New DataTable
        With dt
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))
            Dim dr As DataRow = .NewRow()
            dr.Item("Key") = ""
            dr.Item("Description") = ""
            .Rows.Add(dr)
            dr = .NewRow()
            dr.Item("Key") = "Y"
            dr.Item("Description") = "Y - Yes"
            .Rows.Add(dr)
            dr = .NewRow()
            dr.Item("Key") = "N"
            dr.Item("Description") = "N - No"
            .Rows.Add(dr)
        End With
        ' The combo column stores the Key ("", "Y" or "N") and shows the Description text.
        With _ExRtCol
            .DataSource = dt
            .ValueMember = "Key"
            .DisplayMember = "Description"
            .DropDownWidth = 100
        End With

        ' A separate table with the same rows, so each of the two combo columns has its own data
        ' source.
        Dim dt2 As DataTable = New DataTable
        With dt2
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))
            Dim dr As DataRow = .NewRow()
            dr.Item("Key") = ""
            dr.Item("Description") = ""
            .Rows.Add(dr)
            dr = .NewRow()
            dr.Item("Key") = "Y"
            dr.Item("Description") = "Y - Yes"
            .Rows.Add(dr)
            dr = .NewRow()
            dr.Item("Key") = "N"
            dr.Item("Description") = "N - No"
            .Rows.Add(dr)
        End With
        With _OACol
            .DataSource = dt2
            .ValueMember = "Key"
            .DisplayMember = "Description"
            .DropDownWidth = 100
        End With

    End Sub

    Private Sub SetupIcons()
        mnuSave.ToolTipText = "Save"
        ' Each menu item and its toolbar twin get the same icon; only the toolbar tooltips show
        ' the key hints.
        mnuSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        mnuSaveClose.ToolTipText = "Save and Close"
        mnuSaveClose.Image = GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap
        tsbSaveClose.ToolTipText = "Save and Close [Ctrl + F9]"
        tsbSaveClose.Image = GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap
        mnuClose.ToolTipText = "Close [F12]"
        mnuClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbClose.ToolTipText = "Close [F12]"
        tsbClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap
        mnuPrint.ToolTipText = "Print this Form [F11]"
        mnuPrint.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        ' The form icon comes from the same shared icon lookup as the buttons.
        Me.Icon = GetTELTANORIcon("icoCONTACT24")

    End Sub

End Class
