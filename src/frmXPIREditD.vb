' Provides an edit window for one detail record of a pay and retirement record set, shown for a
' single employee. The constructor stores the employee and the record DTO, and Load builds the
' status strips, copies the record into the text boxes and date pickers, shows the employee's name
' and SSN, and then clears the dirty flag. Any text or date change sets the dirty flag again.
' SaveData copies the record's key fields and the edited values into a send DTO and posts it
' through a synchronous web API call. On success it redisplays the returned record, pushes it to
' the owning list form and clears the flag.
Imports System.Text
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORNetRestClients
Imports TELTANORNetRestClients.DTO.HRSPay.Talrabex

Public Class frmXPIREditD
    ''' <summary>
    ''' Used only by LoadEmpFields to fetch the two SSN display parts for the current employee.
    ''' </summary>
    Private _SSNClass As New SSNClass

#Region " Construction/Destruction"

    Public Sub New()
        ' Starts with an empty employee and no record, so DisplayData leaves every field blank
        ' until a record is supplied.
        MyClass.New(New Employee.EMP_DATA, Nothing)
    End Sub

    Public Sub New(ByVal CurrentEmployee As Employee.EMP_DATA, ByVal returnXPIRDRecsDTO As ReturnXPIRDRecsDTO)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        _CurrentEmployee = CurrentEmployee
        ' Kept as the source of the key fields that SaveData copies back, and replaced by the
        ' server's copy after each successful save.
        _CurrentXPIDRec = returnXPIRDRecsDTO

    End Sub

#Region "Class Global Data"

    Public Property MyLinkNode As LinkNode

    Private _Header As String
    Private _IsDirty As Boolean
    ''' <summary>
    ''' Set in Load and cleared in FormClosed, so the CurrentEmployee setter reloads the name panel
    ''' only while the form is open.
    ''' </summary>
    Public _IsLoaded As Boolean

    Private m_Middle As Single = 0.0!
    Private m_Delta As Single = 0.1!
    Private _HatchColor As System.Drawing.Color

    Private _CurrentEmployee As Employee.EMP_DATA
    Private _CurrentXPIDRec As ReturnXPIRDRecsDTO

    ''' <summary>
    ''' Returned by Description, which feeds both the window caption and the close confirmation
    ''' prompt.
    ''' </summary>
    Private _DEFAULTDESC As String = "Edit PILC"

    Private _IsLinked As Boolean
    ''' <summary>
    ''' Records which object asked the form to close through CloseForm; a direct Close leaves it
    ''' unchanged.
    ''' </summary>
    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _ClosedBySpeedLinkTray As Boolean

    Private _CallingNode As LinkNode
    Private _IsSaved As Boolean

    Private _SSManager As TELTANORStatusStripManager

    'These variables are special should you decide
    'to use a progress bar in your application
    'for the duration of a "long" running routine.
    'Don't forget the variable "_IsProcessing" always
    Private tspProgress As ToolStripProgressBar
    ''' <summary>
    ''' The field is given the status strip's progress bar in SetUpStatusStrips; the local of the
    ''' same name declared there does not touch it.
    ''' </summary>
    Private _IsProcessing As Boolean

#End Region

#End Region

#Region "Form Events"

    Private Sub DataForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' Closes any application-wide progress display and pumps pending messages, so this
            ' form can be brought in front of it; any failure simply ends the handler.
            TELTANORGlobal.CloseProgress()
            System.Windows.Forms.Application.DoEvents()
            Me.BringToFront()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Warning!!! May need to adjust the following conditional line
        _CloseCancelled = False
        e.Cancel = False
        ' The unsaved-changes prompt appears only when the form has a real mode and the dirty flag
        ' is set; with ModeNotSet the form closes without asking.
        If Not Mode = DATA_FORM_MODE.ModeNotSet Then
            If Me.IsDirty Then
                Me.BringToFront()
                Me.Focus()
                ' A declined confirmation cancels the close and returns before the form settings
                ' are saved.
                If Not ConfirmClose(Me.Description(), "Confirm Closing ") Then
                    e.Cancel = True
                    _CloseCancelled = True
                    Exit Sub
                End If
            End If
        End If
        ' Reached only when the close goes ahead, so the window's layout is stored once per actual
        ' close.
        SaveCustomSettings.SaveFormSettings(Me, "")

    End Sub

    Private Sub DataForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'This sets up the menu and tool strip icons
        'standard to the OASIS applications.

        Me.SetUpStatusStrips()
        ' Status strips must exist before DisplayData and LoadEmpFields run, because the employee
        ' name and status messages are written into their panels.
        Me.SetupMenuIcons()

        'The following lines of code are used for
        'TELTANORDatePicker2 type date pickers because you
        'start the screen with a blank date.
        Me.qdateEffDate.ClearDate()
        ' Both pickers start blank, then DisplayData overwrites them with the record's dates or
        ' with the default date when a date is missing.
        Me.qdateRetEffDate.ClearDate()

        'This sets the form to the Loaded condition.
        _IsLoaded = True

        Me.DisplayData()
        ' Setting the text boxes here raises their TextChanged handlers, which mark the form dirty
        ' even though the user changed nothing.
        Me.LoadEmpFields()

        ' Clears the dirty flag raised by the programmatic loads above, so a freshly opened form
        ' closes without a prompt.
        Me.ResetDirtyFlag()

        'The following command line "LoadFormSettings()" is
        'needed if you want to save the size and location
        'of the screen individual controls on the screen for
        'each individual employee.
        SaveCustomSettings.LoadFormSettings(Me, 1025, 569, "")

        'This last line of code enables or disables the
        'save menu items and buttons based on the mode.
        Me.EnableDisableFields()
    End Sub

    Private Sub frmXPIREditB_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' Rebuilds the caption from the description and district string on every paint; errors
            ' are ignored so painting never fails on them.
            CoreRoutines.SetupFormCaption(Me, Me.Description(), modGlobal.GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Activating on Shown also raises Activated, which closes the global progress display and
        ' brings the form to the front.
        Me.Activate()
        Me.BringToFront()
    End Sub

    Private Sub LoadEmpFields()

        ' A two-element array, indexes 0 and 1, filled by GetSSN_ExtRef with the two parts shown
        ' after the name.
        Dim strSSN(1) As String

        Dim sbTmp As New StringBuilder
        sbTmp.Append(Employee.getDisplayedName(_CurrentEmployee))
        sbTmp.Append(Space(5))
        strSSN(0) = ""
        ' Both parts start empty so the Trim calls below still get a string if GetSSN_ExtRef
        ' leaves an element unset.
        strSSN(1) = ""

        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, strSSN)
        sbTmp.Append(Trim(strSSN(0)))
        sbTmp.Append(Space(1))
        ' For example, a displayed name of "DOE, JANE" with parts "123" and "45" gives "DOE,
        ' JANE", five spaces, "123", a space and "45".
        sbTmp.Append(Trim(strSSN(1)))

        Me.DisplayEmployeeName(sbTmp.ToString)


    End Sub

#End Region

#Region "Class Properties"

    Public Property CallingNode() As LinkNode
        Get
            Return _CallingNode
        End Get
        Set(ByVal value As LinkNode)
            _CallingNode = value
        End Set
    End Property

    'This property is used to track changes in the DBRECORD
    'being displayed by the ActiveForm.  If a new DBRECORD
    'is loaded and the form remains opened, the OLD employee
    'record which was being displayed could CONCIEVABLY have
    'been MODIFIED while the form displayed one record and the
    'User changed the current record.  If the User then returns
    'to the employee the form would display the NEW DBRECORD
    'and all information on
    '       a. The indicated DB record
    '       b. All other linked screens
    'would be refreshed in accord with the new DBRECORD.
    '
    'HOWEVER, if the ActiveForm still contained UNSAVED changes,
    'the linked screens would be refreshed but the indicated
    'DBRECORD on the ActiveForm could NOT because...
    '       The ActiveForm contained DISPLAYED data which
    '       has SINCE CHANGED on the DB itself!!!
    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal NewRec As Employee.EMP_DATA)
            ' The first assignment, when no SSN is held yet, or a refresh of the same employee,
            ' always reloads the record and clears the dirty flag.
            If (_CurrentEmployee.SSN Is Nothing) OrElse (_CurrentEmployee.SSN = NewRec.SSN) Then
                _CurrentEmployee = NewRec
                Me.DisplayData()
                ' The name panel is filled only after Load; before that, Load calls LoadEmpFields
                ' itself.
                If _IsLoaded Then Me.LoadEmpFields()
                Me.ResetDirtyFlag()
            Else
                'Here, we have a different employee being set
                'from the passed value.
                If _IsLoaded AndAlso (Not _IsDirty OrElse MessageBox.Show("Changes have not been saved." & vbNewLine & "Change employee and lose changes?", _
                                                            "Confirm Lose Changes", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, _
                                                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center) _
                                                       <> Windows.Forms.DialogResult.Cancel) Then
                    _CurrentEmployee = NewRec
                    Me.DisplayData()
                    ' LoadEmpFields needs no _IsLoaded check here, because this branch is
                    ' reachable only when _IsLoaded is true.
                    Me.LoadEmpFields()
                    Me.ResetDirtyFlag()
                End If
            End If
        End Set
    End Property

    Private _MyMode As DATA_FORM_MODE
    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal value As DATA_FORM_MODE)
            ' Any requested mode other than ModeNotSet is forced back to ModeNotSet unless the
            ' link node's security flag is "W", so a node with any other flag can never enable
            ' saving.
            If Not value = DATA_FORM_MODE.ModeNotSet Then
                If Not _MyLinkNode.SecurityFlag = "W" Then
                    value = DATA_FORM_MODE.ModeNotSet
                End If
            End If
            _MyMode = value
            ' The status panel and the save buttons are refreshed every time a mode is assigned,
            ' even if the value did not change.
            Me.DisplayMode()
            Me.EnableDisableFields()
        End Set
    End Property
#End Region

#Region "Class Global Code"

#Region "Menu and Toolbar Events"

#Region "Menu Events"

#Region "File Menu"

    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        ' Goes through CloseForm so the menu item is recorded as the close caller, unlike
        ' tsbClose, which calls Close directly.
        Me.CloseForm(sender)
    End Sub

#End Region

#Region "Options Menu"

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    Private Sub tsbSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveClose.Click
        SaveData(Nothing)
        ' Close runs whether or not the save succeeded; if the save failed and the form is still
        ' dirty, FormClosing asks before closing.
        Me.Close()
    End Sub

    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        SaveData(Nothing)
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click
        Me.PrintForm()
    End Sub
#End Region

#Region "Options Menu"
    Private Sub tsmPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrint.Click
        Me.PrintForm()
    End Sub

    Private Sub tsmSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSave.Click
        SaveData(Nothing)
    End Sub

    Private Sub tsmSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveClose.Click
        SaveData(Nothing)
        Me.Close()
    End Sub
#End Region

#End Region

#End Region

    Public Sub SaveData(ByVal data As Object)
        ' Forces validation of every child control first, so any edit still pending in a focused
        ' control is committed before the text is read.
        Me.ValidateChildren()

        Dim sendXPIRDRecsDTO As New SendXPIRDRecsDTO
        With sendXPIRDRecsDTO
            ' The key and unedited fields come from the last loaded record, so the update targets
            ' the same record and does not blank its untouched columns.
            .DiNo = _CurrentXPIDRec.DiNo
            .Id = _CurrentXPIDRec.Id
            .WrNo = _CurrentXPIDRec.WrNo
            .YrNo = _CurrentXPIDRec.YrNo
            .SeqNo = _CurrentXPIDRec.SeqNo
            .Rfu = _CurrentXPIDRec.Rfu
            .Ssn = _CurrentXPIDRec.Ssn
            .Filler = _CurrentXPIDRec.Filler
            .MiscFlag06 = _CurrentXPIDRec.MiscFlag06
            .MiscFlag07 = _CurrentXPIDRec.MiscFlag07
            .MiscFlag08 = _CurrentXPIDRec.MiscFlag08
            .MiscFlag09 = _CurrentXPIDRec.MiscFlag09
            .MiscFlag10 = _CurrentXPIDRec.MiscFlag10

            .EarningMonths = qtxtEarnMonths.Text
            ' A blank effective date is not copied, so EffDate keeps the send DTO's default value.
            If Not isZeroDate(qdateEffDate.DateOnScreen) Then
                .EffDate = qdateEffDate.DateOnScreen
            End If
            Try
                ' A blank or non-numeric job class is sent as 0 rather than stopping the save.
                .JobClass = CDec(qtxtJobClass.Text)
            Catch ex As Exception
                .JobClass = 0
            End Try

            .JobStatus = qtxtJobStatus.Text
            .PayBasis = qtxtPayBasic.Text

            ' Unlike JobClass, a blank or non-numeric pay rate, percent or annual base stops the
            ' save with a message in the status strip, and nothing is sent.
            Try
                .PayRate = CDec(qtxtPayRate.Text)
            Catch ex As Exception
                DisplayStatus("Pay Rate is not a valid number. Nothing was saved.")
                Exit Sub
            End Try
            Try
                .Percentage = CDec(qtxtPercent.Text)
            Catch ex As Exception
                DisplayStatus("Percentage is not a valid number. Nothing was saved.")
                Exit Sub
            End Try
            Try
                .RetAnnualBase = CDec(qtxtRetAnnualBase.Text)
            Catch ex As Exception
                DisplayStatus("Ret Annual Base is not a valid number. Nothing was saved.")
                Exit Sub
            End Try
            If Not isZeroDate(qdateRetEffDate.DateOnScreen) Then
                ' As with EffDate, a blank retirement effective date is left at the DTO's default.
                .RetEffDate = qdateRetEffDate.DateOnScreen
            End If
            .RetPERSCaseStatus = qtxtRetPersCaseStatus.Text
            .RetPlanCode = qtxtRetPlanCode.Text
            .RetSpecInd = qtxtRetSpecInd.Text
            .RetStatus = qtxtRetStatus.Text

        End With

        Dim errorMsg As String = ""
        Dim returnXPIRDRecsDTO As ReturnXPIRDRecsDTO = Nothing

        ' Returns True on success, filling returnXPIRDRecsDTO with the stored record; on failure
        ' errorMsg holds the reason.
        If (New WebApiSyncCalls(Of ReturnXPIRDRecsDTO)).UpDateSingleRecord(Of SendXPIRDRecsDTO)("/XPIR/UpdateXPIRD/", returnXPIRDRecsDTO, errorMsg, sendXPIRDRecsDTO) Then
            DisplayStatus("Update Successful")

            _CurrentXPIDRec = returnXPIRDRecsDTO
            ' Redisplaying sets every text box again, which marks the form dirty, so
            ' ResetDirtyFlag must come after this call.
            Me.DisplayData()

            Try
                ' Updates the matching line in the owner when the owner is a frmXPIR00; any other
                ' owner or no owner fails the cast and the error is ignored.
                CType(Me.Owner, frmXPIR00).UpdateLine(returnXPIRDRecsDTO)
            Catch ex As Exception

            End Try
            Me.ResetDirtyFlag()
        Else
            Try
                ' Double quotes are stripped from the error text before it goes to the status
                ' strip, so a message like "Not found" appears without its quotes.
                errorMsg = errorMsg.Replace("""", "")
            Catch ex As Exception

            End Try
            DisplayStatus(errorMsg)
        End If


    End Sub

    Public Sub CloseForm(ByVal caller As Object)
        _CloseCaller = caller
        Me.Close()
    End Sub

    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

    Public Sub DisplayMode()
        If Not _SSManager Is Nothing Then
            ' Does nothing before SetUpStatusStrips has created the manager, which is why
            ' SetUpStatusStrips calls this again itself.
            _SSManager.DataAccessModePanel.Text = ModeString(Me.Mode)
        End If
    End Sub

    Public Sub DisplayData()


        ' With no record, for example after the parameterless constructor, the fields keep
        ' whatever they already hold.
        If Not _CurrentXPIDRec Is Nothing Then
            With _CurrentXPIDRec
                qtxtSeqNo.Text = .SeqNo.ToString
                ' A missing date shows as the default DateTime value, which SaveData treats as a
                ' zero date and does not send back.
                qdateEffDate.Value = .EffDate.GetValueOrDefault
                qdateRetEffDate.Value = .RetEffDate.GetValueOrDefault
                Try
                    ' Rounds the job class to a whole number and zero-pads it to six digits, so 42
                    ' shows as "000042"; a missing value throws on .Value and falls back to
                    ' "000000".
                    qtxtJobClass.Text = Convert.ToInt32(.JobClass.Value).ToString.PadLeft(6, "0"c)
                Catch ex As Exception
                    qtxtJobClass.Text = "000000"
                End Try

                qtxtJobStatus.Text = .JobStatus.TrimEnd()
                qtxtPayBasic.Text = .PayBasis.TrimEnd()

                qtxtRetPlanCode.Text = .RetPlanCode.TrimEnd()
                qtxtPercent.Text = .Percentage.ToString
                qtxtPayRate.Text = .PayRate.ToString
                qtxtRetSpecInd.Text = .RetSpecInd.TrimEnd()
                qtxtEarnMonths.Text = .EarningMonths.ToString
                qtxtRetStatus.Text = .RetStatus.TrimEnd()
                qtxtRetPersCaseStatus.Text = .RetPERSCaseStatus.TrimEnd()
                qtxtRetAnnualBase.Text = .RetAnnualBase.ToString
                ' The audit date and ID are display only; SaveData never reads them back.
                qtbAuditDate.Text = .AuditDateTime.ToString
                qtbAuditID.Text = .AuditId

            End With
        End If

    End Sub

    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            ' Finds the panel named "EmployeePanel" created in SetUpStatusStrips; if it is
            ' missing, the name is silently not shown.
            _SSManager.UpperStatusStrip.Items.Item("EmployeePanel").Text = EmpName
        Catch ex As Exception
        End Try
    End Sub

    Public Sub DisplayStatus(ByVal message As String)
        Try
            ' Logging and the status strip are guarded separately, so a logging failure does not
            ' stop the message from appearing.
            If STATUSLogging Then modGlobal.AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception

        End Try

        Try
            ' Messages raised before the status strips exist are only logged.
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Read by FormClosing to decide whether to ask before closing.
    ''' </summary>
    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property

#Region "Tool and Menu Routines"

    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub SetupMenuIcons()
        'Put code here to add icons to menu and toolbar items.
        'Such as
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
        ' Each call pairs a menu item with its toolbar button so both show the same icon.
        SetupMenuAndButton(tsmSave, tsbSave, "icoDISJ24", Nothing)
        'set image icon to save and save and close
        SetupMenuAndButton(tsmSaveClose, tsbSaveClose, "icoFOLDERANDDISK24", Nothing)
        'Set image icon to print menu and toolbar button
        SetupMenuAndButton(tsmPrint, tsbPrintForm, "icoPRINTSCREEN24", Nothing)
        'Set image icon to close menu and toolbar button
        SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)

    End Sub

    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        ' The manager is created in ChangeMode layout; the panel text is then set from the form's
        ' actual Mode by DisplayMode below.
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORStatusStripMode.FormLoad, DATA_FORM_MODE.ChangeMode)
        'Next we reorganized to ToolStrip
        Try
            With _SSManager
                Dim tspMessage As ToolStripItem = .MessagePanel
                Dim tspProgress As ToolStripItem = .ProgressbarPanel
                Dim tspMode As ToolStripItem = .DataAccessModePanel
                ' Adds a new text item that becomes the employee name panel, named so
                ' DisplayEmployeeName can find it later.
                Dim tspEmployee As ToolStripItem = .UpperStatusStrip.Items.Add("")

                With TryCast(tspEmployee, ToolStripStatusLabel)
                    .BorderSides = ToolStripStatusLabelBorderSides.All
                    .BorderStyle = Border3DStyle.SunkenInner
                End With

                With tspEmployee
                    .DisplayStyle = ToolStripItemDisplayStyle.Text
                    .Name = "EmployeePanel"
                    .AutoSize = True
                    .Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
                    .Text = "Employee Name"
                End With

                ' The strip is cleared and rebuilt so its order is employee name, message,
                ' progress bar, then mode; any error leaves the manager's default layout.
                _SSManager.UpperStatusStrip.Items.Clear()
                _SSManager.UpperStatusStrip.Items.Add(tspEmployee)
                _SSManager.UpperStatusStrip.Items.Add(tspMessage)
                _SSManager.UpperStatusStrip.Items.Add(tspProgress)
                _SSManager.UpperStatusStrip.Items.Add(tspMode)
            End With
        Catch ex As Exception
        End Try

        ' The panel shows the current Mode. DisplayMode replaces it when Mode is assigned.
        DisplayMode()

        ' The progress bar starts hidden in marquee style, to be shown only while a long routine
        ' runs.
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

#End Region

#End Region

#Region "Routines to be REMOVED from your APPLICATION"

    ''' <summary>
    ''' Builds "Last, First" from trimmed names, followed by a space and the middle initial.
    ''' </summary>
    Private Function getDisplayedName(ByVal emp As Employee) As String
        Dim sbTmp As New StringBuilder
        sbTmp.Append(Trim(emp.LastName))
        sbTmp.Append(",")
        sbTmp.Append(Space(1))
        sbTmp.Append(Trim(emp.FirstName))
        If Not Trim(emp.MiddleInitial) Is Nothing Then
            sbTmp.Append(Space(1))
            sbTmp.Append(Trim(emp.MiddleInitial))
        End If
        Return sbTmp.ToString
    End Function

    Private Sub EnableDisableFields()

        ' View and Change modes both enable the four save commands, ModeNotSet disables them, and
        ' any other mode leaves them as they were.
        Select Case Mode
            Case DATA_FORM_MODE.ViewMode
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True

            Case DATA_FORM_MODE.ChangeMode
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True

            Case DATA_FORM_MODE.ModeNotSet
                tsmSave.Enabled = False
                tsbSave.Enabled = False
                tsmSaveClose.Enabled = False
                tsbSaveClose.Enabled = False
        End Select
    End Sub

    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
        Dim tempEmp As Employee
        tempEmp = New Employee(EmployeeLoader.EmployeePoolArray(IDX).District, _
                               EmployeeLoader.EmployeePoolArray(IDX).SSN)

        ' Returns the structure form of the pool entry at IDX; an index outside the pool throws.
        Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
    End Function

    Private Sub frmXPIREditC_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Once closed, later CurrentEmployee assignments for another employee change nothing, and
        ' those for the same employee skip the name panel.
        _IsLoaded = False
    End Sub

#End Region

#Region "Emp Navigation"

    'This section contains all functionality which assists in the
    'coordination of related (child) screens from a parent MDI
    'screen.
    Private Function Description() As String
        Return _DEFAULTDESC
    End Function

    Private Sub tsmShowThis_Click(sender As Object, e As EventArgs) Handles tsmShowThis.Click
        ' Each navigation handler turns the current employee structure back into an Employee
        ' object and lets EmployeeLoader act on every data form for that employee or for the
        ' others.
        EmployeeLoader.ShowAllDataFormsForEmployee(Employee.FromStructure(Me.CurrentEmployee))
    End Sub

    Private Sub tsmShowOthers_Click(sender As Object, e As EventArgs) Handles tsmShowOthers.Click
        EmployeeLoader.ShowAllDataFormsForOtherEmployees(Employee.FromStructure(Me.CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpThis_Click(sender As Object, e As EventArgs) Handles tsmCloseEmpThis.Click
        EmployeeLoader.CloseAllDataFormsForEmployee(Employee.FromStructure(Me.CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpOthers_Click(sender As Object, e As EventArgs) Handles tsmCloseEmpOthers.Click
        EmployeeLoader.CloseAllDataFormsForOtherEmployees(Employee.FromStructure(Me.CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeThis_Click(sender As Object, e As EventArgs) Handles tsmMinimizeThis.Click
        EmployeeLoader.MinimizeAllDataFormsForEmployee(Employee.FromStructure(Me.CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeOthers_Click(sender As Object, e As EventArgs) Handles tsmMinimizeOthers.Click
        EmployeeLoader.MinimizeAllDataFormsForOtherEmployees(Employee.FromStructure(Me.CurrentEmployee))
    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        ' Applies to all open data forms, regardless of employee.
        EmployeeLoader.RearrangeDataForms()
    End Sub

#End Region

    Private Sub qdateEffDate_ValueChanged(sender As Object, e As EventArgs) Handles qdateRetEffDate.ValueChanged, qdateEffDate.ValueChanged
        ' Both date pickers share this handler, so either date changing marks the form as having
        ' unsaved edits.
        _IsDirty = True
    End Sub

    Private Sub qtxtJobClass_TextChanged(sender As Object, e As EventArgs) Handles qtxtJobClass.TextChanged, qtxtJobStatus.TextChanged, qtxtPayBasic.TextChanged, qtxtRetPlanCode.TextChanged, qtxtPercent.TextChanged, qtxtPayRate.TextChanged, qtxtRetSpecInd.TextChanged, qtxtEarnMonths.TextChanged, qtxtRetStatus.TextChanged, qtxtRetPersCaseStatus.TextChanged, qtxtRetAnnualBase.TextChanged
        ' Every editable text box shares this handler, so any change, including those made by
        ' DisplayData, marks the form dirty until ResetDirtyFlag runs.
        _IsDirty = True
    End Sub
End Class
