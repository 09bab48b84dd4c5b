' An edit form for one XPIRC record that belongs to an employee, holding both the employee and the
' record it was constructed with. On Load it builds the status strips and fills the controls from
' the record. It shows the employee's name and identifiers, clears the dirty flag and enables the
' save commands according to Mode. Any edit to the amount, codes or dates sets the dirty flag,
' which closing and employee switching check before throwing changes away. SaveData copies the
' record's key fields plus the edited values into a SendXPIRCRecsDTO and posts it to
' "/XPIR/UpdateXPIRC/". On success it adopts the returned record, refreshes the controls and the
' owning frmXPIR00 line, and clears the flag.
Imports TELTANORSystem.GUI.Forms
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORNetDatabases
Imports TELTANORNetRestClients
Imports TELTANORNetRestClients.DTO.HRSPay.Talrabex

Public Class frmXPIREditC

    ''' <summary>
    ''' Fills a two-element array in LoadEmpFields with the SSN and external-reference strings shown
    ''' beside the employee name.
    ''' </summary>
    Private _SSNClass As New SSNClass
    Dim _MyMode As DATA_FORM_MODE
    Dim _Header As String
    ''' <summary>
    ''' Set by the text and date change handlers. Cleared after Load, after an employee switch and
    ''' after a successful save. Read by FormClosing and the CurrentEmployee setter.
    ''' </summary>
    Dim _IsDirty As Boolean
    ''' <summary>
    ''' True between Load and FormClosed. The CurrentEmployee setter uses it to decide whether the
    ''' status strip name can be refreshed and whether a different employee may replace the current
    ''' one.
    ''' </summary>
    Public _IsLoaded As Boolean      ' Flagged true on Form_Load

    Dim m_Middle As Single = 0.0F
    Dim m_Delta As Single = 0.1F

    Dim _HatchColor As Color
    Dim _CurrentEmployee As Employee.EMP_DATA
    ''' <summary>
    ''' The record being edited. SaveData takes its key fields from here unchanged, and it is
    ''' replaced by the server's returned record after each successful update.
    ''' </summary>
    Dim _CurrentXPICRec As ReturnXPIRCRecsDTO
    Dim _IsLinked As Boolean
    ''' <summary>
    ''' Records which control asked CloseForm to close the form.
    ''' </summary>
    Dim _CloseCaller As Object
    Dim _CloseCancelled As Boolean
    Dim _ClosedBySpeedLinkTray As Boolean
    Dim _CallingNode As LinkNode
    Dim _IsSaved As Boolean
    Dim _SSManager As TELTANORStatusStripManager
    Dim tspProgress As ToolStripProgressBar
    Dim _IsProcessing As Boolean

    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Returned by Description and used as the caption text and as the close-confirmation
    ''' description.
    ''' </summary>
    Dim _DEFAULTDESC As String = "Edit PILC"

    Public Sub New()
        ' Delegates with no employee and no record, so DisplayData leaves the controls as
        ' designed.
        Me.New(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Only stores the employee and the record; nothing is displayed until Load, so both must be
    ''' set before the form is shown.
    ''' </summary>
    Public Sub New(ByVal CurrentEmployee As Employee.EMP_DATA, ByVal returnXPIRCRecsDTO As ReturnXPIRCRecsDTO)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _CurrentEmployee = CurrentEmployee
        _CurrentXPICRec = returnXPIRCRecsDTO
    End Sub

    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property

    ''' <summary>
    ''' Closes the global progress display, pumps pending messages and raises the form; any
    ''' exception is swallowed so activation itself never fails.
    ''' </summary>
    Private Sub DataForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            TELTANORGlobal.CloseProgress()
            Application.DoEvents()
            BringToFront()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' _CloseCancelled is reset on every close attempt. The prompt appears only for an editable
    ''' mode with unsaved edits, and a declined prompt cancels the close before the window settings
    ''' are saved.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        _CloseCancelled = False
        e.Cancel = False

        ' Ask for save if there are changes
        If Me.Mode <> DATA_FORM_MODE.NOEDIT AndAlso IsDirty Then
            Me.BringToFront()
            Me.Focus()

            If Not modGlobal.ConfirmClose(Me.Description, "Confirm Closing ") Then
                e.Cancel = True
                _CloseCancelled = True
                Exit Sub
            End If

        End If

        SaveCustomSettings.SaveFormSettings(Me, "")

    End Sub


    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetUpStatusStrips()
        SetupMenuIcons()
        _IsLoaded = True

        ' Dates are cleared first; DisplayData then sets them from the record, using the default
        ' Date when the record has none.
        qdateDateFrom.ClearDate()
        qdateDateTo.ClearDate()

        DisplayData()
        LoadEmpFields()
        ' Must follow DisplayData and LoadEmpFields, because filling the controls raises the
        ' TextChanged and ValueChanged handlers that mark the form dirty.
        ResetDirtyFlag()
        SaveCustomSettings.LoadFormSettings(Me, 1025, 569, "")
        EnableDisableFields()
    End Sub

    ''' <summary>
    ''' Redraws the caption on every paint so it reflects the current description and district;
    ''' failures are ignored so painting continues.
    ''' </summary>
    Private Sub frmXPIREditB_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            SetupFormCaption(Me, Me.Description, GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        'When the display is 100%, the Activate method puts the window on "top" of all other applications.
        'When the display is variable (125, 150, etc.) the BringToFront method puts the window on "top" of all QSSOASIS windows.
        'Need to do both.
        Activate()
        BringToFront()
    End Sub

    ''' <summary>
    ''' Builds the status text as the displayed name, five spaces, the trimmed SSN part, one space
    ''' and the trimmed external reference. The array starts as two empty strings, so any part not
    ''' filled by GetSSN_ExtRef shows as empty.
    ''' </summary>
    Private Sub LoadEmpFields()

        Dim sb As New Text.StringBuilder
        Dim sArray(1) As String

        sb.Append(Employee.getDisplayedName(_CurrentEmployee))
        sb.Append(Space(5))

        sArray(0) = ""
        sArray(1) = ""

        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, sArray)
        sb.Append(Trim(sArray(0)))
        sb.Append(Space(1))
        sb.Append(Trim(sArray(1)))

        DisplayEmployeeName(sb.ToString)
    End Sub

    Public Property CallingNode() As LinkNode
        Get
            Return _CallingNode
        End Get
        Set(ByVal Value As LinkNode)
            _CallingNode = Value
        End Set
    End Property


    ''' <summary>
    ''' When no SSN is held yet, or the SSN matches, the value is taken at once, and the name panel
    ''' is refreshed only after Load. A different SSN is accepted only while loaded, and only when
    ''' there are no edits or the user does not choose Cancel, which is the default button. Before
    ''' Load a different employee is ignored. The displayed record itself is not changed by a
    ''' switch.
    ''' </summary>
    Public Overloads Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal Value As Employee.EMP_DATA)


            ' If SSN has been set (not a new instance) and the new employee is a different employee
            If _CurrentEmployee.SSN Is Nothing OrElse _CurrentEmployee.SSN = Value.SSN Then
                _CurrentEmployee = Value
                DisplayData()
                If _IsLoaded Then LoadEmpFields()
                ResetDirtyFlag()
            ElseIf _IsLoaded Then
                If Not (_IsDirty) OrElse MessageBox.Show("Changes have not been saved." & vbCrLf & _
                       "Change employee and lose changes?", "Confirm Lose Changes", MessageBoxButtons.OKCancel, _
                       MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Cancel Then
                    _CurrentEmployee = Value
                    DisplayData()
                    LoadEmpFields()
                    ResetDirtyFlag()
                End If
            End If

        End Set
    End Property

    ''' <summary>
    ''' Any editable mode is forced to NOEDIT unless MyLinkNode's SecurityFlag is "W". MyLinkNode
    ''' must therefore be set before assigning CREATE or EDIT. The status panel and save commands
    ''' are then refreshed.
    ''' </summary>
    Public Overloads Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode

        End Get
        Set(ByVal Value As DATA_FORM_MODE)

            ' Without write security the mode is always NOEDIT
            If Value <> DATA_FORM_MODE.NOEDIT Then
                If _MyLinkNode.SecurityFlag <> "W" Then
                    Value = DATA_FORM_MODE.NOEDIT
                End If
            End If

            _MyMode = Value
            DisplayMode()
            EnableDisableFields()


        End Set

    End Property


    ''' <summary>
    ''' The menu close goes through CloseForm so the sender is recorded, while the toolbar close
    ''' calls Close directly.
    ''' </summary>
    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click

        Me.CloseForm(sender)
    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Close runs whatever the save outcome. If the save failed, the dirty flag is still set and
    ''' FormClosing asks for confirmation.
    ''' </summary>
    Private Sub tsbSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveClose.Click
        SaveData(Nothing)
        Me.Close()
    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        SaveData(Nothing)
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click
        PrintForm()
    End Sub

    Private Sub tsmPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrint.Click
        PrintForm()
    End Sub

    Private Sub tsmSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSave.Click
        SaveData(Nothing)
    End Sub

    Private Sub tsmSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveClose.Click
        SaveData(Nothing)
        Me.Close()
    End Sub

    ''' <summary>
    ''' ValidateChildren runs the controls' validation before their values are read, and its result
    ''' is not checked. The identifying fields are copied unchanged so the server updates the same
    ''' record.
    ''' </summary>
    Public Sub SaveData(ByVal data As Object)

        Me.ValidateChildren()

        Dim sentRecord As New SendXPIRCRecsDTO
        With sentRecord

            .DiNo = _CurrentXPICRec.DiNo
            .Id = _CurrentXPICRec.Id
            .WrNo = _CurrentXPICRec.WrNo
            .YrNo = _CurrentXPICRec.YrNo
            .SeqNo = _CurrentXPICRec.SeqNo
            .Rfu = _CurrentXPICRec.Rfu
            .Ssn = _CurrentXPICRec.Ssn
            .Filler = _CurrentXPICRec.Filler


            ' CDec follows the current culture, so for example "12.50" converts while "abc" or an
            ' empty box jumps to the catch.
            Try
                ' If the amount text does not convert to Decimal, the save is not sent and the
                ' status strip reports the invalid amount.
                .Amount = CDec(qtxtAmount.Text)
            Catch ex As Exception
                DisplayStatus("Amount is not a valid number")
                Exit Sub
            End Try

            .CurCode = qtxtCurrCode.Text
            .VdNo = qtxtVDCode.Text


            ' A blank date leaves the DTO property at its own initial value instead of sending a
            ' zero date.
            If Not isZeroDate(qdateDateTo.DateOnScreen) Then
                .DateEnd = qdateDateTo.DateOnScreen
            End If

            If Not isZeroDate(qdateDateFrom.DateOnScreen) Then
                .DateStart = qdateDateFrom.DateOnScreen
            End If


        End With


        Dim sMSG As String = ""
        Dim returnRecord As ReturnXPIRCRecsDTO = Nothing
        ' On success the updated record comes back in returnRecord; on failure sMSG carries the
        ' server's message.
        If New WebApiSyncCalls(Of ReturnXPIRCRecsDTO)().UpDateSingleRecord("/XPIR/UpdateXPIRC/", returnRecord, sMSG, sentRecord) Then
            DisplayStatus("Update Successful")
            ' Adopting the returned record means the next save sends the server's key fields and
            ' the audit fields shown are current.
            _CurrentXPICRec = returnRecord
            DisplayData()
            Try
                ' Refreshes the owner's list line. A missing owner or one of another type throws,
                ' and that exception is swallowed, so the save still counts as done.
                With CType(Me.Owner, frmXPIR00)
                    .UpdateLine(returnRecord)
                End With

            Catch ex As Exception

            End Try

            ' Comes after DisplayData, whose control updates set the dirty flag again.
            ResetDirtyFlag()

        Else
            Try
                ' Removes double quotes from the server message before showing it; the Try covers
                ' a message left as Nothing.
                sMSG = sMSG.Replace("""", "")

            Catch ex As Exception

            End Try

            DisplayStatus(sMSG)
        End If

    End Sub


    ''' <summary>
    ''' Stores the caller before closing so the requesting control is known.
    ''' </summary>
    Sub CloseForm(ByVal caller As Object)
        _CloseCaller = caller
        Me.Close()
    End Sub

    Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

    ''' <summary>
    ''' Does nothing until SetUpStatusStrips has created the manager, so Mode can be assigned before
    ''' Load.
    ''' </summary>
    Sub DisplayMode()
        If _SSManager IsNot Nothing Then
            _SSManager.DataAccessModePanel.Text = ModeString(Mode)
        End If

    End Sub


    ''' <summary>
    ''' With no record the controls keep their current values. Missing dates become the default
    ''' Date, and the currency and vendor codes lose trailing spaces.
    ''' </summary>
    Sub DisplayData()

        If _CurrentXPICRec IsNot Nothing Then
            With _CurrentXPICRec
                qtxtSeqNo.Text = .SeqNo.ToString
                qdateDateFrom.Value = .DateStart.GetValueOrDefault
                qdateDateTo.Value = .DateEnd.GetValueOrDefault
                qtxtCurrCode.Text = .CurCode.TrimEnd
                qtxtVDCode.Text = .VdNo.TrimEnd
                qtxtAmount.Text = .Amount.ToString
                qtbAuditDate.Text = .AuditDateTime.ToString
                qtbAuditID.Text = .AuditId
            End With


        End If
    End Sub

    ''' <summary>
    ''' Errors from a missing manager or a missing "EmployeePanel" item are ignored.
    ''' </summary>
    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Logging and the status-strip update are guarded separately, so a logging failure does not
    ''' stop the message from being shown.
    ''' </summary>
    Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(message, Me.Name)
            End If
        Catch

        End Try

        Try
            ' Set message panel on Status strip 
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)

        Catch
        End Try

    End Sub


    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get

    End Property


    Private Sub PrintForm()

        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub SetupMenuIcons()
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        SetupMenuAndButton(tsmSave, tsbSave, "icoDISJ24", Nothing)
        SetupMenuAndButton(tsmSaveClose, tsbSaveClose, "icoFOLDERANDDISK24", Nothing)
        SetupMenuAndButton(tsmPrint, tsbPrintForm, "icoPRINTSCREEN24", Nothing)


        SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)

    End Sub

    ''' <summary>
    ''' The upper strip is rebuilt as employee name, message, progress and mode panels. The progress
    ''' bar is set up hidden in marquee style.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORStatusStripMode.DataForm, DATA_FORM_MODE.EDIT)
        Try
            Dim MessagePanel As ToolStripItem = _SSManager.MessagePanel
            Dim ProgressBarPanel As ToolStripItem = _SSManager.ProgressbarPanel
            Dim DataModePanel As ToolStripItem = _SSManager.DataAccessModePanel
            Dim EmployeePanel As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(EmployeePanel, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(EmployeePanel, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            EmployeePanel.DisplayStyle = ToolStripItemDisplayStyle.Text
            EmployeePanel.Name = "EmployeePanel"
            EmployeePanel.AutoSize = True
            EmployeePanel.Font = New Font("Tahoma", 8.25F, FontStyle.Bold)
            EmployeePanel.Text = "Employee Name"
            ' Clearing removes the items the manager placed there, including the new panel, so all
            ' four are re-added in the wanted order.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(EmployeePanel)
            _SSManager.UpperStatusStrip.Items.Add(MessagePanel)
            _SSManager.UpperStatusStrip.Items.Add(ProgressBarPanel)
            _SSManager.UpperStatusStrip.Items.Add(DataModePanel)

        Catch
        End Try

        DisplayMode()
        tspProgress = _SSManager.ProgressbarPanel

        With tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
        End With

        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)

    End Sub


    ''' <summary>
    ''' Produces "Last, First" followed by a space and the middle initial, with each part trimmed.
    ''' </summary>
    Private Function getDisplayedName(ByVal emp As Employee) As String

        Dim sb As New System.Text.StringBuilder
        sb.Append(Trim(emp.LastName))
        sb.Append(",")
        sb.Append(Space(1))
        sb.Append(Trim(emp.FirstName))
        If Trim(emp.MiddleInitial) IsNot Nothing Then
            sb.Append(Space(1))
            sb.Append(Trim(emp.MiddleInitial))
        End If
        Return sb.ToString
    End Function

    ''' <summary>
    ''' CREATE and EDIT enable the four save commands and NOEDIT disables them; any other mode
    ''' leaves them as they are.
    ''' </summary>
    Private Sub EnableDisableFields()

        Select Case Mode
            Case DATA_FORM_MODE.CREATE    '= 2
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True


            Case DATA_FORM_MODE.EDIT    '= 1
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True


            Case DATA_FORM_MODE.NOEDIT    ' = 0
                tsmSave.Enabled = False
                tsbSave.Enabled = False
                tsmSaveClose.Enabled = False
                tsbSaveClose.Enabled = False


        End Select
    End Sub

    ''' <summary>
    ''' Converts the employee pool entry at IDX into an EMP_DATA structure.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
        Dim ED As New Employee(EmployeeLoader.EmployeePoolArray(IDX).District, EmployeeLoader.EmployeePoolArray(IDX).SSN)
        Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
    End Function


    ''' <summary>
    ''' Clearing _IsLoaded makes later assignments of a different employee through CurrentEmployee
    ''' be ignored.
    ''' </summary>
    Private Sub frmXPIREditC_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        _IsLoaded = False
    End Sub

    Private Function Description() As String

        Return _DEFAULTDESC
    End Function

    ''' <summary>
    ''' Each of these menu handlers converts CurrentEmployee back to an Employee object and lets
    ''' EmployeeLoader act on all data forms for it or for other employees.
    ''' </summary>
    Private Sub tsmShowThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShowThis.Click
        EmployeeLoader.ShowAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmShowOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShowOthers.Click
        EmployeeLoader.ShowAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCloseEmpThis.Click
        EmployeeLoader.CloseAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCloseEmpOthers.Click
        EmployeeLoader.CloseAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    ' Minimize
    Private Sub tsmMinimizeThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMinimizeThis.Click
        EmployeeLoader.MinimizeAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMinimizeOthers.Click
        EmployeeLoader.MinimizeAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    ' Rearrange all data forms
    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        EmployeeLoader.RearrangeDataForms()
    End Sub

    ''' <summary>
    ''' Both date pickers share this handler, and programmatic changes from DisplayData also mark
    ''' the form dirty.
    ''' </summary>
    Private Sub qdateDateFrom_ValueChanged(sender As Object, e As EventArgs) Handles qdateDateFrom.ValueChanged, qdateDateTo.ValueChanged
        _IsDirty = True
    End Sub

    ''' <summary>
    ''' The amount, currency-code and vendor-code boxes share this handler, so any text change,
    ''' typed or set by code, marks the form dirty.
    ''' </summary>
    Private Sub qtxtCurrCode_TextChanged(sender As Object, e As EventArgs) Handles qtxtCurrCode.TextChanged, qtxtVDCode.TextChanged, qtxtAmount.TextChanged
        _IsDirty = True
    End Sub

End Class
