Option Strict On
Option Explicit On
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations


Partial Friend Class frmPERSData
    Inherits System.Windows.Forms.Form

#Region "Status Handling Code"
    ''' <summary>
    ''' displays the provided employee name in the upper strip bar
    ''' </summary>
    ''' <param name="EmpName"></param>

    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            ' If the panel is missing, the lookup by key returns Nothing, and the exception is
            ' swallowed so a name update can never stop the caller.
            Me._SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch E As Exception

        End Try
    End Sub

    ''' <summary>
    ''' displays the passed message in the status strip
    ''' </summary>
    ''' <param name="message">the message to display</param>
    Public Overloads Sub DisplayStatus(ByVal message As String)

        Try
            ' A logging failure is swallowed so the status strip still gets the message.
            If STATUSLogging = True Then
                AppendToSTATUSLog(message, Me.Name)
            End If

        Catch ex As Exception

        End Try

        Try
            ' _SSManager exists only after SetUpStatusStrips, so a status sent before that only
            ' goes to the log, if logging is on.
            If Me._SSManager Is Nothing Then Exit Sub
            Me._SSManager.setStatusMessage(message)
        Catch ex As Exception
            'probably already be a message
        End Try
    End Sub
#End Region
#Region "Properties"
    ''' <summary>
    ''' read only property to check the dirty state of the form
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsDirty() As Boolean
        Get
            ' This is read-only, and it is cleared through ResetDirtyFlag.
            Return Me._IsDirty
        End Get
    End Property

#End Region
#Region "Public Methods"
    ''' <summary>
    ''' this method is exposed on the Form level to be invoked by other periodic data forms
    ''' to allow the form to refresh/requery the database for the most recent system state.
    ''' </summary>
    ''' <param name="fullyear">the current full year</param>
    ''' <param name="month">the current month</param>
    ''' <remarks></remarks>
    Public Sub ReportingPeriodWasUpdated(ByVal fullyear As Integer, ByVal month As Integer)
        Try
            ' The month is read from the first two characters of the combo text, so every entry
            ' must begin with a two-digit month number.
            If IsNumeric(Me.qtxtYear.Text) AndAlso IsNumeric(Strings.Left(Me.qcboMonthID.Text, 2)) Then
                If CInt(Strings.Left(Me.qcboMonthID.Text, 2)) = month Then  'if same month being changed then got it
                    Dim txtYear As Integer = CInt(Me.qtxtYear.Text)
                    ' A year below 100 is expanded by GetFullYear before comparing, and a year
                    ' above 1900 is compared as is. A year from 100 to 1900 ends here without
                    ' requerying.
                    If txtYear < 100 Or txtYear > 1900 Then 'just in case ..
                        Me.qtxtYear.Text = GetFullYear(Me.qtxtYear.Text)
                        If CInt(Me.qtxtYear.Text) = fullyear Then
                            ' The selection handler is called directly with a Nothing sender to
                            ' reload data for the period on screen. A failure there is swallowed
                            ' so the calling form is not affected.
                            Try
                                'same year so alos got it
                                qcboMonthID_SelectedIndexChanged(Nothing, New System.EventArgs)
                            Catch ex As Exception

                            End Try
                        End If
                    End If
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Employee Navigation Menu Options"
    ''' <summary>
    ''' shows the first employee in the employee pool
    ''' </summary>
    Private Sub ShowFirstEmployee()
        ' Both menus stay disabled while the prompt, save and load run, so a second navigation
        ' can't start midway. Every exit path jumps to enablemenus to turn them back on.
        Me.tlStrpAc.Enabled = False
        Me.ToolStrip1.Enabled = False

        Dim CurrentIndex As Integer = -1
        Dim NextIndex As Integer = -1

        ' With no pool loaded there is nothing to move through.
        If EmployeeLoader.EmployeePoolArray Is Nothing Then GoTo enablemenus
        Try
            ' Equality between pool entries and an Employee built from the current structure
            ' decides the match. If no match is found, or the call throws, CurrentIndex stays -1
            ' and the form stays put.
            CurrentIndex = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(Me._CurrentEmployee))
        Catch ex As Exception

        End Try
        If CurrentIndex < 0 Then GoTo enablemenus
        If CurrentIndex = 0 Then GoTo enablemenus   'current is first employee so nothing to show
        NextIndex = 0
        ' In view-only mode the dirty flag is ignored and navigation goes ahead without a prompt.
        If Not Me.Mode = DATA_FORM_MODE.ViewOnlyMode Then
            If Me._IsDirty = True Then
                ' Yes saves and moves on only if the save succeeded, Cancel stays on the current
                ' employee, and No discards the changes.
                Dim userResponse As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                Select Case userResponse
                    Case Windows.Forms.DialogResult.Yes
                        Me.SaveData(Nothing)
                        ' SaveData sets _IsSaved, and a failed save leaves the form on the current
                        ' employee with its edits still there.
                        If Me._IsSaved Then GoTo loadnewemployee
                        GoTo enablemenus
                    Case System.Windows.Forms.DialogResult.Cancel
                        GoTo enablemenus
                    Case Else
                        ' Answering No clears the flag so the discarded edits don't trigger
                        ' another prompt.
                        Me.ResetDirtyFlag()
                End Select
            End If
        End If

' This is reached by falling through when there are no unsaved changes, or after a successful save
' or a No answer.
loadnewemployee:
        If NextIndex >= 0 Then
            Me.CurrentEmployee = EDFromEmployeePoolArray(NextIndex) 'get new information
        End If

enablemenus:
        Me.tlStrpAc.Enabled = True
        Me.ToolStrip1.Enabled = True
        Me.Activate()
    End Sub

    ''' <summary>
    ''' shows the previous employee from the current employees in the employee pool
    ''' </summary>

    Private Sub ShowPreviousEmployee()
        Me.tlStrpAc.Enabled = False
        Me.ToolStrip1.Enabled = False

        Dim CurrentIndex As Integer = -1
        Dim NextIndex As Integer = -1

        If EmployeeLoader.EmployeePoolArray Is Nothing Then GoTo enablemenus
        Try
            CurrentIndex = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(Me._CurrentEmployee))
        Catch ex As Exception

        End Try
        If CurrentIndex < 0 Then GoTo enablemenus
        If CurrentIndex = 0 Then GoTo enablemenus   'current is first employee so nothing before it
        ' For example, CurrentIndex 3 gives NextIndex 2. Index 0 already exited above.
        NextIndex = CurrentIndex - 1
        If Me.Mode <> DATA_FORM_MODE.ViewOnlyMode Then
            If Me._IsDirty = True Then
                Dim userResponse As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                Select Case userResponse
                    Case Windows.Forms.DialogResult.Yes
                        Me.SaveData(Nothing)
                        If Me._IsSaved Then GoTo loadnewemployee
                        GoTo enablemenus
                    Case System.Windows.Forms.DialogResult.Cancel
                        GoTo enablemenus
                    Case Else
                        Me.ResetDirtyFlag()
                End Select
            End If
        End If

loadnewemployee:
        If NextIndex >= 0 Then
            Me.CurrentEmployee = EDFromEmployeePoolArray(NextIndex) 'get new information
        End If

enablemenus:
        Me.tlStrpAc.Enabled = True
        Me.ToolStrip1.Enabled = True
        Me.Activate()
    End Sub

    ''' <summary>
    ''' shows the last employee in the pool of employees
    ''' </summary>

    Private Sub ShowLastEmployee()
        Me.tlStrpAc.Enabled = False
        Me.ToolStrip1.Enabled = False

        Dim CurrentIndex As Integer = -1
        Dim NextIndex As Integer = -1

        If EmployeeLoader.EmployeePoolArray Is Nothing Then GoTo enablemenus
        Try
            CurrentIndex = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(Me._CurrentEmployee))
        Catch ex As Exception

        End Try
        If CurrentIndex < 0 Then GoTo enablemenus
        ' For a pool of 10, index 9 or higher means the current employee is already last.
        If CurrentIndex >= (EmployeeLoader.EmployeePoolArray.Length - 1) Then GoTo enablemenus   'current is last employee so nothing after it
        ' For a pool of 10 this gives index 9.
        NextIndex = EmployeeLoader.EmployeePoolArray.Length - 1
        If Me.Mode <> DATA_FORM_MODE.ViewOnlyMode Then
            If Me._IsDirty = True Then
                Dim userResponse As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                Select Case userResponse
                    Case Windows.Forms.DialogResult.Yes
                        Me.SaveData(Nothing)
                        If Me._IsSaved Then GoTo loadnewemployee
                        GoTo enablemenus
                    Case System.Windows.Forms.DialogResult.Cancel
                        GoTo enablemenus
                    Case Else
                        Me.ResetDirtyFlag()
                End Select
            End If
        End If

loadnewemployee:
        If NextIndex >= 0 Then
            Me.CurrentEmployee = EDFromEmployeePoolArray(NextIndex) 'get new information
        End If

enablemenus:
        Me.tlStrpAc.Enabled = True
        Me.ToolStrip1.Enabled = True
        Me.Activate()
    End Sub

    ''' <summary>
    ''' shows the next employee from the current employees in the employee pool
    ''' </summary>

    Private Sub ShowNextEmployee()

        Me.tlStrpAc.Enabled = False
        Me.ToolStrip1.Enabled = False

        Dim CurrentIndex As Integer = -1
        Dim NextIndex As Integer = -1

        If EmployeeLoader.EmployeePoolArray Is Nothing Then GoTo enablemenus
        Try
            CurrentIndex = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(Me._CurrentEmployee))
        Catch ex As Exception

        End Try
        If CurrentIndex < 0 Then GoTo enablemenus
        If CurrentIndex >= (EmployeeLoader.EmployeePoolArray.Length - 1) Then GoTo enablemenus   'current is last employee so nothing after it
        ' For example, CurrentIndex 4 in a pool of 10 moves to 5.
        NextIndex = CurrentIndex + 1
        If Me.Mode <> DATA_FORM_MODE.ViewOnlyMode Then
            If Me._IsDirty = True Then
                Dim userResponse As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                Select Case userResponse
                    Case Windows.Forms.DialogResult.Yes
                        Me.SaveData(Nothing)
                        If Me._IsSaved Then GoTo loadnewemployee
                        GoTo enablemenus
                    Case System.Windows.Forms.DialogResult.Cancel
                        GoTo enablemenus
                    Case Else
                        Me.ResetDirtyFlag()
                End Select
            End If
        End If

loadnewemployee:
        If NextIndex >= 0 Then
            Me.CurrentEmployee = EDFromEmployeePoolArray(NextIndex) 'get new information
        End If

enablemenus:
        Me.tlStrpAc.Enabled = True
        Me.ToolStrip1.Enabled = True
        Me.Activate()
    End Sub
#End Region

#Region "Toolbar Menu Options"

    ''' <summary>
    ''' prints the current instance of the form
    ''' </summary>

    Private Sub PrintForm()
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
#End Region

#Region "Setup and Form Enabling/Disabling"
    ''' <summary>
    ''' sets up the menu and toolbar icons
    ''' </summary>

    Private Sub SetupMenuIcons()
        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        'Notes on Resource Names:
        'icons start with the 'ico' prefix followed by the basic name of the icon image, 
        'followed by the size of the icon (24 for toolbar icons)
        Me.tsmOutputGrid.ToolTipText = "Grid Output [Shift + F11]"
        Me.tsmOutputGrid.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        Me.tsbOutputGrid.ToolTipText = "Grid Output [Shift + F11]"
        Me.tsbOutputGrid.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap

        Me.mnuImportData.ToolTipText = "Import Data [Ctrl + I]"
        Me.mnuImportData.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoQUICKADD24").ToBitmap
        Me.tsbImportData.ToolTipText = "Import Data [Ctrl + I]"
        Me.tsbImportData.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoQUICKADD24").ToBitmap

        Me.tsbCopyRow.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCOPY24").ToBitmap

        SetupMenuAndButton(Me.tsmSave, Me.tsbSave, "icoDISJ24", Nothing)
        SetupMenuAndButton(Me.tsmSaveClose, Me.tsbSaveClose, "icoFOLDERANDDISK24", Nothing)
        SetupMenuAndButton(Me.tsmSearch, Me.tsbSearch, "icoBINOCULR24", Nothing)
        SetupMenuAndButton(Me.tsmClearRow, Me.tsbClearRow, "icoERASE24", Nothing)
        SetupMenuAndButton(Me.tsmPrint, Me.tsbPrintForm, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(Me.tsmClose, Me.tsbClose, "icoEXITS24", Nothing)

        SetupMenuAndButton(Me.tsmFirst, Me.tsbFirst, "icoSTART24", Nothing)
        SetupMenuAndButton(Me.tsmPrevious, Me.tsbPrevious, "icoPREVIOUS24", Nothing)
        SetupMenuAndButton(Me.tsmNext, Me.tsbNext, "icoNEXT24", Nothing)
        SetupMenuAndButton(Me.tsmLast, Me.tsbLast, "icoLAST24", Nothing)

        SetupMenuAndButton(Me.tsmStopSearching, Me.tsbStopSearching, "icoALARM24", Nothing)
        SetupMenuAndButton(Me.tsmRestoreDefaultColumnWidths, Me.tsbRestoreDefaultColumnWidths, "icoRESETCOLUMNWIDTH24", Nothing)
    End Sub

    ''' <summary>
    ''' sets up the gender combo box based on values in user profile
    ''' and translates display values to fields in the 
    '''  all Employee Pool array designed to hold employee records matching 
    ''' the employee lookup and search criteria for the form
    ''' </summary>

    Private Sub SetupGender()
        ' The list is cleared first so a repeated call doesn't duplicate entries. Each item shows
        ' the description and carries the code from ValidEntries.
        Me.qcboGender.Items.Clear()
        Array.ForEach(Of String)(UserSecurityManager.USERSEC_HRGENDER.ValidEntries.ToArray, Sub(s As String)
                                                                                                Me.qcboGender.AddItem(GetGenderDescription(s), s)
                                                                                            End Sub)
    End Sub
    ''' <summary>
    ''' sets up the status strips for the form
    ''' </summary>
    Private Sub SetUpStatusStrips()

        Me._SSManager = New TELTANORStatusStripManager(Me)
        ' The mode panel is created here and relabelled "Change" below.
        Me._SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORStatusStripMode.Standard, DATA_FORM_MODE.ChangeMode)

        'adding items *after* the _SSManager adds its items to the status strips along with the custom items 
        Try
            Dim msgItem As ToolStripItem = Me._SSManager.MessagePanel
            ' This local shadows the tspProgress field, so inside this Try the name means the
            ' status strip item; the field itself is assigned later from ProgressbarPanel.
            Dim tspProgress As ToolStripItem = Me._SSManager.ProgressbarPanel
            Dim modeItem As ToolStripItem = Me._SSManager.DataAccessModePanel
            ' On a StatusStrip, Add(text) creates a ToolStripStatusLabel, and the casts below
            ' depend on that. Any other item type would make TryCast return Nothing and throw into
            ' the catch, which skips the reordering.
            Dim tsp As ToolStripItem = Me._SSManager.UpperStatusStrip.Items.Add("")
            TryCast(tsp, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(tsp, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            tsp.DisplayStyle = ToolStripItemDisplayStyle.Text
            ' DisplayEmployeeName finds the panel by this name, so renaming it here stops employee
            ' names from showing.
            tsp.Name = "EmployeePanel"
            tsp.AutoSize = True
            tsp.Font = New Drawing.Font("Tahoma", 8.25!, FontStyle.Bold)
            tsp.Text = "Employee Name"
            ' Clearing the upper strip puts the employee panel first, followed by the message,
            ' progress and mode items. Their references were read above, before the clear, so they
            ' can be added back.
            Me._SSManager.UpperStatusStrip.Items.Clear()
            Me._SSManager.UpperStatusStrip.Items.Add(tsp)
            Me._SSManager.UpperStatusStrip.Items.Add(msgItem)
            Me._SSManager.UpperStatusStrip.Items.Add(tspProgress)
            Me._SSManager.UpperStatusStrip.Items.Add(modeItem)

        Catch ex As Exception

        End Try

        'set display string for change mode
        Me._SSManager.DataAccessModePanel.Text = "Change"

        'set up a progress bar
        With Me._SSManager
            ' The progress bar is kept in the field so other methods can show and hide it.
            Me.tspProgress = .ProgressbarPanel
            With Me.tspProgress
                ' It stays hidden until a search starts. In Marquee style the bar animates
                ' continuously and Value is not drawn.
                .Visible = False
                .ForeColor = Drawing.Color.LightCoral
                .Minimum = 0
                .Maximum = 100
                .Step = 1
                .Value = 0
                .MarqueeAnimationSpeed = 250
                .Style = ProgressBarStyle.Marquee
            End With
            'set the backcolor
            .LowerStatusStrip.BackColor = Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
            ' An alpha of 255 makes the color opaque, and both strips use the same RGB so they
            ' match.
            .UpperStatusStrip.BackColor = Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
        End With
    End Sub

    ''' <summary>
    ''' this method returns the displayed name for the datagrid list box
    ''' </summary>
    ''' <param name="emp">the employee whose name is needed</param>
    ''' <returns>a string with the displayed name</returns>
    ''' <remarks></remarks>
    Private Function getDisplayedName(ByVal emp As Employee) As String
        Dim sb As New System.Text.StringBuilder
        ' This builds "LastName, FirstName" from trimmed fields.
        sb.Append(Trim(emp.LastName))
        sb.Append(",")
        sb.Append(Space(1))
        sb.Append(Trim(emp.FirstName))
        ' A blank or empty middle initial adds nothing, so the name has no trailing space.
        If Trim$(emp.MiddleInitial) <> vbNullString Then
            sb.Append(Space(1))
            sb.Append(Trim(emp.MiddleInitial))
        End If
        Return sb.ToString
    End Function

    ''' <summary>
    ''' enables or disables fields depending on the state of the mode property
    ''' </summary>
    Private Sub EnableDisableFields()
        ' A mode other than these three leaves the save, grid and import controls in their current
        ' state.
        Select Case Mode
            Case DATA_FORM_MODE.AddMode
                'enable or disable menu items
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True
                'datagrid property
                qgRetTrans.ReadOnly = False
                'only allow import data if report control has not begrun
                If Me._MTransCtlRec.MtcStatus = "O" OrElse Me._MTransCtlRec.MtcStatus = "R" Then
                    mnuImportData.Enabled = True
                    tsbImportData.Enabled = True
                    tsbCopyRow.Enabled = True
                Else
                    mnuImportData.Enabled = False
                    tsbImportData.Enabled = False
                    tsbCopyRow.Enabled = False
                End If

            Case DATA_FORM_MODE.ChangeMode 'both current data view and udating allowed
                'enable or disable menu items
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True
                'datagrid property
                qgRetTrans.ReadOnly = False
                'only allow import data if report control has not begrun
                If Me._MTransCtlRec.MtcStatus = "O" OrElse Me._MTransCtlRec.MtcStatus = "R" Then
                    mnuImportData.Enabled = True
                    tsbImportData.Enabled = True
                    tsbCopyRow.Enabled = True
                Else
                    mnuImportData.Enabled = False
                    tsbImportData.Enabled = False
                    tsbCopyRow.Enabled = False
                End If

            Case DATA_FORM_MODE.ViewOnlyMode
                'enable or disable menu items
                tsmSave.Enabled = False
                tsbSave.Enabled = False
                tsmSaveClose.Enabled = False
                tsbSaveClose.Enabled = False
                'datagrid property
                qgRetTrans.ReadOnly = True
                'no import data in view only mode
                mnuImportData.Enabled = False
                tsbImportData.Enabled = False
                tsbCopyRow.Enabled = False
        End Select

        'enable or disable the SSN button
        Me.btnSSN.Enabled = EnableSSNBtn()
    End Sub

    ''' <summary>
    ''' Passing True disables the navigation items and also the Options and Window menus.
    ''' </summary>
    Private Sub EnableDisableEmployeeNavigation(ByVal disable As Boolean)
        tsmOptions.Enabled = Not disable
        tsmFirst.Enabled = Not disable
        tsmPrevious.Enabled = Not disable
        tsmNext.Enabled = Not disable
        tsmLast.Enabled = Not disable

        tsbFirst.Enabled = Not disable
        tsbPrevious.Enabled = Not disable
        tsbNext.Enabled = Not disable
        tsbLast.Enabled = Not disable

        tsmWindow.Enabled = Not disable
    End Sub
#End Region

#Region "Search Methods"
    ''' <summary>
    ''' executes a search for appointments and earnings records based on the initialization data
    ''' </summary>
    Private Sub Search()    'retrieves employee record data based on passed key fields
        'if the reporting period is not set up correctly then there is no data at all
        If Not Me.ValidateMonthYear Then
            ' The period is invalid, so nothing is fetched. A one-element array still gives
            ' LoadPersTransFields an index 0 to read.
            ReDim _PERSTransData(0) 'just initialize to prevent exceptions be even though the record is nothing
            Me.LoadPersTransFields()
            Exit Sub
        End If
        ' A failed transaction fetch is shown in the status bar and leaves an empty grid; other
        ' failures from here to the catch are silent.
        Try
            'allow user to cancel searches
            StartProgress()

            'issue the search calls
            Dim searchParms As New PERSTrans.PERSTransSearchParms
            With searchParms

                .District = Me._CurrentEmployee.District
                ' The employee SSN is the transaction key, and the empty Status applies no status
                ' filter.
                .PERSTransID = Me._CurrentEmployee.SSN
                .ServicePeriodMonthMM = Me.Month
                ' The year text is passed as typed, and ValidateMonthYear has already confirmed
                ' the period has a control record.
                .ServicePeriodYearYYYY = Me.qtxtYear.Text
                .Status = ""

            End With
            ' GetPERSTransRecord takes only the proxy, so the search parameters must be stored on
            ' the shared _PERSData before the call.
            EntryPoint._PERSData.SearchParms = searchParms


            Try
                Me._PERSTransData = EntryPoint._PERSData.GetPERSTransRecord(EntryPoint._MySocketProxy)
            Catch ex As Exception
                ReDim _PERSTransData(0)
                DisplayStatus("Unable to retrieve transaction records: " & ex.Message)
            End Try
            'load the dataxxx fields
            Me.LoadPersTransFields()

            'now get the DPERSAPPT records for the employee
            'user must have permissions to view the history file
            ' but the QRS server handles the permission check in REST
            If EntryPoint._MySocketProxy.ServerDataType.Trim = "QDBI" Then   'allow access no matter what state
                If Not IsNothing(Me._CurrentEmployee.SSN) Then
                    Me._CurrentPAs = GlobalServerCalls.GetDPERSAPPT(EntryPoint._MySocketProxy, "", Me._CurrentEmployee.SSN, True)
                End If
            Else    'for QDBO must have permissions
                If UserSecurityManager.USERSEC_DPTRECVH.Enabled = True Then
                    If Not IsNothing(Me._CurrentEmployee.SSN) Then
                        Me._CurrentPAs = GlobalServerCalls.GetDPERSAPPT(EntryPoint._MySocketProxy, "", Me._CurrentEmployee.SSN, True)
                    End If
                End If

            End If


        Catch ex As Exception

        End Try

        ' This runs outside the Try, so the progress display closes even when the search throws.
        ' Other search exceptions are swallowed.
        Me.CloseProgress(True)
    End Sub

    ''' <summary>
    ''' sets up the column names for the retirement transaction data grid
    ''' </summary>
    Private Sub SetGridColumnNames()
        With Me.qgRetTrans
            Try
                ' Columns are looked up by name, so a missing column throws. The catch then skips
                ' the remaining headers and the default widths.
                .Columns("colRetContCode").HeaderText = "Contrib" & vbCrLf & "Code"

                .Columns("colRetContAmt").HeaderText = "Taxed" & vbCrLf & "Contrib Amt"

                .Columns("colRetRate").HeaderText = "Taxed" & vbCrLf & "Contrib Rate"

                .Columns("colBoContCode").HeaderText = "Pre-tax+BO" & vbCrLf & "Contrib Code"

                .Columns("colBoContAmt").HeaderText = "Pre-tax+BO" & vbCrLf & "Contrib Amt"

                .Columns("colPuContAmt").HeaderText = "Pre-tax" & vbCrLf & "Contrib Amt"

                'set default width
                For Each col As DataGridViewColumn In Me.qgRetTrans.Columns
                    ' Widths come from DefaultColumnWidth keyed by column name, so a name it
                    ' doesn't know gets whatever width it returns for that name.
                    col.Width = DefaultColumnWidth(col.Name)
                Next

            Catch ex As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' validates the reporting period and sets the form mode and status label accordingly
    ''' </summary>
    ''' <returns>true if the reporting period control record exists and is established</returns>
    Private Function ValidateMonthYear() As Boolean
        DisplayStatus("Validating reporting period ...")
        ' When the control record can't be read, the form goes view-only with a blank status
        ' label. A record with a Nothing status also goes view-only, but with an explanation.
        ' Every path clears the status message before returning.
        If Not GetMTRANSCTL() Then
            Me.Mode = DATA_FORM_MODE.ViewOnlyMode
            Me.qlRTStatus.Text = ""
            DisplayStatus("")
            Return False
        ElseIf Me._MTransCtlRec.MtcStatus Is Nothing Then
            Me.Mode = DATA_FORM_MODE.ViewOnlyMode
            Me.qlRTStatus.Text = "Reporting Period control not established"
            DisplayStatus("")
            Return False
        Else
            ' Only a valid period returns True, and this branch leaves Mode as it is.
            ShowMTRANSCTLStatus()
            DisplayStatus("")
            Return True
        End If
    End Function
#End Region

End Class
